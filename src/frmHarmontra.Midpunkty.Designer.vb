Partial Class frmHarmontra
    Inherits System.Windows.Forms.Form

    Friend WithEvents fraPrezentacjaTabelaryczna As System.Windows.Forms.GroupBox
    Friend WithEvents optMinutowa As System.Windows.Forms.RadioButton
    Friend WithEvents optWierszowa As System.Windows.Forms.RadioButton
    Friend WithEvents fraPrezentacjaGraficzna As System.Windows.Forms.GroupBox
    Friend WithEvents fraMidpunkty As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlanetaMid0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetaMid1 As System.Windows.Forms.CheckBox
    Friend WithEvents fraCykl As System.Windows.Forms.GroupBox
    Friend WithEvents opt25letni As System.Windows.Forms.RadioButton
    Friend WithEvents opt12letni As System.Windows.Forms.RadioButton
    Friend WithEvents optRoczny As System.Windows.Forms.RadioButton
    Friend WithEvents opt100letni As System.Windows.Forms.RadioButton
    Friend WithEvents optMiesięczny As System.Windows.Forms.RadioButton
    Friend WithEvents optDzienny As System.Windows.Forms.RadioButton
    Friend WithEvents fraOkres As System.Windows.Forms.GroupBox
    Friend WithEvents chkPolowa As System.Windows.Forms.CheckBox
    Friend WithEvents fraOkresCzasu As System.Windows.Forms.GroupBox
    Friend WithEvents optDowolny As System.Windows.Forms.RadioButton
    Friend WithEvents optOkreslony As System.Windows.Forms.RadioButton
    Friend WithEvents optKalendarzowy As System.Windows.Forms.RadioButton
    Friend WithEvents fraCyklOkres As System.Windows.Forms.GroupBox
    Friend WithEvents optRok As System.Windows.Forms.RadioButton
    Friend WithEvents optMiesiąc As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
