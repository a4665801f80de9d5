' Declares the designer-managed half of a Windows Forms form: its component container, the
' controls it hosts, arrays that can gather those controls into indexed groups, and form-level
' flags, date strings and layout tables that the form's methods share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing until something assigns a container to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are WithEvents, methods of this class can attach to the controls'
    ''' events with Handles clauses, and assigning a new control to a field moves those handlers
    ''' onto it.
    ''' </summary>
    Friend WithEvents optJednostkowy As System.Windows.Forms.RadioButton
    Friend WithEvents txtWektor As NumericUpDown
    Friend WithEvents optInny As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix13 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix12 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix1 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix3 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix4 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix5 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix6 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix7 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix8 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix9 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix10 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix11 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix15 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix16 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix14 As System.Windows.Forms.RadioButton
    Friend WithEvents optRadix0 As System.Windows.Forms.RadioButton
    Friend WithEvents fraPlanetaRadix As System.Windows.Forms.GroupBox
    Friend WithEvents optRadix2 As System.Windows.Forms.RadioButton
    Friend WithEvents fraKalendarz As System.Windows.Forms.GroupBox
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
    Friend WithEvents optDzień As System.Windows.Forms.RadioButton
    Friend WithEvents chkPlanetoidy As System.Windows.Forms.CheckBox
    Friend WithEvents Data As DateTimePicker
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblDzieńTygodnia As System.Windows.Forms.Label
    Friend WithEvents DzienTygodnia As DateTimePicker
    Friend WithEvents fraData As GroupBox

    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until a ReDim or assignment,
    ''' and indexing them earlier throws NullReferenceException.
    ''' </summary>
    Private chkPlaneta() As CheckBox, optPlaneta() As RadioButton, optRadix() As RadioButton
    Private optZnak() As RadioButton, optDom() As RadioButton
    ''' <summary>
    ''' As a Byte, this holds only 0 to 255, and storing a larger value raises OverflowException
    ''' under checked arithmetic.
    ''' </summary>
    Dim stopnie As Byte
    Dim dataur As String
    Dim miesiacKold As String
    Dim miesiacPold As String


    ''' <summary>
    ''' These flags start as False; blokuj is the only Boolean here that starts True.
    ''' </summary>
    Dim blokdat As Boolean
    Dim kal As Boolean
    Dim skalaFormy As Boolean
    Dim wejscie As Boolean
    ''' <summary>
    ''' All three start at 0 until assigned.
    ''' </summary>
    Dim yform As Integer, mform As Integer, dform As Integer
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' These arrays hold the layout slots 0 to 136; a ReDim without Preserve would discard
    ''' their contents. kartaF holds Single while the other four hold Integer, so arithmetic that
    ''' mixes them widens to Single.
    ''' </summary>
    Dim kartaL(136) As Integer, kartaW(136) As Integer, kartaT(136) As Integer, kartaH(136) As Integer, kartaF(136) As Single


End Class
