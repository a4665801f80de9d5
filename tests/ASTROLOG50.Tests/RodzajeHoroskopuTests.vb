' Horoskop > Węzłów księżycowych, Poczęciowy, Osobowości planetarnej, Efemerydalny, Przestrzeń
' lokalna, Relacyjny and Kontaktowy > Wektor chwili, clicked from a fresh start and driven through
' their forms (frmDane, frmInfo, frmMiastaDMR, frmMiasta) to the chart drawn in frm1.
Public MustInherit Class RodzajeBaza
    Inherits TranzytKontaktBaza

    ' A sample person typed into the data form as the Demo list gives it (place, zone, zone table),
    ' then Wykreśl.
    Protected Shared Sub Osoba(ByVal kto As String)
        Dim p As Object() = New Dictionary(Of String, Object()) From {
            {"Anna", {"Testowa", New DateTime(1982, 9, 27, 12, 12, 0), "Wrocław", 17, 2, 51, 7, "1"}},
            {"Barbara", {"Demowska", New DateTime(1987, 3, 12, 7, 23, 34), "Warszawa", 21, 1, 52, 14, "3"}},
            {"Adam", {"Próbny", New DateTime(1985, 12, 3, 3, 41, 0), "Kraków", 19, 56, 50, 4, "141"}}}(kto)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Assert.True(dane.Visible)
        dane.txtImie.Text = kto : dane.txtNazwisko.Text = p(0)
        dane.Data.Value = CDate(p(1)).Date : dane.Czas.Value = p(1)
        dane.txtMiasto.Text = p(2) : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = p(3) : dane.txtDlugMinuty.Value = p(4) : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = p(5) : dane.txtSzerMinuty.Value = p(6) : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.txtTablica.Text = p(7) : dane.cboDomy.Text = "Placidus"
        lm = p(3) + p(4) / 60 : bm = p(5) + p(6) / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
    End Sub

    ' The moment and its place in the date form, then OK.
    Protected Shared Sub Chwila(ByVal miasto As String, ByVal dl As Integer, ByVal dlm As Integer, ByVal sz As Integer, ByVal szm As Integer, ByVal chwila As DateTime, ByVal strefa As String)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = miasto : dmr.txtDlugStopien.Value = dl : dmr.txtDlugMinuty.Value = dlm
        dmr.txtSzerStopien.Value = sz : dmr.txtSzerMinuty.Value = szm : dmr.txtStrefa.Text = strefa
        dmr.Data.Value = chwila.Date : UstawCzas(dmr.Czas, chwila)
        dmr.cmdOK.PerformClick() : Application.DoEvents()
    End Sub
End Class

Public Class WezlyKsiezycoweTests
    Inherits RodzajeBaza

    ' Demowska Barbara: the planets of her radix in twelve houses of 30° laid backwards from the
    ' North Node, the first cusp on the node.
    <Fact>
    Public Sub DomyOdWezlaWstecz()
        Start(Function(f) f.mnuWęzłyKsiężycowe)
        Osoba("Barbara")
        Dim wykres = Narysowany()
        Assert.Equal("w", lw)
        Assert.Equal("Węzły księżycowe", nieradix)
        Assert.Equal(sA(1), s1(1))
        Assert.True(Roznica(xx1(1), s1(15)) < 0.000001, "wierzchołek 1 " & xx1(1) & ", węzeł " & s1(15))
        Assert.True(Roznica(xx1(1), xA(1)) > 1)
        For k As Integer = 2 To 12
            Assert.True(Roznica(xx1(k), s1(15) - 30 * (k - 1)) < 0.000001, "wierzchołek " & k & ": " & xx1(k))
        Next
        wykres.Hide()
    End Sub
End Class

