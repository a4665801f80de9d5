<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDynam
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDynam As System.Windows.Forms.Label
    Friend WithEvents lstPlanety As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDynam = New System.Windows.Forms.Label()
        Me.lstPlanety = New System.Windows.Forms.CheckedListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDynam
        '
        Me.lblDynam.BackColor = System.Drawing.Color.Transparent
        Me.lblDynam.ForeColor = System.Drawing.Color.White
        Me.lblDynam.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDynam.Location = New System.Drawing.Point(20, 12)
        Me.lblDynam.Name = "lblDynam"
        Me.lblDynam.Size = New System.Drawing.Size(260, 24)
        Me.lblDynam.TabIndex = 0
        Me.lblDynam.Text = "Wybór planet"
        '
        'lstPlanety
        '
        Me.lstPlanety.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstPlanety.BackColor = System.Drawing.SystemColors.Window
        Me.lstPlanety.Location = New System.Drawing.Point(20, 44)
        Me.lstPlanety.Name = "lstPlanety"
        Me.lstPlanety.Size = New System.Drawing.Size(260, 380)
        Me.lstPlanety.TabIndex = 1
        Me.lstPlanety.CheckOnClick = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(200, 435)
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
        Me.cmdExit.Location = New System.Drawing.Point(20, 435)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmDynam
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(300, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDynam)
        Me.Controls.Add(Me.lstPlanety)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDynam"
        Me.ResumeLayout(False)

    End Sub

End Class
