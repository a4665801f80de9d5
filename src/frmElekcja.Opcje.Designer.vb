Partial Class frmElekcja
    Inherits System.Windows.Forms.Form

    Friend WithEvents optAplikacyjne As System.Windows.Forms.RadioButton
    Friend WithEvents optZnakowe As System.Windows.Forms.RadioButton
    Friend WithEvents fraOpcje As System.Windows.Forms.GroupBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk0 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtAnaliza As System.Windows.Forms.RichTextBox
    Friend WithEvents lblKomentarz As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents txtKolko As System.Windows.Forms.RichTextBox
    Friend WithEvents optOkres As System.Windows.Forms.RadioButton
    Friend WithEvents optWybrany As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents fraPrzyciski As System.Windows.Forms.GroupBox
    Friend WithEvents fraOrb As System.Windows.Forms.GroupBox
    Friend WithEvents vsbOrb As System.Windows.Forms.VScrollBar
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdWybór As System.Windows.Forms.Button
    Friend WithEvents cmdNastępny As System.Windows.Forms.Button
    Friend WithEvents cmdHoroskop As System.Windows.Forms.Button
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents txtCzas As System.Windows.Forms.TextBox
    Public WithEvents lblZakresPocz As System.Windows.Forms.Label
    Public WithEvents lblZakresKonc As System.Windows.Forms.Label
    Friend WithEvents cmdZaznacz As System.Windows.Forms.Button
    Friend WithEvents cmdOdznacz As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents panKolko As System.Windows.Forms.Panel
    Public WithEvents lblStopien As System.Windows.Forms.Label
    Public WithEvents lblOrb1 As System.Windows.Forms.Label
    Public WithEvents lblOrb As System.Windows.Forms.Label
End Class
