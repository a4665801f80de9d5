<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class frmProjekt
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtSekundy As System.Windows.Forms.DomainUpDown

    ''' <summary>
    ''' A Byte holds only 0 to 255. Unless integer overflow checks are switched off for the project,
    ''' a result outside that range throws OverflowException.
    ''' </summary>
    Private projektWczyt As Byte
    ''' <summary>
    ''' A Short holds -32768 to 32767, so a record number above 32767 overflows.
    ''' </summary>
    Private comboRecord As Short
    ''' <summary>
    ''' da and de hold the sign offsets (0, 30 ... 330) of planets and houses 1 to 12.
    ''' </summary>
    Private da(12) As Short
    Private de(12) As Short
    ''' <summary>
    ''' In VB.NET one As clause types every name in its list. k1 and obecnyRecord are both Short,
    ''' x0, y0 and z0 are all Double, and num, osobaSpis and zz are all String.
    ''' </summary>
    Private k1, obecnyRecord As Short
    ''' <summary>
    ''' These start at 0 until code assigns them.
    ''' </summary>
    Private x0, y0, z0 As Double
    Private num, osobaSpis, zz As String
    ''' <summary>
    ''' blokuj stays True until wczytajProjektLocal has stored the design layout; the other two
    ''' start False.
    ''' </summary>
    Private blokuj As Boolean = True
    Private skalaFormy As Boolean
    Private wejscie As Boolean
    ''' <summary>
    ''' The design layout of the 173 controls (slots 0 to 172) stored by wczytajProjektLocal.
    ''' </summary>
    Private kartaL(172) As Integer
    Private kartaW(172) As Integer
    Private kartaT(172) As Integer
    Private kartaH(172) As Integer
    Private kartaF(172) As Single

End Class
