' Partial form class that declares the form's date, range, orb and planet-selection controls and
' decides whether the lines check box can be used. SprawdzLinie reads the current horoscope mode
' and option choices and switches chkLinie on or off, so it must be rerun whenever those choices
' change.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHarmontra
  Inherits System.Windows.Forms.Form
  Private kal As Boolean

  Friend WithEvents optPlaneta4 As RadioButton
  Friend WithEvents optPlaneta3 As RadioButton
  Friend WithEvents optPlaneta2 As RadioButton
  Friend WithEvents optPlaneta1 As RadioButton
  Friend WithEvents optPlaneta0 As RadioButton
  Friend WithEvents optPlaneta13 As RadioButton
  Friend WithEvents optPlaneta12 As RadioButton
  Friend WithEvents chkLinie As CheckBox
  Friend WithEvents fraData As GroupBox
  Friend WithEvents lblPoczątek As Label
  Friend WithEvents lblDzieńTygodnia As Label
  Friend WithEvents lblData As Label
  Friend WithEvents DzienTygodnia As DateTimePicker
  Friend WithEvents Data As DateTimePicker
  Friend WithEvents DzienTygodniaK As DateTimePicker
  Friend WithEvents DzienTygodniaP As DateTimePicker
  Friend WithEvents DataK As DateTimePicker
  Friend WithEvents DataP As DateTimePicker
  Friend WithEvents fraZakres As GroupBox
  Friend WithEvents lblOrb As Label
  ''' <summary>
  ''' Despite the lbl prefix, these are NumericUpDown inputs, so the orb degrees and minutes come
  ''' from their Value, not a caption.
  ''' </summary>
  Friend WithEvents lblMinuty As NumericUpDown
  Friend WithEvents lblStopnie As NumericUpDown
  Friend WithEvents txtHarmon1 As NumericUpDown
  Friend WithEvents lblHarmon1 As Label
  Friend WithEvents chkPlanetaMid17 As CheckBox
  Friend WithEvents chkPlaneta17 As CheckBox
  Friend WithEvents optPlaneta17 As RadioButton
  Friend WithEvents optMidpunkty As RadioButton
  Friend WithEvents optPlanety As RadioButton
  Friend WithEvents optKoniunkcje As RadioButton
  Friend WithEvents chkKalendarz As CheckBox
  Friend WithEvents fraDataOld As GroupBox
  ''' <summary>
  ''' DomainUpDown steps through a fixed list of items, so the month is picked from text entries
  ''' rather than typed as a number.
  ''' </summary>
  Friend WithEvents txtMiesiacK As DomainUpDown
  Friend WithEvents txtMiesiacP As DomainUpDown
  Friend WithEvents txtDzienK As NumericUpDown
  Friend WithEvents txtDzienP As NumericUpDown
  Friend WithEvents txtRokK As NumericUpDown
  Friend WithEvents txtRokP As NumericUpDown
  Friend WithEvents optDzień As RadioButton
  ''' <summary>
  ''' Unlike the Friend controls above, these two text boxes are Public, so code outside this
  ''' assembly can reach them.
  ''' </summary>
  Public WithEvents lblSepOrbStopien As TextBox
  Public WithEvents lblSepOrbMinuty As TextBox

  ''' <summary>
  ''' The first matching branch wins. For example, with optRoczny and chkPlaneta5 checked, the box
  ''' is disabled. With optMiesięczny and only chkPlaneta5 checked, it stays enabled.
  ''' </summary>
  Private Sub SprawdzLinie()
    If Deklar.horoskop = "okresharmontra" And (opt12letni.Checked = True Or opt25letni.Checked = True Or opt100letni.Checked = True) Then
      chkLinie.Enabled = False
    ElseIf optRoczny.Checked = True And (chkPlaneta0.Checked = True Or chkPlaneta1.Checked = True Or chkPlaneta2.Checked = True Or chkPlaneta3.Checked = True Or chkPlaneta4.Checked = True Or chkPlaneta5.Checked = True Or chkPlaneta12.Checked = True Or chkPlaneta13.Checked = True) Then
      chkLinie.Enabled = False
    ElseIf optMiesięczny.Checked = True And (chkPlaneta1.Checked = True Or chkPlaneta12.Checked = True Or chkPlaneta13.Checked = True) Then
      chkLinie.Enabled = False
    Else
      chkLinie.Enabled = True
    End If
  End Sub

End Class
