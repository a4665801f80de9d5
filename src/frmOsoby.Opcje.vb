' Routes the checked-state changes of this form's option buttons to one of two shared routines,
' ustaw and wstaw, which are defined elsewhere in the partial class. The optDom buttons, the set
' from optKoniunkcja to optOpozycja, optDowolny, optPozytywny, optNegatywny, the optPlaneta
' buttons and optAsc all call ustaw with no arguments. The twelve buttons from optBar to optRyb
' call wstaw, first moving focus to txtOrb when opt7 or opt8 is checked. No handler reads sender
' or e, so both routines have to work out the current selection from the controls' Checked
' properties themselves.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged fires when a button becomes checked and also when it becomes unchecked.
    ''' Moving the selection from one optDom button to another therefore calls ustaw twice, once for
    ''' each button. Because nothing tells ustaw which button changed, it has to work from the
    ''' controls' current state rather than assume it was called for the newly checked one.
    ''' </summary>
    Private Sub optDom4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom4.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom5.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom6.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom7.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom8.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom9.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom10.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom11_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom11.CheckedChanged
        ustaw()
    End Sub

    Private Sub optDom12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDom12.CheckedChanged
        ustaw()
    End Sub

    ''' <summary>
    ''' The buttons from optKoniunkcja to optOpozycja go through the same ustaw call as the optDom
    ''' set. Changing either set triggers identical work, and neither handler passes on which set
    ''' changed.
    ''' </summary>
    Private Sub optKoniunkcja_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optKoniunkcja.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPolsekstyl_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPolsekstyl.CheckedChanged
        ustaw()
    End Sub

    Private Sub optSekstyl_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSekstyl.CheckedChanged
        ustaw()
    End Sub

    Private Sub optKwadratura_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optKwadratura.CheckedChanged
        ustaw()
    End Sub

    Private Sub optTrygon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optTrygon.CheckedChanged
        ustaw()
    End Sub

    Private Sub optKwinkunks_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optKwinkunks.CheckedChanged
        ustaw()
    End Sub

    Private Sub optOpozycja_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOpozycja.CheckedChanged
        ustaw()
    End Sub

    ''' <summary>
    ''' optDowolny, optPozytywny and optNegatywny also call ustaw. Switching between two of them
    ''' raises one event for the button being cleared and one for the button being set, so ustaw
    ''' runs twice.
    ''' </summary>
    Private Sub optDowolny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDowolny.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPozytywny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPozytywny.CheckedChanged
        ustaw()
    End Sub

    Private Sub optNegatywny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optNegatywny.CheckedChanged
        ustaw()
    End Sub

    ''' <summary>
    ''' Each button from optBar to optRyb uses this same two-step body. A change to the pattern has
    ''' to be copied into all twelve handlers, or they will behave differently.
    ''' </summary>
    Private Sub optBar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optBar.CheckedChanged
        ' Focus moves to txtOrb only when opt7 or opt8 is checked, and it moves before wstaw runs,
        ' so wstaw already sees txtOrb as the focused control. When neither is checked, focus
        ' stays on the button the user clicked.
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        ' wstaw runs whether or not focus moved. Like ustaw, it gets no indication of which button
        ' changed, and it also runs for the button being unchecked.
        wstaw()
    End Sub

    Private Sub optByk_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optByk.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optBli_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optBli.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optRak_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRak.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optLew_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optLew.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optPan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPan.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optWag_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optWag.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optSko_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSko.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optStr_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStr.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optKoz_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optKoz.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optWod_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optWod.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    Private Sub optRyb_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRyb.CheckedChanged
        If opt7.Checked = True Or opt8.Checked = True Then txtOrb.Focus()
        wstaw()
    End Sub

    ''' <summary>
    ''' The optPlaneta buttons listed here call ustaw exactly as the optDom set does. A planet
    ''' button only triggers ustaw if it has its own handler with a Handles clause like these.
    ''' </summary>
    Private Sub optPlaneta1a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta1a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta2a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta2a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta3a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta3a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta4a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta4a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta5a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta5a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta6a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta6a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta7a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta7a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta8a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta8a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta10a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta10a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta11a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta11a.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta12a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlaneta12a.CheckedChanged
        ustaw()
    End Sub

    ''' <summary>
    ''' optAsc shares the ustaw call with the optPlaneta buttons, so selecting it triggers the same
    ''' work as choosing any of them.
    ''' </summary>
    Private Sub optAsc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optAsc.CheckedChanged
        ustaw()
    End Sub

End Class