Public Class PoczeciowyTests
    Inherits RodzajeBaza

    ' Próbny Adam born on term, conceived in Kraków, through frmInfo's steps to the chart.
    Private Function PoczecieAdama() As frm1
        Start(Function(f) f.mnuPoczęciowy)
        Osoba("Adam")
        Dim info = CType(Forma("frmInfo"), frmInfo)
        Assert.True(info.Visible)
        info.cmdNext.PerformClick() : Application.DoEvents()
        info.cmdNext.PerformClick() : Application.DoEvents()
        info.txtMiasto.Text = "Kraków" : info.txtTablica.Text = "141"
        info.txtDlugStopien.Value = 19 : info.txtDlugMinuty.Value = 56 : info.txtSzerStopien.Value = 50 : info.txtSzerMinuty.Value = 4
        info.cmdNext.PerformClick() : Application.DoEvents()
        info.cmdNext.PerformClick() : Application.DoEvents()
        Assert.True(info.cmdOK.Enabled)
        info.cmdOK.PerformClick() : Application.DoEvents()
        Return Narysowany()
    End Function

    ' Próbny Adam born on term, conceived in Kraków: frmInfo's steps (term, first time, place,
    ' second time) rectify the birth so that the Moon of the conception stands on the Ascendant of
    ' the birth, and Wykreśl horoskop draws the chart of the conception about 273 days before it.
    <Fact>
    Public Sub KsiezycPoczeciaNaAscendencieUrodzenia()
        Dim wykres = PoczecieAdama()
        Assert.Equal("#", lw)
        Assert.Equal("Kraków", mt)
        Assert.True(Roznica(s(2), xA(1)) < 0.1 Or Roznica(s(2), xA(7)) < 0.1, "Księżyc poczęcia " & s(2) & ", Ascendent " & xA(1))
        Assert.InRange(jdA - jd, 250, 300)
        wykres.Hide()
    End Sub

    ' The place of the conception typed into frmInfo's town list and Enter: no entry is picked and
    ' the form goes on (an ArgumentException before); a pick from the list then fills the place.
    <Fact>
    Public Sub EnterPoWpisanymMiescie()
        Start(Function(f) f.mnuPoczęciowy)
        Osoba("Adam")
        Dim info = CType(Forma("frmInfo"), frmInfo)
        Dim klawisz = Sub(znak As Char) GetType(ComboBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(info.cboMiasta, {New KeyPressEventArgs(znak)})
        klawisz("K"c) : info.cboMiasta.Text = "Kraków" : klawisz(ChrW(13)) : Application.DoEvents()
        info.cboMiasta.Text = info.cboMiasta.Items.Cast(Of Object).First(Function(o) o.ToString.StartsWith("Kraków")).ToString : Application.DoEvents()
        Assert.Equal({"Kraków", "19"}, {info.txtMiasto.Text, info.txtDlugStopien.Text})
    End Sub

    ' The same conception, Do radixu: the list of the radix positions starts under the head
    ' (its zone line; the chart's record in druk0.prn), not over its date; Horoskop leads back.
    <Fact>
    Public Sub DoRadixuListaPodGlowka()
        Dim wykres = PoczecieAdama()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        Dim zapis As String()
        Using plik As New IO.FileStream(IO.Path.Combine(Application.StartupPath, "druk0.prn"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), czytnik As New IO.StreamReader(plik, Text.Encoding.Default)
            zapis = czytnik.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
        Dim y As Func(Of String, Single) = Function(p) CSng(Val(zapis.First(Function(w) w.StartsWith(p)).Split(","c).Last()))
        Assert.True(y("print,pozycje~radixowe") > y("print,czas~"), "lista na y " & y("print,pozycje~radixowe") & ", strefa na y " & y("print,czas~"))
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal("poczęcie", horoskop)
        wykres.Hide()
    End Sub
End Class

Public Class OsobowosciPlanetarnejTests
    Inherits RodzajeBaza

    ' Testowa Anna, Księżyc: the persona is the chart of the Sun's first passage over her natal Moon
    ' after the birth.
    <Fact>
    Public Sub PersonaKsiezycaToSlonceNaKsiezycuRadix()
        Start(Function(f) f.mnuPersonaKsiężyc)
        Osoba("Anna")
        Dim wykres = Narysowany()
        Assert.Equal("persona", horoskop)
        Assert.Equal("Persona", nieradix)
        Assert.True(Roznica(s(1), sA(2)) < 0.01, "Słońce " & s(1) & ", Księżyc radix " & sA(2))
        Assert.InRange(jd - jdA, 1, 366)
        wykres.Hide()
    End Sub

    ' The same persona, Do radixu (round her radix, with no Następny), Horoskop: the persona
    ' again, not a Planetariusz; Figury and Horoskop keep its moment (19.01.1983), not her birth's, as
    ' after Do radixu, Nowy and Wykreśl.
    <Fact>
    Public Sub PersonaDoRadixuIHoroskop()
        Dim glowne = Start(Function(f) f.mnuPersonaKsiężyc)
        Osoba("Anna")
        Dim wykres = Narysowany()
        Dim slonce As Double = s(1)
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        Assert.Equal(2, CInt(typ)) : Assert.False(glowne.mnuNastepny.Available)
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal("persona", horoskop) : Assert.Equal("Persona", nieradix) : Assert.Equal(1, CInt(typ))
        Assert.Equal(slonce, s(1), 6)
        glowne.mnuFigury.PerformClick() : glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal(1983, CInt(y))
        glowne.mnuDoradixu.PerformClick() : glowne.mnuNowy.PerformClick() : Application.DoEvents()
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        glowne.mnuFigury.PerformClick() : glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal("persona", horoskop) : Assert.Equal(1983, CInt(y))
        wykres.Hide()
    End Sub
End Class

Public Class EfemerydalnyTests
    Inherits RodzajeBaza

    ' Gdańsk, 15.12.2025 12:00 CET: the planets and houses of that moment (the Sun about 23°42'
    ' Sagittarius), not 0° Aries with no cusps.
    <Fact>
    Public Sub EfemerydalnyLiczyChwile()
        Start(Function(f) f.mnuEfemerydalny)
        Chwila("Gdańsk", 18, 39, 54, 21, New DateTime(2025, 12, 15, 12, 0, 0), "1")
        Dim wykres = Narysowany()
        Assert.Equal("Gdańsk", mt)
        Assert.True(Roznica(s1(1), 263.7) < 1, "Słońce " & s1(1))
        Assert.True(Roznica(s1(2), s1(1)) > 1)
        Assert.Equal(xx1(1), s1(13))
        Assert.True(Roznica(xx1(1), xx1(10)) > 30, "Ascendent " & xx1(1) & ", MC " & xx1(10))
        wykres.Hide()
    End Sub

    ' The hour's arrow down from 00:30 on 1 January 2025 (the box shows 23:30): the demo year ends
    ' there, so the time is held at 00:30 of that day.
    <Fact>
    Public Sub GodzinaWsteczPierwszegoStycznia()
        Start(Function(f) f.mnuEfemerydalny)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        ' The date goes through a day that is no step of the arrows from the opening day (today's),
        ' nor to 1 January (as UstawCzas does for the time).
        Dim dzien As DateTime = dmr.Data.Value
        dmr.Data.Value = New DateTime(2025, If(Math.Abs(dzien.Month - 6) = 1, 9, 6), If(Math.Abs(dzien.Day - 15) = 1, 10, 15))
        dmr.Data.Value = New DateTime(2025, 1, 1) : UstawCzas(dmr.Czas, New DateTime(2025, 1, 1, 0, 30, 0))
        dmr.Czas.Value = New DateTime(2025, 1, 1, 23, 30, 0)
        Assert.Equal(New DateTime(2025, 1, 1), dmr.Data.Value.Date)
        Assert.Equal(0, dmr.Czas.Value.Hour)
    End Sub

    ' With ephemeris time set (uniw 0, the fifth value of ustaw.txt), the form names it.
    <Fact>
    Public Sub CzasEfemerydalnyWFormularzu()
        Start(Function(f)
                  Deklar.uniw = 0
                  Return f.mnuEfemerydalny
              End Function)
        Assert.Equal("czas efemerydalny", CType(Forma("frmMiastaDMR"), frmMiastaDMR).lblCzas.Text)
    End Sub

    ' The message frame resized twice at the scale 1.5: the label takes its designer top 15 and
    ' font 12 times the scale each time (they were scaled again at each resize).
    <Fact>
    Public Sub KomunikatSkalowanyOdBazy()
        Start(Function(f) f.mnuEfemerydalny)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Dim bylo As Single() = {skalaX, skalaY}
        skalaX = 1.5 : skalaY = 1.5
        Try
            dmr.fraKomunikat.Width += 10 : dmr.fraKomunikat.Width += 10
            Assert.Equal({22.0F, 18.0F}, {dmr.lblKomunikat.Top, dmr.lblKomunikat.Font.Size})
        Finally
            skalaX = bylo(0) : skalaY = bylo(1) : dmr.fraKomunikat.Width -= 20
        End Try
    End Sub
End Class

Public Class PrzestrzenLokalnaTests
    Inherits RodzajeBaza

    ' Próbny Adam: przestrz turns the positions into the local sky (right ascension, declination,
    ' azimuth and height); the Moon's right ascension and declination follow from its longitude and
    ' latitude.
    Private Shared Sub Przestrzen()
        Start(Function(f) f.mnuPrzestrzen)
        Osoba("Adam")
        Narysowany()
        Assert.Equal("e", lw)
        ' The head names the local space, not the Radix the person's pick left.
        Assert.Equal("Przestrzeń lokalna", nieradix)
        Dim lam = s(2) * Math.PI / 180, bet = va(2) * Math.PI / 180
        Dim ra = Math.Atan2(Math.Sin(lam) * Math.Cos(eps) - Math.Tan(bet) * Math.Sin(eps), Math.Cos(lam)) * 180 / Math.PI
        Assert.True(Roznica(rek(2), ra) < 0.001, "rektascensja " & rek(2) & " zamiast " & ra)
        Assert.True(Math.Abs(ygrek(2) - Math.Asin(Math.Sin(bet) * Math.Cos(eps) + Math.Cos(bet) * Math.Sin(eps) * Math.Sin(lam)) * 180 / Math.PI) < 0.001)
    End Sub

    <Fact>
    Public Sub PrzestrzenLiczyNieboMiejsca()
        Przestrzen()
        CType(Forma("frm1"), frm1).Hide()
    End Sub

    ' A step (Zmień krok: 1 hour, Krok) keeps the kind: the title and the step form read "przestrzen".
    <Fact>
    Public Sub KrokZostajeWPrzestrzeni()
        Przestrzen()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        Dim ra As Double = rek(2)
        glowne.mnuZmiana.PerformClick() : Application.DoEvents()
        Dim ramka = CType(Forma("frmRamka"), frmRamka)
        ramka.optGodzina.Checked = True : ramka.nudKrok.Value = 1
        ramka.cmdOK.PerformClick() : Application.DoEvents()
        glowne.mnuKrok.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal("przestrzen", horoskop)
        Assert.Equal(4, CInt(g))
        Assert.Contains("PRZESTRZEŃ LOKALNA", glowne.Text)
        Assert.True(Roznica(rek(2), ra) > 0.2, "rektascensja Księżyca " & rek(2))
        CType(Forma("frm1"), frm1).Hide()
    End Sub
End Class

Public Class RelacyjnyTests
    Inherits RodzajeBaza

    ' Testowa Anna (A) and Próbny Adam (B) through the memory panel, Bydgoszcz as the place: the
    ' chart of the moment midway between the two births (30.04.1984), the Sun about 10° Taurus.
    <Fact>
    Public Sub RelacjaLezyMiedzyUrodzinami()
        Start(Function(f) f.mnuRelacyjny)
        Dim dane = CType(Forma("frmDane"), frmDane)
        For Each osoba As String() In {({"A", "Testowa"}), ({"B", "Próbny"})}
            If osoba(0) = "B" Then dane.optPamiecB.Checked = True
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
            ' The list opens on its first row: another row first, so that Testowa is chosen anew.
            dane.cboOsoby.SelectedIndex = 1
            dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(osoba(1)))
            dane.cboOsoby.DroppedDown = False : Application.DoEvents()
            dane.cmdWprowadzDane.PerformClick() : Application.DoEvents()
        Next
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim miasta = CType(Forma("frmMiasta"), frmMiasta)
        Assert.True(miasta.Visible)
        miasta.cboMiasta.Text = "Bydgoszcz" : miasta.cmdOK.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.Equal("n", lw)
        Assert.Equal("Bydgoszcz", mt)
        Assert.Equal(1982, CInt(yyA)) : Assert.Equal(1985, CInt(yyB))
        Assert.True(Math.Abs(jd - (jdA + jdB) / 2) < 1 / 1440, "chwila " & jd)
        Assert.True(Roznica(s1(1), 40.6) < 1, "Słońce " & s1(1))
        wykres.Hide()
    End Sub
