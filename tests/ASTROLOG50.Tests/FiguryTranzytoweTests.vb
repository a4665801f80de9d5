' Issue 23 item 6: Tranzyty > Szukanie figur tranzytowych, clicked from a fresh start: the data
' form (Testowa Anna from the Demo list), frmFiguryTranzytowe (bodies, figures, period), then the
' list of frmFigury, which the end of the main window's fade fills (obliczFigury, szukanieFigur).
Public Class FiguryTranzytoweTests
    Inherits TranzytKontaktBaza

    ' The slow planets (Jupiter to Pluto) over 2025, every figure kind: the transits' aspects to the
    ' radix make figures, each listed with its dates; among them the grand trine of transiting Pluto
    ' (1°-3° Aquarius) with Anna's Sun (4° Libra) and Chiron, present from the first day.
    <Fact>
    Public Sub SzukanieFigurListujeFiguryRoku()
        Start(Function(f) f.mnuFiguryTranzytowe)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        ' The list starts on Testowa Anna: another person first, so that choosing her fills the form.
        dane.cboOsoby.SelectedIndex = 1
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("Testowa"))
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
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
