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
    End Sub

End Class
