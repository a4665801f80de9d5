' Declares the form's event-bound text boxes, radio buttons, group box and labels, plus four
' twelve-slot text box arrays. inicjujPlanety must run before the arrays are read, since until
' then every slot is Nothing.
Option Strict Off
Option Explicit On

Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form
    ' ************************************************
    '           FORMULARZ WŁADZTWO
    ' ************************************************

    Friend WithEvents txtDS111 As TextBox
    ''' <summary>
    ''' Because these fields are declared WithEvents, handlers can attach through Handles clauses,
    ''' and assigning a new control to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents txtDS26 As TextBox
    Friend WithEvents txtDS27 As TextBox
    Friend WithEvents txtDS28 As TextBox
    Friend WithEvents txtDS29 As TextBox
    Friend WithEvents txtDS210 As TextBox
    Friend WithEvents txtDS211 As TextBox
    Friend WithEvents txtDS3a10 As TextBox
    Friend WithEvents txtDS3a11 As TextBox
    Friend WithEvents optPojedyncze As RadioButton
    Friend WithEvents optPodwójne As RadioButton
    Friend WithEvents optTradycyjne As RadioButton
    Friend WithEvents optWłasne As RadioButton
    Friend WithEvents lblUwaga As Label
    ''' <summary>
    ''' optPlaneta0 through optPlaneta11 are twelve buttons, the same count as each array's slots.
    ''' </summary>
    Friend WithEvents optPlaneta0 As RadioButton
    Friend WithEvents fraPlanety As GroupBox
    Friend WithEvents optPlaneta11 As RadioButton
    Friend WithEvents optPlaneta10 As RadioButton
    Friend WithEvents optPlaneta9 As RadioButton
    Friend WithEvents optPlaneta8 As RadioButton
    Friend WithEvents optPlaneta7 As RadioButton
    Friend WithEvents optPlaneta6 As RadioButton
    Friend WithEvents optPlaneta5 As RadioButton
    Friend WithEvents optPlaneta4 As RadioButton
    Friend WithEvents optPlaneta3 As RadioButton
    Friend WithEvents optPlaneta2 As RadioButton
    Friend WithEvents optPlaneta1 As RadioButton
    Friend WithEvents lblText As Label
    Friend WithEvents lblWładztwo As Label

    ''' <summary>
    ''' The four arrays hold 12 elements (indices 0 to 11), which inicjujPlanety fills.
    ''' </summary>
    Dim txtDS1(11) As TextBox
    Dim txtDS2(11) As TextBox
    Dim txtDS3(11) As TextBox
    Dim txtDS3a(11) As TextBox

    ''' <summary>
    ''' Each call replaces every slot with a new, empty TextBox, so controls stored in the arrays
    ''' earlier are no longer referenced from them.
    ''' </summary>
    Private Sub inicjujPlanety()
        ' Pętla po planetach
        For i As Byte = 0 To 11

            Me.txtDS1(i) = New TextBox
            Me.txtDS1(i).Text = ""

            Me.txtDS2(i) = New TextBox
            Me.txtDS2(i).Text = ""

            Me.txtDS3(i) = New TextBox
            Me.txtDS3(i).Text = ""

            Me.txtDS3a(i) = New TextBox
            Me.txtDS3a(i).Text = ""

        Next i

    End Sub

End Class
