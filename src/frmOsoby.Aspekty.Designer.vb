Partial Class frmOsoby
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents optDom4 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom5 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom6 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom7 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom8 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom9 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom10 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom11 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanetaD As System.Windows.Forms.RadioButton
    Friend WithEvents fraPlaneta2 As System.Windows.Forms.GroupBox
    Friend WithEvents optAsc As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta1a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta2a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta12a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta3a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta4a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta5a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta6a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta7a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta8a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta9a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta10a As System.Windows.Forms.RadioButton
    Friend WithEvents optPlaneta11a As System.Windows.Forms.RadioButton
    Friend WithEvents fraAspekty As System.Windows.Forms.GroupBox
    Friend WithEvents optKoniunkcja As System.Windows.Forms.RadioButton
    Friend WithEvents optPolsekstyl As System.Windows.Forms.RadioButton
    Friend WithEvents optSekstyl As System.Windows.Forms.RadioButton
    Friend WithEvents optKwadratura As System.Windows.Forms.RadioButton
    Friend WithEvents optTrygon As System.Windows.Forms.RadioButton
    Friend WithEvents optKwinkunks As System.Windows.Forms.RadioButton
    Friend WithEvents optOpozycja As System.Windows.Forms.RadioButton
    Friend WithEvents optDowolny As System.Windows.Forms.RadioButton
    Friend WithEvents optPozytywny As System.Windows.Forms.RadioButton
    Friend WithEvents optNegatywny As System.Windows.Forms.RadioButton
    Friend WithEvents lblStopień As System.Windows.Forms.Label
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents fraZodiak As System.Windows.Forms.GroupBox
    Friend WithEvents optBar As System.Windows.Forms.RadioButton
    Friend WithEvents optByk As System.Windows.Forms.RadioButton
    Friend WithEvents optRyb As System.Windows.Forms.RadioButton
    Friend WithEvents optBli As System.Windows.Forms.RadioButton
    Friend WithEvents optRak As System.Windows.Forms.RadioButton
    Friend WithEvents optLew As System.Windows.Forms.RadioButton
    Friend WithEvents optPan As System.Windows.Forms.RadioButton
    Friend WithEvents optWag As System.Windows.Forms.RadioButton
#End Region 
End Class
