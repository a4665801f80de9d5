<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMala
    Inherits System.Windows.Forms.Form

    Friend WithEvents picKopia As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picKopia = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'picKopia
        '
        Me.picKopia.BackColor = System.Drawing.Color.Black
        Me.picKopia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picKopia.Name = "picKopia"
        Me.picKopia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKopia.TabStop = False
        '
        'frmMala
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.picKopia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmMala"
        Me.ResumeLayout(False)

    End Sub

End Class
