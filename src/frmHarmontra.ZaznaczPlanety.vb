' Click handlers for planet check boxes 4 to 16 keep the planet selection and the period options
' consistent. When graphical presentation is selected and horoskop equals "okresharmontra", boxes
' 12 and 13 exclude the other planets: checking either one clears boxes 0 to 11 and 14 to 16, and
' checking any of those clears 12 and 13. In graphical mode every handler then calls SprawdzCykl,
' so the cycle check always sees the adjusted selection. In the other presentation mode the
' handlers only recompute whether optRok may be used, and select optMiesiąc when it may not.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmHarmontra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Boxes 4 to 11 and 14 to 16 share this exact body, so a change to the exclusion rule or the
    ''' period rule must be made in each of those handlers.
    ''' </summary>
    Private Sub chkPlaneta4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta4.Click
        If optPrezentacjaGraficzna.Checked Then
            ' This reads chkPlaneta4.Checked, so the clear runs only when the box is checked;
            ' unchecking chkPlaneta4 leaves 12 and 13 as they are. Setting Checked in code raises
            ' no Click event on a CheckBox, so clearing 12 and 13 does not run their handlers and
            ' cannot cascade back into this one.
            If chkPlaneta4.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            ' SprawdzCykl runs after the exclusive boxes are cleared, so it sees the final
            ' selection; it also runs when horoskop differs and nothing was cleared.
            SprawdzCykl()
        Else
            ' Or and And do not short-circuit, so the Substring call runs on every click in this
            ' branch and horoskop must hold at least 14 characters. Example: optMinutowa
            ' unchecked, chkPlaneta1 checked, horoskop "okresharmontra"; the first 14 characters
            ' are "okresharmontra", not "okresharmondyr", so optRok becomes disabled.
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            ' A disabled optRok must not be left as the only chosen period, so the month option is
            ' forced on. If optMiesiąc is already checked, it is not set again.
            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the chkPlaneta4 handler; checking this box clears 12 and 13 only in graphical
    ''' mode with horoskop "okresharmontra".
    ''' </summary>
    Private Sub chkPlaneta5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta5.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta5.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            ' The result depends only on optMinutowa, chkPlaneta1 and horoskop, not on this box,
            ' so clicking box 5 re-applies the same optRok state.
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta6.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta6.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta7.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta7.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            ' Every path through the graphical branch ends here, so the cycle check follows each
            ' click in that mode.
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta8.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta8.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta9.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta9.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler behaves the same way as the chkPlaneta4 handler.
    ''' </summary>
    Private Sub chkPlaneta10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta10.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta10.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta11.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta11.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box 12 is one of the two exclusive boxes; checking it clears every other planet box except
    ''' 13.
    ''' </summary>
    Private Sub chkPlaneta12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta12.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta12.Checked And horoskop = "okresharmontra" Then
                ' chkPlaneta13 is not in this list, so 12 and 13 can both stay checked together
                ' while every other planet box is off.
                chkPlaneta0.Checked = False
                ' Clearing chkPlaneta1 here does not recompute optRok, because that recomputation
                ' sits only in the non-graphical branch.
                chkPlaneta1.Checked = False
                chkPlaneta2.Checked = False
                chkPlaneta3.Checked = False
                chkPlaneta4.Checked = False
                chkPlaneta5.Checked = False
                chkPlaneta6.Checked = False
                chkPlaneta7.Checked = False
                chkPlaneta8.Checked = False
                chkPlaneta9.Checked = False
                chkPlaneta10.Checked = False
                chkPlaneta11.Checked = False
                chkPlaneta14.Checked = False
                chkPlaneta15.Checked = False
                chkPlaneta16.Checked = False
            End If
            ' SprawdzCykl sees at most boxes 12 and 13 checked after an exclusive click in
            ' "okresharmontra" mode.
            SprawdzCykl()
        Else
            ' In non-graphical mode box 12 is not exclusive; only the period options are updated.
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler mirrors the chkPlaneta12 handler, with the roles of boxes 12 and 13 swapped;
    ''' checking 13 leaves 12 unchanged.
    ''' </summary>
    Private Sub chkPlaneta13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta13.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta13.Checked And horoskop = "okresharmontra" Then
                chkPlaneta0.Checked = False
                chkPlaneta1.Checked = False
                chkPlaneta2.Checked = False
                chkPlaneta3.Checked = False
                chkPlaneta4.Checked = False
                chkPlaneta5.Checked = False
                chkPlaneta6.Checked = False
                chkPlaneta7.Checked = False
                chkPlaneta8.Checked = False
                chkPlaneta9.Checked = False
                chkPlaneta10.Checked = False
                chkPlaneta11.Checked = False
                chkPlaneta14.Checked = False
                chkPlaneta15.Checked = False
                chkPlaneta16.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Boxes 14 to 16 follow the same rule as boxes 4 to 11, so they are part of the group that
    ''' boxes 12 and 13 exclude.
    ''' </summary>
    Private Sub chkPlaneta14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta14.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta14.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    Private Sub chkPlaneta15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta15.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta15.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the last box in the range; 12 and 13 clear it.
    ''' </summary>
    Private Sub chkPlaneta16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta16.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta16.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            ' When optMinutowa is checked, optRok is disabled whatever the planet boxes or
            ' horoskop hold.
            optRok.Enabled = (optMinutowa.Checked = False) And
                ((chkPlaneta1.Checked = False) Or (horoskop.Substring(0, 14) = "okresharmondyr"))

            ' Example: with optMinutowa checked and optRok checked, optRok becomes disabled and
            ' optMiesiąc is checked.
            If optRok.Enabled = False And optMiesiąc.Checked = False Then
                optMiesiąc.Checked = True
            End If
        End If
    End Sub

End Class
