Partial Class frmHarmontra
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents cmdAnuluj As Button
    Friend WithEvents fraPrezentacja As System.Windows.Forms.GroupBox
    Friend WithEvents optPrezentacjaGraficzna As System.Windows.Forms.RadioButton
    Friend WithEvents optPrezentacjaTabelaryczna As System.Windows.Forms.RadioButton
    Friend WithEvents fraTabelaryczne As System.Windows.Forms.GroupBox
    Friend WithEvents cmdZaznacz As System.Windows.Forms.Button
    Friend WithEvents cmdOdznacz As System.Windows.Forms.Button
    Friend WithEvents cmdLekkie As System.Windows.Forms.Button
    Friend WithEvents cmdCiezkie As System.Windows.Forms.Button
    Friend WithEvents chkPlaneta0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta1 As System.Windows.Forms.CheckBox
    Friend WithEvents fraGraficzne As System.Windows.Forms.GroupBox
    Friend WithEvents optPlaneta14 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta16 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta15 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta11 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta10 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta9 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta8 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta7 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta6 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta5 As System.Windows.Forms.RadioButton
#End Region 
End Class
