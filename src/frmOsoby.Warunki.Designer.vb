Partial Class frmOsoby
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents lblDom2 As System.Windows.Forms.Label
	Friend WithEvents lblDom8 As System.Windows.Forms.Label
	Friend WithEvents txtDom7 As System.Windows.Forms.TextBox
	Friend WithEvents lblDom7 As System.Windows.Forms.Label
	Friend WithEvents lblDom6 As System.Windows.Forms.Label
	Friend WithEvents lblDom5 As System.Windows.Forms.Label
	Friend WithEvents lblDom4 As System.Windows.Forms.Label
	Friend WithEvents txtDom10 As System.Windows.Forms.TextBox
	Friend WithEvents lblDom11 As System.Windows.Forms.Label
	Friend WithEvents lblDom10 As System.Windows.Forms.Label
	Friend WithEvents txtDom9 As System.Windows.Forms.TextBox
	Friend WithEvents lblDom9 As System.Windows.Forms.Label
	Friend WithEvents txtDom8 As System.Windows.Forms.TextBox
	Friend WithEvents lblSystem As System.Windows.Forms.Label
	Friend WithEvents txtDom11 As System.Windows.Forms.TextBox
	Friend WithEvents lblDom12 As System.Windows.Forms.Label
	Friend WithEvents txtDom12 As System.Windows.Forms.TextBox
	Friend WithEvents lblPozycje As System.Windows.Forms.Label
	Public WithEvents cboSpisy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOdtworz As System.Windows.Forms.Button
    Friend WithEvents fraInformacja As System.Windows.Forms.GroupBox
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt7 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPorównanie As System.Windows.Forms.TextBox
    Friend WithEvents opt8 As System.Windows.Forms.RadioButton
    Friend WithEvents opt12 As System.Windows.Forms.RadioButton
    Friend WithEvents opt10 As System.Windows.Forms.RadioButton
    Friend WithEvents opt9 As System.Windows.Forms.RadioButton
    Public WithEvents cboWarunki As System.Windows.Forms.ComboBox
    Friend WithEvents opt14 As System.Windows.Forms.RadioButton
    Friend WithEvents fraWarunki As System.Windows.Forms.GroupBox
    Friend WithEvents optPlaneta12 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta10 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta9 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta11 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta8 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta7 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta6 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta5 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta4 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta3 As System.Windows.Forms.RadioButton
    Friend WithEvents fraPlaneta As System.Windows.Forms.GroupBox
    Friend WithEvents optPlaneta1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta2 As System.Windows.Forms.RadioButton
    Friend WithEvents fraDom As System.Windows.Forms.GroupBox
    Friend WithEvents optDom1 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom2 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom12 As System.Windows.Forms.RadioButton
	Friend WithEvents optDom3 As System.Windows.Forms.RadioButton
#End Region 
End Class
