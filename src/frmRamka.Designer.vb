<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRamka
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblKrok As System.Windows.Forms.Label
    Friend WithEvents optRok As System.Windows.Forms.RadioButton
    Friend WithEvents optMiesiac As System.Windows.Forms.RadioButton
    Friend WithEvents optDzien As System.Windows.Forms.RadioButton
    Friend WithEvents optGodzina As System.Windows.Forms.RadioButton
    Friend WithEvents optMinuta As System.Windows.Forms.RadioButton
    Friend WithEvents nudKrok As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblKrok = New System.Windows.Forms.Label()
        Me.optRok = New System.Windows.Forms.RadioButton()
        Me.optMiesiac = New System.Windows.Forms.RadioButton()
        Me.optDzien = New System.Windows.Forms.RadioButton()
        Me.optGodzina = New System.Windows.Forms.RadioButton()
        Me.optMinuta = New System.Windows.Forms.RadioButton()
        Me.nudKrok = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKrok
        '
        Me.lblKrok.BackColor = System.Drawing.Color.Transparent
        Me.lblKrok.ForeColor = System.Drawing.Color.White
        Me.lblKrok.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKrok.Location = New System.Drawing.Point(20, 12)
        Me.lblKrok.Name = "lblKrok"
        Me.lblKrok.Size = New System.Drawing.Size(300, 24)
        Me.lblKrok.TabIndex = 0
        Me.lblKrok.Text = "Krok"
        '
        'optRok
        '
        Me.optRok.BackColor = System.Drawing.Color.Transparent
        Me.optRok.ForeColor = System.Drawing.Color.White
        Me.optRok.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRok.Location = New System.Drawing.Point(20, 44)
        Me.optRok.Name = "optRok"
        Me.optRok.Size = New System.Drawing.Size(140, 26)
        Me.optRok.TabIndex = 1
        Me.optRok.Text = "Rok"
        '
        'optMiesiac
        '
        Me.optMiesiac.BackColor = System.Drawing.Color.Transparent
        Me.optMiesiac.ForeColor = System.Drawing.Color.White
        Me.optMiesiac.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesiac.Location = New System.Drawing.Point(20, 74)
        Me.optMiesiac.Name = "optMiesiac"
        Me.optMiesiac.Size = New System.Drawing.Size(140, 26)
        Me.optMiesiac.TabIndex = 2
        Me.optMiesiac.Text = "Miesiąc"
        '
        'optDzien
        '
        Me.optDzien.BackColor = System.Drawing.Color.Transparent
        Me.optDzien.ForeColor = System.Drawing.Color.White
        Me.optDzien.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzien.Location = New System.Drawing.Point(20, 104)
        Me.optDzien.Name = "optDzien"
        Me.optDzien.Size = New System.Drawing.Size(140, 26)
        Me.optDzien.TabIndex = 3
        Me.optDzien.Text = "Dzień"
        '
        'optGodzina
        '
        Me.optGodzina.BackColor = System.Drawing.Color.Transparent
        Me.optGodzina.ForeColor = System.Drawing.Color.White
        Me.optGodzina.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optGodzina.Location = New System.Drawing.Point(20, 134)
        Me.optGodzina.Name = "optGodzina"
        Me.optGodzina.Size = New System.Drawing.Size(140, 26)
        Me.optGodzina.TabIndex = 4
        Me.optGodzina.Text = "Godzina"
        '
        'optMinuta
        '
        Me.optMinuta.BackColor = System.Drawing.Color.Transparent
        Me.optMinuta.ForeColor = System.Drawing.Color.White
        Me.optMinuta.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMinuta.Location = New System.Drawing.Point(20, 164)
        Me.optMinuta.Name = "optMinuta"
        Me.optMinuta.Size = New System.Drawing.Size(140, 26)
        Me.optMinuta.TabIndex = 5
        Me.optMinuta.Text = "Minuta"
        '
        'nudKrok
        '
        Me.nudKrok.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nudKrok.Location = New System.Drawing.Point(180, 44)
        Me.nudKrok.Name = "nudKrok"
        Me.nudKrok.Size = New System.Drawing.Size(80, 26)
        Me.nudKrok.TabIndex = 6
        Me.nudKrok.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudKrok.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me.nudKrok.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(230, 200)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(20, 200)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmRamka
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(330, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKrok)
        Me.Controls.Add(Me.optRok)
        Me.Controls.Add(Me.optMiesiac)
        Me.Controls.Add(Me.optDzien)
        Me.Controls.Add(Me.optGodzina)
        Me.Controls.Add(Me.optMinuta)
        Me.Controls.Add(Me.nudKrok)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRamka"
        Me.ResumeLayout(False)

    End Sub

End Class
