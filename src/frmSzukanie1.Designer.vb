<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSzukanie1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.lblAspekty = New System.Windows.Forms.Label()
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.lblOd = New System.Windows.Forms.Label()
        Me.lblDo = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.chkPlaneta1 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta2 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta3 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta4 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta5 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta6 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta7 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta8 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta9 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta10 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta11 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta12 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta15 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta16 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta17 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt1 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt2 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt3 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt4 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt5 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt6 = New System.Windows.Forms.CheckBox()
        Me.chkAspekt7 = New System.Windows.Forms.CheckBox()
        Me.txtOrb = New System.Windows.Forms.NumericUpDown()
        Me.txtDataP = New System.Windows.Forms.DateTimePicker()
        Me.txtDataK = New System.Windows.Forms.DateTimePicker()
        Me.chkGrupy = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(30, 30)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.Text = "planety"
        '
        'lblAspekty
        '
        Me.lblAspekty.AutoSize = True
        Me.lblAspekty.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekty.ForeColor = System.Drawing.Color.White
        Me.lblAspekty.Location = New System.Drawing.Point(260, 30)
        Me.lblAspekty.Name = "lblAspekty"
        Me.lblAspekty.Text = "aspekty"
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(480, 62)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Text = "orb (stopnie)"
        '
        'lblOd
        '
        Me.lblOd.AutoSize = True
        Me.lblOd.BackColor = System.Drawing.Color.Transparent
        Me.lblOd.ForeColor = System.Drawing.Color.White
        Me.lblOd.Location = New System.Drawing.Point(480, 122)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Text = "od dnia"
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.BackColor = System.Drawing.Color.Transparent
        Me.lblDo.ForeColor = System.Drawing.Color.White
        Me.lblDo.Location = New System.Drawing.Point(480, 182)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Text = "do dnia"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Location = New System.Drawing.Point(480, 280)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(140, 30)
        Me.cmdOK.Text = "OK"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Location = New System.Drawing.Point(640, 280)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(140, 30)
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'chkPlaneta1
        '
        Me.chkPlaneta1.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta1.Location = New System.Drawing.Point(30, 60)
        Me.chkPlaneta1.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta1.Text = "Słońce"
        Me.chkPlaneta1.Checked = True
        Me.chkPlaneta1.Name = "chkPlaneta1"
        '
        'chkPlaneta2
        '
        Me.chkPlaneta2.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta2.Location = New System.Drawing.Point(30, 86)
        Me.chkPlaneta2.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta2.Text = "Księżyc"
        Me.chkPlaneta2.Name = "chkPlaneta2"
        '
        'chkPlaneta3
        '
        Me.chkPlaneta3.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta3.Location = New System.Drawing.Point(30, 112)
        Me.chkPlaneta3.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta3.Text = "Merkury"
        Me.chkPlaneta3.Name = "chkPlaneta3"
        '
        'chkPlaneta4
        '
        Me.chkPlaneta4.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta4.Location = New System.Drawing.Point(30, 138)
        Me.chkPlaneta4.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta4.Text = "Wenus"
        Me.chkPlaneta4.Name = "chkPlaneta4"
        '
        'chkPlaneta5
        '
        Me.chkPlaneta5.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta5.Location = New System.Drawing.Point(30, 164)
        Me.chkPlaneta5.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta5.Text = "Mars"
        Me.chkPlaneta5.Checked = True
        Me.chkPlaneta5.Name = "chkPlaneta5"
        '
        'chkPlaneta6
        '
        Me.chkPlaneta6.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta6.Location = New System.Drawing.Point(30, 190)
        Me.chkPlaneta6.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta6.Text = "Ceres"
        Me.chkPlaneta6.Name = "chkPlaneta6"
        '
        'chkPlaneta7
        '
        Me.chkPlaneta7.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta7.Location = New System.Drawing.Point(30, 216)
        Me.chkPlaneta7.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta7.Text = "Jowisz"
        Me.chkPlaneta7.Checked = True
        Me.chkPlaneta7.Name = "chkPlaneta7"
        '
        'chkPlaneta8
        '
        Me.chkPlaneta8.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta8.Location = New System.Drawing.Point(30, 242)
        Me.chkPlaneta8.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta8.Text = "Saturn"
        Me.chkPlaneta8.Checked = True
        Me.chkPlaneta8.Name = "chkPlaneta8"
        '
        'chkPlaneta9
        '
        Me.chkPlaneta9.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta9.Location = New System.Drawing.Point(30, 268)
        Me.chkPlaneta9.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta9.Text = "Uran"
        Me.chkPlaneta9.Name = "chkPlaneta9"
        '
        'chkPlaneta10
        '
        Me.chkPlaneta10.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta10.Location = New System.Drawing.Point(30, 294)
        Me.chkPlaneta10.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta10.Text = "Neptun"
        Me.chkPlaneta10.Name = "chkPlaneta10"
        '
        'chkPlaneta11
        '
        Me.chkPlaneta11.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta11.Location = New System.Drawing.Point(30, 320)
        Me.chkPlaneta11.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta11.Text = "Pluton"
        Me.chkPlaneta11.Name = "chkPlaneta11"
        '
        'chkPlaneta12
        '
        Me.chkPlaneta12.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta12.Location = New System.Drawing.Point(30, 346)
        Me.chkPlaneta12.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta12.Text = "Eris"
        Me.chkPlaneta12.Name = "chkPlaneta12"
        '
        'chkPlaneta15
        '
        Me.chkPlaneta15.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta15.Location = New System.Drawing.Point(30, 372)
        Me.chkPlaneta15.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta15.Text = "Węzeł"
        Me.chkPlaneta15.Name = "chkPlaneta15"
        '
        'chkPlaneta16
        '
        Me.chkPlaneta16.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta16.Location = New System.Drawing.Point(30, 398)
        Me.chkPlaneta16.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta16.Text = "Lilith"
        Me.chkPlaneta16.Name = "chkPlaneta16"
        '
        'chkPlaneta17
        '
        Me.chkPlaneta17.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta17.Location = New System.Drawing.Point(30, 424)
        Me.chkPlaneta17.Size = New System.Drawing.Size(160, 22)
        Me.chkPlaneta17.Text = "Chiron"
        Me.chkPlaneta17.Name = "chkPlaneta17"
        '
        'chkAspekt1
        '
        Me.chkAspekt1.ForeColor = System.Drawing.Color.White
        Me.chkAspekt1.Location = New System.Drawing.Point(260, 60)
        Me.chkAspekt1.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt1.Text = "koniunkcja 0°"
        Me.chkAspekt1.Checked = True
        Me.chkAspekt1.Name = "chkAspekt1"
        '
        'chkAspekt2
        '
        Me.chkAspekt2.ForeColor = System.Drawing.Color.White
        Me.chkAspekt2.Location = New System.Drawing.Point(260, 86)
        Me.chkAspekt2.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt2.Text = "półsekstyl 30°"
        Me.chkAspekt2.Name = "chkAspekt2"
        '
        'chkAspekt3
        '
        Me.chkAspekt3.ForeColor = System.Drawing.Color.White
        Me.chkAspekt3.Location = New System.Drawing.Point(260, 112)
        Me.chkAspekt3.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt3.Text = "sekstyl 60°"
        Me.chkAspekt3.Name = "chkAspekt3"
        '
        'chkAspekt4
        '
        Me.chkAspekt4.ForeColor = System.Drawing.Color.White
        Me.chkAspekt4.Location = New System.Drawing.Point(260, 138)
        Me.chkAspekt4.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt4.Text = "kwadratura 90°"
        Me.chkAspekt4.Checked = True
        Me.chkAspekt4.Name = "chkAspekt4"
        '
        'chkAspekt5
        '
        Me.chkAspekt5.ForeColor = System.Drawing.Color.White
        Me.chkAspekt5.Location = New System.Drawing.Point(260, 164)
        Me.chkAspekt5.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt5.Text = "trygon 120°"
        Me.chkAspekt5.Checked = True
        Me.chkAspekt5.Name = "chkAspekt5"
        '
        'chkAspekt6
        '
        Me.chkAspekt6.ForeColor = System.Drawing.Color.White
        Me.chkAspekt6.Location = New System.Drawing.Point(260, 190)
        Me.chkAspekt6.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt6.Text = "kwinkunks 150°"
        Me.chkAspekt6.Name = "chkAspekt6"
        '
        'chkAspekt7
        '
        Me.chkAspekt7.ForeColor = System.Drawing.Color.White
        Me.chkAspekt7.Location = New System.Drawing.Point(260, 216)
        Me.chkAspekt7.Size = New System.Drawing.Size(180, 22)
        Me.chkAspekt7.Text = "opozycja 180°"
        Me.chkAspekt7.Checked = True
        Me.chkAspekt7.Name = "chkAspekt7"
        '
        'txtOrb
        '
        Me.txtOrb.DecimalPlaces = 1
        Me.txtOrb.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.txtOrb.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtOrb.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtOrb.Location = New System.Drawing.Point(560, 60)
        Me.txtOrb.Size = New System.Drawing.Size(80, 22)
        Me.txtOrb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtOrb.Name = "txtOrb"
        '
        'txtDataP
        '
        Me.txtDataP.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtDataP.Location = New System.Drawing.Point(560, 120)
        Me.txtDataP.Size = New System.Drawing.Size(120, 22)
        Me.txtDataP.Value = New Date(2025, 1, 1)
        Me.txtDataP.Name = "txtDataP"
        '
        'txtDataK
        '
        Me.txtDataK.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtDataK.Location = New System.Drawing.Point(560, 180)
        Me.txtDataK.Size = New System.Drawing.Size(120, 22)
        Me.txtDataK.Value = New Date(2025, 12, 31)
        Me.txtDataK.Name = "txtDataK"
        '
        'chkGrupy
        '
        Me.chkGrupy.ForeColor = System.Drawing.Color.White
        Me.chkGrupy.Location = New System.Drawing.Point(480, 230)
        Me.chkGrupy.Size = New System.Drawing.Size(300, 22)
        Me.chkGrupy.Text = "grupy aspektów (kilka par jednocześnie)"
        Me.chkGrupy.Checked = True
        Me.chkGrupy.Name = "chkGrupy"
        '
        'frmSzukanie1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 500)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPlanety, Me.lblAspekty, Me.lblOrb, Me.lblOd, Me.lblDo, Me.cmdOK, Me.cmdAnuluj, Me.chkPlaneta1, Me.chkPlaneta2, Me.chkPlaneta3, Me.chkPlaneta4, Me.chkPlaneta5, Me.chkPlaneta6, Me.chkPlaneta7, Me.chkPlaneta8, Me.chkPlaneta9, Me.chkPlaneta10, Me.chkPlaneta11, Me.chkPlaneta12, Me.chkPlaneta15, Me.chkPlaneta16, Me.chkPlaneta17, Me.chkAspekt1, Me.chkAspekt2, Me.chkAspekt3, Me.chkAspekt4, Me.chkAspekt5, Me.chkAspekt6, Me.chkAspekt7, Me.txtOrb, Me.txtDataP, Me.txtDataK, Me.chkGrupy})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmSzukanie1"
        Me.Text = "Szukanie grup aspektów"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPlanety As System.Windows.Forms.Label
    Friend WithEvents lblAspekty As System.Windows.Forms.Label
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents lblOd As System.Windows.Forms.Label
    Friend WithEvents lblDo As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents chkPlaneta1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaneta17 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekt7 As System.Windows.Forms.CheckBox
    Friend WithEvents txtOrb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDataP As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDataK As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkGrupy As System.Windows.Forms.CheckBox
End Class
