<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWładztwo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblZZ0 = New System.Windows.Forms.Label
        Me.lblZZ1 = New System.Windows.Forms.Label
        Me.lblZZ2 = New System.Windows.Forms.Label
        Me.lblZZ3 = New System.Windows.Forms.Label
        Me.lblZZ4 = New System.Windows.Forms.Label
        Me.lblZZ5 = New System.Windows.Forms.Label
        Me.lblZZ6 = New System.Windows.Forms.Label
        Me.lblZZ7 = New System.Windows.Forms.Label
        Me.lblZZ8 = New System.Windows.Forms.Label
        Me.lblZZ9 = New System.Windows.Forms.Label
        Me.lblZZ10 = New System.Windows.Forms.Label
        Me.lblZZ11 = New System.Windows.Forms.Label
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblPlanWład = New System.Windows.Forms.Label
        Me.lblPlanWyw = New System.Windows.Forms.Label
        Me.lblZnakZod = New System.Windows.Forms.Label
        Me.txtDS10 = New System.Windows.Forms.TextBox
        Me.txtDS30 = New System.Windows.Forms.TextBox
        Me.txtDS20 = New System.Windows.Forms.TextBox
        Me.txtDS3a0 = New System.Windows.Forms.TextBox
        Me.txtDS11 = New System.Windows.Forms.TextBox
        Me.txtDS21 = New System.Windows.Forms.TextBox
        Me.txtDS31 = New System.Windows.Forms.TextBox
        Me.txtDS3a1 = New System.Windows.Forms.TextBox
        Me.txtDS12 = New System.Windows.Forms.TextBox
        Me.txtDS22 = New System.Windows.Forms.TextBox
        Me.txtDS32 = New System.Windows.Forms.TextBox
        Me.txtDS3a2 = New System.Windows.Forms.TextBox
        Me.txtDS13 = New System.Windows.Forms.TextBox
        Me.txtDS14 = New System.Windows.Forms.TextBox
        Me.txtDS23 = New System.Windows.Forms.TextBox
        Me.txtDS24 = New System.Windows.Forms.TextBox
        Me.txtDS33 = New System.Windows.Forms.TextBox
        Me.txtDS34 = New System.Windows.Forms.TextBox
        Me.txtDS3a3 = New System.Windows.Forms.TextBox
        Me.txtDS3a4 = New System.Windows.Forms.TextBox
        Me.txtDS35 = New System.Windows.Forms.TextBox
        Me.txtDS3a5 = New System.Windows.Forms.TextBox
        Me.txtDS15 = New System.Windows.Forms.TextBox
        Me.txtDS25 = New System.Windows.Forms.TextBox
        Me.txtDS16 = New System.Windows.Forms.TextBox
        Me.txtDS17 = New System.Windows.Forms.TextBox
        Me.txtDS18 = New System.Windows.Forms.TextBox
        Me.txtDS19 = New System.Windows.Forms.TextBox
        Me.txtDS110 = New System.Windows.Forms.TextBox
        Me.txtDS111 = New System.Windows.Forms.TextBox
        Me.txtDS26 = New System.Windows.Forms.TextBox
        Me.txtDS27 = New System.Windows.Forms.TextBox
        Me.txtDS28 = New System.Windows.Forms.TextBox
        Me.txtDS29 = New System.Windows.Forms.TextBox
        Me.txtDS210 = New System.Windows.Forms.TextBox
        Me.txtDS211 = New System.Windows.Forms.TextBox
        Me.txtDS36 = New System.Windows.Forms.TextBox
        Me.txtDS37 = New System.Windows.Forms.TextBox
        Me.txtDS38 = New System.Windows.Forms.TextBox
        Me.txtDS39 = New System.Windows.Forms.TextBox
        Me.txtDS310 = New System.Windows.Forms.TextBox
        Me.txtDS311 = New System.Windows.Forms.TextBox
        Me.txtDS3a6 = New System.Windows.Forms.TextBox
        Me.txtDS3a8 = New System.Windows.Forms.TextBox
        Me.txtDS3a7 = New System.Windows.Forms.TextBox
        Me.txtDS3a9 = New System.Windows.Forms.TextBox
        Me.txtDS3a10 = New System.Windows.Forms.TextBox
        Me.txtDS3a11 = New System.Windows.Forms.TextBox
        Me.optPojedyncze = New System.Windows.Forms.RadioButton
        Me.optPodwójne = New System.Windows.Forms.RadioButton
        Me.optTradycyjne = New System.Windows.Forms.RadioButton
        Me.optWłasne = New System.Windows.Forms.RadioButton
        Me.lblUwaga = New System.Windows.Forms.Label
        Me.optPlaneta0 = New System.Windows.Forms.RadioButton
        Me.fraPlanety = New System.Windows.Forms.GroupBox
        Me.optPlaneta5 = New System.Windows.Forms.RadioButton
        Me.optPlaneta11 = New System.Windows.Forms.RadioButton
        Me.optPlaneta10 = New System.Windows.Forms.RadioButton
        Me.optPlaneta9 = New System.Windows.Forms.RadioButton
        Me.optPlaneta8 = New System.Windows.Forms.RadioButton
        Me.optPlaneta7 = New System.Windows.Forms.RadioButton
        Me.optPlaneta6 = New System.Windows.Forms.RadioButton
        Me.optPlaneta4 = New System.Windows.Forms.RadioButton
        Me.optPlaneta3 = New System.Windows.Forms.RadioButton
        Me.optPlaneta2 = New System.Windows.Forms.RadioButton
        Me.optPlaneta1 = New System.Windows.Forms.RadioButton
        Me.lblText = New System.Windows.Forms.Label
        Me.lblWładztwo = New System.Windows.Forms.Label
        Me.fraPlanety.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblZZ0
        '
        Me.lblZZ0.AutoSize = True
        Me.lblZZ0.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ0.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ0.Location = New System.Drawing.Point(87, 58)
        Me.lblZZ0.Name = "lblZZ0"
        Me.lblZZ0.Size = New System.Drawing.Size(41, 27)
        Me.lblZZ0.TabIndex = 0
        Me.lblZZ0.Text = "6"
        '
        'lblZZ1
        '
        Me.lblZZ1.AutoSize = True
        Me.lblZZ1.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ1.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ1.Location = New System.Drawing.Point(87, 89)
        Me.lblZZ1.Name = "lblZZ1"
        Me.lblZZ1.Size = New System.Drawing.Size(38, 27)
        Me.lblZZ1.TabIndex = 1
        Me.lblZZ1.Text = "7"
        '
        'lblZZ2
        '
        Me.lblZZ2.AutoSize = True
        Me.lblZZ2.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ2.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ2.Location = New System.Drawing.Point(85, 120)
        Me.lblZZ2.Name = "lblZZ2"
        Me.lblZZ2.Size = New System.Drawing.Size(38, 27)
        Me.lblZZ2.TabIndex = 2
        Me.lblZZ2.Text = "8"
        '
        'lblZZ3
        '
        Me.lblZZ3.AutoSize = True
        Me.lblZZ3.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ3.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ3.Location = New System.Drawing.Point(87, 151)
        Me.lblZZ3.Name = "lblZZ3"
        Me.lblZZ3.Size = New System.Drawing.Size(38, 27)
        Me.lblZZ3.TabIndex = 3
        Me.lblZZ3.Text = "9"
        '
        'lblZZ4
        '
        Me.lblZZ4.AutoSize = True
        Me.lblZZ4.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ4.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ4.Location = New System.Drawing.Point(86, 182)
        Me.lblZZ4.Name = "lblZZ4"
        Me.lblZZ4.Size = New System.Drawing.Size(40, 27)
        Me.lblZZ4.TabIndex = 4
        Me.lblZZ4.Text = ":"
        '
        'lblZZ5
        '
        Me.lblZZ5.AutoSize = True
        Me.lblZZ5.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ5.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ5.Location = New System.Drawing.Point(87, 213)
        Me.lblZZ5.Name = "lblZZ5"
        Me.lblZZ5.Size = New System.Drawing.Size(39, 27)
        Me.lblZZ5.TabIndex = 5
        Me.lblZZ5.Text = ";"
        '
        'lblZZ6
        '
        Me.lblZZ6.AutoSize = True
        Me.lblZZ6.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ6.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ6.Location = New System.Drawing.Point(88, 244)
        Me.lblZZ6.Name = "lblZZ6"
        Me.lblZZ6.Size = New System.Drawing.Size(39, 27)
        Me.lblZZ6.TabIndex = 6
        Me.lblZZ6.Text = "<"
        '
        'lblZZ7
        '
        Me.lblZZ7.AutoSize = True
        Me.lblZZ7.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ7.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ7.Location = New System.Drawing.Point(87, 275)
        Me.lblZZ7.Name = "lblZZ7"
        Me.lblZZ7.Size = New System.Drawing.Size(41, 27)
        Me.lblZZ7.TabIndex = 7
        Me.lblZZ7.Text = "="
        '
        'lblZZ8
        '
        Me.lblZZ8.AutoSize = True
        Me.lblZZ8.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ8.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ8.Location = New System.Drawing.Point(87, 306)
        Me.lblZZ8.Name = "lblZZ8"
        Me.lblZZ8.Size = New System.Drawing.Size(41, 27)
        Me.lblZZ8.TabIndex = 8
        Me.lblZZ8.Text = ">"
        '
        'lblZZ9
        '
        Me.lblZZ9.AutoSize = True
        Me.lblZZ9.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ9.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ9.Location = New System.Drawing.Point(86, 337)
        Me.lblZZ9.Name = "lblZZ9"
        Me.lblZZ9.Size = New System.Drawing.Size(41, 27)
        Me.lblZZ9.TabIndex = 9
        Me.lblZZ9.Text = "?"
        '
        'lblZZ10
        '
        Me.lblZZ10.AutoSize = True
        Me.lblZZ10.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ10.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ10.Location = New System.Drawing.Point(86, 368)
        Me.lblZZ10.Name = "lblZZ10"
        Me.lblZZ10.Size = New System.Drawing.Size(39, 27)
        Me.lblZZ10.TabIndex = 10
        Me.lblZZ10.Text = "A"
        '
        'lblZZ11
        '
        Me.lblZZ11.AutoSize = True
        Me.lblZZ11.BackColor = System.Drawing.Color.Transparent
        Me.lblZZ11.Font = New System.Drawing.Font("Astrolog2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZ11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblZZ11.Location = New System.Drawing.Point(85, 399)
        Me.lblZZ11.Name = "lblZZ11"
        Me.lblZZ11.Size = New System.Drawing.Size(40, 27)
        Me.lblZZ11.TabIndex = 11
        Me.lblZZ11.Text = "B"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.Black
        Me.cmdAnuluj.Location = New System.Drawing.Point(57, 608)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(81, 31)
        Me.cmdAnuluj.TabIndex = 29
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Location = New System.Drawing.Point(852, 608)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 30
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblPlanWład
        '
        Me.lblPlanWład.AutoSize = True
        Me.lblPlanWład.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanWład.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanWład.ForeColor = System.Drawing.Color.White
        Me.lblPlanWład.Location = New System.Drawing.Point(240, 27)
        Me.lblPlanWład.Name = "lblPlanWład"
        Me.lblPlanWład.Size = New System.Drawing.Size(160, 22)
        Me.lblPlanWład.TabIndex = 31
        Me.lblPlanWład.Text = "Planeta władająca"
        '
        'lblPlanWyw
        '
        Me.lblPlanWyw.AutoSize = True
        Me.lblPlanWyw.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanWyw.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanWyw.ForeColor = System.Drawing.Color.White
        Me.lblPlanWyw.Location = New System.Drawing.Point(475, 27)
        Me.lblPlanWyw.Name = "lblPlanWyw"
        Me.lblPlanWyw.Size = New System.Drawing.Size(181, 22)
        Me.lblPlanWyw.TabIndex = 32
        Me.lblPlanWyw.Text = "Planeta wywyższona"
        '
        'lblZnakZod
        '
        Me.lblZnakZod.AutoSize = True
        Me.lblZnakZod.BackColor = System.Drawing.Color.Transparent
        Me.lblZnakZod.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZnakZod.ForeColor = System.Drawing.Color.White
        Me.lblZnakZod.Location = New System.Drawing.Point(52, 27)
        Me.lblZnakZod.Name = "lblZnakZod"
        Me.lblZnakZod.Size = New System.Drawing.Size(120, 22)
        Me.lblZnakZod.TabIndex = 33
        Me.lblZnakZod.Text = "Znak zodiaku"
        '
        'txtDS10
        '
        Me.txtDS10.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS10.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS10.Location = New System.Drawing.Point(280, 55)
        Me.txtDS10.Name = "txtDS10"
        Me.txtDS10.ReadOnly = True
        Me.txtDS10.Size = New System.Drawing.Size(34, 31)
        Me.txtDS10.TabIndex = 34
        Me.txtDS10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS30
        '
        Me.txtDS30.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS30.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS30.Location = New System.Drawing.Point(520, 58)
        Me.txtDS30.Name = "txtDS30"
        Me.txtDS30.ReadOnly = True
        Me.txtDS30.Size = New System.Drawing.Size(34, 31)
        Me.txtDS30.TabIndex = 36
        Me.txtDS30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS20
        '
        Me.txtDS20.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS20.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS20.Location = New System.Drawing.Point(340, 55)
        Me.txtDS20.Name = "txtDS20"
        Me.txtDS20.ReadOnly = True
        Me.txtDS20.Size = New System.Drawing.Size(34, 31)
        Me.txtDS20.TabIndex = 38
        Me.txtDS20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a0
        '
        Me.txtDS3a0.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a0.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a0.Location = New System.Drawing.Point(580, 58)
        Me.txtDS3a0.Name = "txtDS3a0"
        Me.txtDS3a0.ReadOnly = True
        Me.txtDS3a0.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a0.TabIndex = 39
        Me.txtDS3a0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS11
        '
        Me.txtDS11.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS11.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS11.Location = New System.Drawing.Point(280, 86)
        Me.txtDS11.Name = "txtDS11"
        Me.txtDS11.ReadOnly = True
        Me.txtDS11.Size = New System.Drawing.Size(34, 31)
        Me.txtDS11.TabIndex = 40
        Me.txtDS11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS21
        '
        Me.txtDS21.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS21.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS21.Location = New System.Drawing.Point(340, 86)
        Me.txtDS21.Name = "txtDS21"
        Me.txtDS21.ReadOnly = True
        Me.txtDS21.Size = New System.Drawing.Size(34, 31)
        Me.txtDS21.TabIndex = 41
        Me.txtDS21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS31
        '
        Me.txtDS31.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS31.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS31.Location = New System.Drawing.Point(520, 89)
        Me.txtDS31.Name = "txtDS31"
        Me.txtDS31.ReadOnly = True
        Me.txtDS31.Size = New System.Drawing.Size(34, 31)
        Me.txtDS31.TabIndex = 42
        Me.txtDS31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a1
        '
        Me.txtDS3a1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a1.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a1.Location = New System.Drawing.Point(580, 89)
        Me.txtDS3a1.Name = "txtDS3a1"
        Me.txtDS3a1.ReadOnly = True
        Me.txtDS3a1.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a1.TabIndex = 43
        Me.txtDS3a1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS12
        '
        Me.txtDS12.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS12.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS12.Location = New System.Drawing.Point(280, 117)
        Me.txtDS12.Name = "txtDS12"
        Me.txtDS12.ReadOnly = True
        Me.txtDS12.Size = New System.Drawing.Size(34, 31)
        Me.txtDS12.TabIndex = 44
        Me.txtDS12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS22
        '
        Me.txtDS22.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS22.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS22.Location = New System.Drawing.Point(340, 117)
        Me.txtDS22.Name = "txtDS22"
        Me.txtDS22.ReadOnly = True
        Me.txtDS22.Size = New System.Drawing.Size(34, 31)
        Me.txtDS22.TabIndex = 45
        Me.txtDS22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS32
        '
        Me.txtDS32.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS32.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS32.Location = New System.Drawing.Point(520, 120)
        Me.txtDS32.Name = "txtDS32"
        Me.txtDS32.ReadOnly = True
        Me.txtDS32.Size = New System.Drawing.Size(34, 31)
        Me.txtDS32.TabIndex = 46
        Me.txtDS32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a2
        '
        Me.txtDS3a2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a2.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a2.Location = New System.Drawing.Point(580, 120)
        Me.txtDS3a2.Name = "txtDS3a2"
        Me.txtDS3a2.ReadOnly = True
        Me.txtDS3a2.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a2.TabIndex = 47
        Me.txtDS3a2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS13
        '
        Me.txtDS13.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS13.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS13.Location = New System.Drawing.Point(280, 148)
        Me.txtDS13.Name = "txtDS13"
        Me.txtDS13.ReadOnly = True
        Me.txtDS13.Size = New System.Drawing.Size(34, 31)
        Me.txtDS13.TabIndex = 48
        Me.txtDS13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS14
        '
        Me.txtDS14.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS14.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS14.Location = New System.Drawing.Point(280, 179)
        Me.txtDS14.Name = "txtDS14"
        Me.txtDS14.ReadOnly = True
        Me.txtDS14.Size = New System.Drawing.Size(34, 31)
        Me.txtDS14.TabIndex = 49
        Me.txtDS14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS23
        '
        Me.txtDS23.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS23.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS23.Location = New System.Drawing.Point(340, 148)
        Me.txtDS23.Name = "txtDS23"
        Me.txtDS23.ReadOnly = True
        Me.txtDS23.Size = New System.Drawing.Size(34, 31)
        Me.txtDS23.TabIndex = 50
        Me.txtDS23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS24
        '
        Me.txtDS24.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS24.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS24.Location = New System.Drawing.Point(340, 179)
        Me.txtDS24.Name = "txtDS24"
        Me.txtDS24.ReadOnly = True
        Me.txtDS24.Size = New System.Drawing.Size(34, 31)
        Me.txtDS24.TabIndex = 51
        Me.txtDS24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS33
        '
        Me.txtDS33.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS33.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS33.Location = New System.Drawing.Point(520, 151)
        Me.txtDS33.Name = "txtDS33"
        Me.txtDS33.ReadOnly = True
        Me.txtDS33.Size = New System.Drawing.Size(34, 31)
        Me.txtDS33.TabIndex = 52
        Me.txtDS33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS34
        '
        Me.txtDS34.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS34.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS34.Location = New System.Drawing.Point(520, 182)
        Me.txtDS34.Name = "txtDS34"
        Me.txtDS34.ReadOnly = True
        Me.txtDS34.Size = New System.Drawing.Size(34, 31)
        Me.txtDS34.TabIndex = 53
        Me.txtDS34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a3
        '
        Me.txtDS3a3.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a3.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a3.Location = New System.Drawing.Point(580, 151)
        Me.txtDS3a3.Name = "txtDS3a3"
        Me.txtDS3a3.ReadOnly = True
        Me.txtDS3a3.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a3.TabIndex = 54
        Me.txtDS3a3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a4
        '
        Me.txtDS3a4.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a4.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a4.Location = New System.Drawing.Point(580, 182)
        Me.txtDS3a4.Name = "txtDS3a4"
        Me.txtDS3a4.ReadOnly = True
        Me.txtDS3a4.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a4.TabIndex = 55
        Me.txtDS3a4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS35
        '
        Me.txtDS35.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS35.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS35.Location = New System.Drawing.Point(520, 213)
        Me.txtDS35.Name = "txtDS35"
        Me.txtDS35.ReadOnly = True
        Me.txtDS35.Size = New System.Drawing.Size(34, 31)
        Me.txtDS35.TabIndex = 56
        Me.txtDS35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a5
        '
        Me.txtDS3a5.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a5.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a5.Location = New System.Drawing.Point(580, 213)
        Me.txtDS3a5.Name = "txtDS3a5"
        Me.txtDS3a5.ReadOnly = True
        Me.txtDS3a5.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a5.TabIndex = 57
        Me.txtDS3a5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS15
        '
        Me.txtDS15.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS15.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS15.Location = New System.Drawing.Point(280, 210)
        Me.txtDS15.Name = "txtDS15"
        Me.txtDS15.ReadOnly = True
        Me.txtDS15.Size = New System.Drawing.Size(34, 31)
        Me.txtDS15.TabIndex = 58
        Me.txtDS15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS25
        '
        Me.txtDS25.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS25.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS25.Location = New System.Drawing.Point(340, 210)
        Me.txtDS25.Name = "txtDS25"
        Me.txtDS25.ReadOnly = True
        Me.txtDS25.Size = New System.Drawing.Size(34, 31)
        Me.txtDS25.TabIndex = 59
        Me.txtDS25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS16
        '
        Me.txtDS16.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS16.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS16.Location = New System.Drawing.Point(280, 241)
        Me.txtDS16.Name = "txtDS16"
        Me.txtDS16.ReadOnly = True
        Me.txtDS16.Size = New System.Drawing.Size(34, 31)
        Me.txtDS16.TabIndex = 60
        Me.txtDS16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS17
        '
        Me.txtDS17.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS17.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS17.Location = New System.Drawing.Point(280, 272)
        Me.txtDS17.Name = "txtDS17"
        Me.txtDS17.ReadOnly = True
        Me.txtDS17.Size = New System.Drawing.Size(34, 31)
        Me.txtDS17.TabIndex = 61
        Me.txtDS17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS18
        '
        Me.txtDS18.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS18.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS18.Location = New System.Drawing.Point(280, 303)
        Me.txtDS18.Name = "txtDS18"
        Me.txtDS18.ReadOnly = True
        Me.txtDS18.Size = New System.Drawing.Size(34, 31)
        Me.txtDS18.TabIndex = 62
        Me.txtDS18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS19
        '
        Me.txtDS19.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS19.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS19.Location = New System.Drawing.Point(280, 334)
        Me.txtDS19.Name = "txtDS19"
        Me.txtDS19.ReadOnly = True
        Me.txtDS19.Size = New System.Drawing.Size(34, 31)
        Me.txtDS19.TabIndex = 63
        Me.txtDS19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS110
        '
        Me.txtDS110.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS110.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS110.Location = New System.Drawing.Point(280, 365)
        Me.txtDS110.Name = "txtDS110"
        Me.txtDS110.ReadOnly = True
        Me.txtDS110.Size = New System.Drawing.Size(34, 31)
        Me.txtDS110.TabIndex = 64
        Me.txtDS110.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS111
        '
        Me.txtDS111.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS111.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS111.Location = New System.Drawing.Point(280, 396)
        Me.txtDS111.Name = "txtDS111"
        Me.txtDS111.ReadOnly = True
        Me.txtDS111.Size = New System.Drawing.Size(34, 31)
        Me.txtDS111.TabIndex = 65
        Me.txtDS111.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS26
        '
        Me.txtDS26.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS26.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS26.Location = New System.Drawing.Point(340, 241)
        Me.txtDS26.Name = "txtDS26"
        Me.txtDS26.ReadOnly = True
        Me.txtDS26.Size = New System.Drawing.Size(34, 31)
        Me.txtDS26.TabIndex = 66
        Me.txtDS26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS27
        '
        Me.txtDS27.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS27.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS27.Location = New System.Drawing.Point(340, 272)
        Me.txtDS27.Name = "txtDS27"
        Me.txtDS27.ReadOnly = True
        Me.txtDS27.Size = New System.Drawing.Size(34, 31)
        Me.txtDS27.TabIndex = 67
        Me.txtDS27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS28
        '
        Me.txtDS28.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS28.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS28.Location = New System.Drawing.Point(340, 303)
        Me.txtDS28.Name = "txtDS28"
        Me.txtDS28.ReadOnly = True
        Me.txtDS28.Size = New System.Drawing.Size(34, 31)
        Me.txtDS28.TabIndex = 68
        Me.txtDS28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS29
        '
        Me.txtDS29.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS29.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS29.Location = New System.Drawing.Point(340, 334)
        Me.txtDS29.Name = "txtDS29"
        Me.txtDS29.ReadOnly = True
        Me.txtDS29.Size = New System.Drawing.Size(34, 31)
        Me.txtDS29.TabIndex = 69
        Me.txtDS29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS210
        '
        Me.txtDS210.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS210.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS210.Location = New System.Drawing.Point(340, 365)
        Me.txtDS210.Name = "txtDS210"
        Me.txtDS210.ReadOnly = True
        Me.txtDS210.Size = New System.Drawing.Size(34, 31)
        Me.txtDS210.TabIndex = 70
        Me.txtDS210.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS211
        '
        Me.txtDS211.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS211.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS211.Location = New System.Drawing.Point(340, 396)
        Me.txtDS211.Name = "txtDS211"
        Me.txtDS211.ReadOnly = True
        Me.txtDS211.Size = New System.Drawing.Size(34, 31)
        Me.txtDS211.TabIndex = 71
        Me.txtDS211.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS36
        '
        Me.txtDS36.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS36.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS36.Location = New System.Drawing.Point(520, 244)
        Me.txtDS36.Name = "txtDS36"
        Me.txtDS36.ReadOnly = True
        Me.txtDS36.Size = New System.Drawing.Size(34, 31)
        Me.txtDS36.TabIndex = 72
        Me.txtDS36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS37
        '
        Me.txtDS37.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS37.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS37.Location = New System.Drawing.Point(520, 275)
        Me.txtDS37.Name = "txtDS37"
        Me.txtDS37.ReadOnly = True
        Me.txtDS37.Size = New System.Drawing.Size(34, 31)
        Me.txtDS37.TabIndex = 73
        Me.txtDS37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS38
        '
        Me.txtDS38.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS38.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS38.Location = New System.Drawing.Point(520, 306)
        Me.txtDS38.Name = "txtDS38"
        Me.txtDS38.ReadOnly = True
        Me.txtDS38.Size = New System.Drawing.Size(34, 31)
        Me.txtDS38.TabIndex = 74
        Me.txtDS38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS39
        '
        Me.txtDS39.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS39.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS39.Location = New System.Drawing.Point(520, 337)
        Me.txtDS39.Name = "txtDS39"
        Me.txtDS39.ReadOnly = True
        Me.txtDS39.Size = New System.Drawing.Size(34, 31)
        Me.txtDS39.TabIndex = 75
        Me.txtDS39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS310
        '
        Me.txtDS310.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS310.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS310.Location = New System.Drawing.Point(520, 368)
        Me.txtDS310.Name = "txtDS310"
        Me.txtDS310.ReadOnly = True
        Me.txtDS310.Size = New System.Drawing.Size(34, 31)
        Me.txtDS310.TabIndex = 76
        Me.txtDS310.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS311
        '
        Me.txtDS311.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS311.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS311.Location = New System.Drawing.Point(520, 399)
        Me.txtDS311.Name = "txtDS311"
        Me.txtDS311.ReadOnly = True
        Me.txtDS311.Size = New System.Drawing.Size(34, 31)
        Me.txtDS311.TabIndex = 77
        Me.txtDS311.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a6
        '
        Me.txtDS3a6.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a6.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a6.Location = New System.Drawing.Point(580, 244)
        Me.txtDS3a6.Name = "txtDS3a6"
        Me.txtDS3a6.ReadOnly = True
        Me.txtDS3a6.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a6.TabIndex = 78
        Me.txtDS3a6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a8
        '
        Me.txtDS3a8.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a8.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a8.Location = New System.Drawing.Point(580, 306)
        Me.txtDS3a8.Name = "txtDS3a8"
        Me.txtDS3a8.ReadOnly = True
        Me.txtDS3a8.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a8.TabIndex = 79
        Me.txtDS3a8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a7
        '
        Me.txtDS3a7.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a7.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a7.Location = New System.Drawing.Point(580, 275)
        Me.txtDS3a7.Name = "txtDS3a7"
        Me.txtDS3a7.ReadOnly = True
        Me.txtDS3a7.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a7.TabIndex = 79
        Me.txtDS3a7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a9
        '
        Me.txtDS3a9.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a9.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a9.Location = New System.Drawing.Point(580, 337)
        Me.txtDS3a9.Name = "txtDS3a9"
        Me.txtDS3a9.ReadOnly = True
        Me.txtDS3a9.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a9.TabIndex = 80
        Me.txtDS3a9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a10
        '
        Me.txtDS3a10.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a10.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a10.Location = New System.Drawing.Point(580, 368)
        Me.txtDS3a10.Name = "txtDS3a10"
        Me.txtDS3a10.ReadOnly = True
        Me.txtDS3a10.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a10.TabIndex = 81
        Me.txtDS3a10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDS3a11
        '
        Me.txtDS3a11.BackColor = System.Drawing.SystemColors.Window
        Me.txtDS3a11.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS3a11.Location = New System.Drawing.Point(580, 399)
        Me.txtDS3a11.Name = "txtDS3a11"
        Me.txtDS3a11.ReadOnly = True
        Me.txtDS3a11.Size = New System.Drawing.Size(34, 31)
        Me.txtDS3a11.TabIndex = 82
        Me.txtDS3a11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optPojedyncze
        '
        Me.optPojedyncze.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPojedyncze.BackColor = System.Drawing.SystemColors.Control
        Me.optPojedyncze.Checked = True
        Me.optPojedyncze.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPojedyncze.Location = New System.Drawing.Point(684, 58)
        Me.optPojedyncze.Name = "optPojedyncze"
        Me.optPojedyncze.Size = New System.Drawing.Size(249, 81)
        Me.optPojedyncze.TabIndex = 83
        Me.optPojedyncze.TabStop = True
        Me.optPojedyncze.Text = "Pojedyncze władztwo uwzgledniające Ceres i Eris"
        Me.optPojedyncze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPojedyncze.UseVisualStyleBackColor = False
        '
        'optPodwójne
        '
        Me.optPodwójne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPodwójne.BackColor = System.Drawing.SystemColors.Control
        Me.optPodwójne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPodwójne.Location = New System.Drawing.Point(684, 154)
        Me.optPodwójne.Name = "optPodwójne"
        Me.optPodwójne.Size = New System.Drawing.Size(249, 81)
        Me.optPodwójne.TabIndex = 84
        Me.optPodwójne.Text = "Podwójne władztwo Merkurego i Wenus"
        Me.optPodwójne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPodwójne.UseVisualStyleBackColor = False
        '
        'optTradycyjne
        '
        Me.optTradycyjne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optTradycyjne.BackColor = System.Drawing.SystemColors.Control
        Me.optTradycyjne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTradycyjne.Location = New System.Drawing.Point(684, 250)
        Me.optTradycyjne.Name = "optTradycyjne"
        Me.optTradycyjne.Size = New System.Drawing.Size(249, 81)
        Me.optTradycyjne.TabIndex = 85
        Me.optTradycyjne.Text = "Tradycyjne władztwo Marsa, Jowisza i Saturna"
        Me.optTradycyjne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optTradycyjne.UseVisualStyleBackColor = False
        '
        'optWłasne
        '
        Me.optWłasne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optWłasne.BackColor = System.Drawing.SystemColors.Control
        Me.optWłasne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWłasne.Location = New System.Drawing.Point(684, 346)
        Me.optWłasne.Name = "optWłasne"
        Me.optWłasne.Size = New System.Drawing.Size(249, 81)
        Me.optWłasne.TabIndex = 86
        Me.optWłasne.Text = "Władztwo definiowane przez Użytkownika"
        Me.optWłasne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optWłasne.UseVisualStyleBackColor = False
        '
        'lblUwaga
        '
        Me.lblUwaga.AutoSize = True
        Me.lblUwaga.BackColor = System.Drawing.Color.Transparent
        Me.lblUwaga.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUwaga.ForeColor = System.Drawing.Color.White
        Me.lblUwaga.Location = New System.Drawing.Point(241, 586)
        Me.lblUwaga.Name = "lblUwaga"
        Me.lblUwaga.Size = New System.Drawing.Size(524, 18)
        Me.lblUwaga.TabIndex = 88
        Me.lblUwaga.Text = "Uwaga: planeta może władać dwoma znakami i być wywyższona w jednym."
        '
        'optPlaneta0
        '
        Me.optPlaneta0.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta0.Checked = True
        Me.optPlaneta0.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta0.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta0.Location = New System.Drawing.Point(12, 24)
        Me.optPlaneta0.Name = "optPlaneta0"
        Me.optPlaneta0.Size = New System.Drawing.Size(69, 34)
        Me.optPlaneta0.TabIndex = 89
        Me.optPlaneta0.TabStop = True
        Me.optPlaneta0.Text = "!"
        Me.optPlaneta0.UseVisualStyleBackColor = False
        '
        'fraPlanety
        '
        Me.fraPlanety.BackColor = System.Drawing.Color.Transparent
        Me.fraPlanety.Controls.Add(Me.optPlaneta5)
        Me.fraPlanety.Controls.Add(Me.optPlaneta11)
        Me.fraPlanety.Controls.Add(Me.optPlaneta10)
        Me.fraPlanety.Controls.Add(Me.optPlaneta9)
        Me.fraPlanety.Controls.Add(Me.optPlaneta8)
        Me.fraPlanety.Controls.Add(Me.optPlaneta7)
        Me.fraPlanety.Controls.Add(Me.optPlaneta6)
        Me.fraPlanety.Controls.Add(Me.optPlaneta4)
        Me.fraPlanety.Controls.Add(Me.optPlaneta3)
        Me.fraPlanety.Controls.Add(Me.optPlaneta2)
        Me.fraPlanety.Controls.Add(Me.optPlaneta1)
        Me.fraPlanety.Controls.Add(Me.optPlaneta0)
        Me.fraPlanety.ForeColor = System.Drawing.Color.White
        Me.fraPlanety.Location = New System.Drawing.Point(56, 433)
        Me.fraPlanety.Name = "fraPlanety"
        Me.fraPlanety.Size = New System.Drawing.Size(877, 73)
        Me.fraPlanety.TabIndex = 90
        Me.fraPlanety.TabStop = False
        '
        'optPlaneta5
        '
        Me.optPlaneta5.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta5.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta5.Location = New System.Drawing.Point(377, 24)
        Me.optPlaneta5.Name = "optPlaneta5"
        Me.optPlaneta5.Size = New System.Drawing.Size(66, 34)
        Me.optPlaneta5.TabIndex = 94
        Me.optPlaneta5.TabStop = True
        Me.optPlaneta5.Text = "&&"
        Me.optPlaneta5.UseVisualStyleBackColor = False
        '
        'optPlaneta11
        '
        Me.optPlaneta11.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta11.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta11.Location = New System.Drawing.Point(815, 24)
        Me.optPlaneta11.Name = "optPlaneta11"
        Me.optPlaneta11.Size = New System.Drawing.Size(58, 34)
        Me.optPlaneta11.TabIndex = 100
        Me.optPlaneta11.TabStop = True
        Me.optPlaneta11.Text = ","
        Me.optPlaneta11.UseVisualStyleBackColor = False
        '
        'optPlaneta10
        '
        Me.optPlaneta10.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta10.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta10.Location = New System.Drawing.Point(742, 24)
        Me.optPlaneta10.Name = "optPlaneta10"
        Me.optPlaneta10.Size = New System.Drawing.Size(60, 34)
        Me.optPlaneta10.TabIndex = 99
        Me.optPlaneta10.TabStop = True
        Me.optPlaneta10.Text = "+"
        Me.optPlaneta10.UseVisualStyleBackColor = False
        '
        'optPlaneta9
        '
        Me.optPlaneta9.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta9.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta9.Location = New System.Drawing.Point(669, 24)
        Me.optPlaneta9.Name = "optPlaneta9"
        Me.optPlaneta9.Size = New System.Drawing.Size(67, 34)
        Me.optPlaneta9.TabIndex = 98
        Me.optPlaneta9.TabStop = True
        Me.optPlaneta9.Text = "*"
        Me.optPlaneta9.UseVisualStyleBackColor = False
        '
        'optPlaneta8
        '
        Me.optPlaneta8.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta8.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta8.Location = New System.Drawing.Point(596, 24)
        Me.optPlaneta8.Name = "optPlaneta8"
        Me.optPlaneta8.Size = New System.Drawing.Size(59, 34)
        Me.optPlaneta8.TabIndex = 97
        Me.optPlaneta8.TabStop = True
        Me.optPlaneta8.Text = ")"
        Me.optPlaneta8.UseVisualStyleBackColor = False
        '
        'optPlaneta7
        '
        Me.optPlaneta7.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta7.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta7.Location = New System.Drawing.Point(523, 24)
        Me.optPlaneta7.Name = "optPlaneta7"
        Me.optPlaneta7.Size = New System.Drawing.Size(58, 34)
        Me.optPlaneta7.TabIndex = 96
        Me.optPlaneta7.TabStop = True
        Me.optPlaneta7.Text = "("
        Me.optPlaneta7.UseVisualStyleBackColor = False
        '
        'optPlaneta6
        '
        Me.optPlaneta6.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta6.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta6.Location = New System.Drawing.Point(450, 24)
        Me.optPlaneta6.Name = "optPlaneta6"
        Me.optPlaneta6.Size = New System.Drawing.Size(60, 34)
        Me.optPlaneta6.TabIndex = 95
        Me.optPlaneta6.TabStop = True
        Me.optPlaneta6.Text = "'"
        Me.optPlaneta6.UseVisualStyleBackColor = False
        '
        'optPlaneta4
        '
        Me.optPlaneta4.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta4.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta4.Location = New System.Drawing.Point(304, 24)
        Me.optPlaneta4.Name = "optPlaneta4"
        Me.optPlaneta4.Size = New System.Drawing.Size(58, 34)
        Me.optPlaneta4.TabIndex = 93
        Me.optPlaneta4.TabStop = True
        Me.optPlaneta4.Text = "%"
        Me.optPlaneta4.UseVisualStyleBackColor = False
        '
        'optPlaneta3
        '
        Me.optPlaneta3.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta3.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta3.Location = New System.Drawing.Point(231, 24)
        Me.optPlaneta3.Name = "optPlaneta3"
        Me.optPlaneta3.Size = New System.Drawing.Size(67, 34)
        Me.optPlaneta3.TabIndex = 92
        Me.optPlaneta3.TabStop = True
        Me.optPlaneta3.Text = "$"
        Me.optPlaneta3.UseVisualStyleBackColor = False
        '
        'optPlaneta2
        '
        Me.optPlaneta2.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta2.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta2.Location = New System.Drawing.Point(158, 24)
        Me.optPlaneta2.Name = "optPlaneta2"
        Me.optPlaneta2.Size = New System.Drawing.Size(58, 34)
        Me.optPlaneta2.TabIndex = 91
        Me.optPlaneta2.TabStop = True
        Me.optPlaneta2.Text = "#"
        Me.optPlaneta2.UseVisualStyleBackColor = False
        '
        'optPlaneta1
        '
        Me.optPlaneta1.BackColor = System.Drawing.Color.Transparent
        Me.optPlaneta1.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta1.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta1.Location = New System.Drawing.Point(85, 24)
        Me.optPlaneta1.Name = "optPlaneta1"
        Me.optPlaneta1.Size = New System.Drawing.Size(68, 34)
        Me.optPlaneta1.TabIndex = 90
        Me.optPlaneta1.TabStop = True
        Me.optPlaneta1.Text = """"
        Me.optPlaneta1.UseVisualStyleBackColor = False
        '
        'lblText
        '
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.White
        Me.lblText.Location = New System.Drawing.Point(53, 527)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(880, 59)
        Me.lblText.TabIndex = 87
        Me.lblText.Text = "Wybierz planetę z powyższych przycisków, a następnie kliknij w wybrane okienko. C" & _
            "hcąc usunąć planetę z okienka - kliknij w nie. Przyciskami z prawej możesz wybra" & _
            "ć zdefiniowane już władztwa."
        '
        'lblWładztwo
        '
        Me.lblWładztwo.AutoSize = True
        Me.lblWładztwo.BackColor = System.Drawing.Color.Transparent
        Me.lblWładztwo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWładztwo.ForeColor = System.Drawing.Color.White
        Me.lblWładztwo.Location = New System.Drawing.Point(771, 27)
        Me.lblWładztwo.Name = "lblWładztwo"
        Me.lblWładztwo.Size = New System.Drawing.Size(92, 22)
        Me.lblWładztwo.TabIndex = 91
        Me.lblWładztwo.Text = "Władztwo"
        '
        'frmWładztwo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo3
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblWładztwo)
        Me.Controls.Add(Me.fraPlanety)
        Me.Controls.Add(Me.lblUwaga)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.optWłasne)
        Me.Controls.Add(Me.optTradycyjne)
        Me.Controls.Add(Me.optPodwójne)
        Me.Controls.Add(Me.optPojedyncze)
        Me.Controls.Add(Me.txtDS3a11)
        Me.Controls.Add(Me.txtDS3a10)
        Me.Controls.Add(Me.txtDS3a9)
        Me.Controls.Add(Me.txtDS3a7)
        Me.Controls.Add(Me.txtDS3a8)
        Me.Controls.Add(Me.txtDS3a6)
        Me.Controls.Add(Me.txtDS311)
        Me.Controls.Add(Me.txtDS310)
        Me.Controls.Add(Me.txtDS39)
        Me.Controls.Add(Me.txtDS38)
        Me.Controls.Add(Me.txtDS37)
        Me.Controls.Add(Me.txtDS36)
        Me.Controls.Add(Me.txtDS211)
        Me.Controls.Add(Me.txtDS210)
        Me.Controls.Add(Me.txtDS29)
        Me.Controls.Add(Me.txtDS28)
        Me.Controls.Add(Me.txtDS27)
        Me.Controls.Add(Me.txtDS26)
        Me.Controls.Add(Me.txtDS111)
        Me.Controls.Add(Me.txtDS110)
        Me.Controls.Add(Me.txtDS19)
        Me.Controls.Add(Me.txtDS18)
        Me.Controls.Add(Me.txtDS17)
        Me.Controls.Add(Me.txtDS16)
        Me.Controls.Add(Me.txtDS25)
        Me.Controls.Add(Me.txtDS15)
        Me.Controls.Add(Me.txtDS3a5)
        Me.Controls.Add(Me.txtDS35)
        Me.Controls.Add(Me.txtDS3a4)
        Me.Controls.Add(Me.txtDS3a3)
        Me.Controls.Add(Me.txtDS34)
        Me.Controls.Add(Me.txtDS33)
        Me.Controls.Add(Me.txtDS24)
        Me.Controls.Add(Me.txtDS23)
        Me.Controls.Add(Me.txtDS14)
        Me.Controls.Add(Me.txtDS13)
        Me.Controls.Add(Me.txtDS3a2)
        Me.Controls.Add(Me.txtDS32)
        Me.Controls.Add(Me.txtDS22)
        Me.Controls.Add(Me.txtDS12)
        Me.Controls.Add(Me.txtDS3a1)
        Me.Controls.Add(Me.txtDS31)
        Me.Controls.Add(Me.txtDS21)
        Me.Controls.Add(Me.txtDS11)
        Me.Controls.Add(Me.txtDS3a0)
        Me.Controls.Add(Me.txtDS20)
        Me.Controls.Add(Me.txtDS30)
        Me.Controls.Add(Me.txtDS10)
        Me.Controls.Add(Me.lblZnakZod)
        Me.Controls.Add(Me.lblPlanWyw)
        Me.Controls.Add(Me.lblPlanWład)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.lblZZ11)
        Me.Controls.Add(Me.lblZZ10)
        Me.Controls.Add(Me.lblZZ9)
        Me.Controls.Add(Me.lblZZ8)
        Me.Controls.Add(Me.lblZZ7)
        Me.Controls.Add(Me.lblZZ6)
        Me.Controls.Add(Me.lblZZ5)
        Me.Controls.Add(Me.lblZZ4)
        Me.Controls.Add(Me.lblZZ3)
        Me.Controls.Add(Me.lblZZ2)
        Me.Controls.Add(Me.lblZZ1)
        Me.Controls.Add(Me.lblZZ0)
        Me.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmWładztwo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Władztwo"
        Me.fraPlanety.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
