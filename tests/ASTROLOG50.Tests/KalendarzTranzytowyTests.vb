' Tranzyty > Kalendarz tranzytowy, clicked from a fresh start: the data form,
' then the place and month (frmMiastaMR), then the calendar of that month of 2025.
Public Class KalendarzTranzytowyTests
    Inherits TranzytKontaktBaza

    ' Demowska Barbara (or Testowa Anna) from the Demo list, Wykreśl, Warszawa and May (March)
    ' 2025: the heading names the month, and the days hold transit aspects to her radix written
    ' with the symbols of the font Astrolog4 (planet, aspect, planet).
    <Theory>
    <InlineData("Demowska", 5, "maj")>
    <InlineData("Testowa", 3, "marzec")>
    Public Sub KalendarzTranzytowyPokazujeMiesiacRoku2025(ByVal osoba As String, ByVal mies As Integer, ByVal nazwa As String)
        Start(Function(f) f.mnuKalendarzTranzyt)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(osoba))
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim mr = CType(Forma("frmMiastaMR"), frmMiastaMR)
        Assert.True(mr.Visible)
        mr.cboMiasta.Text = "Warszawa"
        mr.Data.Value = New Date(2025, mies, 1)
        mr.cmdOK.PerformClick()
        Dim kalendarz = CType(Forma("frmKalendarz"), frmKalendarz)
        Dim aspekty(,) As String = Nothing
        Dim zegar = Stopwatch.StartNew()
        While zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Threading.Thread.Sleep(20)
            If kalendarz.lblKalendarz.Text.EndsWith(nazwa & " 2025") Then
                aspekty = CType(GetType(frmKalendarz).GetField("tabAsp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(kalendarz), String(,))
                If Not String.IsNullOrEmpty(aspekty(31, 1)) Or Not String.IsNullOrEmpty(aspekty(30, 1)) Then Exit While
            End If
        End While
        Assert.Equal("KALENDARZ TRANZYTOWY  " & nazwa & " 2025", kalendarz.lblKalendarz.Text)
        Assert.Equal(2025, CInt(y)) : Assert.Equal(mies, CInt(m))
        Dim wpisy = Enumerable.Range(1, 31).SelectMany(Function(dz) Enumerable.Range(1, 100).Select(Function(j) aspekty(dz, j))).Where(Function(w) Not String.IsNullOrEmpty(w)).ToList()
        Assert.NotEmpty(wpisy)
        ' Each entry: an optional retrograde mark, then planet, aspect and radix point.
        Assert.All(wpisy, Sub(w) Assert.Matches("^(""| ) ?[A-R][o-u][A-R]", w))
        ' March has six rows and Testowa's 31st seven entries: in print the seventh opens the right
        ' column on the cell's third line (its time at x 158, y 696), not in the row above.
        If mies = 3 Then
            Dim podglad As New Printing.PreviewPrintController
            Dim druk = CType(Forma("frmDruk"), frmDruk).PrintDocument1
            druk.PrintController = podglad : druk.Print()
            Dim strona = CType(podglad.GetPreviewPageInfo()(0).Image, Bitmap)
            Assert.Contains(Enumerable.Range(150, 40), Function(px) Enumerable.Range(696, 16).Any(Function(py) strona.GetPixel(px, py).GetBrightness() < 0.5))
        End If
        ' Nowy: the data form again for the next person, not covered by the calendar's window.
        CType(Forma("frmAstrolog"), frmAstrolog).mnuNowy.PerformClick()
        Assert.True(dane.Visible)
        Dim kolor = NaEkranie(dane.cboOsoby)
        Assert.True(kolor.GetBrightness() > 0.3, kolor.ToString)
    End Sub
End Class
