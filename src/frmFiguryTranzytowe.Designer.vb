<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiguryTranzytowe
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
        Me.fraPlanety = New System.Windows.Forms.GroupBox()
        Me.fraFigury = New System.Windows.Forms.GroupBox()
        Me.fraOkres = New System.Windows.Forms.GroupBox()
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
        Me.chkPlaneta18 = New System.Windows.Forms.CheckBox()
        Me.chkFigura0 = New System.Windows.Forms.CheckBox()
        Me.chkFigura1 = New System.Windows.Forms.CheckBox()
        Me.chkFigura2 = New System.Windows.Forms.CheckBox()
        Me.chkFigura3 = New System.Windows.Forms.CheckBox()
        Me.chkFigura4 = New System.Windows.Forms.CheckBox()
        Me.chkFigura5 = New System.Windows.Forms.CheckBox()
        Me.chkFigura6 = New System.Windows.Forms.CheckBox()
        Me.chkFigura7 = New System.Windows.Forms.CheckBox()
        Me.chkFigura8 = New System.Windows.Forms.CheckBox()
        Me.chkFigura9 = New System.Windows.Forms.CheckBox()
        Me.chkFigura10 = New System.Windows.Forms.CheckBox()
        Me.chkFigura11 = New System.Windows.Forms.CheckBox()
        Me.chkFigura12 = New System.Windows.Forms.CheckBox()
        Me.chkFigura13 = New System.Windows.Forms.CheckBox()
        Me.chkFigura14 = New System.Windows.Forms.CheckBox()
        Me.optRok = New System.Windows.Forms.RadioButton()
        Me.optMiesiac = New System.Windows.Forms.RadioButton()
        Me.optDzien = New System.Windows.Forms.RadioButton()
        Me.txtRok = New System.Windows.Forms.NumericUpDown()
        Me.txtMiesiac = New System.Windows.Forms.NumericUpDown()
        Me.txtDzien = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        CType(Me.txtRok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMiesiac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDzien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraPlanety
        '
        Me.fraPlanety.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkPlaneta1, Me.chkPlaneta2, Me.chkPlaneta3, Me.chkPlaneta4, Me.chkPlaneta5, Me.chkPlaneta6, Me.chkPlaneta7, Me.chkPlaneta8, Me.chkPlaneta9, Me.chkPlaneta10, Me.chkPlaneta11, Me.chkPlaneta12, Me.chkPlaneta15, Me.chkPlaneta16, Me.chkPlaneta17, Me.chkPlaneta18})
        Me.fraPlanety.ForeColor = System.Drawing.Color.White
        Me.fraPlanety.Location = New System.Drawing.Point(20, 20)
        Me.fraPlanety.Name = "fraPlanety"
        Me.fraPlanety.Size = New System.Drawing.Size(300, 440)
        Me.fraPlanety.Text = "planety"
        '
        'chkPlaneta1
        '
        Me.chkPlaneta1.Location = New System.Drawing.Point(16, 24)
        Me.chkPlaneta1.Name = "chkPlaneta1"
        Me.chkPlaneta1.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta1.Text = "Słońce"
        Me.chkPlaneta1.Checked = True
        '
        'chkPlaneta2
        '
        Me.chkPlaneta2.Location = New System.Drawing.Point(16, 50)
        Me.chkPlaneta2.Name = "chkPlaneta2"
        Me.chkPlaneta2.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta2.Text = "Księżyc"
        Me.chkPlaneta2.Checked = True
        '
        'chkPlaneta3
        '
        Me.chkPlaneta3.Location = New System.Drawing.Point(16, 76)
        Me.chkPlaneta3.Name = "chkPlaneta3"
        Me.chkPlaneta3.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta3.Text = "Merkury"
        Me.chkPlaneta3.Checked = True
        '
        'chkPlaneta4
        '
        Me.chkPlaneta4.Location = New System.Drawing.Point(16, 102)
        Me.chkPlaneta4.Name = "chkPlaneta4"
        Me.chkPlaneta4.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta4.Text = "Wenus"
        Me.chkPlaneta4.Checked = True
        '
        'chkPlaneta5
        '
        Me.chkPlaneta5.Location = New System.Drawing.Point(16, 128)
        Me.chkPlaneta5.Name = "chkPlaneta5"
        Me.chkPlaneta5.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta5.Text = "Mars"
        Me.chkPlaneta5.Checked = True
        '
        'chkPlaneta6
        '
        Me.chkPlaneta6.Location = New System.Drawing.Point(16, 154)
        Me.chkPlaneta6.Name = "chkPlaneta6"
        Me.chkPlaneta6.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta6.Text = "Ceres"
        Me.chkPlaneta6.Checked = True
        '
        'chkPlaneta7
        '
        Me.chkPlaneta7.Location = New System.Drawing.Point(16, 180)
        Me.chkPlaneta7.Name = "chkPlaneta7"
        Me.chkPlaneta7.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta7.Text = "Jowisz"
        Me.chkPlaneta7.Checked = True
        '
        'chkPlaneta8
        '
        Me.chkPlaneta8.Location = New System.Drawing.Point(16, 206)
        Me.chkPlaneta8.Name = "chkPlaneta8"
        Me.chkPlaneta8.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta8.Text = "Saturn"
        Me.chkPlaneta8.Checked = True
        '
        'chkPlaneta9
        '
        Me.chkPlaneta9.Location = New System.Drawing.Point(16, 232)
        Me.chkPlaneta9.Name = "chkPlaneta9"
        Me.chkPlaneta9.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta9.Text = "Uran"
        Me.chkPlaneta9.Checked = True
        '
        'chkPlaneta10
        '
        Me.chkPlaneta10.Location = New System.Drawing.Point(16, 258)
        Me.chkPlaneta10.Name = "chkPlaneta10"
        Me.chkPlaneta10.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta10.Text = "Neptun"
        Me.chkPlaneta10.Checked = True
        '
        'chkPlaneta11
        '
        Me.chkPlaneta11.Location = New System.Drawing.Point(16, 284)
        Me.chkPlaneta11.Name = "chkPlaneta11"
        Me.chkPlaneta11.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta11.Text = "Pluton"
        Me.chkPlaneta11.Checked = True
        '
        'chkPlaneta12
        '
        Me.chkPlaneta12.Location = New System.Drawing.Point(16, 310)
        Me.chkPlaneta12.Name = "chkPlaneta12"
        Me.chkPlaneta12.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta12.Text = "Eris"
        '
        'chkPlaneta15
        '
        Me.chkPlaneta15.Location = New System.Drawing.Point(16, 336)
        Me.chkPlaneta15.Name = "chkPlaneta15"
        Me.chkPlaneta15.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta15.Text = "Węzeł"
        '
        'chkPlaneta16
        '
        Me.chkPlaneta16.Location = New System.Drawing.Point(16, 362)
        Me.chkPlaneta16.Name = "chkPlaneta16"
        Me.chkPlaneta16.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta16.Text = "Lilith"
        '
        'chkPlaneta17
        '
        Me.chkPlaneta17.Location = New System.Drawing.Point(16, 388)
        Me.chkPlaneta17.Name = "chkPlaneta17"
        Me.chkPlaneta17.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta17.Text = "Chiron"
        '
        'chkPlaneta18
        '
        Me.chkPlaneta18.Location = New System.Drawing.Point(16, 414)
        Me.chkPlaneta18.Name = "chkPlaneta18"
        Me.chkPlaneta18.Size = New System.Drawing.Size(200, 22)
        Me.chkPlaneta18.Text = "Węzeł płd."
        '
        'fraFigury
        '
        Me.fraFigury.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkFigura0, Me.chkFigura1, Me.chkFigura2, Me.chkFigura3, Me.chkFigura4, Me.chkFigura5, Me.chkFigura6, Me.chkFigura7, Me.chkFigura8, Me.chkFigura9, Me.chkFigura10, Me.chkFigura11, Me.chkFigura12, Me.chkFigura13, Me.chkFigura14})
        Me.fraFigury.ForeColor = System.Drawing.Color.White
        Me.fraFigury.Location = New System.Drawing.Point(340, 20)
        Me.fraFigury.Name = "fraFigury"
        Me.fraFigury.Size = New System.Drawing.Size(300, 440)
        Me.fraFigury.Text = "figury planetarne"
        '
        'chkFigura0
        '
        Me.chkFigura0.Location = New System.Drawing.Point(16, 24)
        Me.chkFigura0.Name = "chkFigura0"
        Me.chkFigura0.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura0.Text = "stella"
        Me.chkFigura0.Checked = True
        '
        'chkFigura1
        '
        Me.chkFigura1.Location = New System.Drawing.Point(16, 50)
        Me.chkFigura1.Name = "chkFigura1"
        Me.chkFigura1.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura1.Text = "wachlarz"
        Me.chkFigura1.Checked = True
        '
        'chkFigura2
        '
        Me.chkFigura2.Location = New System.Drawing.Point(16, 76)
        Me.chkFigura2.Name = "chkFigura2"
        Me.chkFigura2.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura2.Text = "trójkąt dynamiczny"
        Me.chkFigura2.Checked = True
        '
        'chkFigura3
        '
        Me.chkFigura3.Location = New System.Drawing.Point(16, 102)
        Me.chkFigura3.Name = "chkFigura3"
        Me.chkFigura3.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura3.Text = "trapez"
        Me.chkFigura3.Checked = True
        '
        'chkFigura4
        '
        Me.chkFigura4.Location = New System.Drawing.Point(16, 128)
        Me.chkFigura4.Name = "chkFigura4"
        Me.chkFigura4.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura4.Text = "półkrzyż"
        Me.chkFigura4.Checked = True
        '
        'chkFigura5
        '
        Me.chkFigura5.Location = New System.Drawing.Point(16, 154)
        Me.chkFigura5.Name = "chkFigura5"
        Me.chkFigura5.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura5.Text = "krzyż"
        Me.chkFigura5.Checked = True
        '
        'chkFigura6
        '
        Me.chkFigura6.Location = New System.Drawing.Point(16, 180)
        Me.chkFigura6.Name = "chkFigura6"
        Me.chkFigura6.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura6.Text = "wielki trygon"
        Me.chkFigura6.Checked = True
        '
        'chkFigura7
        '
        Me.chkFigura7.Location = New System.Drawing.Point(16, 206)
        Me.chkFigura7.Name = "chkFigura7"
        Me.chkFigura7.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura7.Text = "palec boży"
        Me.chkFigura7.Checked = True
        '
        'chkFigura8
        '
        Me.chkFigura8.Location = New System.Drawing.Point(16, 232)
        Me.chkFigura8.Name = "chkFigura8"
        Me.chkFigura8.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura8.Text = "bumerang"
        Me.chkFigura8.Checked = True
        '
        'chkFigura9
        '
        Me.chkFigura9.Location = New System.Drawing.Point(16, 258)
        Me.chkFigura9.Name = "chkFigura9"
        Me.chkFigura9.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura9.Text = "latawiec"
        Me.chkFigura9.Checked = True
        '
        'chkFigura10
        '
        Me.chkFigura10.Location = New System.Drawing.Point(16, 284)
        Me.chkFigura10.Name = "chkFigura10"
        Me.chkFigura10.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura10.Text = "wielki sekstyl"
        Me.chkFigura10.Checked = True
        '
        'chkFigura11
        '
        Me.chkFigura11.Location = New System.Drawing.Point(16, 310)
        Me.chkFigura11.Name = "chkFigura11"
        Me.chkFigura11.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura11.Text = "mistyczny prostokąt"
        Me.chkFigura11.Checked = True
        '
        'chkFigura12
        '
        Me.chkFigura12.Location = New System.Drawing.Point(16, 336)
        Me.chkFigura12.Name = "chkFigura12"
        Me.chkFigura12.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura12.Text = "trójkąt syntetyczny"
        Me.chkFigura12.Checked = True
        '
        'chkFigura13
        '
        Me.chkFigura13.Location = New System.Drawing.Point(16, 362)
        Me.chkFigura13.Name = "chkFigura13"
        Me.chkFigura13.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura13.Text = "bisekstyl"
        Me.chkFigura13.Checked = True
        '
        'chkFigura14
        '
        Me.chkFigura14.Location = New System.Drawing.Point(16, 388)
        Me.chkFigura14.Name = "chkFigura14"
        Me.chkFigura14.Size = New System.Drawing.Size(260, 22)
        Me.chkFigura14.Text = "palec diabła"
        Me.chkFigura14.Checked = True
        '
        'fraOkres
        '
        Me.fraOkres.Controls.AddRange(New System.Windows.Forms.Control() {Me.optRok, Me.optMiesiac, Me.optDzien, Me.txtRok, Me.txtMiesiac, Me.txtDzien})
        Me.fraOkres.ForeColor = System.Drawing.Color.White
        Me.fraOkres.Location = New System.Drawing.Point(660, 20)
        Me.fraOkres.Name = "fraOkres"
        Me.fraOkres.Size = New System.Drawing.Size(300, 200)
        Me.fraOkres.Text = "okres (czas GMT)"
        '
        'optRok
        '
        Me.optRok.Location = New System.Drawing.Point(16, 24)
        Me.optRok.Name = "optRok"
        Me.optRok.Size = New System.Drawing.Size(170, 22)
        Me.optRok.Text = "rok (krok 1 dzień)"
        Me.optRok.Checked = True
        '
        'optMiesiac
        '
        Me.optMiesiac.Location = New System.Drawing.Point(16, 52)
        Me.optMiesiac.Name = "optMiesiac"
        Me.optMiesiac.Size = New System.Drawing.Size(200, 22)
        Me.optMiesiac.Text = "miesiąc (krok 1 godzina)"
        '
        'optDzien
        '
        Me.optDzien.Location = New System.Drawing.Point(16, 80)
        Me.optDzien.Name = "optDzien"
        Me.optDzien.Size = New System.Drawing.Size(200, 22)
        Me.optDzien.Text = "dzień (krok 1 minuta)"
        '
        'txtRok
        '
        Me.txtRok.Location = New System.Drawing.Point(16, 120)
        Me.txtRok.Minimum = New Decimal(New Integer() {3000, 0, 0, -2147483648})
        Me.txtRok.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.txtRok.Name = "txtRok"
        Me.txtRok.Size = New System.Drawing.Size(70, 22)
        Me.txtRok.Value = New Decimal(New Integer() {2025, 0, 0, 0})
        '
        'txtMiesiac
        '
        Me.txtMiesiac.Location = New System.Drawing.Point(106, 120)
        Me.txtMiesiac.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMiesiac.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtMiesiac.Name = "txtMiesiac"
        Me.txtMiesiac.Size = New System.Drawing.Size(70, 22)
        Me.txtMiesiac.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtDzien
        '
        Me.txtDzien.Location = New System.Drawing.Point(196, 120)
        Me.txtDzien.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDzien.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtDzien.Name = "txtDzien"
        Me.txtDzien.Size = New System.Drawing.Size(70, 22)
        Me.txtDzien.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Location = New System.Drawing.Point(660, 240)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(140, 30)
        Me.cmdOK.Text = "OK"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Location = New System.Drawing.Point(820, 240)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(140, 30)
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'frmFiguryTranzytowe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.fraPlanety, Me.fraFigury, Me.fraOkres, Me.cmdOK, Me.cmdAnuluj})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmFiguryTranzytowe"
        Me.Text = "Figury planetarne"
        CType(Me.txtRok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMiesiac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDzien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraPlanety As System.Windows.Forms.GroupBox
    Friend WithEvents fraFigury As System.Windows.Forms.GroupBox
    Friend WithEvents fraOkres As System.Windows.Forms.GroupBox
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
    Friend WithEvents chkPlaneta18 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigura14 As System.Windows.Forms.CheckBox
    Friend WithEvents optRok As System.Windows.Forms.RadioButton
    Friend WithEvents optMiesiac As System.Windows.Forms.RadioButton
    Friend WithEvents optDzien As System.Windows.Forms.RadioButton
    Friend WithEvents txtRok As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMiesiac As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDzien As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
End Class
