<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMiastapol
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lstMiasta As System.Windows.Forms.ListBox
    Friend WithEvents lblRecord As System.Windows.Forms.Label
    Friend WithEvents txtRecord As System.Windows.Forms.TextBox
    Friend WithEvents lblMiasto As System.Windows.Forms.Label
    Friend WithEvents txtMiasto As System.Windows.Forms.TextBox
    Friend WithEvents lblDlug As System.Windows.Forms.Label
    Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSzer As System.Windows.Forms.Label
    Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdPopraw As System.Windows.Forms.Button
    Friend WithEvents cmdSprawdz As System.Windows.Forms.Button
    Friend WithEvents lblWynik As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lstMiasta = New System.Windows.Forms.ListBox()
        Me.lblRecord = New System.Windows.Forms.Label()
        Me.txtRecord = New System.Windows.Forms.TextBox()
        Me.lblMiasto = New System.Windows.Forms.Label()
        Me.txtMiasto = New System.Windows.Forms.TextBox()
        Me.lblDlug = New System.Windows.Forms.Label()
        Me.txtDlugStopien = New System.Windows.Forms.NumericUpDown()
        Me.txtDlugMinuty = New System.Windows.Forms.NumericUpDown()
        Me.lblSzer = New System.Windows.Forms.Label()
        Me.txtSzerStopien = New System.Windows.Forms.NumericUpDown()
        Me.txtSzerMinuty = New System.Windows.Forms.NumericUpDown()
        Me.cmdPopraw = New System.Windows.Forms.Button()
        Me.cmdSprawdz = New System.Windows.Forms.Button()
        Me.lblWynik = New System.Windows.Forms.Label()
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
        Me.lblTytul.Text = "Spis miejscowości polskich"
        '
        'lstMiasta
        '
        Me.lstMiasta.BackColor = System.Drawing.SystemColors.Window
        Me.lstMiasta.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstMiasta.Location = New System.Drawing.Point(88, 80)
        Me.lstMiasta.Name = "lstMiasta"
        Me.lstMiasta.Size = New System.Drawing.Size(420, 500)
        Me.lstMiasta.TabIndex = 1
        '
        'lblRecord
        '
        Me.lblRecord.BackColor = System.Drawing.Color.Transparent
        Me.lblRecord.ForeColor = System.Drawing.Color.White
        Me.lblRecord.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRecord.Location = New System.Drawing.Point(540, 84)
        Me.lblRecord.Name = "lblRecord"
        Me.lblRecord.Size = New System.Drawing.Size(200, 26)
        Me.lblRecord.Text = "Zapis nr"
        '
        'txtRecord
        '
        Me.txtRecord.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRecord.Location = New System.Drawing.Point(750, 80)
        Me.txtRecord.Name = "txtRecord"
        Me.txtRecord.Size = New System.Drawing.Size(100, 30)
        Me.txtRecord.ReadOnly = True
        Me.txtRecord.TabIndex = 3
        '
        'lblMiasto
        '
        Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.Location = New System.Drawing.Point(540, 134)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.Size = New System.Drawing.Size(200, 26)
        Me.lblMiasto.Text = "Miejscowość"
        '
        'txtMiasto
        '
        Me.txtMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto.Location = New System.Drawing.Point(540, 164)
        Me.txtMiasto.Name = "txtMiasto"
        Me.txtMiasto.Size = New System.Drawing.Size(360, 30)
        Me.txtMiasto.MaxLength = 24
        Me.txtMiasto.TabIndex = 5
        '
        'lblDlug
        '
        Me.lblDlug.BackColor = System.Drawing.Color.Transparent
        Me.lblDlug.ForeColor = System.Drawing.Color.White
        Me.lblDlug.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDlug.Location = New System.Drawing.Point(540, 214)
        Me.lblDlug.Name = "lblDlug"
        Me.lblDlug.Size = New System.Drawing.Size(360, 26)
        Me.lblDlug.Text = "Długość geograficzna E (° ')"
        '
        'txtDlugStopien
        '
        Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugStopien.Location = New System.Drawing.Point(540, 244)
        Me.txtDlugStopien.Name = "txtDlugStopien"
        Me.txtDlugStopien.Size = New System.Drawing.Size(80, 30)
        Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtDlugStopien.TabIndex = 7
        '
        'txtDlugMinuty
        '
        Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugMinuty.Location = New System.Drawing.Point(630, 244)
        Me.txtDlugMinuty.Name = "txtDlugMinuty"
        Me.txtDlugMinuty.Size = New System.Drawing.Size(80, 30)
        Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtDlugMinuty.TabIndex = 8
        '
        'lblSzer
        '
        Me.lblSzer.BackColor = System.Drawing.Color.Transparent
        Me.lblSzer.ForeColor = System.Drawing.Color.White
        Me.lblSzer.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSzer.Location = New System.Drawing.Point(540, 294)
        Me.lblSzer.Name = "lblSzer"
        Me.lblSzer.Size = New System.Drawing.Size(360, 26)
        Me.lblSzer.Text = "Szerokość geograficzna N (° ')"
        '
        'txtSzerStopien
        '
        Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerStopien.Location = New System.Drawing.Point(540, 324)
        Me.txtSzerStopien.Name = "txtSzerStopien"
        Me.txtSzerStopien.Size = New System.Drawing.Size(80, 30)
        Me.txtSzerStopien.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.txtSzerStopien.TabIndex = 10
        '
        'txtSzerMinuty
        '
        Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerMinuty.Location = New System.Drawing.Point(630, 324)
        Me.txtSzerMinuty.Name = "txtSzerMinuty"
        Me.txtSzerMinuty.Size = New System.Drawing.Size(80, 30)
        Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSzerMinuty.TabIndex = 11
        '
        'cmdPopraw
        '
        Me.cmdPopraw.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPopraw.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPopraw.Location = New System.Drawing.Point(540, 384)
        Me.cmdPopraw.Name = "cmdPopraw"
        Me.cmdPopraw.Size = New System.Drawing.Size(160, 31)
        Me.cmdPopraw.TabIndex = 12
        Me.cmdPopraw.Text = "Popraw"
        Me.cmdPopraw.UseVisualStyleBackColor = False
        '
        'cmdSprawdz
        '
        Me.cmdSprawdz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSprawdz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdSprawdz.Location = New System.Drawing.Point(720, 384)
        Me.cmdSprawdz.Name = "cmdSprawdz"
        Me.cmdSprawdz.Size = New System.Drawing.Size(180, 31)
        Me.cmdSprawdz.TabIndex = 13
        Me.cmdSprawdz.Text = "Sprawdź spis"
        Me.cmdSprawdz.UseVisualStyleBackColor = False
        '
        'lblWynik
        '
        Me.lblWynik.BackColor = System.Drawing.Color.Transparent
        Me.lblWynik.ForeColor = System.Drawing.Color.White
        Me.lblWynik.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWynik.Location = New System.Drawing.Point(540, 430)
        Me.lblWynik.Name = "lblWynik"
        Me.lblWynik.Size = New System.Drawing.Size(360, 150)
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(88, 610)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 31)
        Me.cmdExit.TabIndex = 15
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmMiastapol
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lstMiasta)
        Me.Controls.Add(Me.lblRecord)
        Me.Controls.Add(Me.txtRecord)
        Me.Controls.Add(Me.lblMiasto)
        Me.Controls.Add(Me.txtMiasto)
        Me.Controls.Add(Me.lblDlug)
        Me.Controls.Add(Me.txtDlugStopien)
        Me.Controls.Add(Me.txtDlugMinuty)
        Me.Controls.Add(Me.lblSzer)
        Me.Controls.Add(Me.txtSzerStopien)
        Me.Controls.Add(Me.txtSzerMinuty)
        Me.Controls.Add(Me.cmdPopraw)
        Me.Controls.Add(Me.cmdSprawdz)
        Me.Controls.Add(Me.lblWynik)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMiastapol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
