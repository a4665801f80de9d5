' Tranzyty > Tranzyty okresowe in the graphic presentation, clicked from a fresh
' start: the data form (Demowska Barbara from the Demo list), then frmPlanety's options, then the
' graph drawn in frm1.
Public MustInherit Class TranzytyOkresoweBaza
    Inherits TranzytKontaktBaza

    Protected Shared Function Opcje() As frmPlanety
        Start(Function(f) f.mnuTranzytyOkresowe)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("Demowska"))
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim okno = CType(Forma("frmPlanety"), frmPlanety)
        Assert.True(okno.Visible)
        okno.optPrezentacjaGraficzna.PerformClick() : Application.DoEvents()
        Return okno
    End Function
End Class

Public Class TranzytyOkresoweTests
    Inherits TranzytyOkresoweBaza

    ' The Sun with the slow planets to the radix planets over May 2025: the graph steps through
    ' the month (the Sun from 10°48' Taurus on 1 May to 10°43' Gemini at its end, 1 June 00:00),
    ' against the zodiac scale of the radix planets.
    <Fact>
    Public Sub WykresMiesiacaPrzesuwaSlonce()
        Dim okno = Opcje()
        okno.chkPlaneta0.Checked = True
        okno.optMiesięczny.PerformClick()
        okno.Data.Value = New Date(2025, 5, 1)
        okno.cmdOk.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal("t", lw)
        Assert.Equal(5, CInt(cykl)) : Assert.Equal(1, CInt(jas))
        Assert.Equal(2025, CInt(ytd)) : Assert.Equal(5, CInt(mtd))
        Assert.True(Roznica(t(1, 0), 40.8) < 0.3, "Słońce 1 maja " & t(1, 0))
        Assert.True(Roznica(s(1), 70.7) < 0.3, "Słońce 1 czerwca " & s(1))
        Assert.Equal("01.06.2025  00:00", My.Forms.frmAstrolog.mnuCzas.Text)
        ' Następny under the graph: the options form opens again for the next period.
        My.Forms.frmAstrolog.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.True(CType(Forma("frmPlanety"), frmPlanety).Visible)
        wykres.Hide()
    End Sub
End Class

Public Class TranzytyAscTests
    Inherits TranzytyOkresoweBaza

    ' Tranzyty Asc do radixu asks the day and place (frmMiastaDMR): 15 December 2025 in Gdańsk.
    ' The curves run from the transiting Ascendant, which passes every radix body in the day.
    <Fact>
    Public Sub AscDoRadixuBiegnieZAscendentem()
        Dim okno = Opcje()
        okno.optAsc.PerformClick()
        okno.cmdOk.PerformClick()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Gdańsk" : dmr.txtDlugStopien.Value = 18 : dmr.txtDlugMinuty.Value = 39
        dmr.txtSzerStopien.Value = 54 : dmr.txtSzerMinuty.Value = 21 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 0, 0, 0))
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal(6, CInt(cykl)) : Assert.Equal(1, CInt(czas))
        ' At the end of the day (16 December 00:00) the curves stand at the Ascendant of that moment.
        Assert.Equal(16, CInt(d))
        Assert.Equal(x(1), spl)
        ' The Sun's curve (twice its distance from the Ascendant) has run through conjunction and
        ' opposition: its values over the day span the whole scale.
        Dim slonce = Enumerable.Range(0, 720).Select(Function(o) t(1, o)).ToList()
        Assert.True(slonce.Max() - slonce.Min() > 300, "od " & slonce.Min() & " do " & slonce.Max())
        wykres.Hide()
    End Sub
End Class
