<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalendarz
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblKalendarz = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        Me.panKalendarz = New System.Windows.Forms.Panel()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.panKalendarz.SuspendLayout()
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(10, 4)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(40, 40)
        Me.picLogo.TabIndex = 0
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblKalendarz
        '
        Me.lblKalendarz.Location = New System.Drawing.Point(56, 4)
        Me.lblKalendarz.Name = "lblKalendarz"
        Me.lblKalendarz.Size = New System.Drawing.Size(600, 22)
        Me.lblKalendarz.TabIndex = 1
        Me.lblKalendarz.Text = ""
        Me.lblKalendarz.ForeColor = System.Drawing.Color.White
        Me.lblKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.lblKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'lblOsoba
        '
        Me.lblOsoba.Location = New System.Drawing.Point(56, 28)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Size = New System.Drawing.Size(10, 18)
        Me.lblOsoba.TabIndex = 2
        Me.lblOsoba.Text = ""
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 9.75!)
        '
        'lblData
        '
        Me.lblData.Location = New System.Drawing.Point(600, 28)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(10, 18)
        Me.lblData.TabIndex = 3
        Me.lblData.Text = ""
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Arial", 9.75!)
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.Location = New System.Drawing.Point(56, 28)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Size = New System.Drawing.Size(10, 18)
        Me.lblAyanamsa.TabIndex = 4
        Me.lblAyanamsa.Text = ""
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 9.75!)
        '
        'panKalendarz
        '
        Me.panKalendarz.Location = New System.Drawing.Point(10, 50)
        Me.panKalendarz.Name = "panKalendarz"
        Me.panKalendarz.Size = New System.Drawing.Size(970, 570)
        Me.panKalendarz.TabIndex = 5
        Me.panKalendarz.BackColor = System.Drawing.Color.White
        '
        'lblCopy
        '
        Me.lblCopy.Location = New System.Drawing.Point(10, 622)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(970, 14)
        Me.lblCopy.TabIndex = 6
        Me.lblCopy.Text = "ASTROLOG 5.0 DEMO"
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 8.25!)
        '
        'frmKalendarz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblKalendarz)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.panKalendarz)
        Me.Controls.Add(Me.lblCopy)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmKalendarz"
        Me.Text = ""
        Me.panKalendarz.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
