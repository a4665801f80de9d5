' Tranzyty > Szukanie figur tranzytowych, after a radix: the data
' form (Testowa Anna from the Demo list), frmFiguryTranzytowe (bodies, figures, period), then the
' list of frmFigury, which the end of the main window's fade fills (obliczFigury, szukanieFigur).
Public Class FiguryTranzytoweTests
    Inherits TranzytKontaktBaza

    ' The slow planets (Jupiter to Pluto) over 2025, every figure kind: the transits' aspects to the
    ' radix make figures, each listed with its dates; among them the grand trine of transiting Pluto
    ' (1°-3° Aquarius) with Anna's Sun (4° Libra) and Chiron, present from the first day.
    <Fact>
    Public Sub SzukanieFigurListujeFiguryRoku()
        ' Her radix first, repainted (frm1 replays it from druk0.prn), then Menu and the search.
        Dim glowne = Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Wybierz(dane.cboOsoby, "Testowa")
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany().Refresh() : Application.DoEvents()
        glowne.mnuMenu.PerformClick() : glowne.mnuFiguryTranzytowe.PerformClick() : Application.DoEvents()
        Wybierz(dane.cboOsoby, "Testowa")
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim okno = CType(Forma("frmFiguryTranzytowe"), frmFiguryTranzytowe)
        Assert.True(okno.Visible)
        okno.optRok.Checked = True : okno.txtRok.Value = 2025
        For Each planeta As CheckBox In {okno.chkPlaneta1, okno.chkPlaneta2, okno.chkPlaneta3, okno.chkPlaneta4, okno.chkPlaneta5, okno.chkPlaneta6}
            planeta.Checked = False
        Next
        okno.cmdOK.PerformClick()
        Dim lista = CType(Forma("frmFigury"), frmFigury)
        Dim zegar = Stopwatch.StartNew()
        While Not lista.lblIleFigur.Text.StartsWith("znalezione") And zegar.ElapsedMilliseconds < 120000
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        Dim wiersze = lista.dgvFigury.Rows.Cast(Of DataGridViewRow)().ToList()
        Assert.NotEmpty(wiersze)
        Assert.Equal("znalezione figury: " & wiersze.Count, lista.lblIleFigur.Text)
        For Each r As DataGridViewRow In wiersze
            Dim od = Date.ParseExact(CStr(r.Cells(2).Value), "dd.MM.yyyy  HH:mm", Nothing)
            Dim doKonca = Date.ParseExact(CStr(r.Cells(3).Value), "dd.MM.yyyy  HH:mm", Nothing)
            Assert.InRange(od, New Date(2025, 1, 1), doKonca)
            Assert.InRange(doKonca, od, New Date(2026, 1, 2))
        Next
        Assert.Contains(wiersze, Function(r) CStr(r.Cells(1).Value) = "wielki trygon" And CStr(r.Cells(4).Value) = "Pluton" And CStr(r.Cells(5).Value) = "Słońce Chiron" And CStr(r.Cells(2).Value).StartsWith("01.01.2025"))
        lista.Hide()
    End Sub
End Class

' Horoskop > Porównawczy, Demowska Barbara (A) and Testowa Anna (B) through the
' memory panel, then the chart's Figury page and its "Zmień Orby Rad." item.
Public Class FiguryPorownawczeTests
    Inherits TranzytKontaktBaza

    ' The page lists the figures of B's points with A's: among them the grand trine of Anna's Asc
    ' (12° Sagittarius) with Barbara's Moon (13° Leo) and North Node (13° Aries). "Zmień Orby Rad."
    ' takes each person's own aspects with the transit orbs (set 4 of Zakres, here all 0) and back.
    <Fact>
    Public Sub FiguryPorownawczeIZmianaOrbow()
        Dim glowne = Start(Function(f) f.menuAstrolog1.Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Horoskop").DropDownItems.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Porównawczy"))
        Dim dane = CType(Forma("frmDane"), frmDane)
        For Each osoba As String() In {({"A", "Demowska"}), ({"B", "Testowa"})}
            If osoba(0) = "B" Then dane.optPamiecB.Checked = True
            Wybierz(dane.cboOsoby, osoba(1))
            dane.cmdWprowadzDane.PerformClick() : Application.DoEvents()
        Next
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        glowne.mnuFigury.PerformClick() : Application.DoEvents()
        Dim trygon As Func(Of Boolean) = Function() Enumerable.Range(1, lz).Any(Function(n) figpla(n) = "wielki trygon" And figtra(n) = "13" And figrad(n) = " 215")
        Dim wszystkie As Integer = lz
        Assert.True(wszystkie > 100, "figur: " & wszystkie)
        Assert.True(trygon())
        Assert.True(glowne.mnuZakres.Visible)
        For f1 As Integer = 1 To 18 : For i As Integer = 1 To 27 : For k As Integer = 1 To 27 : zasp(3, i, k, f1) = 0 : Next : Next : Next
        glowne.mnuZakres.PerformClick() : Application.DoEvents()
        Assert.InRange(CInt(lz), 1, wszystkie - 100)
        Assert.False(trygon())
        glowne.mnuZakres.PerformClick() : Application.DoEvents()
        Assert.Equal(wszystkie, CInt(lz))
        Assert.True(trygon())
        wykres.Hide()
    End Sub
End Class
