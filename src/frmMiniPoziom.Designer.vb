<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMiniPoziom
    Inherits System.Windows.Forms.Form

    Friend WithEvents pic0 As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents pic13 As System.Windows.Forms.PictureBox
    Friend WithEvents pic14 As System.Windows.Forms.PictureBox
    Friend WithEvents pic15 As System.Windows.Forms.PictureBox
    Friend WithEvents pic16 As System.Windows.Forms.PictureBox
    Friend WithEvents pic17 As System.Windows.Forms.PictureBox
    Friend WithEvents pic18 As System.Windows.Forms.PictureBox
    Friend WithEvents pic19 As System.Windows.Forms.PictureBox
    Friend WithEvents pic20 As System.Windows.Forms.PictureBox
    Friend WithEvents pic21 As System.Windows.Forms.PictureBox
    Friend WithEvents pic22 As System.Windows.Forms.PictureBox
    Friend WithEvents pic23 As System.Windows.Forms.PictureBox
    Friend WithEvents pic24 As System.Windows.Forms.PictureBox
    Friend WithEvents pic25 As System.Windows.Forms.PictureBox
    Friend WithEvents pic26 As System.Windows.Forms.PictureBox
    Friend WithEvents pic27 As System.Windows.Forms.PictureBox
    Friend WithEvents pic28 As System.Windows.Forms.PictureBox
    Friend WithEvents pic29 As System.Windows.Forms.PictureBox
    Friend WithEvents pic30 As System.Windows.Forms.PictureBox
    Friend WithEvents pic31 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pic0 = New System.Windows.Forms.PictureBox()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.pic3 = New System.Windows.Forms.PictureBox()
        Me.pic4 = New System.Windows.Forms.PictureBox()
        Me.pic5 = New System.Windows.Forms.PictureBox()
        Me.pic6 = New System.Windows.Forms.PictureBox()
        Me.pic7 = New System.Windows.Forms.PictureBox()
        Me.pic8 = New System.Windows.Forms.PictureBox()
        Me.pic9 = New System.Windows.Forms.PictureBox()
        Me.pic10 = New System.Windows.Forms.PictureBox()
        Me.pic11 = New System.Windows.Forms.PictureBox()
        Me.pic12 = New System.Windows.Forms.PictureBox()
        Me.pic13 = New System.Windows.Forms.PictureBox()
        Me.pic14 = New System.Windows.Forms.PictureBox()
        Me.pic15 = New System.Windows.Forms.PictureBox()
        Me.pic16 = New System.Windows.Forms.PictureBox()
        Me.pic17 = New System.Windows.Forms.PictureBox()
        Me.pic18 = New System.Windows.Forms.PictureBox()
        Me.pic19 = New System.Windows.Forms.PictureBox()
        Me.pic20 = New System.Windows.Forms.PictureBox()
        Me.pic21 = New System.Windows.Forms.PictureBox()
        Me.pic22 = New System.Windows.Forms.PictureBox()
        Me.pic23 = New System.Windows.Forms.PictureBox()
        Me.pic24 = New System.Windows.Forms.PictureBox()
        Me.pic25 = New System.Windows.Forms.PictureBox()
        Me.pic26 = New System.Windows.Forms.PictureBox()
        Me.pic27 = New System.Windows.Forms.PictureBox()
        Me.pic28 = New System.Windows.Forms.PictureBox()
        Me.pic29 = New System.Windows.Forms.PictureBox()
        Me.pic30 = New System.Windows.Forms.PictureBox()
        Me.pic31 = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'pic0
        '
        Me.pic0.BackColor = System.Drawing.Color.Black
        Me.pic0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic0.Location = New System.Drawing.Point(6, 6)
        Me.pic0.Name = "pic0"
        Me.pic0.Size = New System.Drawing.Size(150, 106)
        Me.pic0.TabStop = False
        '
        'pic1
        '
        Me.pic1.BackColor = System.Drawing.Color.Black
        Me.pic1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic1.Location = New System.Drawing.Point(162, 6)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(150, 106)
        Me.pic1.TabStop = False
        '
        'pic2
        '
        Me.pic2.BackColor = System.Drawing.Color.Black
        Me.pic2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic2.Location = New System.Drawing.Point(318, 6)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(150, 106)
        Me.pic2.TabStop = False
        '
        'pic3
        '
        Me.pic3.BackColor = System.Drawing.Color.Black
        Me.pic3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic3.Location = New System.Drawing.Point(474, 6)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(150, 106)
        Me.pic3.TabStop = False
        '
        'pic4
        '
        Me.pic4.BackColor = System.Drawing.Color.Black
        Me.pic4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic4.Location = New System.Drawing.Point(630, 6)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(150, 106)
        Me.pic4.TabStop = False
        '
        'pic5
        '
        Me.pic5.BackColor = System.Drawing.Color.Black
        Me.pic5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic5.Location = New System.Drawing.Point(786, 6)
        Me.pic5.Name = "pic5"
        Me.pic5.Size = New System.Drawing.Size(150, 106)
        Me.pic5.TabStop = False
        '
        'pic6
        '
        Me.pic6.BackColor = System.Drawing.Color.Black
        Me.pic6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic6.Location = New System.Drawing.Point(942, 6)
        Me.pic6.Name = "pic6"
        Me.pic6.Size = New System.Drawing.Size(150, 106)
        Me.pic6.TabStop = False
        '
        'pic7
        '
        Me.pic7.BackColor = System.Drawing.Color.Black
        Me.pic7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic7.Location = New System.Drawing.Point(1098, 6)
        Me.pic7.Name = "pic7"
        Me.pic7.Size = New System.Drawing.Size(150, 106)
        Me.pic7.TabStop = False
        '
        'pic8
        '
        Me.pic8.BackColor = System.Drawing.Color.Black
        Me.pic8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic8.Location = New System.Drawing.Point(6, 118)
        Me.pic8.Name = "pic8"
        Me.pic8.Size = New System.Drawing.Size(150, 106)
        Me.pic8.TabStop = False
        '
        'pic9
        '
        Me.pic9.BackColor = System.Drawing.Color.Black
        Me.pic9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic9.Location = New System.Drawing.Point(162, 118)
        Me.pic9.Name = "pic9"
        Me.pic9.Size = New System.Drawing.Size(150, 106)
        Me.pic9.TabStop = False
        '
        'pic10
        '
        Me.pic10.BackColor = System.Drawing.Color.Black
        Me.pic10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic10.Location = New System.Drawing.Point(318, 118)
        Me.pic10.Name = "pic10"
        Me.pic10.Size = New System.Drawing.Size(150, 106)
        Me.pic10.TabStop = False
        '
        'pic11
        '
        Me.pic11.BackColor = System.Drawing.Color.Black
        Me.pic11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic11.Location = New System.Drawing.Point(474, 118)
        Me.pic11.Name = "pic11"
        Me.pic11.Size = New System.Drawing.Size(150, 106)
        Me.pic11.TabStop = False
        '
        'pic12
        '
        Me.pic12.BackColor = System.Drawing.Color.Black
        Me.pic12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic12.Location = New System.Drawing.Point(630, 118)
        Me.pic12.Name = "pic12"
        Me.pic12.Size = New System.Drawing.Size(150, 106)
        Me.pic12.TabStop = False
        '
        'pic13
        '
        Me.pic13.BackColor = System.Drawing.Color.Black
        Me.pic13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic13.Location = New System.Drawing.Point(786, 118)
        Me.pic13.Name = "pic13"
        Me.pic13.Size = New System.Drawing.Size(150, 106)
        Me.pic13.TabStop = False
        '
        'pic14
        '
        Me.pic14.BackColor = System.Drawing.Color.Black
        Me.pic14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic14.Location = New System.Drawing.Point(942, 118)
        Me.pic14.Name = "pic14"
        Me.pic14.Size = New System.Drawing.Size(150, 106)
        Me.pic14.TabStop = False
        '
        'pic15
        '
        Me.pic15.BackColor = System.Drawing.Color.Black
        Me.pic15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic15.Location = New System.Drawing.Point(1098, 118)
        Me.pic15.Name = "pic15"
        Me.pic15.Size = New System.Drawing.Size(150, 106)
        Me.pic15.TabStop = False
        '
        'pic16
        '
        Me.pic16.BackColor = System.Drawing.Color.Black
        Me.pic16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic16.Location = New System.Drawing.Point(6, 230)
        Me.pic16.Name = "pic16"
        Me.pic16.Size = New System.Drawing.Size(150, 106)
        Me.pic16.TabStop = False
        '
        'pic17
        '
        Me.pic17.BackColor = System.Drawing.Color.Black
        Me.pic17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic17.Location = New System.Drawing.Point(162, 230)
        Me.pic17.Name = "pic17"
        Me.pic17.Size = New System.Drawing.Size(150, 106)
        Me.pic17.TabStop = False
        '
        'pic18
        '
        Me.pic18.BackColor = System.Drawing.Color.Black
        Me.pic18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic18.Location = New System.Drawing.Point(318, 230)
        Me.pic18.Name = "pic18"
        Me.pic18.Size = New System.Drawing.Size(150, 106)
        Me.pic18.TabStop = False
        '
        'pic19
        '
        Me.pic19.BackColor = System.Drawing.Color.Black
        Me.pic19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic19.Location = New System.Drawing.Point(474, 230)
        Me.pic19.Name = "pic19"
        Me.pic19.Size = New System.Drawing.Size(150, 106)
        Me.pic19.TabStop = False
        '
        'pic20
        '
        Me.pic20.BackColor = System.Drawing.Color.Black
        Me.pic20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic20.Location = New System.Drawing.Point(630, 230)
        Me.pic20.Name = "pic20"
        Me.pic20.Size = New System.Drawing.Size(150, 106)
        Me.pic20.TabStop = False
        '
        'pic21
        '
        Me.pic21.BackColor = System.Drawing.Color.Black
        Me.pic21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic21.Location = New System.Drawing.Point(786, 230)
        Me.pic21.Name = "pic21"
        Me.pic21.Size = New System.Drawing.Size(150, 106)
        Me.pic21.TabStop = False
        '
        'pic22
        '
        Me.pic22.BackColor = System.Drawing.Color.Black
        Me.pic22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic22.Location = New System.Drawing.Point(942, 230)
        Me.pic22.Name = "pic22"
        Me.pic22.Size = New System.Drawing.Size(150, 106)
        Me.pic22.TabStop = False
        '
        'pic23
        '
        Me.pic23.BackColor = System.Drawing.Color.Black
        Me.pic23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic23.Location = New System.Drawing.Point(1098, 230)
        Me.pic23.Name = "pic23"
        Me.pic23.Size = New System.Drawing.Size(150, 106)
        Me.pic23.TabStop = False
        '
        'pic24
        '
        Me.pic24.BackColor = System.Drawing.Color.Black
        Me.pic24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic24.Location = New System.Drawing.Point(6, 342)
        Me.pic24.Name = "pic24"
        Me.pic24.Size = New System.Drawing.Size(150, 106)
        Me.pic24.TabStop = False
        '
        'pic25
        '
        Me.pic25.BackColor = System.Drawing.Color.Black
        Me.pic25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic25.Location = New System.Drawing.Point(162, 342)
        Me.pic25.Name = "pic25"
        Me.pic25.Size = New System.Drawing.Size(150, 106)
        Me.pic25.TabStop = False
        '
        'pic26
        '
        Me.pic26.BackColor = System.Drawing.Color.Black
        Me.pic26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic26.Location = New System.Drawing.Point(318, 342)
        Me.pic26.Name = "pic26"
        Me.pic26.Size = New System.Drawing.Size(150, 106)
        Me.pic26.TabStop = False
        '
        'pic27
        '
        Me.pic27.BackColor = System.Drawing.Color.Black
        Me.pic27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic27.Location = New System.Drawing.Point(474, 342)
        Me.pic27.Name = "pic27"
        Me.pic27.Size = New System.Drawing.Size(150, 106)
        Me.pic27.TabStop = False
        '
        'pic28
        '
        Me.pic28.BackColor = System.Drawing.Color.Black
        Me.pic28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic28.Location = New System.Drawing.Point(630, 342)
        Me.pic28.Name = "pic28"
        Me.pic28.Size = New System.Drawing.Size(150, 106)
        Me.pic28.TabStop = False
        '
        'pic29
        '
        Me.pic29.BackColor = System.Drawing.Color.Black
        Me.pic29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic29.Location = New System.Drawing.Point(786, 342)
        Me.pic29.Name = "pic29"
        Me.pic29.Size = New System.Drawing.Size(150, 106)
        Me.pic29.TabStop = False
        '
        'pic30
        '
        Me.pic30.BackColor = System.Drawing.Color.Black
        Me.pic30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic30.Location = New System.Drawing.Point(942, 342)
        Me.pic30.Name = "pic30"
        Me.pic30.Size = New System.Drawing.Size(150, 106)
        Me.pic30.TabStop = False
        '
        'pic31
        '
        Me.pic31.BackColor = System.Drawing.Color.Black
        Me.pic31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic31.Location = New System.Drawing.Point(1098, 342)
        Me.pic31.Name = "pic31"
        Me.pic31.Size = New System.Drawing.Size(150, 106)
        Me.pic31.TabStop = False
        '
        'frmMiniPoziom
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1254, 454)
        Me.Controls.Add(Me.pic0)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.pic3)
        Me.Controls.Add(Me.pic4)
        Me.Controls.Add(Me.pic5)
        Me.Controls.Add(Me.pic6)
        Me.Controls.Add(Me.pic7)
        Me.Controls.Add(Me.pic8)
        Me.Controls.Add(Me.pic9)
        Me.Controls.Add(Me.pic10)
        Me.Controls.Add(Me.pic11)
        Me.Controls.Add(Me.pic12)
        Me.Controls.Add(Me.pic13)
        Me.Controls.Add(Me.pic14)
        Me.Controls.Add(Me.pic15)
        Me.Controls.Add(Me.pic16)
        Me.Controls.Add(Me.pic17)
        Me.Controls.Add(Me.pic18)
        Me.Controls.Add(Me.pic19)
        Me.Controls.Add(Me.pic20)
        Me.Controls.Add(Me.pic21)
        Me.Controls.Add(Me.pic22)
        Me.Controls.Add(Me.pic23)
        Me.Controls.Add(Me.pic24)
        Me.Controls.Add(Me.pic25)
        Me.Controls.Add(Me.pic26)
        Me.Controls.Add(Me.pic27)
        Me.Controls.Add(Me.pic28)
        Me.Controls.Add(Me.pic29)
        Me.Controls.Add(Me.pic30)
        Me.Controls.Add(Me.pic31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMiniPoziom"
        Me.ShowInTaskbar = False
        Me.Text = "Miniatury kopii ekranu"
        Me.ResumeLayout(False)

    End Sub

End Class
