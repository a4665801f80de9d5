Partial Class frmSzukanie
    Inherits System.Windows.Forms.Form

    Friend WithEvents fraPlaneta1 As System.Windows.Forms.GroupBox
    Friend WithEvents fraZodiak As System.Windows.Forms.GroupBox
    Friend WithEvents optPlatra1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra0 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra4 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra3 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra9 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra8 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra7 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra6 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra5 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra11 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra10 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra14 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra16 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra15 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra17 As System.Windows.Forms.RadioButton
    Friend WithEvents fraPlaneta2 As System.Windows.Forms.GroupBox
    Friend WithEvents optPlarad17 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad14 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad16 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad15 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad11 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad10 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad9 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad8 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad7 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad6 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad5 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad4 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad3 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad0 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak1 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak0 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak5 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak4 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak3 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak2 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak11 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak10 As System.Windows.Forms.RadioButton
End Class
