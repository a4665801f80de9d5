' Astrologia Tradycyjna (Arabic parts, fixed stars, profection, antiscia, syzygy, Animodar) and
' Astrokartografia, clicked from a fresh start with a sample person of the Demo list.

' Punkty arabskie > Radixowe: the 38 parts (arabskie) round the radix of Testowa Anna.
Public Class PunktyArabskieRadixTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub PunktyArabskieRysujaPunkty()
        Osoba(Function(f) f.mnuArabskieRad, "Testowa")
        Narysowany()
        Assert.Equal("q", lw) : Assert.Equal(2, CInt(typ))
        ' A day birth: the Part of Fortune is the Ascendant plus the Moon less the Sun.
        Dim los As Double = xA(1) + sA(2) - sA(1)
        Assert.True(Roznica(parab(1), los) < 0.001, "Punkt szczęścia " & parab(1))
        Assert.Empty(komunikaty)
    End Sub
End Class

' Punkty arabskie > Tranzyty punktów arabskich: the period table of the transits to the parts.
Public Class TranzytyPunktowArabskichTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub TranzytyDoPunktowArabskich()
        Osoba(Function(f) f.mnuArabskieTra, "Testowa")
        Dim tabela = Okres()
        Assert.Equal(" DO PUNKTÓW ARABSKICH", tabela.lblAspekt1.Text)
        Dim wiersz = tabela.dgvTabela.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value).Length = 10)
        Dim j, k As Integer
        Dim punkt As Integer = InStr(spa5, Komorka(CStr(wiersz.Cells(2).Value), j, k))
        Assert.InRange(punkt, 1, 38)
        PozycjeDnia(CStr(wiersz.Cells(1).Value))
        Assert.True(Odstep(s(j), parab(punkt), 30 * k) < 1, "tranzyt " & s(j) & " do punktu " & parab(punkt))
    End Sub
End Class

' Gwiazdy stałe > 38 gwiazd: the stars of the short catalogue round the radix, at its date.
Public Class Gwiazdy38Tests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub Gwiazdy38RysujaGwiazdy()
        Osoba(Function(f) f.mnuGwiazd38, "Testowa")
        Narysowany()
        Assert.Equal("g", lw) : Assert.Equal("1", aw) : Assert.Equal(2, CInt(typ))
        ' Regulus (22) at 29°35' Leo and Aldebaran (7) at 9°32' Gemini in 1982.
        Assert.Equal("Regulus", Trim(Mid(gw1, 17 * 22 - 16, 17)))
        Assert.True(Roznica(pa(22), 149.6) < 0.3, "Regulus " & pa(22))
        Assert.True(Roznica(pa(7), 69.5) < 0.3, "Aldebaran " & pa(7))
    End Sub
End Class

' Gwiazdy stałe > Tranzyty precesyjne: the table of the stars' precession to the radix.
Public Class TranzytyPrecesyjneTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub TranzytyPrecesyjneBezBledu()
        Osoba(Function(f) f.mnuPrecesja, "Testowa")
        Dim tabela = CType(Forma("frmAspektyW"), frmAspektyW)
        Czekaj()
        Assert.Equal("TRANZYTY PRECESYJNE GWIAZD", tabela.lblAspekt.Text)
        Assert.True(tabela.dgvTabela.Rows.Count > 0)
        ' The table is made while its window loads; no fault reaches the message loop.
        Assert.Empty(bledy)
    End Sub
End Class

' Profekcja: the year asked (2025) and the place, the profection chart with its table of
' dignities; the toolbar's Solariusz profekcyjny, the solar return of that year.
Public Class ProfekcjaTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub ProfekcjaISolariuszProfekcyjny()
        Osoba(Function(f) f.mnuProfekcje, "Demowska")
        Dim rok = CType(Forma("frmMiastaMR"), frmMiastaMR)
        Assert.True(rok.Visible)
        rok.cboMiasta.Text = "Warszawa" : rok.Data.Value = New Date(2025, 6, 1)
        rok.cmdOK.PerformClick() : Czekaj()
        Narysowany()
        Assert.Equal(2025, CInt(ysol))
        ' Whole-sign houses from the Ascendant's sign; the sign of the year 38 signs on.
        Assert.Equal(30 * Int(xA(1) / 30), x(1))
        Assert.Equal((Int(xA(1) / 30) + 38) Mod 12 + 1, CInt(prof))
        Assert.Equal(sA(1), s1(1))
        Assert.Empty(komunikaty)
        My.Forms.frmAstrolog.mnuSolProfek.PerformClick() : Czekaj()
        Assert.Equal("profeksol", horoskop) : Assert.Equal(2, CInt(typ))
        ' The Sun back on its radix place in March 2025.
        Assert.Equal(2025, CInt(ypro)) : Assert.Equal(3, CInt(mpro))
        Assert.True(Roznica(s1(1), sA(1)) < 0.01, "Słońce solariusza " & s1(1))
        Assert.Equal(sA(1), s2(1))
    End Sub
