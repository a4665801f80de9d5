' The ephemeris charts (dynamic ephemerides, the planetary crystal, Poprzedni and Następny, the
' elective analysis, the magnifier, the chosen optimum's chart, a chosen eclipse as a chart, the
' ephemeris calendar, Horoskop after a derivation, and the head, the file name, the town list and
' the restored record of Szukanie ingresu),
' each from the program's start through its menus and forms. A class for each job, so that each
' starts from the program's start.
Public MustInherit Class EfemerydyBaza
    Inherits TranzytKontaktBaza

    ' Under Mono a closed dialog's window may still get a paint message; the program drops that
    ' error (ApplicationEvents.vb), as these tests do. Any other error ends the test.
    Private Shared obsluga As Boolean
    Public Sub New()
        If obsluga Then Exit Sub
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        obsluga = True
    End Sub

    Protected Shared Sub Klik(ByVal siatka As DataGridView, ByVal wiersz As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(siatka, {New DataGridViewCellEventArgs(1, wiersz)})
        Application.DoEvents()
    End Sub

    ' A place and moment typed into frmMiastaDMR, then OK.
    Protected Shared Sub Warszawa(ByVal chwila As DateTime)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = chwila.Date : UstawCzas(dmr.Czas, chwila)
        dmr.cmdOK.PerformClick() : Application.DoEvents()
    End Sub

    ' A town and month chosen in frmMiastaMR, then OK.
    Protected Shared Sub Miesiac(ByVal miasto As String, ByVal miesiacRoku As Integer)
        Dim mr = CType(Forma("frmMiastaMR"), frmMiastaMR)
        mr.cboMiasta.Text = miasto : mr.Data.Value = New Date(2025, miesiacRoku, 1)
        mr.cmdOK.PerformClick() : Application.DoEvents()
    End Sub

    ' Testowa Anna typed into frmDane (as HoroskopTranzytowyTests does) and drawn as a radix.
    Protected Shared Function RadixAnny() As frm1
        Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        dane.txtImie.Text = "Anna" : dane.txtNazwisko.Text = "Testowa"
        dane.Data.Value = New DateTime(1982, 9, 27) : dane.Czas.Value = New DateTime(1982, 9, 27, 12, 12, 0)
        dane.txtMiasto.Text = "Wrocław" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 17 : dane.txtDlugMinuty.Value = 2 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 51 : dane.txtSzerMinuty.Value = 7 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        lm = 17 + 2 / 60 : bm = 51 + 7 / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Return Narysowany()
    End Function

    ' The main window's fade-in and what it starts when it ends (a table's calculation).
    Protected Shared Sub Rozjasnienie()
        Dim zegar = Stopwatch.StartNew()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        While glowne.Timer1.Enabled And zegar.ElapsedMilliseconds < 60000
            Application.DoEvents() : Threading.Thread.Sleep(5)
        End While
    End Sub
End Class

Public Class EfemerydyDynamiczneTests
    Inherits EfemerydyBaza

    ' Aspekty efemerydalne > Dynamiczne, 15.12.2025 12:00 Warszawa: a grid row for each body in
    ' its sign down to ij (aspefedyn); Space steps the chart a day on.
    <Fact>
    Public Sub AspektyDynamiczneRysujaSieIKroczaSpacja()
        Start(Function(f) f.mnuAspektyEfemDynam)
        Warszawa(New DateTime(2025, 12, 15, 12, 0, 0))
        Dim wykres = Narysowany()
        Assert.InRange(CInt(ik1), 12, 15)
        Assert.Equal(36 + 30 * ik1, CInt(ij))
        Assert.True(Roznica(s(1), 263.7) < 0.5, "Słońce " & s(1))
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(wykres, {New KeyPressEventArgs(" "c)})
        wykres.Refresh() : Application.DoEvents()
        Assert.Equal(16, CInt(d))
        Assert.True(Roznica(s(1), 264.7) < 0.5, "Słońce " & s(1))
        wykres.Hide()
    End Sub
End Class

Public Class KrysztalyTests
    Inherits EfemerydyBaza

    ' Tabela i linie aspektów efemerydalnych, the Sun conjunct the Moon in 2025: the wheel's path
    ' and the table of the twelve new Moons (rysujWielobok), from 29.01.2025 12:36 UT.
    <Fact>
    Public Sub KoniunkcjeSlonca_IKsiezyca2025()
        Dim glowne = Start(Function(f) f.mnuKrysztaly)
        Dim szukanie = CType(Forma("frmSzukanie"), frmSzukanie)
        szukanie.txtDataP.Value = 2025 : szukanie.txtDataK.Value = 2025
        szukanie.optPlatra0.Checked = True : szukanie.optAspekt0.Checked = True : szukanie.optPlarad1.Checked = True
        ' The toolbar's time field shows each aspect as it is found, and is cleared at the end.
        Dim daty As New List(Of String)
        AddHandler glowne.mnuCzas.TextChanged, Sub() daty.Add(glowne.mnuCzas.Text)
        szukanie.cmdOK.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.Equal("krysztaly", horoskop)
        Assert.Equal(11, CInt(lp))
        Assert.Contains(daty, Function(t) t IsNot Nothing AndAlso t.StartsWith("29.01.2025") AndAlso t.Contains("12:3"))
        Assert.Contains(daty, Function(t) t IsNot Nothing AndAlso t.StartsWith("20.12.2025") AndAlso t.Contains("01:4"))
    End Sub
End Class

Public Class EfemerydyTabelaryczneNastepnyTests
    Inherits EfemerydyBaza

    ' Efemerydy planetarne > Tabelaryczne for 10.2025, then Następny and Poprzedni step the month.
    <Fact>
    Public Sub NastepnyIPoprzedniZmieniajaMiesiac()
        Dim glowne = Start(Function(f) f.mnuTabelaryczne)
        Dim mr = CType(Forma("frmMR"), frmMR)
        mr.Data.Value = New Date(2025, 10, 1)
        mr.cmdOK.PerformClick() : Application.DoEvents()
        Assert.Equal("październik 2025", CType(Forma("frmEfemerydy"), frmEfemerydy).lblData.Text)
        ' The table is closed and shown again (its Load computes the month). Under Mono the closed
        ' window keeps asking to be painted, so no message loop runs after it here.
        glowne.mnuNastepny.PerformClick()
        Assert.Equal("listopad 2025", CType(Forma("frmEfemerydy"), frmEfemerydy).lblData.Text)
        glowne.mnuPoprzedni.PerformClick() : glowne.mnuPoprzedni.PerformClick()
        Dim tabela = CType(Forma("frmEfemerydy"), frmEfemerydy)
        Assert.Equal("wrzesień 2025", tabela.lblData.Text)
        ' The Sun of 1 September 2025, 0h UT: 08°50' Virgo.
        Assert.Equal("08°50' Pan", CStr(tabela.dgvTabela.Rows(0).Cells(1).Value))
    End Sub
End Class

Public Class SzukanieAspektuNastepnyTests
    Inherits EfemerydyBaza

    ' Szukanie aspektu, the Sun conjunct the Moon from 15.12.2025 in Warszawa: the new Moon of
    ' 20.12.2025 01:43 UT, Następny the next one (18.01.2026 19:52 UT), Poprzedni back. (A place
    ' typed without a zone table keeps universal time.)
    <Fact>
    Public Sub NastepnyIPoprzedniSzukajaKolejnegoAspektu()
        Dim glowne = Start(Function(f) f.mnuAspektyEfem)
        CType(Forma("frmSzukanie"), frmSzukanie).cmdOK.PerformClick() : Application.DoEvents()
        Warszawa(New DateTime(2025, 12, 15, 12, 0, 0))
        Narysowany()
        Assert.Equal({2025, 12, 20, 43}, {CInt(y), CInt(m), CInt(d), CInt(f)})
        glowne.mnuNastepny.PerformClick() : Narysowany()
        Assert.Equal({2026, 1, 18, 52}, {CInt(y), CInt(m), CInt(d), CInt(f)})
        Assert.True(Roznica(s(1), s(2)) < 0.05, "Słońce " & s(1) & ", Księżyc " & s(2))
        glowne.mnuPoprzedni.PerformClick() : Narysowany().Hide()
        Assert.Equal({2025, 12, 20}, {CInt(y), CInt(m), CInt(d)})
    End Sub
End Class

Public Class AnalizaElekcyjnaTests
    Inherits EfemerydyBaza

    ' Elekcja, a marriage in 12.2025 in Białystok with the void Moon only: the analysis in the form
    ' finds 15 periods; Analiza elekcyjna writes it in frm1, through the whole chain of eleOK
    ' (elekrok 12 when it is complete; the button sets it to 0).
    <Fact>
    Public Sub AnalizaElekcyjnaRysujeSieWOknieHoroskopu()
        Start(Function(f) f.mnuElekcja)
        Dim elekcja = CType(Forma("frmElekcja"), frmElekcja)
        elekcja.cmdOK.PerformClick() : Application.DoEvents()
        Miesiac("Białystok", 12)
        Assert.Equal(15, CInt(ele))
        elekcja.cmdHoroskop.PerformClick()
        Assert.Equal(0, CInt(elekrok))
        Narysowany().Hide()
        Assert.Equal("Elekcja", odkryj)
        Assert.Equal(12, CInt(elekrok))
        Assert.Equal(15, CInt(ele))
    End Sub
End Class

Public Class OptimumHoroskopTests
    Inherits EfemerydyBaza

    ' Elekcja > Wybierz optimum, period 11 (22.12.2025 15:53 - 24.12.2025 21:42 UT) > Horoskop:
    ' the elective chart of its middle, 23.12.2025 18:48 UT, the Sun at 2° Capricorn.
    <Fact>
    Public Sub HoroskopOptimumToKoloWybranejChwili()
        Start(Function(f) f.mnuElekcja)
        Dim elekcja = CType(Forma("frmElekcja"), frmElekcja)
        elekcja.cmdOK.PerformClick() : Application.DoEvents()
        Miesiac("Białystok", 12)
        elekcja.cmdWybór.PerformClick() : Application.DoEvents()
        Dim optimum = CType(Forma("frmOptimum"), frmOptimum)
        Klik(optimum.dgvOkresy, 10)
        optimum.cmdHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal({2025, 12, 23, 18}, {CInt(y), CInt(m), CInt(d), CInt(g)})
        Assert.InRange(CInt(f), 47, 49)
        Assert.True(Roznica(s1(1), 272.2) < 0.3, "Słońce " & s1(1))
        ' Powrót: the list of periods again, no longer under the chart.
        CType(Forma("frmAstrolog"), frmAstrolog).mnuPowrot.PerformClick()
        Assert.True(optimum.Visible)
        Assert.NotEqual(Color.White.ToArgb(), NaEkranie(optimum.cmdHoroskop).ToArgb())
    End Sub
End Class

Public Class LupaDoRadixuTests
    Inherits EfemerydyBaza

    ' Testowa Anna relocated to Warszawa, Do radixu, then the magnifier: its aspect lines fill
    ' the table (all pairs of the two wheels, past 100 rows), the Sun's conjunction with itself at
    ' orb 0 first; its clock does not run, so the chart keeps its moment.
    <Fact>
    Public Sub LupaTabelaAspektowIMomentHoroskopu()
        Dim wykres = RadixAnny()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.mnuRelokacja.PerformClick()
        Dim relokacja = CType(Forma("frmRelokacja"), frmRelokacja)
        relokacja.cboMiasta.Text = "Warszawa" : relokacja.cmdOK.PerformClick() : Application.DoEvents()
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        Dim lupa = CType(Forma("frmLupa"), frmLupa)
        glowne.imgLupa.PerformClick() : Application.DoEvents()
        lupa.Refresh() : Application.DoEvents()
        Assert.False(lupa.Timer1.Enabled)
        lupa.mnuTabelkaTak.PerformClick() : Application.DoEvents()
        Assert.InRange(lupa.dgvTabela.Rows.Count, 101, 400)
        Assert.Equal(1, CInt(tabAsp(1, 1)))
        Assert.Equal("0", CStr(lupa.dgvTabela.Rows(0).Cells(4).Value))
        lupa.Close() : Application.DoEvents()
        Assert.Equal({1982, 9, 27, 12, 12}, {CInt(y), CInt(m), CInt(d), CInt(g), CInt(f)})
    End Sub
End Class

Public Class ZacmienieHoroskopTests
    Inherits EfemerydyBaza

    ' Zaćmienia Słońca from 2025 in Białystok, the first row (29.03.2025 11:48) and Horoskop: the
    ' chart of that moment in frm1, the Sun and the Moon together near 9° Aries. The chart repainted
    ' from its kept copy (druk0.prn read), Tabela computes the list again beside it, and its third
    ' row (17.02.2026 13:13) is charted as well: the Sun and the Moon near 28°50' Aquarius.
    <Fact>
    Public Sub WybraneZacmienieToHoroskopJegoChwili()
        Dim glowne = Start(Function(f) f.mnuZacSlonca)
        Miesiac("Białystok", 1)
        Rozjasnienie()
        Dim lista = CType(Forma("frmZacmienia"), frmZacmienia)
        Assert.Equal("29.03.2025", CStr(lista.dgvTabela.Rows(0).Cells(1).Value))
        Assert.Equal("11:48", CStr(lista.dgvTabela.Rows(0).Cells(2).Value))
        Klik(lista.dgvTabela, 0)
        glowne.mnuHoroskop.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.False(lista.Visible)
        Assert.StartsWith("29.03.2025  11:48", databiez)
        Assert.True(Roznica(s1(1), 9) < 0.2 And Roznica(s1(2), 9) < 0.2, "Słońce " & s1(1) & ", Księżyc " & s1(2))
        wykres.Refresh() : Application.DoEvents()
        glowne.mnuPowrot.PerformClick() : Application.DoEvents()
        Rozjasnienie()
        lista = CType(Forma("frmZacmienia"), frmZacmienia)
        Assert.Equal("17.02.2026", CStr(lista.dgvTabela.Rows(2).Cells(1).Value))
        Klik(lista.dgvTabela, 2)
        glowne.mnuHoroskop.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.StartsWith("17.02.2026  13:13", databiez)
        Assert.True(Roznica(s1(1), 328.83) < 0.2 And Roznica(s1(2), 328.83) < 0.2, "Słońce " & s1(1) & ", Księżyc " & s1(2))
    End Sub

    ' The row the table shows chosen, with no click, is the row Horoskop charts: the first
    ' row on the run's first table, a clicked row after Tabela, the first row again in the table
    ' Tabela shows anew after that row's chart.
    <Fact>
    Public Sub HoroskopBezKliknieciaToPokazanyWiersz()
        Dim glowne = Start(Function(f) f.mnuZacSlonca)
        Miesiac("Białystok", 1)
        For Each wiersz As Integer In {-1, 1, -1}
            Rozjasnienie()
            Dim lista = CType(Forma("frmZacmienia"), frmZacmienia)
            If wiersz >= 0 Then lista.dgvTabela.CurrentCell = lista.dgvTabela.Rows(wiersz).Cells(1) : Klik(lista.dgvTabela, wiersz)
            Dim oczekiwany = CStr(lista.dgvTabela.CurrentRow.Cells(1).Value) & "  " & CStr(lista.dgvTabela.CurrentRow.Cells(2).Value)
            glowne.mnuHoroskop.PerformClick() : Application.DoEvents()
            Narysowany()
            Assert.StartsWith(oczekiwany, databiez)
            glowne.mnuPowrot.PerformClick() : Application.DoEvents()
        Next
    End Sub

    ' The first eclipse's chart, Do radixu: the data form without the chart over it; Testowa
    ' Anna, Wykreśl: no moment is asked, the eclipse of 29.03.2025 round her radix; Następny the one of
    ' 21.09.2025 round the same radix.
    <Fact>
    Public Sub DoRadixuZacmienieWokolRadixu()
        Dim glowne = Start(Function(f) f.mnuZacSlonca)
        Miesiac("Białystok", 1)
        Rozjasnienie()
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        glowne.mnuDoradixu.PerformClick() : Application.DoEvents()
        Assert.False(Forma("frm1").Visible)
        WybierzOsobe("Testowa")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Assert.False(Forma("frmMiastaDMR").Visible)
        Narysowany()
        Assert.True(Roznica(s1(1), 8.99) < 0.01 And Roznica(s2(1), 184.02) < 0.01, "Słońce " & s1(1) & ", radix " & s2(1))
        glowne.mnuNastepny.PerformClick() : Narysowany()
        Assert.True(Roznica(s1(1), 179.08) < 0.01 And Roznica(s2(1), 184.02) < 0.01, "Słońce " & s1(1) & ", radix " & s2(1))
    End Sub
End Class

Public Class KalendarzEfemerydalnyTests
    Inherits EfemerydyBaza

    ' Kalendarz efemerydalny 03.2025 Białystok: the lunar eclipse of 14.03 holds the cell alone
    ' (the full Moon's label lay on it); Kontynuacja gives April, its full Moon on 13.04.
    <Fact>
    Public Sub ZacmienieBezFazyIKontynuacja()
        Dim glowne = Start(Function(f) f.mnuKalendarzEfem)
        Miesiac("Białystok", 3)
        Rozjasnienie()
        Assert.Equal("Zaćm.Ks. ", TABKDRUK(14, 1))
        Assert.DoesNotContain("Pełnia ", Enumerable.Range(1, 12).Select(Function(j) TABKDRUK(14, j)))
        glowne.mnuKontynuacja.PerformClick() : Application.DoEvents()
        Assert.Equal(4, CInt(mp))
        Assert.Contains("Pełnia ", Enumerable.Range(1, 12).Select(Function(j) TABKDRUK(13, j)))
    End Sub
End Class

Public Class DerywacjaHoroskopTests
    Inherits EfemerydyBaza

    ' Derywacja of Testowa Anna's radix from house 7, then Horoskop: the radix cusps again, in the
    ' wheel and in what Figury and Sabiańskie read (xx1).
    <Fact>
    Public Sub HoroskopPoDerywacjiMaDomyRadixu()
        RadixAnny()
        Dim radix() As Double = xx1.Clone()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.mnuDerywacja.PerformClick() : Application.DoEvents()
        Dim derywacja = CType(Forma("frmDerywacje"), frmDerywacje)
        derywacja.cboDom.SelectedIndex = 6 : derywacja.cmdOK.PerformClick()
        Narysowany()
        Assert.Equal(radix(7), xx1(1))
        glowne.mnuHoroskop.PerformClick() : Narysowany().Hide()
        Assert.Equal(radix.Skip(1).Take(12), xx1.Skip(1).Take(12))
    End Sub
End Class

Public Class CyklePoAspektachTests
    Inherits EfemerydyBaza

    ' Aspekty efemerydalne > Graficzne, Anuluj, then Cykle deklinacyjne: the planets of the cycles
    ' can be chosen, as after a fresh start (the aspects' aspefem does not carry over).
    <Fact>
    Public Sub CykleDeklinacyjnePoAspektachMajaWyborPlanet()
        Dim glowne = Start(Function(f) f.mnuAspektyEfemGraf)
        CType(Forma("frmPlanety"), frmPlanety).cmdAnuluj.PerformClick() : Application.DoEvents()
        glowne.mnuCykle.PerformClick() : Application.DoEvents()
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.True(planety.Visible)
        Assert.True(planety.fraPlanetyWybrane.Enabled)
    End Sub
