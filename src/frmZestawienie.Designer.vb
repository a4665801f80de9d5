<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmZestawienie
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.Pic2 = New System.Windows.Forms.PictureBox()
        Me.Pic3 = New System.Windows.Forms.PictureBox()
        Me.Pic4 = New System.Windows.Forms.PictureBox()
        Me.Pic5 = New System.Windows.Forms.PictureBox()
        Me.Pic6 = New System.Windows.Forms.PictureBox()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic1
        '
        Me.Pic1.Location = New System.Drawing.Point(8, 8)
        Me.Pic1.Size = New System.Drawing.Size(397, 270)
        Me.Pic1.BackColor = System.Drawing.Color.White
        Me.Pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic1.TabStop = False
        Me.Pic1.Name = "Pic1"
        Me.Pic1.TabIndex = 0
        '
        'Pic2
        '
        Me.Pic2.Location = New System.Drawing.Point(413, 8)
        Me.Pic2.Size = New System.Drawing.Size(397, 270)
        Me.Pic2.BackColor = System.Drawing.Color.White
        Me.Pic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic2.TabStop = False
        Me.Pic2.Name = "Pic2"
        Me.Pic2.TabIndex = 1
        '
        'Pic3
        '
        Me.Pic3.Location = New System.Drawing.Point(8, 286)
        Me.Pic3.Size = New System.Drawing.Size(397, 270)
        Me.Pic3.BackColor = System.Drawing.Color.White
        Me.Pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic3.TabStop = False
        Me.Pic3.Name = "Pic3"
        Me.Pic3.TabIndex = 2
        '
        'Pic4
        '
        Me.Pic4.Location = New System.Drawing.Point(413, 286)
        Me.Pic4.Size = New System.Drawing.Size(397, 270)
        Me.Pic4.BackColor = System.Drawing.Color.White
        Me.Pic4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic4.TabStop = False
        Me.Pic4.Name = "Pic4"
        Me.Pic4.TabIndex = 3
        '
        'Pic5
        '
        Me.Pic5.Location = New System.Drawing.Point(8, 564)
        Me.Pic5.Size = New System.Drawing.Size(397, 270)
        Me.Pic5.BackColor = System.Drawing.Color.White
        Me.Pic5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic5.TabStop = False
        Me.Pic5.Name = "Pic5"
        Me.Pic5.TabIndex = 4
        '
        'Pic6
        '
        Me.Pic6.Location = New System.Drawing.Point(413, 564)
        Me.Pic6.Size = New System.Drawing.Size(397, 270)
        Me.Pic6.BackColor = System.Drawing.Color.White
        Me.Pic6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic6.TabStop = False
        Me.Pic6.Name = "Pic6"
        Me.Pic6.TabIndex = 5
        '
        'frmZestawienie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(818, 848)
        Me.Controls.Add(Me.Pic6)
        Me.Controls.Add(Me.Pic5)
        Me.Controls.Add(Me.Pic4)
        Me.Controls.Add(Me.Pic3)
        Me.Controls.Add(Me.Pic2)
        Me.Controls.Add(Me.Pic1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmZestawienie"
        Me.ShowIcon = False
        Me.Text = "ASTROLOG 5.0 DEMO      ZESTAWIENIE WYBRANYCH HOROSKOPÓW"
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic6 As System.Windows.Forms.PictureBox
End Class
