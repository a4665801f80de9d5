' The three chart items that had no handler: Horoskop > Kontaktowy > Wektor chwili and Zegar
' kontaktowy, Tranzyty > Mundoskop tranzytowy, clicked from a fresh start and driven through the
' data form frmDane (Próbny Adam) and the date form frmMiastaDMR (Warszawa, 2025) to the chart in frm1.
Public Class KontaktoweMenuTests
    Inherits TranzytKontaktBaza

    ' The main window after its start (Timer1 ends the fade-in with Roboczy.porownaj), the menu item
    ' clicked, then Próbny Adam typed into the data form it opens and Wykreśl.
    Private Shared Function Wybierz(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem)) As frmAstrolog
        Dim glowne = Start(pozycja)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Assert.True(dane.Visible)
        dane.txtImie.Text = "Adam" : dane.txtNazwisko.Text = "Próbny"
        dane.Data.Value = New DateTime(1985, 12, 3) : dane.Czas.Value = New DateTime(1985, 12, 3, 3, 41, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 57 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 3 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        lm = 19 + 57 / 60 : bm = 50 + 3 / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Return glowne
    End Function

    ' The moment in the date form: Warszawa, 15.12.2025 12:00 CET, then OK.
    Private Shared Sub Chwila()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick()
    End Sub

    ' Wektor chwili: the radix of Próbny Adam joined with the moment, point by point at the middle
    ' of the shorter arc (kontakt), and kept in the session's list as "Wektor chwili".
    <Fact>
    Public Sub WektorChwiliLaczyRadixZChwila()
        Dim glowne = Wybierz(Function(f) f.mnuWektorChwili)
        Chwila()
        Dim wykres = CType(Forma("frm1"), frm1)
        Assert.True(wykres.Visible)
        wykres.Refresh() : Application.DoEvents()
        Assert.Contains("WEKTOR CHWILI", glowne.Text)
        Assert.Equal("k", lw)
        Assert.Equal("Wektor chwili", nieradix)
        Dim wektor As Double = s(1)
        ' The Sun of the moment, recomputed from the moment the chart keeps: about 263.7°.
        czasgw() : pozycje("")
        Assert.True(Roznica(s(1), 263.7) < 1, "Słońce chwili " & s(1))
        Assert.True(Roznica(wektor, (sA(1) + s(1)) / 2) < 0.01, "wektor " & wektor)
        wykres.Hide()
    End Sub

    ' Zegar kontaktowy: the radix joined with the running clock, started at the moment and place of
    ' the date form.
    <Fact>
    Public Sub ZegarKontaktowyLaczyRadixZZegarem()
        Dim glowne = Wybierz(Function(f) f.mnuKontZegar)
        Chwila()
        Dim wykres = CType(Forma("frm1"), frm1)
        Assert.True(wykres.Visible)
        wykres.Refresh() : Application.DoEvents()
        Assert.Contains("HOROSKOP KONTAKTOWY ZEGAROWY", glowne.Text)
        Assert.Equal("Zegar kontaktowy", nieradix)
        Assert.Equal("Warszawa", mt)
        Assert.Equal(2025, CInt(y))
        Dim wektor As Double = s(1)
        czasgw() : pozycje("")
        Assert.True(Roznica(wektor, (sA(1) + s(1)) / 2) < 0.01, "zegar kontaktowy " & wektor)
        wykres.Hide()
    End Sub

    ' Mundoskop tranzytowy: the moment's planets and the radix's, both in the houses of the Prime
    ' Vertical (Campanus), in the two rings of the mundoscope.
    <Fact>
    Public Sub MundoskopTranzytowyRysujeObaKregi()
        Dim glowne = Wybierz(Function(f) f.mnuMundoskopTranzytowy)
        Chwila()
        Dim wykres = CType(Forma("frm1"), frm1)
        Assert.True(wykres.Visible)
        wykres.Refresh() : Application.DoEvents()
        Assert.Contains("MUNDOSKOP TRANZYTOWY", glowne.Text)
        Assert.Equal("tmundoskop", horoskop)
        Assert.NotEqual(0.0, sAmund(1))
        Assert.Equal(sAmund(1), s2(1))
        Assert.True(Roznica(s1(1), s2(1)) > 0.1)
        wykres.Hide()
    End Sub

    ' The radix's point 18 in the mundoscope's second ring lies opposite its point 15, in the
    ' positions (w2) that the chart's aspects read, as for every other radix point.
    <Fact>
    Public Sub MundoskopTranzytowyStawiaPunkt18Radixu()
        Wybierz(Function(f) f.mnuMundoskopTranzytowy)
        Chwila()
        Dim wykres = CType(Forma("frm1"), frm1)
        wykres.Refresh() : Application.DoEvents()
        Assert.True(Roznica(s2(18), s2(15) + 180) < 0.01, "punkt 18 " & s2(18))
        Assert.Equal(s2(18), w2(18))
        wykres.Hide()
    End Sub
End Class
