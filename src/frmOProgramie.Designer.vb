<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOProgramie
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblNazwa As System.Windows.Forms.Label
    Friend WithEvents lblWersja As System.Windows.Forms.Label
    Friend WithEvents lblOpis As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNazwa = New System.Windows.Forms.Label()
        Me.lblWersja = New System.Windows.Forms.Label()
        Me.lblOpis = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblNazwa
        '
        Me.lblNazwa.BackColor = System.Drawing.Color.Transparent
        Me.lblNazwa.ForeColor = System.Drawing.Color.White
        Me.lblNazwa.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwa.Location = New System.Drawing.Point(20, 30)
        Me.lblNazwa.Name = "lblNazwa"
        Me.lblNazwa.Size = New System.Drawing.Size(480, 40)
        Me.lblNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNazwa.Text = "ASTROLOG 5.0 DEMO"
        '
        'lblWersja
        '
        Me.lblWersja.BackColor = System.Drawing.Color.Transparent
        Me.lblWersja.ForeColor = System.Drawing.Color.White
        Me.lblWersja.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWersja.Location = New System.Drawing.Point(20, 90)
        Me.lblWersja.Name = "lblWersja"
        Me.lblWersja.Size = New System.Drawing.Size(480, 30)
        Me.lblWersja.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOpis
        '
        Me.lblOpis.BackColor = System.Drawing.Color.Transparent
        Me.lblOpis.ForeColor = System.Drawing.Color.White
        Me.lblOpis.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOpis.Location = New System.Drawing.Point(20, 130)
        Me.lblOpis.Name = "lblOpis"
        Me.lblOpis.Size = New System.Drawing.Size(480, 60)
        Me.lblOpis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOpis.Text = "Program astrologiczny - wersja demonstracyjna"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(220, 240)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmOProgramie
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(520, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNazwa)
        Me.Controls.Add(Me.lblWersja)
        Me.Controls.Add(Me.lblOpis)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOProgramie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Informacja o programie"
        Me.ResumeLayout(False)

    End Sub

End Class
