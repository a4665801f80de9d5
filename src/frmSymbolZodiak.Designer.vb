<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSymbolZodiak
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.pic3 = New System.Windows.Forms.PictureBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.pic4 = New System.Windows.Forms.PictureBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.pic5 = New System.Windows.Forms.PictureBox()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.pic6 = New System.Windows.Forms.PictureBox()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.pic7 = New System.Windows.Forms.PictureBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.pic8 = New System.Windows.Forms.PictureBox()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.pic9 = New System.Windows.Forms.PictureBox()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.pic10 = New System.Windows.Forms.PictureBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.pic11 = New System.Windows.Forms.PictureBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.pic12 = New System.Windows.Forms.PictureBox()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(88, 30)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(815, 30)
        Me.lblTytul.Text = "Znaki zodiaku"
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(88, 80)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(44, 44)
        Me.pic1.BackColor = System.Drawing.Color.Transparent
        Me.pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic1.TabStop = False
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.ForeColor = System.Drawing.Color.White
        Me.lbl1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl1.Location = New System.Drawing.Point(144, 90)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(340, 28)
        Me.lbl1.Text = "Baran - ogień"
        '
        'pic2
        '
        Me.pic2.Location = New System.Drawing.Point(508, 80)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(44, 44)
        Me.pic2.BackColor = System.Drawing.Color.Transparent
        Me.pic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic2.TabStop = False
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.ForeColor = System.Drawing.Color.White
        Me.lbl2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl2.Location = New System.Drawing.Point(564, 90)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(340, 28)
        Me.lbl2.Text = "Byk - ziemia"
        '
        'pic3
        '
        Me.pic3.Location = New System.Drawing.Point(88, 132)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(44, 44)
        Me.pic3.BackColor = System.Drawing.Color.Transparent
        Me.pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic3.TabStop = False
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.ForeColor = System.Drawing.Color.White
        Me.lbl3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl3.Location = New System.Drawing.Point(144, 142)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(340, 28)
        Me.lbl3.Text = "Bliźnięta - powietrze"
        '
        'pic4
        '
        Me.pic4.Location = New System.Drawing.Point(508, 132)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(44, 44)
        Me.pic4.BackColor = System.Drawing.Color.Transparent
        Me.pic4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic4.TabStop = False
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.ForeColor = System.Drawing.Color.White
        Me.lbl4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl4.Location = New System.Drawing.Point(564, 142)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(340, 28)
        Me.lbl4.Text = "Rak - woda"
        '
        'pic5
        '
        Me.pic5.Location = New System.Drawing.Point(88, 184)
        Me.pic5.Name = "pic5"
        Me.pic5.Size = New System.Drawing.Size(44, 44)
        Me.pic5.BackColor = System.Drawing.Color.Transparent
        Me.pic5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic5.TabStop = False
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.ForeColor = System.Drawing.Color.White
        Me.lbl5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl5.Location = New System.Drawing.Point(144, 194)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(340, 28)
        Me.lbl5.Text = "Lew - ogień"
        '
        'pic6
        '
        Me.pic6.Location = New System.Drawing.Point(508, 184)
        Me.pic6.Name = "pic6"
        Me.pic6.Size = New System.Drawing.Size(44, 44)
        Me.pic6.BackColor = System.Drawing.Color.Transparent
        Me.pic6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic6.TabStop = False
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.ForeColor = System.Drawing.Color.White
        Me.lbl6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl6.Location = New System.Drawing.Point(564, 194)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(340, 28)
        Me.lbl6.Text = "Panna - ziemia"
        '
        'pic7
        '
        Me.pic7.Location = New System.Drawing.Point(88, 236)
        Me.pic7.Name = "pic7"
        Me.pic7.Size = New System.Drawing.Size(44, 44)
        Me.pic7.BackColor = System.Drawing.Color.Transparent
        Me.pic7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic7.TabStop = False
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.ForeColor = System.Drawing.Color.White
        Me.lbl7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl7.Location = New System.Drawing.Point(144, 246)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(340, 28)
        Me.lbl7.Text = "Waga - powietrze"
        '
        'pic8
        '
        Me.pic8.Location = New System.Drawing.Point(508, 236)
        Me.pic8.Name = "pic8"
        Me.pic8.Size = New System.Drawing.Size(44, 44)
        Me.pic8.BackColor = System.Drawing.Color.Transparent
        Me.pic8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic8.TabStop = False
        '
        'lbl8
        '
        Me.lbl8.BackColor = System.Drawing.Color.Transparent
        Me.lbl8.ForeColor = System.Drawing.Color.White
        Me.lbl8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl8.Location = New System.Drawing.Point(564, 246)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(340, 28)
        Me.lbl8.Text = "Skorpion - woda"
        '
        'pic9
        '
        Me.pic9.Location = New System.Drawing.Point(88, 288)
        Me.pic9.Name = "pic9"
        Me.pic9.Size = New System.Drawing.Size(44, 44)
        Me.pic9.BackColor = System.Drawing.Color.Transparent
        Me.pic9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic9.TabStop = False
        '
        'lbl9
        '
        Me.lbl9.BackColor = System.Drawing.Color.Transparent
        Me.lbl9.ForeColor = System.Drawing.Color.White
        Me.lbl9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl9.Location = New System.Drawing.Point(144, 298)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(340, 28)
        Me.lbl9.Text = "Strzelec - ogień"
        '
        'pic10
        '
        Me.pic10.Location = New System.Drawing.Point(508, 288)
        Me.pic10.Name = "pic10"
        Me.pic10.Size = New System.Drawing.Size(44, 44)
        Me.pic10.BackColor = System.Drawing.Color.Transparent
        Me.pic10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic10.TabStop = False
        '
        'lbl10
        '
        Me.lbl10.BackColor = System.Drawing.Color.Transparent
        Me.lbl10.ForeColor = System.Drawing.Color.White
        Me.lbl10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl10.Location = New System.Drawing.Point(564, 298)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(340, 28)
        Me.lbl10.Text = "Koziorożec - ziemia"
        '
        'pic11
        '
        Me.pic11.Location = New System.Drawing.Point(88, 340)
        Me.pic11.Name = "pic11"
        Me.pic11.Size = New System.Drawing.Size(44, 44)
        Me.pic11.BackColor = System.Drawing.Color.Transparent
        Me.pic11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic11.TabStop = False
        '
        'lbl11
        '
        Me.lbl11.BackColor = System.Drawing.Color.Transparent
        Me.lbl11.ForeColor = System.Drawing.Color.White
        Me.lbl11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl11.Location = New System.Drawing.Point(144, 350)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(340, 28)
        Me.lbl11.Text = "Wodnik - powietrze"
        '
        'pic12
        '
        Me.pic12.Location = New System.Drawing.Point(508, 340)
        Me.pic12.Name = "pic12"
        Me.pic12.Size = New System.Drawing.Size(44, 44)
        Me.pic12.BackColor = System.Drawing.Color.Transparent
        Me.pic12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic12.TabStop = False
        '
        'lbl12
        '
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl12.Location = New System.Drawing.Point(564, 350)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(340, 28)
        Me.lbl12.Text = "Ryby - woda"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(88, 610)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 31)
        Me.cmdExit.TabIndex = 25
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmSymbolZodiak
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.pic3)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.pic4)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.pic5)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.pic6)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.pic7)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.pic8)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.pic9)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.pic10)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.pic11)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.pic12)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSymbolZodiak"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
