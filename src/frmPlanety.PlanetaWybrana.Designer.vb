Partial Class frmPlanety
    Inherits System.Windows.Forms.Form

    Friend WithEvents optMiesiąc As RadioButton
    Friend WithEvents fraZakresCzasu As GroupBox
    Friend WithEvents optOkresCzasu As RadioButton
    Friend WithEvents optLataZycia As RadioButton
    Friend WithEvents fraOkresCzasu As GroupBox
    Friend WithEvents optDowolny As RadioButton
    Friend WithEvents optOkreslony As RadioButton
    Friend WithEvents optKalendarzowy As RadioButton
    Friend WithEvents fraAspektyTabelaryczne As GroupBox
    Friend WithEvents chkKwadrat As CheckBox
    Friend WithEvents fraPlanetaWybrana As GroupBox
    Friend WithEvents optPlaneta14 As RadioButton
    Friend WithEvents optPlaneta16 As RadioButton
    Friend WithEvents optPlaneta15 As RadioButton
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
    Friend WithEvents optPlaneta0 As RadioButton
    Friend WithEvents fraCykl As GroupBox
    Friend WithEvents opt25letni As RadioButton
    Friend WithEvents opt12letni As RadioButton
    Friend WithEvents optRoczny As RadioButton
    Friend WithEvents opt100letni As RadioButton
    Friend WithEvents optMiesięczny As RadioButton
    Friend WithEvents optDzienny As RadioButton
    Friend WithEvents fraElementRadix As GroupBox
    Friend WithEvents optPunktEkliptyki As RadioButton
    Friend WithEvents optWierzcholekDomu As RadioButton
    Friend WithEvents optPlanetaRadix As RadioButton
    Friend WithEvents fraDom As GroupBox
    Friend WithEvents optDom11 As RadioButton
    Friend WithEvents optDom10 As RadioButton
    Friend WithEvents optDom9 As RadioButton
    Friend WithEvents optDom8 As RadioButton
End Class
