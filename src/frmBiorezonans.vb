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
    ''' The positions of the bodies 1 to 19 and the layout slots 0 to 235 (wczytajDaneLocal).
    ''' Class-level Dim makes these fields Private, the same as the Private fields further down.
    ''' </summary>
    Dim pozPla(19) As String
    Dim kartaL(235) As Integer
    Dim kartaW(235) As Integer
    Dim kartaT(235) As Integer
    Dim kartaH(235) As Integer
    ''' <summary>
    ''' kartaF is Single, unlike the Integer arrays beside it. It holds about seven significant
    ''' digits, so fractional values stored here lose precision that a Double would keep.
    ''' </summary>
    Dim kartaF(235) As Single
    ''' <summary>
    ''' heksagramy, hexagramy and hexagram are three separate fields. Option Explicit does not catch
    ''' code that uses the wrong one, so check each reference by its exact spelling. heksagramy holds
    ''' the 64 gates of the wheel in 2-character slots, 5.625 degrees each from 330.125 (gate 55).
    ''' </summary>
    Dim heksagramy As String = "55376322362517215142 32724 223 820163545121552395362563133 7 42959406447 64618485732502844 1431434 9 526111058385461604119134930"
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

    Dim para(9) As String
    Dim defin(4) As String
    Dim TypHD As String
    ''' <summary>
    ''' Class-level Booleans start as False, so each flag reads False until code sets it.
    ''' </summary>
    Private ok As Boolean
    ''' <summary>
    ''' The centres 1 to 9 and the channels joining two of them. blokuj starts True, as in the
    ''' sibling forms, so the first wczytajDaneLocal records the layout the Resize handlers scale.
    ''' </summary>
    Private centro(9), centrum(9, 9) As Boolean
    Private blokuj As Boolean = True
    Private skalaFormy As Boolean
    Private wejscie As Boolean
    Private wypełnij As Boolean
    ''' <summary>
    ''' ile is a Byte as well, so it is limited to 0 to 255 under the same overflow rule.
    ''' </summary>
    Private ile As Byte
End Class