End Class

Public Class OptimumPoRadixieTests
    Inherits EfemerydyBaza

    ' Testowa Anna's radix, Menu, then Elekcja > Wybierz optimum > Horoskop: the elective chart is
    ' headed by its own kind (podglowka prints nieradix), not "Radix".
    <Fact>
    Public Sub HoroskopElekcyjnyPoRadixieNazywaSiebie()
        RadixAnny()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.mnuMenu.PerformClick() : Application.DoEvents()
        glowne.mnuElekcja.PerformClick() : Application.DoEvents()
        Dim elekcja = CType(Forma("frmElekcja"), frmElekcja)
        elekcja.cmdOK.PerformClick() : Application.DoEvents()
        Miesiac("Białystok", 12)
        elekcja.cmdWybór.PerformClick() : Application.DoEvents()
        CType(Forma("frmOptimum"), frmOptimum).cmdHoroskop.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.Equal("elekcja", horoskop)
        Assert.Equal("Horoskop elekcyjny", nieradix)
    End Sub
End Class

Public Class SzukanieIngresuTests
    Inherits EfemerydyBaza

    ' Szukanie ingresu, the Sun into Capricorn from 15.12.2025 in Warszawa: 21.12.2025 15:03 UT.
    ' The head's second line names the planet and the sign, "! w ?" under the title, not an aspect
    ' ("Koniunkcja ! z *", over half as long as the title).
    <Fact>
    Public Sub IngresSlonecaNazywaPlaneteIZnak()
        Start(Function(f) f.mnuIngresy)
        Dim szukanie = CType(Forma("frmSzukanie"), frmSzukanie)
        szukanie.optZnak9.Checked = True
        szukanie.cmdOK.PerformClick() : Application.DoEvents()
        Warszawa(New DateTime(2025, 12, 15, 12, 0, 0))
        Dim wykres = Narysowany()
        Assert.Equal({2025, 12, 21, 15, 3}, {CInt(y), CInt(m), CInt(d), CInt(g), CInt(f)})
        ' The left and right end of the ink of each line of the head, left of the wheel.
        Dim linie As New List(Of Integer())
        Using obraz As New Bitmap(wykres.ClientSize.Width, wykres.ClientSize.Height)
            wykres.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            Dim wLinii As Boolean = False
            For py As Integer = 0 To 120
                Dim rzad As Integer = py
                Dim x = Enumerable.Range(0, obraz.Width \ 3 - 10).Where(Function(px) obraz.GetPixel(px, rzad).GetBrightness() < 0.8).ToArray()
                If x.Length = 0 Then wLinii = False : Continue For
                If Not wLinii Then linie.Add({x.First(), x.Last()}) : wLinii = True
                linie.Last()(0) = Math.Min(linie.Last()(0), x.First()) : linie.Last()(1) = Math.Max(linie.Last()(1), x.Last())
            Next
        End Using
        wykres.Hide()
        Dim tytul = linie(0)(1) - linie(0)(0), ingres = linie(1)(1) - linie(1)(0)
        Assert.True(ingres < tytul / 4, "tytuł " & tytul & ", ingres " & ingres)
    End Sub

    ' The same ingress saved by Obraz: the file takes the job's name, the planet and the sign
    ' (znakZodiaku), not "Słońce-" alone.
    <Fact>
    Public Sub ObrazIngresuNazywaZnak()
        Dim glowne = Start(Function(f) f.mnuIngresy)
        CType(Forma("frmSzukanie"), frmSzukanie).optZnak9.Checked = True
        CType(Forma("frmSzukanie"), frmSzukanie).cmdOK.PerformClick() : Application.DoEvents()
        Warszawa(New DateTime(2025, 12, 15, 12, 0, 0))
        Narysowany()
        zapisPDF = True
        Using New ZamykaczKomunikatow
            glowne.mnuObraz.PerformClick()
        End Using
        IO.File.Delete(sciezynka)
        Assert.Equal("Ingres planetarny Słońce-Koziorożec 21-12-2025 15-03 Warszawa.png", IO.Path.GetFileName(sciezynka))
    End Sub

    ' The same ingress, Menu, Odtwórz horoskop ze spisu bieżącego and its entry: the data form names
    ' the planet and the sign, and the chart comes back at its moment, with its positions and the
    ' lines of its head (the record's dataplik was empty, CByte("") stopped the pick and left the
    ' place empty; its head's lines were memory A's).
    <Fact>
    Public Sub IngresOdtworzonyZeSpisuBiezacego()
        Dim glowne = Start(Function(f) f.mnuIngresy)
        CType(Forma("frmSzukanie"), frmSzukanie).optZnak9.Checked = True
        CType(Forma("frmSzukanie"), frmSzukanie).cmdOK.PerformClick() : Application.DoEvents()
        Warszawa(New DateTime(2025, 12, 15, 12, 0, 0))
        Narysowany()
        Dim planety = s1.Clone(), glowka = {databiez, osoba2, osoba3}
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Dim dane = CType(Forma("frmDane"), frmDane)
        Wybierz(dane.cboBiezacaPamiec, "Ingres planetarny")
        Assert.Equal({"Słońca w Koziorożca", "Warszawa"}, {dane.txtNazwisko.Text, dane.txtMiasto.Text})
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.Equal(glowka, {databiez, osoba2, osoba3})
        For i As Integer = 1 To 12
            Assert.True(Roznica(planety(i), s1(i)) < 0.01, i & ": " & s1(i) & " zamiast " & planety(i))
        Next
    End Sub

    ' "Warszawa" typed into the town list of the event's form (its first key loads the list, whose
    ' first entry replaces the text) and Enter: no entry is picked (the list's entries end in their
    ' record number) and the program goes on; a pick from the list then fills the place.
    <Fact>
    Public Sub EnterPoWpisanymMiescie()
        Start(Function(f) f.mnuIngresy)
        CType(Forma("frmSzukanie"), frmSzukanie).cmdOK.PerformClick() : Application.DoEvents()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Dim klawisz = Sub(znak As Char) GetType(ComboBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dmr.cboMiasta, {New KeyPressEventArgs(znak)})
        klawisz("W"c) : dmr.cboMiasta.Text = "Warszawa" : klawisz(ChrW(13))
        Application.DoEvents()
        Wybierz(dmr.cboMiasta, "Warszawa")
        Assert.Equal({"Warszawa", "21"}, {dmr.txtMiasto.Text, dmr.txtDlugStopien.Text})
    End Sub
End Class
