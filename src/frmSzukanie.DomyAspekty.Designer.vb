Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmSzukanie
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' These controls are declared WithEvents so that handlers in the partial class can bind to
    ''' them through Handles clauses. Renaming a field breaks every clause that names it.
    ''' </summary>
    Friend WithEvents optZnak9 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak8 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak7 As System.Windows.Forms.RadioButton
    Friend WithEvents optZnak6 As System.Windows.Forms.RadioButton
    Friend WithEvents fraDom As System.Windows.Forms.GroupBox
    Friend WithEvents optDom11 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom10 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom9 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom8 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom7 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom6 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom5 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom4 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom3 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom2 As System.Windows.Forms.RadioButton
    Friend WithEvents optDom1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The house buttons carry zero-based suffixes, optDom0 through optDom11, twelve in all.
    ''' </summary>
    Friend WithEvents optDom0 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents optPlatra13 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlatra12 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad13 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlarad12 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt0 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt1 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt2 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt4 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt5 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt6 As System.Windows.Forms.RadioButton
    Friend WithEvents fraRetro As System.Windows.Forms.GroupBox
    Friend WithEvents fraAspekt As System.Windows.Forms.GroupBox
    Friend WithEvents fraDaty As System.Windows.Forms.GroupBox
    Friend WithEvents lblDo As System.Windows.Forms.Label
    Friend WithEvents lblOd As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDataP and txtDataK are NumericUpDown controls, so the year range is read as a Decimal
    ''' from Value, and the control clamps it to its Minimum and Maximum.
    ''' </summary>
    Friend WithEvents txtDataP As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDataK As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRetro As System.Windows.Forms.Label
    Friend WithEvents chkRetro As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so optASpekt8 and optAspekt8 are the same
    ''' name. A second field that differed only in case would not compile.
    ''' </summary>
    Friend WithEvents optASpekt8 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt9 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt10 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt7 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt13 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt14 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt12 As System.Windows.Forms.RadioButton
    Friend WithEvents optAspekt11 As System.Windows.Forms.RadioButton
    Friend WithEvents lblEfemerydalny As System.Windows.Forms.Label
#End Region

End Class
