<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDerywacje
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDom As System.Windows.Forms.Label
    Friend WithEvents cboDom As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDom = New System.Windows.Forms.Label()
        Me.cboDom = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDom
        '
        Me.lblDom.BackColor = System.Drawing.Color.Transparent
        Me.lblDom.ForeColor = System.Drawing.Color.White
        Me.lblDom.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom.Location = New System.Drawing.Point(20, 12)
        Me.lblDom.Name = "lblDom"
        Me.lblDom.Size = New System.Drawing.Size(260, 24)
        Me.lblDom.TabIndex = 0
        Me.lblDom.Text = "Derywacja z domu"
        '
        'cboDom
        '
        Me.cboDom.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboDom.Location = New System.Drawing.Point(20, 44)
        Me.cboDom.Name = "cboDom"
        Me.cboDom.Size = New System.Drawing.Size(120, 26)
        Me.cboDom.TabIndex = 1
        Me.cboDom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDom.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(200, 90)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(20, 90)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmDerywacje
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(300, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDom)
        Me.Controls.Add(Me.cboDom)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDerywacje"
        Me.ResumeLayout(False)

    End Sub

End Class