End Class

Public Class WektorChwiliLukTests
    Inherits RodzajeBaza

    ' Demowska Barbara and the moment 15.07.2025 12:00 CEST in Gdynia: every point is the middle of
    ' the shorter arc between her radix and the moment (the Sun about 22° Taurus, not Scorpio), from
    ' a fresh start, whatever bw an earlier chart left.
    <Fact>
    Public Sub WektorNaKrotszymLuku()
        Start(Function(f) f.mnuWektorChwili)
        Osoba("Barbara")
        Chwila("Gdynia", 18, 32, 54, 31, New DateTime(2025, 7, 15, 12, 0, 0), "2")
        Narysowany()
        Dim wektor(5) As Double
        For k As Integer = 1 To 5 : wektor(k) = s(k) : Next
        czasgw() : pozycje("")
        For k As Integer = 1 To 5
            Dim luk As Double = (s(k) - sA(k) + 540) Mod 360 - 180
            Assert.True(Roznica(wektor(k), sA(k) + luk / 2) < 0.01, "punkt " & k & ": " & wektor(k))
        Next
        Assert.True(Roznica(wektor(1), 52.1) < 1, "Słońce " & wektor(1))
        CType(Forma("frm1"), frm1).Hide()
    End Sub
End Class

Public Class PlanetoidyPoPlanetariuszuTests
    Inherits RodzajeBaza

    ' Planetariusz > Wenus for Testowa Anna, Menu, then Planetoidy radix for Anna kept in the data
    ' form: the chart is headed by the kind of the form's record (podglowka prints nieradix), not by
    ' the return drawn before.
    <Fact>
    Public Sub PlanetoidyRadixPoPlanetariuszuToRadix()
        Dim glowne = Start(Function(f) f.mnuPlanetaWenus)
        Osoba("Anna")
        Narysowany()
        Assert.Equal("Planetariusz", nieradix)
        glowne.mnuMenu.PerformClick() : Application.DoEvents()
        glowne.mnuPlanetoidyRad.PerformClick() : Application.DoEvents()
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.Equal("planetoidy", horoskop)
        Assert.Equal("Radix", nieradix)
    End Sub
End Class
