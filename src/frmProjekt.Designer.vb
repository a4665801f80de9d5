Partial Class frmProjekt
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboSpisy = New System.Windows.Forms.ComboBox()
        Me.lblSpistemat = New System.Windows.Forms.Label()
        Me.cboOsoby = New System.Windows.Forms.ComboBox()
        Me.cboProjekt = New System.Windows.Forms.ComboBox()
        Me.fraDane = New System.Windows.Forms.GroupBox()
        Me.lblImieNazwisko = New System.Windows.Forms.Label()
        Me.txtImieNazwisko = New System.Windows.Forms.TextBox()
        Me.lblMiejscowosc = New System.Windows.Forms.Label()
        Me.txtMiejscowosc = New System.Windows.Forms.TextBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.txtDzien = New System.Windows.Forms.DomainUpDown()
        Me.lblSepDzien = New System.Windows.Forms.TextBox()
        Me.txtMiesiac = New System.Windows.Forms.DomainUpDown()
        Me.lblSepMiesiac = New System.Windows.Forms.TextBox()
        Me.txtRok = New System.Windows.Forms.NumericUpDown()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.txtGodzina = New System.Windows.Forms.DomainUpDown()
        Me.lblSepGodzina = New System.Windows.Forms.TextBox()
        Me.txtMinuty = New System.Windows.Forms.DomainUpDown()
        Me.lblSepMinuty = New System.Windows.Forms.TextBox()
        Me.txtSekundy = New System.Windows.Forms.DomainUpDown()
        Me.fraPlanety = New System.Windows.Forms.GroupBox()
        Me.lblPlaneta1 = New System.Windows.Forms.Label()
        Me.lst128s = New System.Windows.Forms.DomainUpDown()
        Me.txt1s = New System.Windows.Forms.TextBox()
        Me.lst128m = New System.Windows.Forms.DomainUpDown()
        Me.txt1m = New System.Windows.Forms.TextBox()
        Me.lst128z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta2 = New System.Windows.Forms.Label()
        Me.lst129s = New System.Windows.Forms.DomainUpDown()
        Me.txt2s = New System.Windows.Forms.TextBox()
        Me.lst129m = New System.Windows.Forms.DomainUpDown()
        Me.txt2m = New System.Windows.Forms.TextBox()
        Me.lst129z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta3 = New System.Windows.Forms.Label()
        Me.lst130s = New System.Windows.Forms.DomainUpDown()
        Me.txt3s = New System.Windows.Forms.TextBox()
        Me.lst130m = New System.Windows.Forms.DomainUpDown()
        Me.txt3m = New System.Windows.Forms.TextBox()
        Me.lst130z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta4 = New System.Windows.Forms.Label()
        Me.lst131s = New System.Windows.Forms.DomainUpDown()
        Me.txt4s = New System.Windows.Forms.TextBox()
        Me.lst131m = New System.Windows.Forms.DomainUpDown()
        Me.txt4m = New System.Windows.Forms.TextBox()
        Me.lst131z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta5 = New System.Windows.Forms.Label()
        Me.lst132s = New System.Windows.Forms.DomainUpDown()
        Me.txt5s = New System.Windows.Forms.TextBox()
        Me.lst132m = New System.Windows.Forms.DomainUpDown()
        Me.txt5m = New System.Windows.Forms.TextBox()
        Me.lst132z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta7 = New System.Windows.Forms.Label()
        Me.lst133s = New System.Windows.Forms.DomainUpDown()
        Me.txt6s = New System.Windows.Forms.TextBox()
        Me.lst133m = New System.Windows.Forms.DomainUpDown()
        Me.txt6m = New System.Windows.Forms.TextBox()
        Me.lst133z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta8 = New System.Windows.Forms.Label()
        Me.lst134s = New System.Windows.Forms.DomainUpDown()
        Me.txt7s = New System.Windows.Forms.TextBox()
        Me.lst134m = New System.Windows.Forms.DomainUpDown()
        Me.txt7m = New System.Windows.Forms.TextBox()
        Me.lst134z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta9 = New System.Windows.Forms.CheckBox()
        Me.lst135s = New System.Windows.Forms.DomainUpDown()
        Me.txt8s = New System.Windows.Forms.TextBox()
        Me.lst135m = New System.Windows.Forms.DomainUpDown()
        Me.txt8m = New System.Windows.Forms.TextBox()
        Me.lst135z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta10 = New System.Windows.Forms.CheckBox()
        Me.lst136s = New System.Windows.Forms.DomainUpDown()
        Me.txt9s = New System.Windows.Forms.TextBox()
        Me.lst136m = New System.Windows.Forms.DomainUpDown()
        Me.txt9m = New System.Windows.Forms.TextBox()
        Me.lst136z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta11 = New System.Windows.Forms.CheckBox()
        Me.lst137s = New System.Windows.Forms.DomainUpDown()
        Me.txt10s = New System.Windows.Forms.TextBox()
        Me.lst137m = New System.Windows.Forms.DomainUpDown()
        Me.txt10m = New System.Windows.Forms.TextBox()
        Me.lst137z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta6 = New System.Windows.Forms.CheckBox()
        Me.lst171s = New System.Windows.Forms.DomainUpDown()
        Me.txt11s = New System.Windows.Forms.TextBox()
        Me.lst171m = New System.Windows.Forms.DomainUpDown()
        Me.txt11m = New System.Windows.Forms.TextBox()
        Me.lst171z = New System.Windows.Forms.DomainUpDown()
        Me.lblPlaneta12 = New System.Windows.Forms.CheckBox()
        Me.lst172s = New System.Windows.Forms.DomainUpDown()
        Me.txt12s = New System.Windows.Forms.TextBox()
        Me.lst172m = New System.Windows.Forms.DomainUpDown()
        Me.txt12m = New System.Windows.Forms.TextBox()
        Me.lst172z = New System.Windows.Forms.DomainUpDown()
        Me.lbl172m = New System.Windows.Forms.Label()
        Me.chkDomy = New System.Windows.Forms.CheckBox()
        Me.fraDomy = New System.Windows.Forms.GroupBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lst1s = New System.Windows.Forms.DomainUpDown()
        Me.lbl1s = New System.Windows.Forms.TextBox()
        Me.lst1m = New System.Windows.Forms.DomainUpDown()
        Me.lbl1m = New System.Windows.Forms.TextBox()
        Me.lst1z = New System.Windows.Forms.DomainUpDown()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lst2s = New System.Windows.Forms.DomainUpDown()
        Me.lbl2s = New System.Windows.Forms.TextBox()
        Me.lst2m = New System.Windows.Forms.DomainUpDown()
        Me.lbl2m = New System.Windows.Forms.TextBox()
        Me.lst2z = New System.Windows.Forms.DomainUpDown()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lst3s = New System.Windows.Forms.DomainUpDown()
        Me.lbl3s = New System.Windows.Forms.TextBox()
        Me.lst3m = New System.Windows.Forms.DomainUpDown()
        Me.lbl3m = New System.Windows.Forms.TextBox()
        Me.lst3z = New System.Windows.Forms.DomainUpDown()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lst4s = New System.Windows.Forms.DomainUpDown()
        Me.lbl4s = New System.Windows.Forms.TextBox()
        Me.lst4m = New System.Windows.Forms.DomainUpDown()
        Me.lbl4m = New System.Windows.Forms.TextBox()
        Me.lst4z = New System.Windows.Forms.DomainUpDown()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lst5s = New System.Windows.Forms.DomainUpDown()
        Me.lbl5s = New System.Windows.Forms.TextBox()
        Me.lst5m = New System.Windows.Forms.DomainUpDown()
        Me.lbl5m = New System.Windows.Forms.TextBox()
        Me.lst5z = New System.Windows.Forms.DomainUpDown()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lst6s = New System.Windows.Forms.DomainUpDown()
        Me.lbl6s = New System.Windows.Forms.TextBox()
        Me.lst6m = New System.Windows.Forms.DomainUpDown()
        Me.lbl6m = New System.Windows.Forms.TextBox()
        Me.lst6z = New System.Windows.Forms.DomainUpDown()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lst7s = New System.Windows.Forms.DomainUpDown()
        Me.lbl7s = New System.Windows.Forms.TextBox()
        Me.lst7m = New System.Windows.Forms.DomainUpDown()
        Me.lbl7m = New System.Windows.Forms.TextBox()
        Me.lst7z = New System.Windows.Forms.DomainUpDown()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lst8s = New System.Windows.Forms.DomainUpDown()
        Me.lbl8s = New System.Windows.Forms.TextBox()
        Me.lst8m = New System.Windows.Forms.DomainUpDown()
        Me.lbl8m = New System.Windows.Forms.TextBox()
        Me.lst8z = New System.Windows.Forms.DomainUpDown()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lst9s = New System.Windows.Forms.DomainUpDown()
        Me.lbl9s = New System.Windows.Forms.TextBox()
        Me.lst9m = New System.Windows.Forms.DomainUpDown()
        Me.lbl9m = New System.Windows.Forms.TextBox()
        Me.lst9z = New System.Windows.Forms.DomainUpDown()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lst10s = New System.Windows.Forms.DomainUpDown()
        Me.lbl10s = New System.Windows.Forms.TextBox()
        Me.lst10m = New System.Windows.Forms.DomainUpDown()
        Me.lbl10m = New System.Windows.Forms.TextBox()
        Me.lst10z = New System.Windows.Forms.DomainUpDown()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lst11s = New System.Windows.Forms.DomainUpDown()
        Me.lbl11s = New System.Windows.Forms.TextBox()
        Me.lst11m = New System.Windows.Forms.DomainUpDown()
        Me.lbl11m = New System.Windows.Forms.TextBox()
        Me.lst11z = New System.Windows.Forms.DomainUpDown()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lst12s = New System.Windows.Forms.DomainUpDown()
        Me.lbl12s = New System.Windows.Forms.TextBox()
        Me.lst12m = New System.Windows.Forms.DomainUpDown()
        Me.lbl12m = New System.Windows.Forms.TextBox()
        Me.lst12z = New System.Windows.Forms.DomainUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdNowy = New System.Windows.Forms.Button()
        Me.cmdZapisz = New System.Windows.Forms.Button()
        Me.cmdUsun = New System.Windows.Forms.Button()
        Me.cmdWyjscie = New System.Windows.Forms.Button()
        Me.fraDane.SuspendLayout()
        Me.fraPlanety.SuspendLayout()
        Me.fraDomy.SuspendLayout()
        CType(Me.txtRok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSpisy
        '
        Me.cboSpisy.Location = New System.Drawing.Point(10, 8)
        Me.cboSpisy.Name = "cboSpisy"
        Me.cboSpisy.Size = New System.Drawing.Size(300, 21)
        Me.cboSpisy.TabIndex = 0
        '
        'lblSpistemat
        '
        Me.lblSpistemat.Location = New System.Drawing.Point(320, 10)
        Me.lblSpistemat.Name = "lblSpistemat"
        Me.lblSpistemat.Size = New System.Drawing.Size(160, 18)
        Me.lblSpistemat.TabIndex = 1
        Me.lblSpistemat.Text = "spis tematyczny"
        Me.lblSpistemat.ForeColor = System.Drawing.Color.White
        Me.lblSpistemat.BackColor = System.Drawing.Color.Transparent
        '
        'cboOsoby
        '
        Me.cboOsoby.Location = New System.Drawing.Point(10, 36)
        Me.cboOsoby.Name = "cboOsoby"
        Me.cboOsoby.Size = New System.Drawing.Size(470, 21)
        Me.cboOsoby.TabIndex = 2
        Me.cboOsoby.Text = " alfabetyczny spis danych horoskopowych"
        '
        'cboProjekt
        '
        Me.cboProjekt.Location = New System.Drawing.Point(500, 36)
        Me.cboProjekt.Name = "cboProjekt"
        Me.cboProjekt.Size = New System.Drawing.Size(470, 21)
        Me.cboProjekt.TabIndex = 3
        Me.cboProjekt.Text = " spis horoskopów projektowanych"
        '
        'fraDane
        '
        Me.fraDane.Controls.Add(Me.lblImieNazwisko)
        Me.fraDane.Controls.Add(Me.txtImieNazwisko)
        Me.fraDane.Controls.Add(Me.lblMiejscowosc)
        Me.fraDane.Controls.Add(Me.txtMiejscowosc)
        Me.fraDane.Controls.Add(Me.lblData)
        Me.fraDane.Controls.Add(Me.txtDzien)
        Me.fraDane.Controls.Add(Me.lblSepDzien)
        Me.fraDane.Controls.Add(Me.txtMiesiac)
        Me.fraDane.Controls.Add(Me.lblSepMiesiac)
        Me.fraDane.Controls.Add(Me.txtRok)
        Me.fraDane.Controls.Add(Me.lblCzas)
        Me.fraDane.Controls.Add(Me.txtGodzina)
        Me.fraDane.Controls.Add(Me.lblSepGodzina)
        Me.fraDane.Controls.Add(Me.txtMinuty)
        Me.fraDane.Controls.Add(Me.lblSepMinuty)
        Me.fraDane.Controls.Add(Me.txtSekundy)
        Me.fraDane.Location = New System.Drawing.Point(10, 64)
        Me.fraDane.Name = "fraDane"
        Me.fraDane.Size = New System.Drawing.Size(470, 106)
        Me.fraDane.TabIndex = 4
        Me.fraDane.Text = "Dane horoskopu"
        Me.fraDane.ForeColor = System.Drawing.Color.White
        '
        'lblImieNazwisko
        '
        Me.lblImieNazwisko.Location = New System.Drawing.Point(10, 22)
        Me.lblImieNazwisko.Name = "lblImieNazwisko"
        Me.lblImieNazwisko.Size = New System.Drawing.Size(118, 18)
        Me.lblImieNazwisko.TabIndex = 0
        Me.lblImieNazwisko.Text = "Imię i nazwisko"
        '
        'txtImieNazwisko
        '
        Me.txtImieNazwisko.Location = New System.Drawing.Point(130, 20)
        Me.txtImieNazwisko.Name = "txtImieNazwisko"
        Me.txtImieNazwisko.Size = New System.Drawing.Size(330, 20)
        Me.txtImieNazwisko.TabIndex = 1
        '
        'lblMiejscowosc
        '
        Me.lblMiejscowosc.Location = New System.Drawing.Point(10, 48)
        Me.lblMiejscowosc.Name = "lblMiejscowosc"
        Me.lblMiejscowosc.Size = New System.Drawing.Size(118, 18)
        Me.lblMiejscowosc.TabIndex = 2
        Me.lblMiejscowosc.Text = "Miejscowość"
        '
        'txtMiejscowosc
        '
        Me.txtMiejscowosc.Location = New System.Drawing.Point(130, 46)
        Me.txtMiejscowosc.Name = "txtMiejscowosc"
        Me.txtMiejscowosc.Size = New System.Drawing.Size(330, 20)
        Me.txtMiejscowosc.TabIndex = 3
        '
        'lblData
        '
        Me.lblData.Location = New System.Drawing.Point(10, 76)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(40, 18)
        Me.lblData.TabIndex = 4
        Me.lblData.Text = "Data"
        '
        'txtDzien
        '
        Me.txtDzien.Location = New System.Drawing.Point(52, 74)
        Me.txtDzien.Name = "txtDzien"
        Me.txtDzien.Size = New System.Drawing.Size(40, 20)
        Me.txtDzien.TabIndex = 5
        '
        'lblSepDzien
        '
        Me.lblSepDzien.Location = New System.Drawing.Point(93, 76)
        Me.lblSepDzien.Name = "lblSepDzien"
        Me.lblSepDzien.Size = New System.Drawing.Size(8, 16)
        Me.lblSepDzien.TabIndex = 6
        Me.lblSepDzien.Text = "."
        Me.lblSepDzien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSepDzien.ReadOnly = True
        Me.lblSepDzien.TabStop = False
        '
        'txtMiesiac
        '
        Me.txtMiesiac.Location = New System.Drawing.Point(102, 74)
        Me.txtMiesiac.Name = "txtMiesiac"
        Me.txtMiesiac.Size = New System.Drawing.Size(40, 20)
        Me.txtMiesiac.TabIndex = 7
        '
        'lblSepMiesiac
        '
        Me.lblSepMiesiac.Location = New System.Drawing.Point(143, 76)
        Me.lblSepMiesiac.Name = "lblSepMiesiac"
        Me.lblSepMiesiac.Size = New System.Drawing.Size(8, 16)
        Me.lblSepMiesiac.TabIndex = 8
        Me.lblSepMiesiac.Text = "."
        Me.lblSepMiesiac.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSepMiesiac.ReadOnly = True
        Me.lblSepMiesiac.TabStop = False
        '
        'txtRok
        '
        Me.txtRok.Location = New System.Drawing.Point(152, 74)
        Me.txtRok.Name = "txtRok"
        Me.txtRok.Size = New System.Drawing.Size(60, 20)
        Me.txtRok.TabIndex = 9
        Me.txtRok.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtRok.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.txtRok.Value = New Decimal(New Integer() {2025, 0, 0, 0})
        '
        'lblCzas
        '
        Me.lblCzas.Location = New System.Drawing.Point(240, 76)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(40, 18)
        Me.lblCzas.TabIndex = 10
        Me.lblCzas.Text = "Czas"
        '
        'txtGodzina
        '
        Me.txtGodzina.Location = New System.Drawing.Point(282, 74)
        Me.txtGodzina.Name = "txtGodzina"
        Me.txtGodzina.Size = New System.Drawing.Size(40, 20)
        Me.txtGodzina.TabIndex = 11
        '
        'lblSepGodzina
        '
        Me.lblSepGodzina.Location = New System.Drawing.Point(323, 76)
        Me.lblSepGodzina.Name = "lblSepGodzina"
        Me.lblSepGodzina.Size = New System.Drawing.Size(8, 16)
        Me.lblSepGodzina.TabIndex = 12
        Me.lblSepGodzina.Text = ":"
        Me.lblSepGodzina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSepGodzina.ReadOnly = True
        Me.lblSepGodzina.TabStop = False
        '
        'txtMinuty
        '
        Me.txtMinuty.Location = New System.Drawing.Point(332, 74)
        Me.txtMinuty.Name = "txtMinuty"
        Me.txtMinuty.Size = New System.Drawing.Size(40, 20)
        Me.txtMinuty.TabIndex = 13
        '
        'lblSepMinuty
        '
        Me.lblSepMinuty.Location = New System.Drawing.Point(373, 76)
        Me.lblSepMinuty.Name = "lblSepMinuty"
        Me.lblSepMinuty.Size = New System.Drawing.Size(8, 16)
        Me.lblSepMinuty.TabIndex = 14
        Me.lblSepMinuty.Text = ":"
        Me.lblSepMinuty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSepMinuty.ReadOnly = True
        Me.lblSepMinuty.TabStop = False
        '
        'txtSekundy
        '
        Me.txtSekundy.Location = New System.Drawing.Point(382, 74)
        Me.txtSekundy.Name = "txtSekundy"
        Me.txtSekundy.Size = New System.Drawing.Size(40, 20)
        Me.txtSekundy.TabIndex = 15
        '
        'fraPlanety
        '
        Me.fraPlanety.Controls.Add(Me.lblPlaneta1)
        Me.fraPlanety.Controls.Add(Me.lst128s)
        Me.fraPlanety.Controls.Add(Me.txt1s)
        Me.fraPlanety.Controls.Add(Me.lst128m)
        Me.fraPlanety.Controls.Add(Me.txt1m)
        Me.fraPlanety.Controls.Add(Me.lst128z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta2)
        Me.fraPlanety.Controls.Add(Me.lst129s)
        Me.fraPlanety.Controls.Add(Me.txt2s)
        Me.fraPlanety.Controls.Add(Me.lst129m)
        Me.fraPlanety.Controls.Add(Me.txt2m)
        Me.fraPlanety.Controls.Add(Me.lst129z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta3)
        Me.fraPlanety.Controls.Add(Me.lst130s)
        Me.fraPlanety.Controls.Add(Me.txt3s)
        Me.fraPlanety.Controls.Add(Me.lst130m)
        Me.fraPlanety.Controls.Add(Me.txt3m)
        Me.fraPlanety.Controls.Add(Me.lst130z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta4)
        Me.fraPlanety.Controls.Add(Me.lst131s)
        Me.fraPlanety.Controls.Add(Me.txt4s)
        Me.fraPlanety.Controls.Add(Me.lst131m)
        Me.fraPlanety.Controls.Add(Me.txt4m)
        Me.fraPlanety.Controls.Add(Me.lst131z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta5)
        Me.fraPlanety.Controls.Add(Me.lst132s)
        Me.fraPlanety.Controls.Add(Me.txt5s)
        Me.fraPlanety.Controls.Add(Me.lst132m)
        Me.fraPlanety.Controls.Add(Me.txt5m)
        Me.fraPlanety.Controls.Add(Me.lst132z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta7)
        Me.fraPlanety.Controls.Add(Me.lst133s)
        Me.fraPlanety.Controls.Add(Me.txt6s)
        Me.fraPlanety.Controls.Add(Me.lst133m)
        Me.fraPlanety.Controls.Add(Me.txt6m)
        Me.fraPlanety.Controls.Add(Me.lst133z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta8)
        Me.fraPlanety.Controls.Add(Me.lst134s)
        Me.fraPlanety.Controls.Add(Me.txt7s)
        Me.fraPlanety.Controls.Add(Me.lst134m)
        Me.fraPlanety.Controls.Add(Me.txt7m)
        Me.fraPlanety.Controls.Add(Me.lst134z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta9)
        Me.fraPlanety.Controls.Add(Me.lst135s)
        Me.fraPlanety.Controls.Add(Me.txt8s)
        Me.fraPlanety.Controls.Add(Me.lst135m)
        Me.fraPlanety.Controls.Add(Me.txt8m)
        Me.fraPlanety.Controls.Add(Me.lst135z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta10)
        Me.fraPlanety.Controls.Add(Me.lst136s)
        Me.fraPlanety.Controls.Add(Me.txt9s)
        Me.fraPlanety.Controls.Add(Me.lst136m)
        Me.fraPlanety.Controls.Add(Me.txt9m)
        Me.fraPlanety.Controls.Add(Me.lst136z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta11)
        Me.fraPlanety.Controls.Add(Me.lst137s)
        Me.fraPlanety.Controls.Add(Me.txt10s)
        Me.fraPlanety.Controls.Add(Me.lst137m)
        Me.fraPlanety.Controls.Add(Me.txt10m)
        Me.fraPlanety.Controls.Add(Me.lst137z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta6)
        Me.fraPlanety.Controls.Add(Me.lst171s)
        Me.fraPlanety.Controls.Add(Me.txt11s)
        Me.fraPlanety.Controls.Add(Me.lst171m)
        Me.fraPlanety.Controls.Add(Me.txt11m)
        Me.fraPlanety.Controls.Add(Me.lst171z)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta12)
        Me.fraPlanety.Controls.Add(Me.lst172s)
        Me.fraPlanety.Controls.Add(Me.txt12s)
        Me.fraPlanety.Controls.Add(Me.lst172m)
        Me.fraPlanety.Controls.Add(Me.txt12m)
        Me.fraPlanety.Controls.Add(Me.lst172z)
        Me.fraPlanety.Controls.Add(Me.lbl172m)
        Me.fraPlanety.Location = New System.Drawing.Point(10, 176)
        Me.fraPlanety.Name = "fraPlanety"
        Me.fraPlanety.Size = New System.Drawing.Size(470, 420)
        Me.fraPlanety.TabIndex = 5
        Me.fraPlanety.Text = "Pozycje planet"
        Me.fraPlanety.ForeColor = System.Drawing.Color.White
        '
        'lblPlaneta1
        '
        Me.lblPlaneta1.Location = New System.Drawing.Point(10, 24)
        Me.lblPlaneta1.Name = "lblPlaneta1"
        Me.lblPlaneta1.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta1.TabIndex = 0
        Me.lblPlaneta1.Text = "Słońce"
        '
        'lst128s
        '
        Me.lst128s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst128s.Location = New System.Drawing.Point(130, 22)
        Me.lst128s.Name = "lst128s"
        Me.lst128s.Size = New System.Drawing.Size(50, 20)
        Me.lst128s.TabIndex = 1
        '
        'txt1s
        '
        Me.txt1s.Location = New System.Drawing.Point(181, 24)
        Me.txt1s.Name = "txt1s"
        Me.txt1s.Size = New System.Drawing.Size(10, 16)
        Me.txt1s.TabIndex = 2
        Me.txt1s.Text = "°"
        Me.txt1s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt1s.ReadOnly = True
        Me.txt1s.TabStop = False
        '
        'lst128m
        '
        Me.lst128m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst128m.Location = New System.Drawing.Point(195, 22)
        Me.lst128m.Name = "lst128m"
        Me.lst128m.Size = New System.Drawing.Size(50, 20)
        Me.lst128m.TabIndex = 3
        '
        'txt1m
        '
        Me.txt1m.Location = New System.Drawing.Point(246, 24)
        Me.txt1m.Name = "txt1m"
        Me.txt1m.Size = New System.Drawing.Size(10, 16)
        Me.txt1m.TabIndex = 4
        Me.txt1m.Text = "'"
        Me.txt1m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt1m.ReadOnly = True
        Me.txt1m.TabStop = False
        '
        'lst128z
        '
        Me.lst128z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst128z.Location = New System.Drawing.Point(262, 22)
        Me.lst128z.Name = "lst128z"
        Me.lst128z.Size = New System.Drawing.Size(60, 20)
        Me.lst128z.TabIndex = 5
        Me.lst128z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta2
        '
        Me.lblPlaneta2.Location = New System.Drawing.Point(10, 56)
        Me.lblPlaneta2.Name = "lblPlaneta2"
        Me.lblPlaneta2.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta2.TabIndex = 6
        Me.lblPlaneta2.Text = "Księżyc"
        '
        'lst129s
        '
        Me.lst129s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst129s.Location = New System.Drawing.Point(130, 54)
        Me.lst129s.Name = "lst129s"
        Me.lst129s.Size = New System.Drawing.Size(50, 20)
        Me.lst129s.TabIndex = 7
        '
        'txt2s
        '
        Me.txt2s.Location = New System.Drawing.Point(181, 56)
        Me.txt2s.Name = "txt2s"
        Me.txt2s.Size = New System.Drawing.Size(10, 16)
        Me.txt2s.TabIndex = 8
        Me.txt2s.Text = "°"
        Me.txt2s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt2s.ReadOnly = True
        Me.txt2s.TabStop = False
        '
        'lst129m
        '
        Me.lst129m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst129m.Location = New System.Drawing.Point(195, 54)
        Me.lst129m.Name = "lst129m"
        Me.lst129m.Size = New System.Drawing.Size(50, 20)
        Me.lst129m.TabIndex = 9
        '
        'txt2m
        '
        Me.txt2m.Location = New System.Drawing.Point(246, 56)
        Me.txt2m.Name = "txt2m"
        Me.txt2m.Size = New System.Drawing.Size(10, 16)
        Me.txt2m.TabIndex = 10
        Me.txt2m.Text = "'"
        Me.txt2m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt2m.ReadOnly = True
        Me.txt2m.TabStop = False
        '
        'lst129z
        '
        Me.lst129z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst129z.Location = New System.Drawing.Point(262, 54)
        Me.lst129z.Name = "lst129z"
        Me.lst129z.Size = New System.Drawing.Size(60, 20)
        Me.lst129z.TabIndex = 11
        Me.lst129z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta3
        '
        Me.lblPlaneta3.Location = New System.Drawing.Point(10, 88)
        Me.lblPlaneta3.Name = "lblPlaneta3"
        Me.lblPlaneta3.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta3.TabIndex = 12
        Me.lblPlaneta3.Text = "Merkury"
        '
        'lst130s
        '
        Me.lst130s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst130s.Location = New System.Drawing.Point(130, 86)
        Me.lst130s.Name = "lst130s"
        Me.lst130s.Size = New System.Drawing.Size(50, 20)
        Me.lst130s.TabIndex = 13
        '
        'txt3s
        '
        Me.txt3s.Location = New System.Drawing.Point(181, 88)
        Me.txt3s.Name = "txt3s"
        Me.txt3s.Size = New System.Drawing.Size(10, 16)
        Me.txt3s.TabIndex = 14
        Me.txt3s.Text = "°"
        Me.txt3s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt3s.ReadOnly = True
        Me.txt3s.TabStop = False
        '
        'lst130m
        '
        Me.lst130m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst130m.Location = New System.Drawing.Point(195, 86)
        Me.lst130m.Name = "lst130m"
        Me.lst130m.Size = New System.Drawing.Size(50, 20)
        Me.lst130m.TabIndex = 15
        '
        'txt3m
        '
        Me.txt3m.Location = New System.Drawing.Point(246, 88)
        Me.txt3m.Name = "txt3m"
        Me.txt3m.Size = New System.Drawing.Size(10, 16)
        Me.txt3m.TabIndex = 16
        Me.txt3m.Text = "'"
        Me.txt3m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt3m.ReadOnly = True
        Me.txt3m.TabStop = False
        '
        'lst130z
        '
        Me.lst130z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst130z.Location = New System.Drawing.Point(262, 86)
        Me.lst130z.Name = "lst130z"
        Me.lst130z.Size = New System.Drawing.Size(60, 20)
        Me.lst130z.TabIndex = 17
        Me.lst130z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta4
        '
        Me.lblPlaneta4.Location = New System.Drawing.Point(10, 120)
        Me.lblPlaneta4.Name = "lblPlaneta4"
        Me.lblPlaneta4.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta4.TabIndex = 18
        Me.lblPlaneta4.Text = "Wenus"
        '
        'lst131s
        '
        Me.lst131s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst131s.Location = New System.Drawing.Point(130, 118)
        Me.lst131s.Name = "lst131s"
        Me.lst131s.Size = New System.Drawing.Size(50, 20)
        Me.lst131s.TabIndex = 19
        '
        'txt4s
        '
        Me.txt4s.Location = New System.Drawing.Point(181, 120)
        Me.txt4s.Name = "txt4s"
        Me.txt4s.Size = New System.Drawing.Size(10, 16)
        Me.txt4s.TabIndex = 20
        Me.txt4s.Text = "°"
        Me.txt4s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt4s.ReadOnly = True
        Me.txt4s.TabStop = False
        '
        'lst131m
        '
        Me.lst131m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst131m.Location = New System.Drawing.Point(195, 118)
        Me.lst131m.Name = "lst131m"
        Me.lst131m.Size = New System.Drawing.Size(50, 20)
        Me.lst131m.TabIndex = 21
        '
        'txt4m
        '
        Me.txt4m.Location = New System.Drawing.Point(246, 120)
        Me.txt4m.Name = "txt4m"
        Me.txt4m.Size = New System.Drawing.Size(10, 16)
        Me.txt4m.TabIndex = 22
        Me.txt4m.Text = "'"
        Me.txt4m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt4m.ReadOnly = True
        Me.txt4m.TabStop = False
        '
        'lst131z
        '
        Me.lst131z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst131z.Location = New System.Drawing.Point(262, 118)
        Me.lst131z.Name = "lst131z"
        Me.lst131z.Size = New System.Drawing.Size(60, 20)
        Me.lst131z.TabIndex = 23
        Me.lst131z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta5
        '
        Me.lblPlaneta5.Location = New System.Drawing.Point(10, 152)
        Me.lblPlaneta5.Name = "lblPlaneta5"
        Me.lblPlaneta5.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta5.TabIndex = 24
        Me.lblPlaneta5.Text = "Mars"
        '
        'lst132s
        '
        Me.lst132s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst132s.Location = New System.Drawing.Point(130, 150)
        Me.lst132s.Name = "lst132s"
        Me.lst132s.Size = New System.Drawing.Size(50, 20)
        Me.lst132s.TabIndex = 25
        '
        'txt5s
        '
        Me.txt5s.Location = New System.Drawing.Point(181, 152)
        Me.txt5s.Name = "txt5s"
        Me.txt5s.Size = New System.Drawing.Size(10, 16)
        Me.txt5s.TabIndex = 26
        Me.txt5s.Text = "°"
        Me.txt5s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt5s.ReadOnly = True
        Me.txt5s.TabStop = False
        '
        'lst132m
        '
        Me.lst132m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst132m.Location = New System.Drawing.Point(195, 150)
        Me.lst132m.Name = "lst132m"
        Me.lst132m.Size = New System.Drawing.Size(50, 20)
        Me.lst132m.TabIndex = 27
        '
        'txt5m
        '
        Me.txt5m.Location = New System.Drawing.Point(246, 152)
        Me.txt5m.Name = "txt5m"
        Me.txt5m.Size = New System.Drawing.Size(10, 16)
        Me.txt5m.TabIndex = 28
        Me.txt5m.Text = "'"
        Me.txt5m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt5m.ReadOnly = True
        Me.txt5m.TabStop = False
        '
        'lst132z
        '
        Me.lst132z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst132z.Location = New System.Drawing.Point(262, 150)
        Me.lst132z.Name = "lst132z"
        Me.lst132z.Size = New System.Drawing.Size(60, 20)
        Me.lst132z.TabIndex = 29
        Me.lst132z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta7
        '
        Me.lblPlaneta7.Location = New System.Drawing.Point(10, 184)
        Me.lblPlaneta7.Name = "lblPlaneta7"
        Me.lblPlaneta7.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta7.TabIndex = 30
        Me.lblPlaneta7.Text = "Jowisz"
        '
        'lst133s
        '
        Me.lst133s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst133s.Location = New System.Drawing.Point(130, 182)
        Me.lst133s.Name = "lst133s"
        Me.lst133s.Size = New System.Drawing.Size(50, 20)
        Me.lst133s.TabIndex = 31
        '
        'txt6s
        '
        Me.txt6s.Location = New System.Drawing.Point(181, 184)
        Me.txt6s.Name = "txt6s"
        Me.txt6s.Size = New System.Drawing.Size(10, 16)
        Me.txt6s.TabIndex = 32
        Me.txt6s.Text = "°"
        Me.txt6s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt6s.ReadOnly = True
        Me.txt6s.TabStop = False
        '
        'lst133m
        '
        Me.lst133m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst133m.Location = New System.Drawing.Point(195, 182)
        Me.lst133m.Name = "lst133m"
        Me.lst133m.Size = New System.Drawing.Size(50, 20)
        Me.lst133m.TabIndex = 33
        '
        'txt6m
        '
        Me.txt6m.Location = New System.Drawing.Point(246, 184)
        Me.txt6m.Name = "txt6m"
        Me.txt6m.Size = New System.Drawing.Size(10, 16)
        Me.txt6m.TabIndex = 34
        Me.txt6m.Text = "'"
        Me.txt6m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt6m.ReadOnly = True
        Me.txt6m.TabStop = False
        '
        'lst133z
        '
        Me.lst133z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst133z.Location = New System.Drawing.Point(262, 182)
        Me.lst133z.Name = "lst133z"
        Me.lst133z.Size = New System.Drawing.Size(60, 20)
        Me.lst133z.TabIndex = 35
        Me.lst133z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta8
        '
        Me.lblPlaneta8.Location = New System.Drawing.Point(10, 216)
        Me.lblPlaneta8.Name = "lblPlaneta8"
        Me.lblPlaneta8.Size = New System.Drawing.Size(110, 18)
        Me.lblPlaneta8.TabIndex = 36
        Me.lblPlaneta8.Text = "Saturn"
        '
        'lst134s
        '
        Me.lst134s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst134s.Location = New System.Drawing.Point(130, 214)
        Me.lst134s.Name = "lst134s"
        Me.lst134s.Size = New System.Drawing.Size(50, 20)
        Me.lst134s.TabIndex = 37
        '
        'txt7s
        '
        Me.txt7s.Location = New System.Drawing.Point(181, 216)
        Me.txt7s.Name = "txt7s"
        Me.txt7s.Size = New System.Drawing.Size(10, 16)
        Me.txt7s.TabIndex = 38
        Me.txt7s.Text = "°"
        Me.txt7s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt7s.ReadOnly = True
        Me.txt7s.TabStop = False
        '
        'lst134m
        '
        Me.lst134m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst134m.Location = New System.Drawing.Point(195, 214)
        Me.lst134m.Name = "lst134m"
        Me.lst134m.Size = New System.Drawing.Size(50, 20)
        Me.lst134m.TabIndex = 39
        '
        'txt7m
        '
        Me.txt7m.Location = New System.Drawing.Point(246, 216)
        Me.txt7m.Name = "txt7m"
        Me.txt7m.Size = New System.Drawing.Size(10, 16)
        Me.txt7m.TabIndex = 40
        Me.txt7m.Text = "'"
        Me.txt7m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt7m.ReadOnly = True
        Me.txt7m.TabStop = False
        '
        'lst134z
        '
        Me.lst134z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst134z.Location = New System.Drawing.Point(262, 214)
        Me.lst134z.Name = "lst134z"
        Me.lst134z.Size = New System.Drawing.Size(60, 20)
        Me.lst134z.TabIndex = 41
        Me.lst134z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta9
        '
        Me.lblPlaneta9.Location = New System.Drawing.Point(10, 246)
        Me.lblPlaneta9.Name = "lblPlaneta9"
        Me.lblPlaneta9.Size = New System.Drawing.Size(110, 20)
        Me.lblPlaneta9.TabIndex = 42
        Me.lblPlaneta9.Text = "Uran"
        Me.lblPlaneta9.UseVisualStyleBackColor = True
        Me.lblPlaneta9.Checked = True
        Me.lblPlaneta9.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lst135s
        '
        Me.lst135s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst135s.Location = New System.Drawing.Point(130, 246)
        Me.lst135s.Name = "lst135s"
        Me.lst135s.Size = New System.Drawing.Size(50, 20)
        Me.lst135s.TabIndex = 43
        '
        'txt8s
        '
        Me.txt8s.Location = New System.Drawing.Point(181, 248)
        Me.txt8s.Name = "txt8s"
        Me.txt8s.Size = New System.Drawing.Size(10, 16)
        Me.txt8s.TabIndex = 44
        Me.txt8s.Text = "°"
        Me.txt8s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt8s.ReadOnly = True
        Me.txt8s.TabStop = False
        '
        'lst135m
        '
        Me.lst135m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst135m.Location = New System.Drawing.Point(195, 246)
        Me.lst135m.Name = "lst135m"
        Me.lst135m.Size = New System.Drawing.Size(50, 20)
        Me.lst135m.TabIndex = 45
        '
        'txt8m
        '
        Me.txt8m.Location = New System.Drawing.Point(246, 248)
        Me.txt8m.Name = "txt8m"
        Me.txt8m.Size = New System.Drawing.Size(10, 16)
        Me.txt8m.TabIndex = 46
        Me.txt8m.Text = "'"
        Me.txt8m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt8m.ReadOnly = True
        Me.txt8m.TabStop = False
        '
        'lst135z
        '
        Me.lst135z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst135z.Location = New System.Drawing.Point(262, 246)
        Me.lst135z.Name = "lst135z"
        Me.lst135z.Size = New System.Drawing.Size(60, 20)
        Me.lst135z.TabIndex = 47
        Me.lst135z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta10
        '
        Me.lblPlaneta10.Location = New System.Drawing.Point(10, 278)
        Me.lblPlaneta10.Name = "lblPlaneta10"
        Me.lblPlaneta10.Size = New System.Drawing.Size(110, 20)
        Me.lblPlaneta10.TabIndex = 48
        Me.lblPlaneta10.Text = "Neptun"
        Me.lblPlaneta10.UseVisualStyleBackColor = True
        Me.lblPlaneta10.Checked = True
        Me.lblPlaneta10.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lst136s
        '
        Me.lst136s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst136s.Location = New System.Drawing.Point(130, 278)
        Me.lst136s.Name = "lst136s"
        Me.lst136s.Size = New System.Drawing.Size(50, 20)
        Me.lst136s.TabIndex = 49
        '
        'txt9s
        '
        Me.txt9s.Location = New System.Drawing.Point(181, 280)
        Me.txt9s.Name = "txt9s"
        Me.txt9s.Size = New System.Drawing.Size(10, 16)
        Me.txt9s.TabIndex = 50
        Me.txt9s.Text = "°"
        Me.txt9s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt9s.ReadOnly = True
        Me.txt9s.TabStop = False
        '
        'lst136m
        '
        Me.lst136m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst136m.Location = New System.Drawing.Point(195, 278)
        Me.lst136m.Name = "lst136m"
        Me.lst136m.Size = New System.Drawing.Size(50, 20)
        Me.lst136m.TabIndex = 51
        '
        'txt9m
        '
        Me.txt9m.Location = New System.Drawing.Point(246, 280)
        Me.txt9m.Name = "txt9m"
        Me.txt9m.Size = New System.Drawing.Size(10, 16)
        Me.txt9m.TabIndex = 52
        Me.txt9m.Text = "'"
        Me.txt9m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt9m.ReadOnly = True
        Me.txt9m.TabStop = False
        '
        'lst136z
        '
        Me.lst136z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst136z.Location = New System.Drawing.Point(262, 278)
        Me.lst136z.Name = "lst136z"
        Me.lst136z.Size = New System.Drawing.Size(60, 20)
        Me.lst136z.TabIndex = 53
        Me.lst136z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta11
        '
        Me.lblPlaneta11.Location = New System.Drawing.Point(10, 310)
        Me.lblPlaneta11.Name = "lblPlaneta11"
        Me.lblPlaneta11.Size = New System.Drawing.Size(110, 20)
        Me.lblPlaneta11.TabIndex = 54
        Me.lblPlaneta11.Text = "Pluton"
        Me.lblPlaneta11.UseVisualStyleBackColor = True
        Me.lblPlaneta11.Checked = True
        Me.lblPlaneta11.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lst137s
        '
        Me.lst137s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst137s.Location = New System.Drawing.Point(130, 310)
        Me.lst137s.Name = "lst137s"
        Me.lst137s.Size = New System.Drawing.Size(50, 20)
        Me.lst137s.TabIndex = 55
        '
        'txt10s
        '
        Me.txt10s.Location = New System.Drawing.Point(181, 312)
        Me.txt10s.Name = "txt10s"
        Me.txt10s.Size = New System.Drawing.Size(10, 16)
        Me.txt10s.TabIndex = 56
        Me.txt10s.Text = "°"
        Me.txt10s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt10s.ReadOnly = True
        Me.txt10s.TabStop = False
        '
        'lst137m
        '
        Me.lst137m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst137m.Location = New System.Drawing.Point(195, 310)
        Me.lst137m.Name = "lst137m"
        Me.lst137m.Size = New System.Drawing.Size(50, 20)
        Me.lst137m.TabIndex = 57
        '
        'txt10m
        '
        Me.txt10m.Location = New System.Drawing.Point(246, 312)
        Me.txt10m.Name = "txt10m"
        Me.txt10m.Size = New System.Drawing.Size(10, 16)
        Me.txt10m.TabIndex = 58
        Me.txt10m.Text = "'"
        Me.txt10m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt10m.ReadOnly = True
        Me.txt10m.TabStop = False
        '
        'lst137z
        '
        Me.lst137z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst137z.Location = New System.Drawing.Point(262, 310)
        Me.lst137z.Name = "lst137z"
        Me.lst137z.Size = New System.Drawing.Size(60, 20)
        Me.lst137z.TabIndex = 59
        Me.lst137z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta6
        '
        Me.lblPlaneta6.Location = New System.Drawing.Point(10, 342)
        Me.lblPlaneta6.Name = "lblPlaneta6"
        Me.lblPlaneta6.Size = New System.Drawing.Size(110, 20)
        Me.lblPlaneta6.TabIndex = 60
        Me.lblPlaneta6.Text = "Ceres"
        Me.lblPlaneta6.UseVisualStyleBackColor = True
        Me.lblPlaneta6.Checked = True
        Me.lblPlaneta6.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lst171s
        '
        Me.lst171s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst171s.Location = New System.Drawing.Point(130, 342)
        Me.lst171s.Name = "lst171s"
        Me.lst171s.Size = New System.Drawing.Size(50, 20)
        Me.lst171s.TabIndex = 61
        '
        'txt11s
        '
        Me.txt11s.Location = New System.Drawing.Point(181, 344)
        Me.txt11s.Name = "txt11s"
        Me.txt11s.Size = New System.Drawing.Size(10, 16)
        Me.txt11s.TabIndex = 62
        Me.txt11s.Text = "°"
        Me.txt11s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt11s.ReadOnly = True
        Me.txt11s.TabStop = False
        '
        'lst171m
        '
        Me.lst171m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst171m.Location = New System.Drawing.Point(195, 342)
        Me.lst171m.Name = "lst171m"
        Me.lst171m.Size = New System.Drawing.Size(50, 20)
        Me.lst171m.TabIndex = 63
        '
        'txt11m
        '
        Me.txt11m.Location = New System.Drawing.Point(246, 344)
        Me.txt11m.Name = "txt11m"
        Me.txt11m.Size = New System.Drawing.Size(10, 16)
        Me.txt11m.TabIndex = 64
        Me.txt11m.Text = "'"
        Me.txt11m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt11m.ReadOnly = True
        Me.txt11m.TabStop = False
        '
        'lst171z
        '
        Me.lst171z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst171z.Location = New System.Drawing.Point(262, 342)
        Me.lst171z.Name = "lst171z"
        Me.lst171z.Size = New System.Drawing.Size(60, 20)
        Me.lst171z.TabIndex = 65
        Me.lst171z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lblPlaneta12
        '
        Me.lblPlaneta12.Location = New System.Drawing.Point(10, 374)
        Me.lblPlaneta12.Name = "lblPlaneta12"
        Me.lblPlaneta12.Size = New System.Drawing.Size(110, 20)
        Me.lblPlaneta12.TabIndex = 66
        Me.lblPlaneta12.Text = "Eris"
        Me.lblPlaneta12.UseVisualStyleBackColor = True
        Me.lblPlaneta12.Checked = True
        Me.lblPlaneta12.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lst172s
        '
        Me.lst172s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst172s.Location = New System.Drawing.Point(130, 374)
        Me.lst172s.Name = "lst172s"
        Me.lst172s.Size = New System.Drawing.Size(50, 20)
        Me.lst172s.TabIndex = 67
        '
        'txt12s
        '
        Me.txt12s.Location = New System.Drawing.Point(181, 376)
        Me.txt12s.Name = "txt12s"
        Me.txt12s.Size = New System.Drawing.Size(10, 16)
        Me.txt12s.TabIndex = 68
        Me.txt12s.Text = "°"
        Me.txt12s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt12s.ReadOnly = True
        Me.txt12s.TabStop = False
        '
        'lst172m
        '
        Me.lst172m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst172m.Location = New System.Drawing.Point(195, 374)
        Me.lst172m.Name = "lst172m"
        Me.lst172m.Size = New System.Drawing.Size(50, 20)
        Me.lst172m.TabIndex = 69
        '
        'txt12m
        '
        Me.txt12m.Location = New System.Drawing.Point(246, 376)
        Me.txt12m.Name = "txt12m"
        Me.txt12m.Size = New System.Drawing.Size(10, 16)
        Me.txt12m.TabIndex = 70
        Me.txt12m.Text = "'"
        Me.txt12m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt12m.ReadOnly = True
        Me.txt12m.TabStop = False
        '
        'lst172z
        '
        Me.lst172z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst172z.Location = New System.Drawing.Point(262, 374)
        Me.lst172z.Name = "lst172z"
        Me.lst172z.Size = New System.Drawing.Size(60, 20)
        Me.lst172z.TabIndex = 71
        Me.lst172z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl172m
        '
        Me.lbl172m.Location = New System.Drawing.Point(330, 22)
        Me.lbl172m.Name = "lbl172m"
        Me.lbl172m.Size = New System.Drawing.Size(10, 16)
        Me.lbl172m.TabIndex = 72
        Me.lbl172m.Text = ""
        Me.lbl172m.Visible = False
        '
        'chkDomy
        '
        Me.chkDomy.Location = New System.Drawing.Point(500, 66)
        Me.chkDomy.Name = "chkDomy"
        Me.chkDomy.Size = New System.Drawing.Size(200, 20)
        Me.chkDomy.TabIndex = 6
        Me.chkDomy.Text = "Wierzchołki domów"
        Me.chkDomy.UseVisualStyleBackColor = True
        Me.chkDomy.ForeColor = System.Drawing.Color.White
        Me.chkDomy.BackColor = System.Drawing.Color.Transparent
        '
        'fraDomy
        '
        Me.fraDomy.Controls.Add(Me.lbl1)
        Me.fraDomy.Controls.Add(Me.lst1s)
        Me.fraDomy.Controls.Add(Me.lbl1s)
        Me.fraDomy.Controls.Add(Me.lst1m)
        Me.fraDomy.Controls.Add(Me.lbl1m)
        Me.fraDomy.Controls.Add(Me.lst1z)
        Me.fraDomy.Controls.Add(Me.lbl2)
        Me.fraDomy.Controls.Add(Me.lst2s)
        Me.fraDomy.Controls.Add(Me.lbl2s)
        Me.fraDomy.Controls.Add(Me.lst2m)
        Me.fraDomy.Controls.Add(Me.lbl2m)
        Me.fraDomy.Controls.Add(Me.lst2z)
        Me.fraDomy.Controls.Add(Me.lbl3)
        Me.fraDomy.Controls.Add(Me.lst3s)
        Me.fraDomy.Controls.Add(Me.lbl3s)
        Me.fraDomy.Controls.Add(Me.lst3m)
        Me.fraDomy.Controls.Add(Me.lbl3m)
        Me.fraDomy.Controls.Add(Me.lst3z)
        Me.fraDomy.Controls.Add(Me.lbl4)
        Me.fraDomy.Controls.Add(Me.lst4s)
        Me.fraDomy.Controls.Add(Me.lbl4s)
        Me.fraDomy.Controls.Add(Me.lst4m)
        Me.fraDomy.Controls.Add(Me.lbl4m)
        Me.fraDomy.Controls.Add(Me.lst4z)
        Me.fraDomy.Controls.Add(Me.lbl5)
        Me.fraDomy.Controls.Add(Me.lst5s)
        Me.fraDomy.Controls.Add(Me.lbl5s)
        Me.fraDomy.Controls.Add(Me.lst5m)
        Me.fraDomy.Controls.Add(Me.lbl5m)
        Me.fraDomy.Controls.Add(Me.lst5z)
        Me.fraDomy.Controls.Add(Me.lbl6)
        Me.fraDomy.Controls.Add(Me.lst6s)
        Me.fraDomy.Controls.Add(Me.lbl6s)
        Me.fraDomy.Controls.Add(Me.lst6m)
        Me.fraDomy.Controls.Add(Me.lbl6m)
        Me.fraDomy.Controls.Add(Me.lst6z)
        Me.fraDomy.Controls.Add(Me.lbl7)
        Me.fraDomy.Controls.Add(Me.lst7s)
        Me.fraDomy.Controls.Add(Me.lbl7s)
        Me.fraDomy.Controls.Add(Me.lst7m)
        Me.fraDomy.Controls.Add(Me.lbl7m)
        Me.fraDomy.Controls.Add(Me.lst7z)
        Me.fraDomy.Controls.Add(Me.lbl8)
        Me.fraDomy.Controls.Add(Me.lst8s)
        Me.fraDomy.Controls.Add(Me.lbl8s)
        Me.fraDomy.Controls.Add(Me.lst8m)
        Me.fraDomy.Controls.Add(Me.lbl8m)
        Me.fraDomy.Controls.Add(Me.lst8z)
        Me.fraDomy.Controls.Add(Me.lbl9)
        Me.fraDomy.Controls.Add(Me.lst9s)
        Me.fraDomy.Controls.Add(Me.lbl9s)
        Me.fraDomy.Controls.Add(Me.lst9m)
        Me.fraDomy.Controls.Add(Me.lbl9m)
        Me.fraDomy.Controls.Add(Me.lst9z)
        Me.fraDomy.Controls.Add(Me.lbl10)
        Me.fraDomy.Controls.Add(Me.lst10s)
        Me.fraDomy.Controls.Add(Me.lbl10s)
        Me.fraDomy.Controls.Add(Me.lst10m)
        Me.fraDomy.Controls.Add(Me.lbl10m)
        Me.fraDomy.Controls.Add(Me.lst10z)
        Me.fraDomy.Controls.Add(Me.lbl11)
        Me.fraDomy.Controls.Add(Me.lst11s)
        Me.fraDomy.Controls.Add(Me.lbl11s)
        Me.fraDomy.Controls.Add(Me.lst11m)
        Me.fraDomy.Controls.Add(Me.lbl11m)
        Me.fraDomy.Controls.Add(Me.lst11z)
        Me.fraDomy.Controls.Add(Me.lbl12)
        Me.fraDomy.Controls.Add(Me.lst12s)
        Me.fraDomy.Controls.Add(Me.lbl12s)
        Me.fraDomy.Controls.Add(Me.lst12m)
        Me.fraDomy.Controls.Add(Me.lbl12m)
        Me.fraDomy.Controls.Add(Me.lst12z)
        Me.fraDomy.Location = New System.Drawing.Point(500, 90)
        Me.fraDomy.Name = "fraDomy"
        Me.fraDomy.Size = New System.Drawing.Size(470, 420)
        Me.fraDomy.TabIndex = 7
        Me.fraDomy.Text = "Wierzchołki domów"
        Me.fraDomy.ForeColor = System.Drawing.Color.White
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(10, 24)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(110, 18)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "dom I"
        '
        'lst1s
        '
        Me.lst1s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst1s.Location = New System.Drawing.Point(130, 22)
        Me.lst1s.Name = "lst1s"
        Me.lst1s.Size = New System.Drawing.Size(50, 20)
        Me.lst1s.TabIndex = 1
        Me.lst1s.Visible = False
        '
        'lbl1s
        '
        Me.lbl1s.Location = New System.Drawing.Point(181, 24)
        Me.lbl1s.Name = "lbl1s"
        Me.lbl1s.Size = New System.Drawing.Size(10, 16)
        Me.lbl1s.TabIndex = 2
        Me.lbl1s.Text = "°"
        Me.lbl1s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl1s.ReadOnly = True
        Me.lbl1s.TabStop = False
        Me.lbl1s.Visible = False
        '
        'lst1m
        '
        Me.lst1m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst1m.Location = New System.Drawing.Point(195, 22)
        Me.lst1m.Name = "lst1m"
        Me.lst1m.Size = New System.Drawing.Size(50, 20)
        Me.lst1m.TabIndex = 3
        Me.lst1m.Visible = False
        '
        'lbl1m
        '
        Me.lbl1m.Location = New System.Drawing.Point(246, 24)
        Me.lbl1m.Name = "lbl1m"
        Me.lbl1m.Size = New System.Drawing.Size(10, 16)
        Me.lbl1m.TabIndex = 4
        Me.lbl1m.Text = "'"
        Me.lbl1m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl1m.ReadOnly = True
        Me.lbl1m.TabStop = False
        Me.lbl1m.Visible = False
        '
        'lst1z
        '
        Me.lst1z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst1z.Location = New System.Drawing.Point(262, 22)
        Me.lst1z.Name = "lst1z"
        Me.lst1z.Size = New System.Drawing.Size(60, 20)
        Me.lst1z.TabIndex = 5
        Me.lst1z.Visible = False
        Me.lst1z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(10, 56)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(110, 18)
        Me.lbl2.TabIndex = 6
        Me.lbl2.Text = "dom II"
        '
        'lst2s
        '
        Me.lst2s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst2s.Location = New System.Drawing.Point(130, 54)
        Me.lst2s.Name = "lst2s"
        Me.lst2s.Size = New System.Drawing.Size(50, 20)
        Me.lst2s.TabIndex = 7
        Me.lst2s.Visible = False
        '
        'lbl2s
        '
        Me.lbl2s.Location = New System.Drawing.Point(181, 56)
        Me.lbl2s.Name = "lbl2s"
        Me.lbl2s.Size = New System.Drawing.Size(10, 16)
        Me.lbl2s.TabIndex = 8
        Me.lbl2s.Text = "°"
        Me.lbl2s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl2s.ReadOnly = True
        Me.lbl2s.TabStop = False
        Me.lbl2s.Visible = False
        '
        'lst2m
        '
        Me.lst2m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst2m.Location = New System.Drawing.Point(195, 54)
        Me.lst2m.Name = "lst2m"
        Me.lst2m.Size = New System.Drawing.Size(50, 20)
        Me.lst2m.TabIndex = 9
        Me.lst2m.Visible = False
        '
        'lbl2m
        '
        Me.lbl2m.Location = New System.Drawing.Point(246, 56)
        Me.lbl2m.Name = "lbl2m"
        Me.lbl2m.Size = New System.Drawing.Size(10, 16)
        Me.lbl2m.TabIndex = 10
        Me.lbl2m.Text = "'"
        Me.lbl2m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl2m.ReadOnly = True
        Me.lbl2m.TabStop = False
        Me.lbl2m.Visible = False
        '
        'lst2z
        '
        Me.lst2z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst2z.Location = New System.Drawing.Point(262, 54)
        Me.lst2z.Name = "lst2z"
        Me.lst2z.Size = New System.Drawing.Size(60, 20)
        Me.lst2z.TabIndex = 11
        Me.lst2z.Visible = False
        Me.lst2z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(10, 88)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(110, 18)
        Me.lbl3.TabIndex = 12
        Me.lbl3.Text = "dom III"
        '
        'lst3s
        '
        Me.lst3s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst3s.Location = New System.Drawing.Point(130, 86)
        Me.lst3s.Name = "lst3s"
        Me.lst3s.Size = New System.Drawing.Size(50, 20)
        Me.lst3s.TabIndex = 13
        Me.lst3s.Visible = False
        '
        'lbl3s
        '
        Me.lbl3s.Location = New System.Drawing.Point(181, 88)
        Me.lbl3s.Name = "lbl3s"
        Me.lbl3s.Size = New System.Drawing.Size(10, 16)
        Me.lbl3s.TabIndex = 14
        Me.lbl3s.Text = "°"
        Me.lbl3s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl3s.ReadOnly = True
        Me.lbl3s.TabStop = False
        Me.lbl3s.Visible = False
        '
        'lst3m
        '
        Me.lst3m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst3m.Location = New System.Drawing.Point(195, 86)
        Me.lst3m.Name = "lst3m"
        Me.lst3m.Size = New System.Drawing.Size(50, 20)
        Me.lst3m.TabIndex = 15
        Me.lst3m.Visible = False
        '
        'lbl3m
        '
        Me.lbl3m.Location = New System.Drawing.Point(246, 88)
        Me.lbl3m.Name = "lbl3m"
        Me.lbl3m.Size = New System.Drawing.Size(10, 16)
        Me.lbl3m.TabIndex = 16
        Me.lbl3m.Text = "'"
        Me.lbl3m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl3m.ReadOnly = True
        Me.lbl3m.TabStop = False
        Me.lbl3m.Visible = False
        '
        'lst3z
        '
        Me.lst3z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst3z.Location = New System.Drawing.Point(262, 86)
        Me.lst3z.Name = "lst3z"
        Me.lst3z.Size = New System.Drawing.Size(60, 20)
        Me.lst3z.TabIndex = 17
        Me.lst3z.Visible = False
        Me.lst3z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(10, 120)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(110, 18)
        Me.lbl4.TabIndex = 18
        Me.lbl4.Text = "dom IV"
        '
        'lst4s
        '
        Me.lst4s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst4s.Location = New System.Drawing.Point(130, 118)
        Me.lst4s.Name = "lst4s"
        Me.lst4s.Size = New System.Drawing.Size(50, 20)
        Me.lst4s.TabIndex = 19
        Me.lst4s.Visible = False
        '
        'lbl4s
        '
        Me.lbl4s.Location = New System.Drawing.Point(181, 120)
        Me.lbl4s.Name = "lbl4s"
        Me.lbl4s.Size = New System.Drawing.Size(10, 16)
        Me.lbl4s.TabIndex = 20
        Me.lbl4s.Text = "°"
        Me.lbl4s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl4s.ReadOnly = True
        Me.lbl4s.TabStop = False
        Me.lbl4s.Visible = False
        '
        'lst4m
        '
        Me.lst4m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst4m.Location = New System.Drawing.Point(195, 118)
        Me.lst4m.Name = "lst4m"
        Me.lst4m.Size = New System.Drawing.Size(50, 20)
        Me.lst4m.TabIndex = 21
        Me.lst4m.Visible = False
        '
        'lbl4m
        '
        Me.lbl4m.Location = New System.Drawing.Point(246, 120)
        Me.lbl4m.Name = "lbl4m"
        Me.lbl4m.Size = New System.Drawing.Size(10, 16)
        Me.lbl4m.TabIndex = 22
        Me.lbl4m.Text = "'"
        Me.lbl4m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl4m.ReadOnly = True
        Me.lbl4m.TabStop = False
        Me.lbl4m.Visible = False
        '
        'lst4z
        '
        Me.lst4z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst4z.Location = New System.Drawing.Point(262, 118)
        Me.lst4z.Name = "lst4z"
        Me.lst4z.Size = New System.Drawing.Size(60, 20)
        Me.lst4z.TabIndex = 23
        Me.lst4z.Visible = False
        Me.lst4z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl5
        '
        Me.lbl5.Location = New System.Drawing.Point(10, 152)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(110, 18)
        Me.lbl5.TabIndex = 24
        Me.lbl5.Text = "dom V"
        '
        'lst5s
        '
        Me.lst5s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst5s.Location = New System.Drawing.Point(130, 150)
        Me.lst5s.Name = "lst5s"
        Me.lst5s.Size = New System.Drawing.Size(50, 20)
        Me.lst5s.TabIndex = 25
        Me.lst5s.Visible = False
        '
        'lbl5s
        '
        Me.lbl5s.Location = New System.Drawing.Point(181, 152)
        Me.lbl5s.Name = "lbl5s"
        Me.lbl5s.Size = New System.Drawing.Size(10, 16)
        Me.lbl5s.TabIndex = 26
        Me.lbl5s.Text = "°"
        Me.lbl5s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl5s.ReadOnly = True
        Me.lbl5s.TabStop = False
        Me.lbl5s.Visible = False
        '
        'lst5m
        '
        Me.lst5m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst5m.Location = New System.Drawing.Point(195, 150)
        Me.lst5m.Name = "lst5m"
        Me.lst5m.Size = New System.Drawing.Size(50, 20)
        Me.lst5m.TabIndex = 27
        Me.lst5m.Visible = False
        '
        'lbl5m
        '
        Me.lbl5m.Location = New System.Drawing.Point(246, 152)
        Me.lbl5m.Name = "lbl5m"
        Me.lbl5m.Size = New System.Drawing.Size(10, 16)
        Me.lbl5m.TabIndex = 28
        Me.lbl5m.Text = "'"
        Me.lbl5m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl5m.ReadOnly = True
        Me.lbl5m.TabStop = False
        Me.lbl5m.Visible = False
        '
        'lst5z
        '
        Me.lst5z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst5z.Location = New System.Drawing.Point(262, 150)
        Me.lst5z.Name = "lst5z"
        Me.lst5z.Size = New System.Drawing.Size(60, 20)
        Me.lst5z.TabIndex = 29
        Me.lst5z.Visible = False
        Me.lst5z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl6
        '
        Me.lbl6.Location = New System.Drawing.Point(10, 184)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(110, 18)
        Me.lbl6.TabIndex = 30
        Me.lbl6.Text = "dom VI"
        '
        'lst6s
        '
        Me.lst6s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst6s.Location = New System.Drawing.Point(130, 182)
        Me.lst6s.Name = "lst6s"
        Me.lst6s.Size = New System.Drawing.Size(50, 20)
        Me.lst6s.TabIndex = 31
        Me.lst6s.Visible = False
        '
        'lbl6s
        '
        Me.lbl6s.Location = New System.Drawing.Point(181, 184)
        Me.lbl6s.Name = "lbl6s"
        Me.lbl6s.Size = New System.Drawing.Size(10, 16)
        Me.lbl6s.TabIndex = 32
        Me.lbl6s.Text = "°"
        Me.lbl6s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl6s.ReadOnly = True
        Me.lbl6s.TabStop = False
        Me.lbl6s.Visible = False
        '
        'lst6m
        '
        Me.lst6m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst6m.Location = New System.Drawing.Point(195, 182)
        Me.lst6m.Name = "lst6m"
        Me.lst6m.Size = New System.Drawing.Size(50, 20)
        Me.lst6m.TabIndex = 33
        Me.lst6m.Visible = False
        '
        'lbl6m
        '
        Me.lbl6m.Location = New System.Drawing.Point(246, 184)
        Me.lbl6m.Name = "lbl6m"
        Me.lbl6m.Size = New System.Drawing.Size(10, 16)
        Me.lbl6m.TabIndex = 34
        Me.lbl6m.Text = "'"
        Me.lbl6m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl6m.ReadOnly = True
        Me.lbl6m.TabStop = False
        Me.lbl6m.Visible = False
        '
        'lst6z
        '
        Me.lst6z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst6z.Location = New System.Drawing.Point(262, 182)
        Me.lst6z.Name = "lst6z"
        Me.lst6z.Size = New System.Drawing.Size(60, 20)
        Me.lst6z.TabIndex = 35
        Me.lst6z.Visible = False
        Me.lst6z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl7
        '
        Me.lbl7.Location = New System.Drawing.Point(10, 216)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(110, 18)
        Me.lbl7.TabIndex = 36
        Me.lbl7.Text = "dom VII"
        '
        'lst7s
        '
        Me.lst7s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst7s.Location = New System.Drawing.Point(130, 214)
        Me.lst7s.Name = "lst7s"
        Me.lst7s.Size = New System.Drawing.Size(50, 20)
        Me.lst7s.TabIndex = 37
        Me.lst7s.Visible = False
        '
        'lbl7s
        '
        Me.lbl7s.Location = New System.Drawing.Point(181, 216)
        Me.lbl7s.Name = "lbl7s"
        Me.lbl7s.Size = New System.Drawing.Size(10, 16)
        Me.lbl7s.TabIndex = 38
        Me.lbl7s.Text = "°"
        Me.lbl7s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl7s.ReadOnly = True
        Me.lbl7s.TabStop = False
        Me.lbl7s.Visible = False
        '
        'lst7m
        '
        Me.lst7m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst7m.Location = New System.Drawing.Point(195, 214)
        Me.lst7m.Name = "lst7m"
        Me.lst7m.Size = New System.Drawing.Size(50, 20)
        Me.lst7m.TabIndex = 39
        Me.lst7m.Visible = False
        '
        'lbl7m
        '
        Me.lbl7m.Location = New System.Drawing.Point(246, 216)
        Me.lbl7m.Name = "lbl7m"
        Me.lbl7m.Size = New System.Drawing.Size(10, 16)
        Me.lbl7m.TabIndex = 40
        Me.lbl7m.Text = "'"
        Me.lbl7m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl7m.ReadOnly = True
        Me.lbl7m.TabStop = False
        Me.lbl7m.Visible = False
        '
        'lst7z
        '
        Me.lst7z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst7z.Location = New System.Drawing.Point(262, 214)
        Me.lst7z.Name = "lst7z"
        Me.lst7z.Size = New System.Drawing.Size(60, 20)
        Me.lst7z.TabIndex = 41
        Me.lst7z.Visible = False
        Me.lst7z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl8
        '
        Me.lbl8.Location = New System.Drawing.Point(10, 248)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(110, 18)
        Me.lbl8.TabIndex = 42
        Me.lbl8.Text = "dom VIII"
        '
        'lst8s
        '
        Me.lst8s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst8s.Location = New System.Drawing.Point(130, 246)
        Me.lst8s.Name = "lst8s"
        Me.lst8s.Size = New System.Drawing.Size(50, 20)
        Me.lst8s.TabIndex = 43
        Me.lst8s.Visible = False
        '
        'lbl8s
        '
        Me.lbl8s.Location = New System.Drawing.Point(181, 248)
        Me.lbl8s.Name = "lbl8s"
        Me.lbl8s.Size = New System.Drawing.Size(10, 16)
        Me.lbl8s.TabIndex = 44
        Me.lbl8s.Text = "°"
        Me.lbl8s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl8s.ReadOnly = True
        Me.lbl8s.TabStop = False
        Me.lbl8s.Visible = False
        '
        'lst8m
        '
        Me.lst8m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst8m.Location = New System.Drawing.Point(195, 246)
        Me.lst8m.Name = "lst8m"
        Me.lst8m.Size = New System.Drawing.Size(50, 20)
        Me.lst8m.TabIndex = 45
        Me.lst8m.Visible = False
        '
        'lbl8m
        '
        Me.lbl8m.Location = New System.Drawing.Point(246, 248)
        Me.lbl8m.Name = "lbl8m"
        Me.lbl8m.Size = New System.Drawing.Size(10, 16)
        Me.lbl8m.TabIndex = 46
        Me.lbl8m.Text = "'"
        Me.lbl8m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl8m.ReadOnly = True
        Me.lbl8m.TabStop = False
        Me.lbl8m.Visible = False
        '
        'lst8z
        '
        Me.lst8z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst8z.Location = New System.Drawing.Point(262, 246)
        Me.lst8z.Name = "lst8z"
        Me.lst8z.Size = New System.Drawing.Size(60, 20)
        Me.lst8z.TabIndex = 47
        Me.lst8z.Visible = False
        Me.lst8z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl9
        '
        Me.lbl9.Location = New System.Drawing.Point(10, 280)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(110, 18)
        Me.lbl9.TabIndex = 48
        Me.lbl9.Text = "dom IX"
        '
        'lst9s
        '
        Me.lst9s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst9s.Location = New System.Drawing.Point(130, 278)
        Me.lst9s.Name = "lst9s"
        Me.lst9s.Size = New System.Drawing.Size(50, 20)
        Me.lst9s.TabIndex = 49
        Me.lst9s.Visible = False
        '
        'lbl9s
        '
        Me.lbl9s.Location = New System.Drawing.Point(181, 280)
        Me.lbl9s.Name = "lbl9s"
        Me.lbl9s.Size = New System.Drawing.Size(10, 16)
        Me.lbl9s.TabIndex = 50
        Me.lbl9s.Text = "°"
        Me.lbl9s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl9s.ReadOnly = True
        Me.lbl9s.TabStop = False
        Me.lbl9s.Visible = False
        '
        'lst9m
        '
        Me.lst9m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst9m.Location = New System.Drawing.Point(195, 278)
        Me.lst9m.Name = "lst9m"
        Me.lst9m.Size = New System.Drawing.Size(50, 20)
        Me.lst9m.TabIndex = 51
        Me.lst9m.Visible = False
        '
        'lbl9m
        '
        Me.lbl9m.Location = New System.Drawing.Point(246, 280)
        Me.lbl9m.Name = "lbl9m"
        Me.lbl9m.Size = New System.Drawing.Size(10, 16)
        Me.lbl9m.TabIndex = 52
        Me.lbl9m.Text = "'"
        Me.lbl9m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl9m.ReadOnly = True
        Me.lbl9m.TabStop = False
        Me.lbl9m.Visible = False
        '
        'lst9z
        '
        Me.lst9z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst9z.Location = New System.Drawing.Point(262, 278)
        Me.lst9z.Name = "lst9z"
        Me.lst9z.Size = New System.Drawing.Size(60, 20)
        Me.lst9z.TabIndex = 53
        Me.lst9z.Visible = False
        Me.lst9z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl10
        '
        Me.lbl10.Location = New System.Drawing.Point(10, 312)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(110, 18)
        Me.lbl10.TabIndex = 54
        Me.lbl10.Text = "dom X"
        '
        'lst10s
        '
        Me.lst10s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst10s.Location = New System.Drawing.Point(130, 310)
        Me.lst10s.Name = "lst10s"
        Me.lst10s.Size = New System.Drawing.Size(50, 20)
        Me.lst10s.TabIndex = 55
        Me.lst10s.Visible = False
        '
        'lbl10s
        '
        Me.lbl10s.Location = New System.Drawing.Point(181, 312)
        Me.lbl10s.Name = "lbl10s"
        Me.lbl10s.Size = New System.Drawing.Size(10, 16)
        Me.lbl10s.TabIndex = 56
        Me.lbl10s.Text = "°"
        Me.lbl10s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl10s.ReadOnly = True
        Me.lbl10s.TabStop = False
        Me.lbl10s.Visible = False
        '
        'lst10m
        '
        Me.lst10m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst10m.Location = New System.Drawing.Point(195, 310)
        Me.lst10m.Name = "lst10m"
        Me.lst10m.Size = New System.Drawing.Size(50, 20)
        Me.lst10m.TabIndex = 57
        Me.lst10m.Visible = False
        '
        'lbl10m
        '
        Me.lbl10m.Location = New System.Drawing.Point(246, 312)
        Me.lbl10m.Name = "lbl10m"
        Me.lbl10m.Size = New System.Drawing.Size(10, 16)
        Me.lbl10m.TabIndex = 58
        Me.lbl10m.Text = "'"
        Me.lbl10m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl10m.ReadOnly = True
        Me.lbl10m.TabStop = False
        Me.lbl10m.Visible = False
        '
        'lst10z
        '
        Me.lst10z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst10z.Location = New System.Drawing.Point(262, 310)
        Me.lst10z.Name = "lst10z"
        Me.lst10z.Size = New System.Drawing.Size(60, 20)
        Me.lst10z.TabIndex = 59
        Me.lst10z.Visible = False
        Me.lst10z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl11
        '
        Me.lbl11.Location = New System.Drawing.Point(10, 344)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(110, 18)
        Me.lbl11.TabIndex = 60
        Me.lbl11.Text = "dom XI"
        '
        'lst11s
        '
        Me.lst11s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst11s.Location = New System.Drawing.Point(130, 342)
        Me.lst11s.Name = "lst11s"
        Me.lst11s.Size = New System.Drawing.Size(50, 20)
        Me.lst11s.TabIndex = 61
        Me.lst11s.Visible = False
        '
        'lbl11s
        '
        Me.lbl11s.Location = New System.Drawing.Point(181, 344)
        Me.lbl11s.Name = "lbl11s"
        Me.lbl11s.Size = New System.Drawing.Size(10, 16)
        Me.lbl11s.TabIndex = 62
        Me.lbl11s.Text = "°"
        Me.lbl11s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl11s.ReadOnly = True
        Me.lbl11s.TabStop = False
        Me.lbl11s.Visible = False
        '
        'lst11m
        '
        Me.lst11m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst11m.Location = New System.Drawing.Point(195, 342)
        Me.lst11m.Name = "lst11m"
        Me.lst11m.Size = New System.Drawing.Size(50, 20)
        Me.lst11m.TabIndex = 63
        Me.lst11m.Visible = False
        '
        'lbl11m
        '
        Me.lbl11m.Location = New System.Drawing.Point(246, 344)
        Me.lbl11m.Name = "lbl11m"
        Me.lbl11m.Size = New System.Drawing.Size(10, 16)
        Me.lbl11m.TabIndex = 64
        Me.lbl11m.Text = "'"
        Me.lbl11m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl11m.ReadOnly = True
        Me.lbl11m.TabStop = False
        Me.lbl11m.Visible = False
        '
        'lst11z
        '
        Me.lst11z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst11z.Location = New System.Drawing.Point(262, 342)
        Me.lst11z.Name = "lst11z"
        Me.lst11z.Size = New System.Drawing.Size(60, 20)
        Me.lst11z.TabIndex = 65
        Me.lst11z.Visible = False
        Me.lst11z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'lbl12
        '
        Me.lbl12.Location = New System.Drawing.Point(10, 376)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(110, 18)
        Me.lbl12.TabIndex = 66
        Me.lbl12.Text = "dom XII"
        '
        'lst12s
        '
        Me.lst12s.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29"})
        Me.lst12s.Location = New System.Drawing.Point(130, 374)
        Me.lst12s.Name = "lst12s"
        Me.lst12s.Size = New System.Drawing.Size(50, 20)
        Me.lst12s.TabIndex = 67
        Me.lst12s.Visible = False
        '
        'lbl12s
        '
        Me.lbl12s.Location = New System.Drawing.Point(181, 376)
        Me.lbl12s.Name = "lbl12s"
        Me.lbl12s.Size = New System.Drawing.Size(10, 16)
        Me.lbl12s.TabIndex = 68
        Me.lbl12s.Text = "°"
        Me.lbl12s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl12s.ReadOnly = True
        Me.lbl12s.TabStop = False
        Me.lbl12s.Visible = False
        '
        'lst12m
        '
        Me.lst12m.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.lst12m.Location = New System.Drawing.Point(195, 374)
        Me.lst12m.Name = "lst12m"
        Me.lst12m.Size = New System.Drawing.Size(50, 20)
        Me.lst12m.TabIndex = 69
        Me.lst12m.Visible = False
        '
        'lbl12m
        '
        Me.lbl12m.Location = New System.Drawing.Point(246, 376)
        Me.lbl12m.Name = "lbl12m"
        Me.lbl12m.Size = New System.Drawing.Size(10, 16)
        Me.lbl12m.TabIndex = 70
        Me.lbl12m.Text = "'"
        Me.lbl12m.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl12m.ReadOnly = True
        Me.lbl12m.TabStop = False
        Me.lbl12m.Visible = False
        '
        'lst12z
        '
        Me.lst12z.Items.AddRange(New Object() {"6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "A", "B"})
        Me.lst12z.Location = New System.Drawing.Point(262, 374)
        Me.lst12z.Name = "lst12z"
        Me.lst12z.Size = New System.Drawing.Size(60, 20)
        Me.lst12z.TabIndex = 71
        Me.lst12z.Visible = False
        Me.lst12z.Font = New System.Drawing.Font("Astrolog1", 9.75!)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(10, 612)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(186, 32)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "Wykreśl horoskop"
        '
        'cmdNowy
        '
        Me.cmdNowy.Location = New System.Drawing.Point(204, 612)
        Me.cmdNowy.Name = "cmdNowy"
        Me.cmdNowy.Size = New System.Drawing.Size(186, 32)
        Me.cmdNowy.TabIndex = 9
        Me.cmdNowy.Text = "Nowy"
        '
        'cmdZapisz
        '
        Me.cmdZapisz.Location = New System.Drawing.Point(398, 612)
        Me.cmdZapisz.Name = "cmdZapisz"
        Me.cmdZapisz.Size = New System.Drawing.Size(186, 32)
        Me.cmdZapisz.TabIndex = 10
        Me.cmdZapisz.Text = "Zapisz"
        '
        'cmdUsun
        '
        Me.cmdUsun.Location = New System.Drawing.Point(592, 612)
        Me.cmdUsun.Name = "cmdUsun"
        Me.cmdUsun.Size = New System.Drawing.Size(186, 32)
        Me.cmdUsun.TabIndex = 11
        Me.cmdUsun.Text = "Usuń"
        '
        'cmdWyjscie
        '
        Me.cmdWyjscie.Location = New System.Drawing.Point(786, 612)
        Me.cmdWyjscie.Name = "cmdWyjscie"
        Me.cmdWyjscie.Size = New System.Drawing.Size(186, 32)
        Me.cmdWyjscie.TabIndex = 12
        Me.cmdWyjscie.Text = "Wyjście"
        '
        'frmProjekt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.cboSpisy)
        Me.Controls.Add(Me.lblSpistemat)
        Me.Controls.Add(Me.cboOsoby)
        Me.Controls.Add(Me.cboProjekt)
        Me.Controls.Add(Me.fraDane)
        Me.Controls.Add(Me.fraPlanety)
        Me.Controls.Add(Me.chkDomy)
        Me.Controls.Add(Me.fraDomy)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdNowy)
        Me.Controls.Add(Me.cmdZapisz)
        Me.Controls.Add(Me.cmdUsun)
        Me.Controls.Add(Me.cmdWyjscie)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmProjekt"
        Me.Text = ""
        Me.fraDane.ResumeLayout(False)
        Me.fraPlanety.ResumeLayout(False)
        Me.fraDomy.ResumeLayout(False)
        CType(Me.txtRok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
