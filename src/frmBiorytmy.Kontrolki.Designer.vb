Partial Class frmBiorytmy
    Inherits System.Windows.Forms.Form

    Public WithEvents fraDaneOsob As System.Windows.Forms.Panel
    Friend WithEvents Data As System.Windows.Forms.DateTimePicker
    Public WithEvents txtImie As System.Windows.Forms.TextBox
    Public WithEvents txtNazwisko As System.Windows.Forms.TextBox
    Public WithEvents lblNazwisko As System.Windows.Forms.Label
    Public WithEvents lblImie As System.Windows.Forms.Label
    Public WithEvents lblCzas As System.Windows.Forms.Label
    Public WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents Czas As System.Windows.Forms.DateTimePicker
    Friend WithEvents DzienTygodnia As System.Windows.Forms.DateTimePicker
    Public WithEvents cboOsoby As System.Windows.Forms.ComboBox
    Public WithEvents txtCzasStrefowy As System.Windows.Forms.TextBox
    Public WithEvents txtOsoba2 As System.Windows.Forms.Label
    Public WithEvents txtOsoba1 As System.Windows.Forms.Label
    Public WithEvents optOsoba2 As System.Windows.Forms.RadioButton
    Public WithEvents optOsoba1 As System.Windows.Forms.RadioButton
    Public WithEvents cmdWprowadzDane As System.Windows.Forms.Button
    Friend WithEvents panPamiec As System.Windows.Forms.Panel
    Public WithEvents cboSpisy As System.Windows.Forms.ComboBox
    Public WithEvents lblSpis As System.Windows.Forms.Label
    Public WithEvents cmdWykreslBiorytmy As System.Windows.Forms.Button
    Public WithEvents cmdNowaOsoba As System.Windows.Forms.Button
    Public WithEvents cmdWyjscie As System.Windows.Forms.Button
    Friend WithEvents panData As System.Windows.Forms.Panel
    Friend WithEvents Kalendarz As System.Windows.Forms.MonthCalendar
    Public WithEvents lblMR As System.Windows.Forms.Label
    Friend WithEvents DataAktualna As System.Windows.Forms.DateTimePicker
    Public WithEvents lblCyklWłasny As System.Windows.Forms.Label
    Friend WithEvents optIndywidualne As System.Windows.Forms.RadioButton
    Friend WithEvents optPartnerskie As System.Windows.Forms.RadioButton
    Friend WithEvents fraBiorytmy As System.Windows.Forms.GroupBox
    Friend WithEvents optMiesiac As System.Windows.Forms.RadioButton
    Friend WithEvents panPrezentacja As System.Windows.Forms.Panel
    Friend WithEvents optWykres As System.Windows.Forms.RadioButton
    Friend WithEvents optTabela As System.Windows.Forms.RadioButton
    Public WithEvents txtWłasny As System.Windows.Forms.TextBox
    Friend WithEvents txtDni As System.Windows.Forms.NumericUpDown
    Public WithEvents lblDni As System.Windows.Forms.Label
    Friend WithEvents panOkres As System.Windows.Forms.Panel
    Friend WithEvents optRok As System.Windows.Forms.RadioButton
    Public WithEvents cmdDataZegarowa As System.Windows.Forms.Button
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
    Public WithEvents txtStrefa As System.Windows.Forms.TextBox
    Public WithEvents lblStrefa As System.Windows.Forms.Label
End Class
