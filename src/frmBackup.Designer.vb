<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBackup
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lstFoldery As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblStan As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lstFoldery = New System.Windows.Forms.CheckedListBox()
        Me.lblStan = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(88, 40)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(815, 30)
        Me.lblTytul.Text = "Archiwizacja danych do folderu Backup"
        '
        'lstFoldery
        '
        Me.lstFoldery.BackColor = System.Drawing.SystemColors.Window
        Me.lstFoldery.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstFoldery.Location = New System.Drawing.Point(185, 100)
        Me.lstFoldery.Name = "lstFoldery"
        Me.lstFoldery.Size = New System.Drawing.Size(400, 300)
        Me.lstFoldery.TabIndex = 1
        '
        'lblStan
        '
        Me.lblStan.BackColor = System.Drawing.Color.Transparent
        Me.lblStan.ForeColor = System.Drawing.Color.White
        Me.lblStan.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStan.Location = New System.Drawing.Point(185, 420)
        Me.lblStan.Name = "lblStan"
        Me.lblStan.Size = New System.Drawing.Size(700, 90)
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(770, 610)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(133, 31)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "Archiwizuj"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(88, 610)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 31)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmBackup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lstFoldery)
        Me.Controls.Add(Me.lblStan)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
