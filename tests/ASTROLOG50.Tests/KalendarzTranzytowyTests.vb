' Tranzyty > Kalendarz tranzytowy, clicked from a fresh start: the data form,
' then the place and month (frmMiastaMR), then the calendar of that month of 2025.
Public Class KalendarzTranzytowyTests
    Inherits TranzytKontaktBaza

    ' Demowska Barbara from the Demo list, Wykreśl, Warszawa and May 2025: the heading names the
    ' month, and the days hold transit aspects to her radix written with the symbols of the font
    ' Astrolog4 (planet, aspect, planet).
    <Fact>
    Public Sub KalendarzTranzytowyPokazujeMiesiacRoku2025()
        Start(Function(f) f.mnuKalendarzTranzyt)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("Demowska"))
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim mr = CType(Forma("frmMiastaMR"), frmMiastaMR)
        Assert.True(mr.Visible)
        mr.cboMiasta.Text = "Warszawa"
        mr.Data.Value = New Date(2025, 5, 1)
        mr.cmdOK.PerformClick()
        Dim kalendarz = CType(Forma("frmKalendarz"), frmKalendarz)
        Dim aspekty(,) As String = Nothing
        Dim zegar = Stopwatch.StartNew()
        While zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Threading.Thread.Sleep(20)
            If kalendarz.lblKalendarz.Text.EndsWith("2025") Then
                aspekty = CType(GetType(frmKalendarz).GetField("tabAsp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(kalendarz), String(,))
                If Not String.IsNullOrEmpty(aspekty(31, 1)) Or Not String.IsNullOrEmpty(aspekty(30, 1)) Then Exit While
            End If
        End While
        Assert.Equal("KALENDARZ TRANZYTOWY  maj 2025", kalendarz.lblKalendarz.Text)
        Assert.Equal(2025, CInt(y)) : Assert.Equal(5, CInt(m))
        Dim wpisy = Enumerable.Range(1, 31).SelectMany(Function(dz) Enumerable.Range(1, 100).Select(Function(j) aspekty(dz, j))).Where(Function(w) Not String.IsNullOrEmpty(w)).ToList()
        Assert.NotEmpty(wpisy)
        ' Each entry: an optional retrograde mark, then planet, aspect and radix point.
        Assert.All(wpisy, Sub(w) Assert.Matches("^(""| ) ?[A-R][o-u][A-R]", w))
        ' Nowy: the data form again for the next person, not covered by the calendar's window.
        CType(Forma("frmAstrolog"), frmAstrolog).mnuNowy.PerformClick()
        Assert.True(dane.Visible)
        Dim kolor = NaEkranie(dane.cboOsoby)
        Assert.True(kolor.GetBrightness() > 0.3, kolor.ToString)
    End Sub
End Class
