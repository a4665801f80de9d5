' Periodic harmonic transits: the options accept OK and start the chart.
Public Class HarmontraTests
    <Fact>
    Public Sub OkStartsTheChartWithTheChosenOptions()
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        ' the start-up values, as the main window sets them once it shows (porownaj)
        If Not sprawdz Then DataFilesTests.DaneObok() : Roboczy.porownaj() : sprawdz = True
        horoskop = "okresharmontra" : lw = "t" : skalaX = 1 : skalaY = 1 : skalaF = 1
        MiesiaceTestowe()
        Dim f As frmHarmontra = My.Forms.frmHarmontra
        Dim blad As String = ""
        Dim zapisz As Threading.ThreadExceptionEventHandler = Sub(s, a) If a.Exception.ToString().Contains("frmHarmontra") Then blad = a.Exception.ToString()
        AddHandler Application.ThreadException, zapisz
        f.Show()
        Application.DoEvents()
        RemoveHandler Application.ThreadException, zapisz
        Assert.True(blad = "", blad)
        ' The first activation takes the data form's harmonic and orb (24, 0°05'); a wider orb is
        ' capped for the 5th harmonic.
        Assert.Equal(My.Forms.frmDane.lblMinuty.Value, f.lblMinuty.Value)
        f.lblStopnie.Value = 1
        f.txtHarmon1.Value = 5
        Assert.Equal(5, CInt(har))
        Assert.Equal(40, CInt(f.lblMinuty.Value))
        ' a click checks the option, then raises Click
        f.optOkreslony.Checked = True : f.optOkreslony.PerformClick()
        Assert.Equal(3, CInt(rw))
        f.optMiesiąc.Checked = True
        f.chkPlaneta6.Checked = True
        f.chkPlanetaMid0.Checked = True
        f.optMinutowa.Checked = True
        f.cmdOk.PerformClick()
        ' the table presentation (frm1, the graphic one, needs a screen of at least 1280x720)
        Assert.False(grafik, "grafik")
        Assert.Equal(5, CInt(cykl))
        Assert.Equal(3, CInt(kw))
        Assert.Equal("t", okresowe)
        Assert.True(pewu(7))
        Assert.True(planetaMid(0))
        Assert.False(f.Visible)
        Assert.True(My.Forms.frmAspektyW.Visible)
        My.Forms.frmAspektyW.Close()
        f.Close()
        My.Forms.frmAstrolog.Timer1.Stop() : My.Forms.frmAstrolog.Hide()
    End Sub

    ' Roczny period (free length, daily) from 1.03.2019 ends on 29.02.2020; moving the start year
    ' to 2018 ends it on 28.02.2019 (the end day came from February 2028 and threw).
    <Fact>
    Public Sub RocznyOkresDoLutego()
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        If Not sprawdz Then DataFilesTests.DaneObok() : Roboczy.porownaj() : sprawdz = True
        horoskop = "okresharmontra" : lw = "t" : skalaX = 1 : skalaY = 1 : skalaF = 1
        MiesiaceTestowe()
        Dim f As frmHarmontra = My.Forms.frmHarmontra
        f.Show() : Application.DoEvents()
        f.optDzień.Checked = True : f.optOkreslony.Checked = True
        f.DataP.Value = New Date(2019, 3, 1)
        f.optDowolny.Checked = True
        Assert.Equal(New Date(2020, 2, 29), f.DataK.Value.Date)
        f.DataP.Value = New Date(2018, 3, 1)
        Assert.Equal(New Date(2019, 2, 28), f.DataK.Value.Date)
        f.Close()
        My.Forms.frmAstrolog.Timer1.Stop() : My.Forms.frmAstrolog.Hide()
    End Sub

    ' The month-name tables the start-up fills (11-character slots and their lengths).
    Friend Shared Sub MiesiaceTestowe()
        miesiac = "" : miesiaclen = ""
        For Each n As String In {"styczeń", "luty", "marzec", "kwiecień", "maj", "czerwiec", "lipiec", "sierpień", "wrzesień", "październik", "listopad", "grudzień"}
            miesiac &= LSet(n, 11) : miesiaclen &= Format(n.Length, "00")
        Next
    End Sub
End Class

' Okresowe tranzyty harmoniczne of Testowa Anna, harmonic 5, in the yearly table of the calendar year.
Public Class HarmontraTabelaTests
    Inherits HarmoniczneBaza

    Private Shared Function Tabela(ByVal rok As Integer) As frmAspektyW
        Harmoniczny(Function(f) f.mnuTranOkresHarm, "Testowa", 5)
        Dim h = CType(Forma("frmHarmontra"), frmHarmontra)
        Assert.True(h.Visible And h.optRok.Checked And h.optKalendarzowy.Checked)
        h.Data.Value = New Date(rok, 1, 1)
        h.cmdOk.PerformClick() : Application.DoEvents()
        Dim t = CType(Forma("frmAspektyW"), frmAspektyW)
        Assert.True(t.Visible)
        Return t
    End Function

    ' The year chosen in "wybrany rok początkowy" is the table's year (the end year stayed the one
    ' the form offered).
    <Fact>
    Public Sub WybranyRokJestRokiemTabeli()
        Tabela(2025)
        Assert.Equal(New Date(2025, 1, 1), New Date(yp, mp, dp))
        Assert.Equal(New Date(2025, 12, 31), New Date(yk, mk, dk))
    End Sub

    ' Menu after the table closes it, and the next harmonic job shows its data form and options.
    <Fact>
    Public Sub MenuZamykaTabele()
        Dim t = Tabela(2025)
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.mnuMenu.PerformClick() : Application.DoEvents()
        Assert.True(t.IsDisposed, "tabela po Menu")
        Harmoniczny(Function(f) f.mnuTranOkresHarm, "Testowa", 5)
        Assert.True(Forma("frmHarmontra").Visible)
    End Sub
End Class
