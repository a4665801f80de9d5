Partial Public Class frmFormularz
    Inherits System.Windows.Forms.Form

    ' Colour scheme of the forms (kolform 1 to 4, as Roboczy reads iDruk(14)). Anuluj in
    ' frmUstawienia puts back kolFormPam.
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmFormularz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Formularz" : skalaFormy = lupka
        Left = 0 : Top = 0
        opt1.Checked = kolform <= 1 : opt2.Checked = kolform = 2 : opt3.Checked = kolform = 3 : opt4.Checked = kolform = 4
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        kolform = If(opt2.Checked, 2, If(opt3.Checked, 3, If(opt4.Checked, 4, 1)))
        frmAstrolog.Hide()
        Me.Close()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

End Class
