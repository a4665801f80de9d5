' Tranzyty > Zegar tranzytowy, clicked from a fresh start: radix A in the inner
' ring under the moment of the clock, and the clock moving on with the minute (frm1.Timer1).
Public Class ZegarTranzytowyTests
    Inherits TranzytKontaktBaza

    ' Demowska Barbara from the Demo list (memory A), Wykreśl, then Bydgoszcz: radix A's Sun in the
    ' inner ring (s2), her name in the head; a minute behind the present, the clock's next tick
    ' moves the chart to the present minute and the head with it.
    <Fact>
    Public Sub ZegarTranzytowyRysujeRadixIIdzieZMinuta()
        Start(Function(f) f.mnuZegarTranzytowy)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("Demowska"))
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Bydgoszcz" : dmr.txtDlugStopien.Value = 18 : dmr.txtDlugMinuty.Text = "0"
        dmr.txtSzerStopien.Value = 53 : dmr.txtSzerMinuty.Value = 7 : dmr.txtStrefa.Text = "1"
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal(2, CInt(typ))
        Assert.Equal("t", lw)
        Assert.Equal("Barbara Demowska", Trim(osobaA1))
        Assert.Equal(sA(1), s2(1))
        Assert.True(Roznica(sA(1), 351.5) < 1, "Słońce radix " & sA(1))
        Assert.True(wykres.Timer1.Enabled)
        ' A minute behind: Timer1_Tick adds it and draws the chart again.
        Dim przed As Integer = (Now.Minute + 59) Mod 60
        f = przed
        Dim zegar = Stopwatch.StartNew()
        While zegar.ElapsedMilliseconds < 2500
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        Assert.NotEqual(przed, CInt(f))
        Assert.Equal(databiez, osoba2)
        Assert.Contains(":" & Format(CInt(f), "00"), osoba2)
        Assert.True(wykres.Timer1.Enabled)
        wykres.Hide()
    End Sub
End Class

' A chart drawn after a clock chart stays on its date (the clock's frm1.Timer1 went on
' stepping it).
Public Class PoZegarzeTests
    Inherits ProgresjeBaza

    ' Zegar, Menu, then Barbara's transits for 27.12.2025 in Gdańsk: still on its date after 3 s.
    <Fact>
    Public Sub PoZegarzeTranzytyStojaNaSwojejDacie()
        Start(Function(f) f.mnuZegary).mnuMenu.PerformClick()
        Dane(Function(f) f.mnuHoroskopTranzytowy, "Demowska")
        Data(New DateTime(2025, 12, 27, 12, 0, 0), "Gdańsk")
        Narysowany()
        Dim przed As String = databiez
        Dim zegar = Stopwatch.StartNew()
        While zegar.ElapsedMilliseconds < 3000
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        Assert.Equal(przed, databiez)
        BezBledow()
    End Sub
End Class