End Class

' Antiscia: radix A and its points mirrored over the solstice axis.
Public Class AntisciaTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub AntisciaOdbijajaPunkty()
        Osoba(Function(f) f.mnuAntiscia, "Testowa")
        Narysowany()
        Assert.Equal(2, CInt(typ))
        For p As Integer = 1 To 5
            Assert.True(Roznica(s1(p), 180 - sA(p)) < 0.001, "antiscjum " & p)
            Assert.Equal(sA(p), s2(p))
        Next
        Assert.Empty(komunikaty)
    End Sub
End Class

' Syzygia: the chart of the new or full Moon before birth.
Public Class SyzygiaTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub SyzygiaToNowPrzedUrodzeniem()
        Osoba(Function(f) f.mnuSyzygia, "Testowa")
        Narysowany()
        ' The new Moon of 17.09.1982, ten days before Testowa Anna's birth.
        Assert.Equal(1982, CInt(y)) : Assert.Equal(9, CInt(m)) : Assert.Equal(17, CInt(d))
        Assert.True(Roznica(s1(1), s1(2)) < 0.5, "Słońce " & s1(1) & " Księżyc " & s1(2))
        Assert.Equal("19", aw)
        ' The wheel's eclipse check, not the eclipse table of lw "f".
        Assert.NotEqual("zacma", odkryj)
        Assert.Empty(komunikaty)
    End Sub
End Class

' Animodar: the radix, the planet found as Animodar and the question whether to rectify, asked
' once (answered Nie).
Public Class AnimodarTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub AnimodarPytaRaz()
        Osoba(Function(f) f.mnuAnimodar, "Testowa")
        Narysowany()
        Czekaj()
        Assert.Equal(1, komunikaty.Where(Function(k) k.Contains("Animodarem jest")).Count())
        Assert.DoesNotContain(komunikaty, Function(k) k.Contains("Błąd nr"))
        Assert.Equal("animodar", horoskop) : Assert.Equal("20", aw)
    End Sub
End Class

