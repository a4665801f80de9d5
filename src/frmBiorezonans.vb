<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmBiorezonans
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtStrategia As TextBox
    Friend WithEvents txtDefinicja As TextBox
    Friend WithEvents txtTyp As TextBox
    Friend WithEvents lblCopy As Label
    Friend WithEvents txtBramy As TextBox
    Friend WithEvents txtProfil As TextBox
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents colOzn As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela2 As DataGridView

    ''' <summary>
    ''' Arrays declared without bounds are Nothing until ReDim or assignment. Indexing them or
    ''' calling UBound before then throws NullReferenceException. Class-level Dim makes these fields
    ''' Private, the same as the Private fields further down.
    ''' </summary>
    Dim pozPla() As String
    Dim kartaL() As Integer
    Dim kartaW() As Integer
    Dim kartaT() As Integer
    Dim kartaH() As Integer
    ''' <summary>
    ''' kartaF is Single, unlike the Integer arrays beside it. It holds about seven significant
    ''' digits, so fractional values stored here lose precision that a Double would keep.
    ''' </summary>
    Dim kartaF() As Single
    ''' <summary>
    ''' heksagramy, hexagramy and hexagram are three separate fields. Option Explicit does not catch
    ''' code that uses the wrong one, so check each reference by its exact spelling.
    ''' </summary>
    Dim heksagramy As String
    Dim hexagramy As String
    Dim hexagram As String
    Dim bramy As String
    Dim ssl As Double
    Dim hexa As Integer
    Dim linia As Integer
    Dim kolor As Integer
    Dim ton As Integer
    Dim baza As Integer
    Dim z0 As Integer
    ''' <summary>
    ''' Byte holds only 0 to 255. With the default overflow checking, arithmetic that goes below 0
    ''' or above 255 raises OverflowException instead of wrapping.
    ''' </summary>
    Dim ik As Byte
    Dim wyraz As String
    Dim wyraz1 As String
    Dim wyraz2 As String
    Dim wyrazL As String
    Dim wyrazP As String

    ''' <summary>
    ''' The numbered droga and krok fields are independent Doubles. Values in one do not carry over
    ''' to another.
    ''' </summary>
    Dim droga As Double
    Dim droga1 As Double
    Dim droga2 As Double
    Dim droga3 As Double
    Dim droga4 As Double

    Dim krok As Double
    Dim krok1 As Double
    Dim krok2 As Double
    Dim krok3 As Double
    Dim krok4 As Double

    ''' <summary>
    ''' These Doubles sit beside the Integer fields linia, kolor, ton and baza but are distinct from
    ''' them. Converting one with CInt rounds half to even (2.5 gives 2, 3.5 gives 4). Int or Fix
    ''' truncates instead (Fix(3.7) gives 3).
    ''' </summary>
    Dim line As Double
    Dim colorek As Double
    Dim tone As Double
    Dim base As Double

    Dim para() As String
    Dim defin() As String
    Dim TypHD As String
    ''' <summary>
    ''' Class-level Booleans start as False, so each flag reads False until code sets it.
    ''' </summary>
    Private ok As Boolean
    ''' <summary>
    ''' Both arrays are Nothing until sized. centrum is two-dimensional, so ReDim Preserve on it can
    ''' change only the last dimension. Resizing the first dimension that way throws, and a plain
    ''' ReDim discards the existing values.
    ''' </summary>
    Private centro(), centrum(,) As Boolean
    Private blokuj As Boolean
    Private skalaFormy As Boolean
    Private wejscie As Boolean
    Private wypełnij As Boolean
    ''' <summary>
    ''' ile is a Byte as well, so it is limited to 0 to 255 under the same overflow rule.
    ''' </summary>
    Private ile As Byte
End Class
