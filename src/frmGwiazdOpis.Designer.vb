<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGwiazdOpis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtOpis = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtOpis
        '
        Me.txtOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOpis.Multiline = True
        Me.txtOpis.ReadOnly = True
        Me.txtOpis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOpis.Name = "txtOpis"
        '
        'frmGwiazdOpis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 360)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtOpis})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmGwiazdOpis"
        Me.Text = "Gwiazdy stałe na horoskopie"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtOpis As System.Windows.Forms.TextBox
End Class