' Astrokartografia: the radix and Powrót to the map, with the strip at the foot of frm1; a press on
' the map shows the houses and planets of that place in the strip; Rodzaj mapy > Konturowa draws
' the map again, Analiza > Szukanie czasu lists the passages of the planets' lines over a town;
' Nowy draws the map of another person.
Public Class AstrokartografiaTests
    Inherits WykresDemoBaza

    ' The radix of Testowa Anna, then Powrót: the map and its strip.
    Private Shared Function MapaPoPowrocie() As frm1
        Osoba(Function(f) f.mnuAstrokar, "Testowa")
        Narysowany()
        My.Forms.frmAstrolog.mnuPowrot.PerformClick() : Czekaj()
        Assert.Equal("v", lw)
        Return Narysowany()
    End Function

    ' A press of the left button on the map where the pointer stands over the place at longitude
    ' dl and latitude sz (astroMove leaves them in x0, y0), as the window gets it from the user;
    ' Mono reads the button from its pointer state. Then the release.
    Private Shared Sub Nacisnij(ByVal mapa As frm1, ByVal dl As Double, ByVal sz As Double, ByVal puszczenie As Action)
        Dim stan = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim okno = GetType(Form).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        x0 = dl : y0 = sz
        stan.SetValue(Nothing, MouseButtons.Left)
        okno.Invoke(mapa, {Message.Create(mapa.Handle, &H201, New IntPtr(1), New IntPtr(200 << 16 Or 300))})
        Czekaj()
        puszczenie()
        stan.SetValue(Nothing, MouseButtons.None)
        okno.Invoke(mapa, {Message.Create(mapa.Handle, &H202, IntPtr.Zero, New IntPtr(200 << 16 Or 300))})
        Czekaj()
    End Sub

    Private Shared Function Przed(ByVal okno As Form, ByVal mapa As frm1) As Boolean
        Dim mdi = My.Forms.frmAstrolog.Controls.OfType(Of MdiClient)().First()
        Return mdi.Controls.GetChildIndex(okno) < mdi.Controls.GetChildIndex(mapa)
    End Function

    ' Powrót: the strip stands at the foot of frm1, under the map, as frm1_Activated places it, and
    ' nothing stands over the map (the strip stood at its top and the radix stayed painted round it).
    <Fact>
    Public Sub PowrotStawiaPasekPodMapa()
        Dim mapa = MapaPoPowrocie()
        Dim pas = CType(Forma("frmAstropas"), frmAstropas)
        Assert.True(pas.Visible)
        Assert.Equal(mapa.Bottom - pas.Height, pas.Top)
        Assert.Equal(mapa.Left, pas.Left)
        Assert.True(Przed(pas, mapa))
        Assert.Empty(bledy)
    End Sub

    ' A press on Wrocław: the strip, in front of the map, shows the houses of that place at the
    ' birth moment (the radix houses of Testowa Anna, born there) and the planets of the moment.
    <Fact>
    Public Sub KlikNaMapiePokazujeDomyIPlanety()
        Dim mapa = MapaPoPowrocie()
        Dim pas = CType(Forma("frmAstropas"), frmAstropas)
        Nacisnij(mapa, 17 + 2 / 60, 51 + 7 / 60,
                 Sub()
                     Assert.True(Przed(pas, mapa))
                     Assert.True(pas.lblDomy.Visible And pas.lblPlanety.Visible And pas.lblKolko.Visible)
                     Assert.Equal("Położenie domów - Placidus", pas.lblMapa.Text)
                     For i As Integer = 1 To 12
                         Assert.True(Roznica(x(i), xA(i)) < 0.01, "dom " & i & " " & x(i) & " " & xA(i))
                     Next
                     Assert.Equal(sA(1), s(1))
                 End Sub)
        ' The release gives the strip back to the towns near the pointer.
        Assert.True(pas.lblMiasta1.Visible And Not pas.lblDomy.Visible)
        ' On Afryka (as Wybór mapy > Afryka sets it) the pointer 353 and 82 pixels into the map
        ' (x1, y1) stands over Cairo.
        astromapa = "Afryka" : wloz = True : mapa.Refresh() : Czekaj()
        Cursor.Position = New Point(My.Forms.frmAstrolog.Left + 10 + bmtF + 24 + 353, My.Forms.frmAstrolog.Top + 167 + 82)
        GetType(Form).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(mapa, {Message.Create(mapa.Handle, &H200, IntPtr.Zero, IntPtr.Zero)})
        Assert.True(Math.Abs(x0 - 31.23) < 0.1 And Math.Abs(y0 - 30.04) < 0.1, x0 & " " & y0)
        Assert.Empty(bledy)
    End Sub

    ' After a press on another place (the Urals), Konturowa and Szukanie czasu for Wrocław: the Sun
    ' next culminates there on 28.09.1982 at 11:42 CET.
    <Fact>
    Public Sub MapaKonturowaISzukanieCzasu()
        Dim mapa = MapaPoPowrocie()
        Nacisnij(mapa, 58, 55, Sub() Assert.Equal(58.0, lm))
        Dim malowania As Integer = 0
        AddHandler mapa.Paint, Sub() malowania += 1
        My.Forms.frmAstrolog.mnuKonturowa.PerformClick() : Czekaj()
        Assert.False(mapkol)
        Assert.True(malowania > 0)
        My.Forms.frmAstrolog.mnuAstrokanC.PerformClick() : Czekaj()
        Dim szukanie = CType(Forma("frmAstrokanC"), frmAstrokanC)
        Assert.True(szukanie.Visible)
        Assert.Equal("Wrocław", szukanie.cboMiasto.Text)
        szukanie.cmdSzukaj.PerformClick() : Czekaj()
        Dim slonce As String = szukanie.lstCzasy.Items.Cast(Of Object).Select(Function(o) o.ToString()).Single(Function(t) t.StartsWith("Słońce MC"))
        Dim czas As Date = Date.ParseExact(slonce.Substring(slonce.Length - 16), "dd.MM.yyyy HH:mm", Nothing)
        Assert.InRange(czas, New Date(1982, 9, 28, 11, 41, 0), New Date(1982, 9, 28, 11, 44, 0))
        ' Wyjście: back to the map with its toolbar and strip, and with the odkryj to which the
        ' pointer and the presses on the map answer (frm1_MouseMove, frm1_MouseUp).
        szukanie.cmdExit.PerformClick() : Czekaj()
        Assert.True(odkryj = "" Or odkryj = "astropas", odkryj)
        Assert.True(My.Forms.frmAstrolog.menuForm.Visible And My.Forms.frmAstrolog.mnuAnaliza.Visible)
        Assert.True(Przed(Forma("frmAstropas"), mapa))
        Assert.Empty(bledy)
    End Sub

    ' Nowy from the map, Demowska Barbara, Wykreśl: her map comes with the strip, in front of it,
    ' and a press on Warszawa, where she was born, shows her radix houses.
    <Fact>
    Public Sub NowyPokazujePasek()
        Dim mapa = MapaPoPowrocie()
        My.Forms.frmAstrolog.mnuNowy.PerformClick() : Czekaj()
        WybierzOsobe("Demowska")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Czekaj()
        Assert.Equal("v", lw)
        Dim pas = CType(Forma("frmAstropas"), frmAstropas)
        Assert.True(pas.Visible And Przed(pas, mapa))
        Assert.Equal(mapa.Bottom - pas.Height, pas.Top)
        Nacisnij(mapa, 21 + 1 / 60, 52 + 14 / 60, Sub() Assert.True(pas.lblDomy.Visible And Roznica(x(10), xA(10)) < 0.01, "MC " & x(10) & " " & xA(10)))
        Assert.Empty(bledy)
    End Sub
End Class
