Partial Class frmPlanety
    Inherits System.Windows.Forms.Form

    Friend WithEvents fraPrezentacjaPlanet As System.Windows.Forms.GroupBox
    Friend WithEvents optPrezentacjaTabelaryczna As System.Windows.Forms.RadioButton
    Friend WithEvents fraPrezentacjaTabelaryczna As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrb As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpisy As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspektDomy As System.Windows.Forms.CheckBox
    Friend WithEvents fraPrezentacjaGraficzna As System.Windows.Forms.GroupBox
    Friend WithEvents chkLinieAspektów As System.Windows.Forms.CheckBox
    Friend WithEvents chkDomyRadix As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetyRadix As System.Windows.Forms.CheckBox
    Friend WithEvents optPlanetyWybranedoRadix As System.Windows.Forms.RadioButton
    Friend WithEvents optMC As System.Windows.Forms.RadioButton
    Friend WithEvents optAsc As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanetydoElementRadix As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanetaWybranadoRadix As System.Windows.Forms.RadioButton
    Friend WithEvents fraPlanetyWybrane As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOdznacz As System.Windows.Forms.Button
    Friend WithEvents cmdZaznacz As System.Windows.Forms.Button
    Friend WithEvents cmdCiezkie As System.Windows.Forms.Button
    Friend WithEvents cmdLekkie As System.Windows.Forms.Button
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
    Friend WithEvents fraCyklOkres As System.Windows.Forms.GroupBox
    Friend WithEvents optRok As System.Windows.Forms.RadioButton
End Class
