<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    Dim iform As Integer
    ''' <summary>
    ''' In Visual Basic 255 is the upper index, so each array holds 256 elements, indices 0 to 255.
    ''' </summary>
    Dim odchylka(255) As Double
    Dim wyraz1Astro(255) As String, wyraz2Astro(255) As String
    Dim x1astro As Single, y1astro As Single, z1Astro As Single, z2Astro As Single

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblLeon As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' WithEvents fields are Nothing, with no handlers attached, until a value is assigned to them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ' Pointer over a point of the wheel: its name, position and decan ruler in lblLeon. The wheel
    ' is the one kolko drew last (centre m0, n0, rings o0 and o1, rotation stb).
    Private Sub horoskopMove()
        Dim p As Point = PointToClient(MousePosition)
        Dim xm As Double = (p.X - bmtx - 68 - 63 * CShort(orient And Not drukuj)) / skalaX
        Dim ym As Double = (p.Y - bmty) / skalaY
        Dim znaki As String = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb       "
        Dim dekanaty As String = "Marsa    Słońca   Wenus    MerkuregoKsiężyca Saturna  Jowisza  "
        Dim k, zn, st, dek As Integer
        lblLeon.Visible = False
        For k = 1 To 18
            If s(k) >= 1000 Then Continue For
            If Math.Abs(m0 - fnx((o0 + o1) / 2, stb + s(k)) - xm) < 4 And Math.Abs(n0 + fny((o0 + o1) / 2, stb + s(k)) - ym) < 4 Then
                zn = Int(s(k) / 30) : st = Int(s(k) - 30 * zn)
                dek = (3 * zn + Int(st / 10) + 1) Mod 7 : If dek = 0 Then dek = 7
                lblLeon.Text = Trim(Mid(planetyy, 7 * k - 6, 7)) & "  " & st & "°" & Mid(ng, 2 * Int(60 * (s(k) - Int(s(k)))) + 1, 2) & "' " & Trim(Mid(znaki, 10 * zn + 1, 10)) & "   dekanat " & Trim(Mid(dekanaty, 9 * dek - 8, 9))
                lblLeon.Left = p.X + 12 : lblLeon.Top = p.Y + 12
                lblLeon.Width = 320 * skalaF : lblLeon.Height = 16 * skalaF
                lblLeon.Visible = True
                Exit For
            End If
        Next k
    End Sub

    ' A click on the chart hides the pointer label and gives the window the keys for stepping.
    Private Sub frm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        lblLeon.Visible = False
        Me.Focus()
    End Sub

End Class
