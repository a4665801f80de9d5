Partial Class frmInfo
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

	Friend WithEvents cmdInny As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	
	Friend WithEvents fraPorod As System.Windows.Forms.GroupBox
	Friend WithEvents fraKorelacja As System.Windows.Forms.GroupBox
	
	Friend WithEvents lblRadix2 As System.Windows.Forms.Label
	Friend WithEvents lblRadix1 As System.Windows.Forms.Label
	Friend WithEvents lblPoczęcie2 As System.Windows.Forms.Label
	Friend WithEvents lblPoczęcie1 As System.Windows.Forms.Label
	Friend WithEvents fraTermin As System.Windows.Forms.GroupBox
	Friend WithEvents fraMiejsce As System.Windows.Forms.GroupBox
	Friend WithEvents panMiasta As System.Windows.Forms.Panel
	Public WithEvents cboTowns As System.Windows.Forms.ComboBox
	Public WithEvents cboTown As System.Windows.Forms.ComboBox
	Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
	Public WithEvents fraMiasto As System.Windows.Forms.GroupBox
	Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton
	Public WithEvents optPolskie As System.Windows.Forms.RadioButton
	Public WithEvents txtNS As System.Windows.Forms.TextBox
	Public WithEvents txtWE As System.Windows.Forms.TextBox
	Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
	Public WithEvents lblSzerGeogr As System.Windows.Forms.Label
	Public WithEvents lblDlugGeogr As System.Windows.Forms.Label
	Public WithEvents cmdMiasto As System.Windows.Forms.Button
	Public WithEvents cmdKomputer As System.Windows.Forms.Button
	Public WithEvents lblPanstwo As System.Windows.Forms.Label
	Public WithEvents lblMiasto As System.Windows.Forms.Label
	Public WithEvents txtPanstwo As System.Windows.Forms.TextBox
	Public WithEvents txtMiasto As System.Windows.Forms.TextBox
	Friend WithEvents lblTermin As System.Windows.Forms.Label
	Friend WithEvents lblCzas As System.Windows.Forms.Label
	Friend WithEvents optPrzed As System.Windows.Forms.RadioButton
	Friend WithEvents optW As System.Windows.Forms.RadioButton
	Friend WithEvents optPo As System.Windows.Forms.RadioButton
	Friend WithEvents txtIle As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblIle As System.Windows.Forms.Label
	Friend WithEvents optTermin0 As System.Windows.Forms.RadioButton
	Friend WithEvents optTermin1 As System.Windows.Forms.RadioButton
	Friend WithEvents optTermin2 As System.Windows.Forms.RadioButton
	Friend WithEvents optTermin3 As System.Windows.Forms.RadioButton
	Friend WithEvents cmdNext As System.Windows.Forms.Button
	Friend WithEvents cmdNowy As System.Windows.Forms.Button
	Friend WithEvents cmdPrev As System.Windows.Forms.Button
#End Region 
End Class
