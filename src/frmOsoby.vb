<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-visual components such as ToolTip1, which are not controls and so are not in the
    ''' form's Controls collection.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Integer, so it can hold any key code, not only the 0 to 127 ASCII range.
    ''' </summary>
    Dim keyascii As Integer ' kod ASCII wciśniętego klawisza
    Dim kryt As Byte ' kryterium wyszukania
    ''' <summary>
    ''' Class-level counters shared by every method. A method that loops on i and calls another
    ''' method that also uses i loses its count. Byte values stay in 0..255. With overflow checking,
    ''' 255 + 1 or 0 - 1 raises OverflowException, so a loop stepping down must not pass below zero.
    ''' </summary>
    Dim i As Byte, j As Byte, k As Byte, l As Byte, optsort As Byte
    ''' <summary>
    ''' roboczyNum and roboczy_num are two separate fields that differ only by the underscore. A
    ''' value stored in one is not seen through the other.
    ''' </summary>
    Dim roboczyNum As Byte
    Dim roboczy_num As Byte
    ''' <summary>
    ''' konwert is a Byte, while konwers (declared below) is a Boolean. The names differ by one
    ''' letter.
    ''' </summary>
    Dim korekta As Byte, konwert As Byte
    ''' <summary>
    ''' Short limits record numbers to 32767. Above that, assignment from a larger value overflows.
    ''' </summary>
    Dim AktualnyRecord As Short, PorownywanyRecord As Short
    Dim recnum As Short, LastRecord As Short, CurrentRecord As Short
    ''' <summary>
    ''' x1, y1 and z1 are Short, and x2, x3, y2, y3 and z2 are Double. Converting a Double to one of
    ''' the Short fields rounds to the nearest even integer on a tie: 2.5 becomes 2 and 3.5 becomes
    ''' 4.
    ''' </summary>
    Dim ij As Short, x1 As Short, y1 As Short, z1 As Short
    ''' <summary>
    ''' String fields start as Nothing until assigned.
    ''' </summary>
    Dim eklipt As String, spis0 As String, spis1 As String, spis2 As String
    Dim lp As String, znaczek As String
    Dim wyraz1 As String, wyraz2 As String, wyraz3 As String, wyraz4 As String, wyraz5 As String
    Dim x2 As Double, x3 As Double, y2 As Double, y3 As Double, z2 As Double
    ''' <summary>
    ''' konwertuj() has no bounds and is Nothing until ReDim, so indexing it first throws
    ''' NullReferenceException. The other Boolean fields start False, blokuj True until the layout is
    ''' stored. byk is a field separate from the
    ''' optByk radio button.
    ''' </summary>
    Dim konwers As Boolean, konwertuj() As String, byk As Boolean, wyliczone As Boolean, blokuj As Boolean = True
    Dim skalaFormy As Boolean, wejscie As Boolean, wypełnij As Boolean
    ''' <summary>
    ''' The karta arrays hold the 225 layout slots. kartaF is Single, about 7
    ''' significant digits, unlike the other four, which are Integer.
    ''' </summary>
    Dim kartaL(224) As Integer, kartaW(224) As Integer, kartaT(224) As Integer, kartaH(224) As Integer, kartaF(224) As Single
    Dim wyszDruk As Short
End Class
