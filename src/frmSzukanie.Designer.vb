Partial Class frmSzukanie
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.fraPlaneta1 = New System.Windows.Forms.GroupBox()
        Me.optPlatra13 = New System.Windows.Forms.RadioButton()
        Me.optPlatra12 = New System.Windows.Forms.RadioButton()
        Me.optPlatra17 = New System.Windows.Forms.RadioButton()
        Me.optPlatra14 = New System.Windows.Forms.RadioButton()
        Me.optPlatra16 = New System.Windows.Forms.RadioButton()
        Me.optPlatra15 = New System.Windows.Forms.RadioButton()
        Me.optPlatra11 = New System.Windows.Forms.RadioButton()
        Me.optPlatra10 = New System.Windows.Forms.RadioButton()
        Me.optPlatra9 = New System.Windows.Forms.RadioButton()
        Me.optPlatra8 = New System.Windows.Forms.RadioButton()
        Me.optPlatra7 = New System.Windows.Forms.RadioButton()
        Me.optPlatra6 = New System.Windows.Forms.RadioButton()
        Me.optPlatra5 = New System.Windows.Forms.RadioButton()
        Me.optPlatra4 = New System.Windows.Forms.RadioButton()
        Me.optPlatra3 = New System.Windows.Forms.RadioButton()
        Me.optPlatra2 = New System.Windows.Forms.RadioButton()
        Me.optPlatra1 = New System.Windows.Forms.RadioButton()
        Me.optPlatra0 = New System.Windows.Forms.RadioButton()
        Me.fraZodiak = New System.Windows.Forms.GroupBox()
        Me.optZnak11 = New System.Windows.Forms.RadioButton()
        Me.optZnak10 = New System.Windows.Forms.RadioButton()
        Me.optZnak9 = New System.Windows.Forms.RadioButton()
        Me.optZnak8 = New System.Windows.Forms.RadioButton()
        Me.optZnak7 = New System.Windows.Forms.RadioButton()
        Me.optZnak6 = New System.Windows.Forms.RadioButton()
        Me.optZnak5 = New System.Windows.Forms.RadioButton()
        Me.optZnak4 = New System.Windows.Forms.RadioButton()
        Me.optZnak3 = New System.Windows.Forms.RadioButton()
        Me.optZnak2 = New System.Windows.Forms.RadioButton()
        Me.optZnak1 = New System.Windows.Forms.RadioButton()
        Me.optZnak0 = New System.Windows.Forms.RadioButton()
        Me.fraDom = New System.Windows.Forms.GroupBox()
        Me.optDom11 = New System.Windows.Forms.RadioButton()
        Me.optDom10 = New System.Windows.Forms.RadioButton()
        Me.optDom9 = New System.Windows.Forms.RadioButton()
        Me.optDom8 = New System.Windows.Forms.RadioButton()
        Me.optDom7 = New System.Windows.Forms.RadioButton()
        Me.optDom6 = New System.Windows.Forms.RadioButton()
        Me.optDom5 = New System.Windows.Forms.RadioButton()
        Me.optDom4 = New System.Windows.Forms.RadioButton()
        Me.optDom3 = New System.Windows.Forms.RadioButton()
        Me.optDom2 = New System.Windows.Forms.RadioButton()
        Me.optDom1 = New System.Windows.Forms.RadioButton()
        Me.optDom0 = New System.Windows.Forms.RadioButton()
        Me.fraPlaneta2 = New System.Windows.Forms.GroupBox()
        Me.optPlarad13 = New System.Windows.Forms.RadioButton()
        Me.optPlarad12 = New System.Windows.Forms.RadioButton()
        Me.optPlarad17 = New System.Windows.Forms.RadioButton()
        Me.optPlarad14 = New System.Windows.Forms.RadioButton()
        Me.optPlarad16 = New System.Windows.Forms.RadioButton()
        Me.optPlarad15 = New System.Windows.Forms.RadioButton()
        Me.optPlarad11 = New System.Windows.Forms.RadioButton()
        Me.optPlarad10 = New System.Windows.Forms.RadioButton()
        Me.optPlarad9 = New System.Windows.Forms.RadioButton()
        Me.optPlarad8 = New System.Windows.Forms.RadioButton()
        Me.optPlarad7 = New System.Windows.Forms.RadioButton()
        Me.optPlarad6 = New System.Windows.Forms.RadioButton()
        Me.optPlarad5 = New System.Windows.Forms.RadioButton()
        Me.optPlarad4 = New System.Windows.Forms.RadioButton()
        Me.optPlarad3 = New System.Windows.Forms.RadioButton()
        Me.optPlarad2 = New System.Windows.Forms.RadioButton()
        Me.optPlarad1 = New System.Windows.Forms.RadioButton()
        Me.optPlarad0 = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.optAspekt0 = New System.Windows.Forms.RadioButton()
        Me.optAspekt1 = New System.Windows.Forms.RadioButton()
        Me.optAspekt2 = New System.Windows.Forms.RadioButton()
        Me.optAspekt4 = New System.Windows.Forms.RadioButton()
        Me.optAspekt3 = New System.Windows.Forms.RadioButton()
        Me.optAspekt5 = New System.Windows.Forms.RadioButton()
        Me.optAspekt6 = New System.Windows.Forms.RadioButton()
        Me.fraRetro = New System.Windows.Forms.GroupBox()
        Me.chkRetro = New System.Windows.Forms.CheckBox()
        Me.txtRetro = New System.Windows.Forms.Label()
        Me.fraAspekt = New System.Windows.Forms.GroupBox()
        Me.optAspekt14 = New System.Windows.Forms.RadioButton()
        Me.optAspekt13 = New System.Windows.Forms.RadioButton()
        Me.optAspekt9 = New System.Windows.Forms.RadioButton()
        Me.optASpekt8 = New System.Windows.Forms.RadioButton()
        Me.optAspekt10 = New System.Windows.Forms.RadioButton()
        Me.optAspekt11 = New System.Windows.Forms.RadioButton()
        Me.optAspekt7 = New System.Windows.Forms.RadioButton()
        Me.optAspekt12 = New System.Windows.Forms.RadioButton()
        Me.fraDaty = New System.Windows.Forms.GroupBox()
        Me.txtDataK = New System.Windows.Forms.NumericUpDown()
        Me.txtDataP = New System.Windows.Forms.NumericUpDown()
        Me.lblDo = New System.Windows.Forms.Label()
        Me.lblOd = New System.Windows.Forms.Label()
        Me.lblEfemerydalny = New System.Windows.Forms.Label()
        Me.fraPlaneta1.SuspendLayout()
        Me.fraZodiak.SuspendLayout()
        Me.fraDom.SuspendLayout()
        Me.fraPlaneta2.SuspendLayout()
        Me.fraRetro.SuspendLayout()
        Me.fraAspekt.SuspendLayout()
        Me.fraDaty.SuspendLayout()
        CType(Me.txtDataK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraPlaneta1
        '
        Me.fraPlaneta1.BackColor = System.Drawing.Color.Transparent
        Me.fraPlaneta1.Controls.Add(Me.optPlatra13)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra12)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra17)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra14)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra16)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra15)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra11)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra10)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra9)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra8)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra7)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra6)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra5)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra4)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra3)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra2)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra1)
        Me.fraPlaneta1.Controls.Add(Me.optPlatra0)
        Me.fraPlaneta1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlaneta1.ForeColor = System.Drawing.Color.White
        Me.fraPlaneta1.Location = New System.Drawing.Point(76, 126)
        Me.fraPlaneta1.Name = "fraPlaneta1"
        Me.fraPlaneta1.Size = New System.Drawing.Size(222, 458)
        Me.fraPlaneta1.TabIndex = 0
        Me.fraPlaneta1.TabStop = False
        Me.fraPlaneta1.Text = "Planeta  tranzytująca"
        '
        'optPlatra13
        '
        Me.optPlatra13.AutoSize = True
        Me.optPlatra13.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlatra13.ForeColor = System.Drawing.Color.Fuchsia
        Me.optPlatra13.Location = New System.Drawing.Point(130, 420)
        Me.optPlatra13.Name = "optPlatra13"
        Me.optPlatra13.Size = New System.Drawing.Size(76, 36)
        Me.optPlatra13.TabIndex = 17
        Me.optPlatra13.TabStop = True
        Me.optPlatra13.Text = "MC"
        Me.optPlatra13.UseVisualStyleBackColor = True
        Me.optPlatra13.Visible = False
        '
        'optPlatra12
        '
        Me.optPlatra12.AutoSize = True
        Me.optPlatra12.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlatra12.ForeColor = System.Drawing.Color.Red
        Me.optPlatra12.Location = New System.Drawing.Point(30, 420)
        Me.optPlatra12.Name = "optPlatra12"
        Me.optPlatra12.Size = New System.Drawing.Size(79, 36)
        Me.optPlatra12.TabIndex = 16
        Me.optPlatra12.TabStop = True
        Me.optPlatra12.Text = "Asc"
        Me.optPlatra12.UseVisualStyleBackColor = True
        Me.optPlatra12.Visible = False
        '
        'optPlatra17
        '
        Me.optPlatra17.AutoSize = True
        Me.optPlatra17.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra17.ForeColor = System.Drawing.Color.White
        Me.optPlatra17.Location = New System.Drawing.Point(130, 390)
        Me.optPlatra17.Name = "optPlatra17"
        Me.optPlatra17.Size = New System.Drawing.Size(59, 33)
        Me.optPlatra17.TabIndex = 15
        Me.optPlatra17.TabStop = True
        Me.optPlatra17.Text = "3"
        Me.optPlatra17.UseVisualStyleBackColor = True
        '
        'optPlatra14
        '
        Me.optPlatra14.AutoSize = True
        Me.optPlatra14.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra14.ForeColor = System.Drawing.Color.White
        Me.optPlatra14.Location = New System.Drawing.Point(30, 390)
        Me.optPlatra14.Name = "optPlatra14"
        Me.optPlatra14.Size = New System.Drawing.Size(59, 33)
        Me.optPlatra14.TabIndex = 14
        Me.optPlatra14.TabStop = True
        Me.optPlatra14.Text = "/"
        Me.optPlatra14.UseVisualStyleBackColor = True
        '
        'optPlatra16
        '
        Me.optPlatra16.AutoSize = True
        Me.optPlatra16.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra16.ForeColor = System.Drawing.Color.White
        Me.optPlatra16.Location = New System.Drawing.Point(130, 340)
        Me.optPlatra16.Name = "optPlatra16"
        Me.optPlatra16.Size = New System.Drawing.Size(49, 33)
        Me.optPlatra16.TabIndex = 13
        Me.optPlatra16.TabStop = True
        Me.optPlatra16.Text = "1"
        Me.optPlatra16.UseVisualStyleBackColor = True
        '
        'optPlatra15
        '
        Me.optPlatra15.AutoSize = True
        Me.optPlatra15.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra15.ForeColor = System.Drawing.Color.White
        Me.optPlatra15.Location = New System.Drawing.Point(30, 340)
        Me.optPlatra15.Name = "optPlatra15"
        Me.optPlatra15.Size = New System.Drawing.Size(53, 33)
        Me.optPlatra15.TabIndex = 12
        Me.optPlatra15.TabStop = True
        Me.optPlatra15.Text = "0"
        Me.optPlatra15.UseVisualStyleBackColor = True
        '
        'optPlatra11
        '
        Me.optPlatra11.AutoSize = True
        Me.optPlatra11.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra11.Location = New System.Drawing.Point(130, 290)
        Me.optPlatra11.Name = "optPlatra11"
        Me.optPlatra11.Size = New System.Drawing.Size(56, 33)
        Me.optPlatra11.TabIndex = 11
        Me.optPlatra11.TabStop = True
        Me.optPlatra11.Text = ","
        Me.optPlatra11.UseVisualStyleBackColor = True
        '
        'optPlatra10
        '
        Me.optPlatra10.AutoSize = True
        Me.optPlatra10.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra10.Location = New System.Drawing.Point(130, 240)
        Me.optPlatra10.Name = "optPlatra10"
        Me.optPlatra10.Size = New System.Drawing.Size(57, 33)
        Me.optPlatra10.TabIndex = 10
        Me.optPlatra10.TabStop = True
        Me.optPlatra10.Text = "+"
        Me.optPlatra10.UseVisualStyleBackColor = True
        '
        'optPlatra9
        '
        Me.optPlatra9.AutoSize = True
        Me.optPlatra9.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra9.Location = New System.Drawing.Point(130, 190)
        Me.optPlatra9.Name = "optPlatra9"
        Me.optPlatra9.Size = New System.Drawing.Size(57, 33)
        Me.optPlatra9.TabIndex = 9
        Me.optPlatra9.TabStop = True
        Me.optPlatra9.Text = "*"
        Me.optPlatra9.UseVisualStyleBackColor = True
        '
        'optPlatra8
        '
        Me.optPlatra8.AutoSize = True
        Me.optPlatra8.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra8.Location = New System.Drawing.Point(130, 140)
        Me.optPlatra8.Name = "optPlatra8"
        Me.optPlatra8.Size = New System.Drawing.Size(58, 33)
        Me.optPlatra8.TabIndex = 8
        Me.optPlatra8.TabStop = True
        Me.optPlatra8.Text = ")"
        Me.optPlatra8.UseVisualStyleBackColor = True
        '
        'optPlatra7
        '
        Me.optPlatra7.AutoSize = True
        Me.optPlatra7.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra7.Location = New System.Drawing.Point(130, 90)
        Me.optPlatra7.Name = "optPlatra7"
        Me.optPlatra7.Size = New System.Drawing.Size(58, 33)
        Me.optPlatra7.TabIndex = 7
        Me.optPlatra7.TabStop = True
        Me.optPlatra7.Text = "("
        Me.optPlatra7.UseVisualStyleBackColor = True
        '
        'optPlatra6
        '
        Me.optPlatra6.AutoSize = True
        Me.optPlatra6.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra6.Location = New System.Drawing.Point(130, 40)
        Me.optPlatra6.Name = "optPlatra6"
        Me.optPlatra6.Size = New System.Drawing.Size(58, 33)
        Me.optPlatra6.TabIndex = 6
        Me.optPlatra6.TabStop = True
        Me.optPlatra6.Text = "'"
        Me.optPlatra6.UseVisualStyleBackColor = True
        '
        'optPlatra5
        '
        Me.optPlatra5.AutoSize = True
        Me.optPlatra5.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra5.Location = New System.Drawing.Point(30, 290)
        Me.optPlatra5.Name = "optPlatra5"
        Me.optPlatra5.Size = New System.Drawing.Size(55, 33)
        Me.optPlatra5.TabIndex = 5
        Me.optPlatra5.TabStop = True
        Me.optPlatra5.Text = "&&"
        Me.optPlatra5.UseVisualStyleBackColor = True
        '
        'optPlatra4
        '
        Me.optPlatra4.AutoSize = True
        Me.optPlatra4.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra4.Location = New System.Drawing.Point(30, 240)
        Me.optPlatra4.Name = "optPlatra4"
        Me.optPlatra4.Size = New System.Drawing.Size(64, 33)
        Me.optPlatra4.TabIndex = 4
        Me.optPlatra4.TabStop = True
        Me.optPlatra4.Text = "%"
        Me.optPlatra4.UseVisualStyleBackColor = True
        '
        'optPlatra3
        '
        Me.optPlatra3.AutoSize = True
        Me.optPlatra3.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra3.Location = New System.Drawing.Point(30, 190)
        Me.optPlatra3.Name = "optPlatra3"
        Me.optPlatra3.Size = New System.Drawing.Size(57, 33)
        Me.optPlatra3.TabIndex = 3
        Me.optPlatra3.TabStop = True
        Me.optPlatra3.Text = "$"
        Me.optPlatra3.UseVisualStyleBackColor = True
        '
        'optPlatra2
        '
        Me.optPlatra2.AutoSize = True
        Me.optPlatra2.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlatra2.Location = New System.Drawing.Point(30, 140)
        Me.optPlatra2.Name = "optPlatra2"
        Me.optPlatra2.Size = New System.Drawing.Size(57, 33)
        Me.optPlatra2.TabIndex = 2
        Me.optPlatra2.TabStop = True
        Me.optPlatra2.Text = "#"
        Me.optPlatra2.UseVisualStyleBackColor = True
        '
        'optPlatra1
        '
        Me.optPlatra1.AutoSize = True
        Me.optPlatra1.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra1.ForeColor = System.Drawing.Color.Yellow
        Me.optPlatra1.Location = New System.Drawing.Point(30, 90)
        Me.optPlatra1.Name = "optPlatra1"
        Me.optPlatra1.Size = New System.Drawing.Size(58, 33)
        Me.optPlatra1.TabIndex = 1
        Me.optPlatra1.TabStop = True
        Me.optPlatra1.Text = """"
        Me.optPlatra1.UseVisualStyleBackColor = True
        '
        'optPlatra0
        '
        Me.optPlatra0.AutoSize = True
        Me.optPlatra0.Checked = True
        Me.optPlatra0.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlatra0.ForeColor = System.Drawing.Color.Yellow
        Me.optPlatra0.Location = New System.Drawing.Point(30, 40)
        Me.optPlatra0.Name = "optPlatra0"
        Me.optPlatra0.Size = New System.Drawing.Size(64, 33)
        Me.optPlatra0.TabIndex = 0
        Me.optPlatra0.TabStop = True
        Me.optPlatra0.Text = "!"
        Me.optPlatra0.UseVisualStyleBackColor = True
        '
        'fraZodiak
        '
        Me.fraZodiak.BackColor = System.Drawing.Color.Transparent
        Me.fraZodiak.Controls.Add(Me.optZnak11)
        Me.fraZodiak.Controls.Add(Me.optZnak10)
        Me.fraZodiak.Controls.Add(Me.optZnak9)
        Me.fraZodiak.Controls.Add(Me.optZnak8)
        Me.fraZodiak.Controls.Add(Me.optZnak7)
        Me.fraZodiak.Controls.Add(Me.optZnak6)
        Me.fraZodiak.Controls.Add(Me.optZnak5)
        Me.fraZodiak.Controls.Add(Me.optZnak4)
        Me.fraZodiak.Controls.Add(Me.optZnak3)
        Me.fraZodiak.Controls.Add(Me.optZnak2)
        Me.fraZodiak.Controls.Add(Me.optZnak1)
        Me.fraZodiak.Controls.Add(Me.optZnak0)
        Me.fraZodiak.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZodiak.ForeColor = System.Drawing.Color.White
        Me.fraZodiak.Location = New System.Drawing.Point(692, 126)
        Me.fraZodiak.Name = "fraZodiak"
        Me.fraZodiak.Size = New System.Drawing.Size(222, 458)
        Me.fraZodiak.TabIndex = 3
        Me.fraZodiak.TabStop = False
        Me.fraZodiak.Text = "Zodiak"
        Me.fraZodiak.Visible = False
        '
        'optZnak11
        '
        Me.optZnak11.AutoSize = True
        Me.optZnak11.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak11.Location = New System.Drawing.Point(127, 390)
        Me.optZnak11.Name = "optZnak11"
        Me.optZnak11.Size = New System.Drawing.Size(64, 33)
        Me.optZnak11.TabIndex = 14
        Me.optZnak11.Text = "B"
        Me.optZnak11.UseVisualStyleBackColor = True
        '
        'optZnak10
        '
        Me.optZnak10.AutoSize = True
        Me.optZnak10.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak10.Location = New System.Drawing.Point(130, 320)
        Me.optZnak10.Name = "optZnak10"
        Me.optZnak10.Size = New System.Drawing.Size(62, 33)
        Me.optZnak10.TabIndex = 13
        Me.optZnak10.Text = "A"
        Me.optZnak10.UseVisualStyleBackColor = True
        '
        'optZnak9
        '
        Me.optZnak9.AutoSize = True
        Me.optZnak9.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak9.Location = New System.Drawing.Point(130, 250)
        Me.optZnak9.Name = "optZnak9"
        Me.optZnak9.Size = New System.Drawing.Size(65, 33)
        Me.optZnak9.TabIndex = 12
        Me.optZnak9.Text = "?"
        Me.optZnak9.UseVisualStyleBackColor = True
        '
        'optZnak8
        '
        Me.optZnak8.AutoSize = True
        Me.optZnak8.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak8.Location = New System.Drawing.Point(130, 180)
        Me.optZnak8.Name = "optZnak8"
        Me.optZnak8.Size = New System.Drawing.Size(65, 33)
        Me.optZnak8.TabIndex = 11
        Me.optZnak8.Text = ">"
        Me.optZnak8.UseVisualStyleBackColor = True
        '
        'optZnak7
        '
        Me.optZnak7.AutoSize = True
        Me.optZnak7.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak7.Location = New System.Drawing.Point(130, 110)
        Me.optZnak7.Name = "optZnak7"
        Me.optZnak7.Size = New System.Drawing.Size(65, 33)
        Me.optZnak7.TabIndex = 10
        Me.optZnak7.Text = "="
        Me.optZnak7.UseVisualStyleBackColor = True
        '
        'optZnak6
        '
        Me.optZnak6.AutoSize = True
        Me.optZnak6.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak6.Location = New System.Drawing.Point(130, 40)
        Me.optZnak6.Name = "optZnak6"
        Me.optZnak6.Size = New System.Drawing.Size(62, 33)
        Me.optZnak6.TabIndex = 9
        Me.optZnak6.Text = "<"
        Me.optZnak6.UseVisualStyleBackColor = True
        '
        'optZnak5
        '
        Me.optZnak5.AutoSize = True
        Me.optZnak5.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak5.Location = New System.Drawing.Point(30, 390)
        Me.optZnak5.Name = "optZnak5"
        Me.optZnak5.Size = New System.Drawing.Size(62, 33)
        Me.optZnak5.TabIndex = 8
        Me.optZnak5.Text = ";"
        Me.optZnak5.UseVisualStyleBackColor = True
        '
        'optZnak4
        '
        Me.optZnak4.AutoSize = True
        Me.optZnak4.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak4.Location = New System.Drawing.Point(30, 320)
        Me.optZnak4.Name = "optZnak4"
        Me.optZnak4.Size = New System.Drawing.Size(64, 33)
        Me.optZnak4.TabIndex = 7
        Me.optZnak4.Text = ":"
        Me.optZnak4.UseVisualStyleBackColor = True
        '
        'optZnak3
        '
        Me.optZnak3.AutoSize = True
        Me.optZnak3.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak3.Location = New System.Drawing.Point(30, 250)
        Me.optZnak3.Name = "optZnak3"
        Me.optZnak3.Size = New System.Drawing.Size(62, 33)
        Me.optZnak3.TabIndex = 6
        Me.optZnak3.Text = "9"
        Me.optZnak3.UseVisualStyleBackColor = True
        '
        'optZnak2
        '
        Me.optZnak2.AutoSize = True
        Me.optZnak2.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak2.Location = New System.Drawing.Point(30, 180)
        Me.optZnak2.Name = "optZnak2"
        Me.optZnak2.Size = New System.Drawing.Size(62, 33)
        Me.optZnak2.TabIndex = 5
        Me.optZnak2.Text = "8"
        Me.optZnak2.UseVisualStyleBackColor = True
        '
        'optZnak1
        '
        Me.optZnak1.AutoSize = True
        Me.optZnak1.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak1.Location = New System.Drawing.Point(28, 110)
        Me.optZnak1.Name = "optZnak1"
        Me.optZnak1.Size = New System.Drawing.Size(62, 33)
        Me.optZnak1.TabIndex = 4
        Me.optZnak1.Text = "7"
        Me.optZnak1.UseVisualStyleBackColor = True
        '
        'optZnak0
        '
        Me.optZnak0.AutoSize = True
        Me.optZnak0.Checked = True
        Me.optZnak0.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak0.Location = New System.Drawing.Point(30, 40)
        Me.optZnak0.Name = "optZnak0"
        Me.optZnak0.Size = New System.Drawing.Size(65, 33)
        Me.optZnak0.TabIndex = 3
        Me.optZnak0.TabStop = True
        Me.optZnak0.Text = "6"
        Me.optZnak0.UseVisualStyleBackColor = True
        '
        'fraDom
        '
        Me.fraDom.BackColor = System.Drawing.Color.Transparent
        Me.fraDom.Controls.Add(Me.optDom11)
        Me.fraDom.Controls.Add(Me.optDom10)
        Me.fraDom.Controls.Add(Me.optDom9)
        Me.fraDom.Controls.Add(Me.optDom8)
        Me.fraDom.Controls.Add(Me.optDom7)
        Me.fraDom.Controls.Add(Me.optDom6)
        Me.fraDom.Controls.Add(Me.optDom5)
        Me.fraDom.Controls.Add(Me.optDom4)
        Me.fraDom.Controls.Add(Me.optDom3)
        Me.fraDom.Controls.Add(Me.optDom2)
        Me.fraDom.Controls.Add(Me.optDom1)
        Me.fraDom.Controls.Add(Me.optDom0)
        Me.fraDom.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDom.ForeColor = System.Drawing.Color.White
        Me.fraDom.Location = New System.Drawing.Point(692, 126)
        Me.fraDom.Name = "fraDom"
        Me.fraDom.Size = New System.Drawing.Size(222, 458)
        Me.fraDom.TabIndex = 6
        Me.fraDom.TabStop = False
        Me.fraDom.Text = "Dom"
        Me.fraDom.Visible = False
        '
        'optDom11
        '
        Me.optDom11.AutoSize = True
        Me.optDom11.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom11.ForeColor = System.Drawing.Color.White
        Me.optDom11.Location = New System.Drawing.Point(130, 390)
        Me.optDom11.Name = "optDom11"
        Me.optDom11.Size = New System.Drawing.Size(71, 41)
        Me.optDom11.TabIndex = 14
        Me.optDom11.Text = "12"
        Me.optDom11.UseVisualStyleBackColor = True
        '
        'optDom10
        '
        Me.optDom10.AutoSize = True
        Me.optDom10.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom10.ForeColor = System.Drawing.Color.White
        Me.optDom10.Location = New System.Drawing.Point(130, 320)
        Me.optDom10.Name = "optDom10"
        Me.optDom10.Size = New System.Drawing.Size(69, 41)
        Me.optDom10.TabIndex = 13
        Me.optDom10.Text = "11"
        Me.optDom10.UseVisualStyleBackColor = True
        '
        'optDom9
        '
        Me.optDom9.AutoSize = True
        Me.optDom9.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optDom9.Location = New System.Drawing.Point(130, 250)
        Me.optDom9.Name = "optDom9"
        Me.optDom9.Size = New System.Drawing.Size(71, 41)
        Me.optDom9.TabIndex = 12
        Me.optDom9.Text = "10"
        Me.optDom9.UseVisualStyleBackColor = True
        '
        'optDom8
        '
        Me.optDom8.AutoSize = True
        Me.optDom8.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom8.ForeColor = System.Drawing.Color.White
        Me.optDom8.Location = New System.Drawing.Point(130, 180)
        Me.optDom8.Name = "optDom8"
        Me.optDom8.Size = New System.Drawing.Size(53, 41)
        Me.optDom8.TabIndex = 11
        Me.optDom8.Text = "9"
        Me.optDom8.UseVisualStyleBackColor = True
        '
        'optDom7
        '
        Me.optDom7.AutoSize = True
        Me.optDom7.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom7.ForeColor = System.Drawing.Color.White
        Me.optDom7.Location = New System.Drawing.Point(130, 110)
        Me.optDom7.Name = "optDom7"
        Me.optDom7.Size = New System.Drawing.Size(53, 41)
        Me.optDom7.TabIndex = 10
        Me.optDom7.Text = "8"
        Me.optDom7.UseVisualStyleBackColor = True
        '
        'optDom6
        '
        Me.optDom6.AutoSize = True
        Me.optDom6.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom6.ForeColor = System.Drawing.Color.White
        Me.optDom6.Location = New System.Drawing.Point(130, 40)
        Me.optDom6.Name = "optDom6"
        Me.optDom6.Size = New System.Drawing.Size(53, 41)
        Me.optDom6.TabIndex = 9
        Me.optDom6.Text = "7"
        Me.optDom6.UseVisualStyleBackColor = True
        '
        'optDom5
        '
        Me.optDom5.AutoSize = True
        Me.optDom5.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom5.ForeColor = System.Drawing.Color.White
        Me.optDom5.Location = New System.Drawing.Point(30, 390)
        Me.optDom5.Name = "optDom5"
        Me.optDom5.Size = New System.Drawing.Size(53, 41)
        Me.optDom5.TabIndex = 8
        Me.optDom5.Text = "6"
        Me.optDom5.UseVisualStyleBackColor = True
        '
        'optDom4
        '
        Me.optDom4.AutoSize = True
        Me.optDom4.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom4.ForeColor = System.Drawing.Color.White
        Me.optDom4.Location = New System.Drawing.Point(30, 320)
        Me.optDom4.Name = "optDom4"
        Me.optDom4.Size = New System.Drawing.Size(53, 41)
        Me.optDom4.TabIndex = 7
        Me.optDom4.Text = "5"
        Me.optDom4.UseVisualStyleBackColor = True
        '
        'optDom3
        '
        Me.optDom3.AutoSize = True
        Me.optDom3.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom3.ForeColor = System.Drawing.Color.White
        Me.optDom3.Location = New System.Drawing.Point(30, 250)
        Me.optDom3.Name = "optDom3"
        Me.optDom3.Size = New System.Drawing.Size(53, 41)
        Me.optDom3.TabIndex = 6
        Me.optDom3.Text = "4"
        Me.optDom3.UseVisualStyleBackColor = True
        '
        'optDom2
        '
        Me.optDom2.AutoSize = True
        Me.optDom2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom2.ForeColor = System.Drawing.Color.White
        Me.optDom2.Location = New System.Drawing.Point(30, 180)
        Me.optDom2.Name = "optDom2"
        Me.optDom2.Size = New System.Drawing.Size(53, 41)
        Me.optDom2.TabIndex = 5
        Me.optDom2.Text = "3"
        Me.optDom2.UseVisualStyleBackColor = True
        '
        'optDom1
        '
        Me.optDom1.AutoSize = True
        Me.optDom1.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom1.ForeColor = System.Drawing.Color.White
        Me.optDom1.Location = New System.Drawing.Point(30, 110)
        Me.optDom1.Name = "optDom1"
        Me.optDom1.Size = New System.Drawing.Size(53, 41)
        Me.optDom1.TabIndex = 4
        Me.optDom1.Text = "2"
        Me.optDom1.UseVisualStyleBackColor = True
        '
        'optDom0
        '
        Me.optDom0.AutoSize = True
        Me.optDom0.Checked = True
        Me.optDom0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom0.ForeColor = System.Drawing.Color.Red
        Me.optDom0.Location = New System.Drawing.Point(30, 40)
        Me.optDom0.Name = "optDom0"
        Me.optDom0.Size = New System.Drawing.Size(53, 41)
        Me.optDom0.TabIndex = 3
        Me.optDom0.TabStop = True
        Me.optDom0.Text = "1"
        Me.optDom0.UseVisualStyleBackColor = True
        '
        'fraPlaneta2
        '
        Me.fraPlaneta2.BackColor = System.Drawing.Color.Transparent
        Me.fraPlaneta2.Controls.Add(Me.optPlarad13)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad12)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad17)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad14)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad16)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad15)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad11)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad10)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad9)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad8)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad7)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad6)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad5)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad4)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad3)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad2)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad1)
        Me.fraPlaneta2.Controls.Add(Me.optPlarad0)
        Me.fraPlaneta2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlaneta2.ForeColor = System.Drawing.Color.White
        Me.fraPlaneta2.Location = New System.Drawing.Point(692, 126)
        Me.fraPlaneta2.Name = "fraPlaneta2"
        Me.fraPlaneta2.Size = New System.Drawing.Size(222, 458)
        Me.fraPlaneta2.TabIndex = 5
        Me.fraPlaneta2.TabStop = False
        Me.fraPlaneta2.Text = "Planeta  radix"
        '
        'optPlarad13
        '
        Me.optPlarad13.AutoSize = True
        Me.optPlarad13.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlarad13.ForeColor = System.Drawing.Color.Fuchsia
        Me.optPlarad13.Location = New System.Drawing.Point(130, 420)
        Me.optPlarad13.Name = "optPlarad13"
        Me.optPlarad13.Size = New System.Drawing.Size(76, 36)
        Me.optPlarad13.TabIndex = 18
        Me.optPlarad13.TabStop = True
        Me.optPlarad13.Text = "MC"
        Me.optPlarad13.UseVisualStyleBackColor = True
        Me.optPlarad13.Visible = False
        '
        'optPlarad12
        '
        Me.optPlarad12.AutoSize = True
        Me.optPlarad12.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlarad12.ForeColor = System.Drawing.Color.Red
        Me.optPlarad12.Location = New System.Drawing.Point(30, 420)
        Me.optPlarad12.Name = "optPlarad12"
        Me.optPlarad12.Size = New System.Drawing.Size(79, 36)
        Me.optPlarad12.TabIndex = 17
        Me.optPlarad12.TabStop = True
        Me.optPlarad12.Text = "Asc"
        Me.optPlarad12.UseVisualStyleBackColor = True
        Me.optPlarad12.Visible = False
        '
        'optPlarad17
        '
        Me.optPlarad17.AutoSize = True
        Me.optPlarad17.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad17.ForeColor = System.Drawing.Color.White
        Me.optPlarad17.Location = New System.Drawing.Point(130, 390)
        Me.optPlarad17.Name = "optPlarad17"
        Me.optPlarad17.Size = New System.Drawing.Size(59, 33)
        Me.optPlarad17.TabIndex = 15
        Me.optPlarad17.TabStop = True
        Me.optPlarad17.Text = "3"
        Me.optPlarad17.UseVisualStyleBackColor = True
        '
        'optPlarad14
        '
        Me.optPlarad14.AutoSize = True
        Me.optPlarad14.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad14.ForeColor = System.Drawing.Color.White
        Me.optPlarad14.Location = New System.Drawing.Point(30, 390)
        Me.optPlarad14.Name = "optPlarad14"
        Me.optPlarad14.Size = New System.Drawing.Size(59, 33)
        Me.optPlarad14.TabIndex = 14
        Me.optPlarad14.TabStop = True
        Me.optPlarad14.Text = "/"
        Me.optPlarad14.UseVisualStyleBackColor = True
        '
        'optPlarad16
        '
        Me.optPlarad16.AutoSize = True
        Me.optPlarad16.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad16.ForeColor = System.Drawing.Color.White
        Me.optPlarad16.Location = New System.Drawing.Point(130, 340)
        Me.optPlarad16.Name = "optPlarad16"
        Me.optPlarad16.Size = New System.Drawing.Size(49, 33)
        Me.optPlarad16.TabIndex = 13
        Me.optPlarad16.TabStop = True
        Me.optPlarad16.Text = "1"
        Me.optPlarad16.UseVisualStyleBackColor = True
        '
        'optPlarad15
        '
        Me.optPlarad15.AutoSize = True
        Me.optPlarad15.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad15.ForeColor = System.Drawing.Color.White
        Me.optPlarad15.Location = New System.Drawing.Point(30, 340)
        Me.optPlarad15.Name = "optPlarad15"
        Me.optPlarad15.Size = New System.Drawing.Size(53, 33)
        Me.optPlarad15.TabIndex = 12
        Me.optPlarad15.TabStop = True
        Me.optPlarad15.Text = "0"
        Me.optPlarad15.UseVisualStyleBackColor = True
        '
        'optPlarad11
        '
        Me.optPlarad11.AutoSize = True
        Me.optPlarad11.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad11.Location = New System.Drawing.Point(130, 290)
        Me.optPlarad11.Name = "optPlarad11"
        Me.optPlarad11.Size = New System.Drawing.Size(56, 33)
        Me.optPlarad11.TabIndex = 11
        Me.optPlarad11.TabStop = True
        Me.optPlarad11.Text = ","
        Me.optPlarad11.UseVisualStyleBackColor = True
        '
        'optPlarad10
        '
        Me.optPlarad10.AutoSize = True
        Me.optPlarad10.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad10.Location = New System.Drawing.Point(130, 240)
        Me.optPlarad10.Name = "optPlarad10"
        Me.optPlarad10.Size = New System.Drawing.Size(57, 33)
        Me.optPlarad10.TabIndex = 10
        Me.optPlarad10.TabStop = True
        Me.optPlarad10.Text = "+"
        Me.optPlarad10.UseVisualStyleBackColor = True
        '
        'optPlarad9
        '
        Me.optPlarad9.AutoSize = True
        Me.optPlarad9.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad9.Location = New System.Drawing.Point(130, 190)
        Me.optPlarad9.Name = "optPlarad9"
        Me.optPlarad9.Size = New System.Drawing.Size(57, 33)
        Me.optPlarad9.TabIndex = 9
        Me.optPlarad9.TabStop = True
        Me.optPlarad9.Text = "*"
        Me.optPlarad9.UseVisualStyleBackColor = True
        '
        'optPlarad8
        '
        Me.optPlarad8.AutoSize = True
        Me.optPlarad8.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad8.Location = New System.Drawing.Point(130, 140)
        Me.optPlarad8.Name = "optPlarad8"
        Me.optPlarad8.Size = New System.Drawing.Size(58, 33)
        Me.optPlarad8.TabIndex = 8
        Me.optPlarad8.TabStop = True
        Me.optPlarad8.Text = ")"
        Me.optPlarad8.UseVisualStyleBackColor = True
        '
        'optPlarad7
        '
        Me.optPlarad7.AutoSize = True
        Me.optPlarad7.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad7.Location = New System.Drawing.Point(130, 90)
        Me.optPlarad7.Name = "optPlarad7"
        Me.optPlarad7.Size = New System.Drawing.Size(58, 33)
        Me.optPlarad7.TabIndex = 7
        Me.optPlarad7.TabStop = True
        Me.optPlarad7.Text = "("
        Me.optPlarad7.UseVisualStyleBackColor = True
        '
        'optPlarad6
        '
        Me.optPlarad6.AutoSize = True
        Me.optPlarad6.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad6.Location = New System.Drawing.Point(130, 40)
        Me.optPlarad6.Name = "optPlarad6"
        Me.optPlarad6.Size = New System.Drawing.Size(58, 33)
        Me.optPlarad6.TabIndex = 6
        Me.optPlarad6.TabStop = True
        Me.optPlarad6.Text = "'"
        Me.optPlarad6.UseVisualStyleBackColor = True
        '
        'optPlarad5
        '
        Me.optPlarad5.AutoSize = True
        Me.optPlarad5.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad5.Location = New System.Drawing.Point(30, 290)
        Me.optPlarad5.Name = "optPlarad5"
        Me.optPlarad5.Size = New System.Drawing.Size(55, 33)
        Me.optPlarad5.TabIndex = 5
        Me.optPlarad5.TabStop = True
        Me.optPlarad5.Text = "&&"
        Me.optPlarad5.UseVisualStyleBackColor = True
        '
        'optPlarad4
        '
        Me.optPlarad4.AutoSize = True
        Me.optPlarad4.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad4.Location = New System.Drawing.Point(30, 240)
        Me.optPlarad4.Name = "optPlarad4"
        Me.optPlarad4.Size = New System.Drawing.Size(64, 33)
        Me.optPlarad4.TabIndex = 4
        Me.optPlarad4.TabStop = True
        Me.optPlarad4.Text = "%"
        Me.optPlarad4.UseVisualStyleBackColor = True
        '
        'optPlarad3
        '
        Me.optPlarad3.AutoSize = True
        Me.optPlarad3.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad3.Location = New System.Drawing.Point(30, 190)
        Me.optPlarad3.Name = "optPlarad3"
        Me.optPlarad3.Size = New System.Drawing.Size(57, 33)
        Me.optPlarad3.TabIndex = 3
        Me.optPlarad3.TabStop = True
        Me.optPlarad3.Text = "$"
        Me.optPlarad3.UseVisualStyleBackColor = True
        '
        'optPlarad2
        '
        Me.optPlarad2.AutoSize = True
        Me.optPlarad2.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlarad2.Location = New System.Drawing.Point(30, 140)
        Me.optPlarad2.Name = "optPlarad2"
        Me.optPlarad2.Size = New System.Drawing.Size(57, 33)
        Me.optPlarad2.TabIndex = 2
        Me.optPlarad2.TabStop = True
        Me.optPlarad2.Text = "#"
        Me.optPlarad2.UseVisualStyleBackColor = True
        '
        'optPlarad1
        '
        Me.optPlarad1.AutoSize = True
        Me.optPlarad1.Checked = True
        Me.optPlarad1.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad1.ForeColor = System.Drawing.Color.Yellow
        Me.optPlarad1.Location = New System.Drawing.Point(30, 90)
        Me.optPlarad1.Name = "optPlarad1"
        Me.optPlarad1.Size = New System.Drawing.Size(58, 33)
        Me.optPlarad1.TabIndex = 1
        Me.optPlarad1.TabStop = True
        Me.optPlarad1.Text = """"
        Me.optPlarad1.UseVisualStyleBackColor = True
        '
        'optPlarad0
        '
        Me.optPlarad0.AutoSize = True
        Me.optPlarad0.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlarad0.ForeColor = System.Drawing.Color.Yellow
        Me.optPlarad0.Location = New System.Drawing.Point(30, 40)
        Me.optPlarad0.Name = "optPlarad0"
        Me.optPlarad0.Size = New System.Drawing.Size(64, 33)
        Me.optPlarad0.TabIndex = 0
        Me.optPlarad0.TabStop = True
        Me.optPlarad0.Text = "!"
        Me.optPlarad0.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(799, 611)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(115, 34)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.Location = New System.Drawing.Point(76, 611)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(115, 34)
        Me.cmdAnuluj.TabIndex = 6
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'optAspekt0
        '
        Me.optAspekt0.AutoSize = True
        Me.optAspekt0.Checked = True
        Me.optAspekt0.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt0.ForeColor = System.Drawing.Color.Yellow
        Me.optAspekt0.Location = New System.Drawing.Point(91, 40)
        Me.optAspekt0.Name = "optAspekt0"
        Me.optAspekt0.Size = New System.Drawing.Size(61, 33)
        Me.optAspekt0.TabIndex = 1
        Me.optAspekt0.TabStop = True
        Me.optAspekt0.Text = "C"
        Me.optAspekt0.UseVisualStyleBackColor = True
        '
        'optAspekt1
        '
        Me.optAspekt1.AutoSize = True
        Me.optAspekt1.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt1.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt1.Location = New System.Drawing.Point(28, 90)
        Me.optAspekt1.Name = "optAspekt1"
        Me.optAspekt1.Size = New System.Drawing.Size(59, 33)
        Me.optAspekt1.TabIndex = 2
        Me.optAspekt1.TabStop = True
        Me.optAspekt1.Text = "D"
        Me.optAspekt1.UseVisualStyleBackColor = True
        '
        'optAspekt2
        '
        Me.optAspekt2.AutoSize = True
        Me.optAspekt2.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt2.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt2.Location = New System.Drawing.Point(28, 140)
        Me.optAspekt2.Name = "optAspekt2"
        Me.optAspekt2.Size = New System.Drawing.Size(58, 33)
        Me.optAspekt2.TabIndex = 3
        Me.optAspekt2.TabStop = True
        Me.optAspekt2.Text = "E"
        Me.optAspekt2.UseVisualStyleBackColor = True
        '
        'optAspekt4
        '
        Me.optAspekt4.AutoSize = True
        Me.optAspekt4.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt4.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt4.Location = New System.Drawing.Point(28, 190)
        Me.optAspekt4.Name = "optAspekt4"
        Me.optAspekt4.Size = New System.Drawing.Size(66, 33)
        Me.optAspekt4.TabIndex = 4
        Me.optAspekt4.TabStop = True
        Me.optAspekt4.Text = "G"
        Me.optAspekt4.UseVisualStyleBackColor = True
        '
        'optAspekt3
        '
        Me.optAspekt3.AutoSize = True
        Me.optAspekt3.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt3.ForeColor = System.Drawing.Color.Red
        Me.optAspekt3.Location = New System.Drawing.Point(131, 90)
        Me.optAspekt3.Name = "optAspekt3"
        Me.optAspekt3.Size = New System.Drawing.Size(58, 33)
        Me.optAspekt3.TabIndex = 5
        Me.optAspekt3.TabStop = True
        Me.optAspekt3.Text = "F"
        Me.optAspekt3.UseVisualStyleBackColor = True
        '
        'optAspekt5
        '
        Me.optAspekt5.AutoSize = True
        Me.optAspekt5.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt5.ForeColor = System.Drawing.Color.Red
        Me.optAspekt5.Location = New System.Drawing.Point(131, 140)
        Me.optAspekt5.Name = "optAspekt5"
        Me.optAspekt5.Size = New System.Drawing.Size(58, 33)
        Me.optAspekt5.TabIndex = 6
        Me.optAspekt5.TabStop = True
        Me.optAspekt5.Text = "H"
        Me.optAspekt5.UseVisualStyleBackColor = True
        '
        'optAspekt6
        '
        Me.optAspekt6.AutoSize = True
        Me.optAspekt6.Font = New System.Drawing.Font("Astrolog2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt6.ForeColor = System.Drawing.Color.Red
        Me.optAspekt6.Location = New System.Drawing.Point(131, 190)
        Me.optAspekt6.Name = "optAspekt6"
        Me.optAspekt6.Size = New System.Drawing.Size(64, 33)
        Me.optAspekt6.TabIndex = 7
        Me.optAspekt6.TabStop = True
        Me.optAspekt6.Text = "I"
        Me.optAspekt6.UseVisualStyleBackColor = True
        '
        'fraRetro
        '
        Me.fraRetro.BackColor = System.Drawing.Color.Transparent
        Me.fraRetro.Controls.Add(Me.chkRetro)
        Me.fraRetro.Controls.Add(Me.txtRetro)
        Me.fraRetro.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraRetro.ForeColor = System.Drawing.Color.White
        Me.fraRetro.Location = New System.Drawing.Point(534, 18)
        Me.fraRetro.Name = "fraRetro"
        Me.fraRetro.Size = New System.Drawing.Size(380, 90)
        Me.fraRetro.TabIndex = 4
        Me.fraRetro.TabStop = False
        Me.fraRetro.Text = "Retrogradacja"
        '
        'chkRetro
        '
        Me.chkRetro.AutoSize = True
        Me.chkRetro.BackColor = System.Drawing.Color.White
        Me.chkRetro.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.chkRetro.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRetro.Location = New System.Drawing.Point(16, 45)
        Me.chkRetro.Name = "chkRetro"
        Me.chkRetro.Size = New System.Drawing.Size(15, 14)
        Me.chkRetro.TabIndex = 2
        Me.chkRetro.UseVisualStyleBackColor = False
        '
        'txtRetro
        '
        Me.txtRetro.BackColor = System.Drawing.Color.Transparent
        Me.txtRetro.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRetro.ForeColor = System.Drawing.Color.White
        Me.txtRetro.Location = New System.Drawing.Point(37, 14)
        Me.txtRetro.Name = "txtRetro"
        Me.txtRetro.Size = New System.Drawing.Size(337, 75)
        Me.txtRetro.TabIndex = 1
        Me.txtRetro.Text = "Uwzględnij w poszukiwaniu ingresów przejścia retrogradacyjne przez poczatek znaku " &
    "zodiaku"
        Me.txtRetro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraAspekt
        '
        Me.fraAspekt.BackColor = System.Drawing.Color.Transparent
        Me.fraAspekt.Controls.Add(Me.optAspekt14)
        Me.fraAspekt.Controls.Add(Me.optAspekt13)
        Me.fraAspekt.Controls.Add(Me.optAspekt9)
        Me.fraAspekt.Controls.Add(Me.optASpekt8)
        Me.fraAspekt.Controls.Add(Me.optAspekt6)
        Me.fraAspekt.Controls.Add(Me.optAspekt5)
        Me.fraAspekt.Controls.Add(Me.optAspekt10)
        Me.fraAspekt.Controls.Add(Me.optAspekt11)
        Me.fraAspekt.Controls.Add(Me.optAspekt3)
        Me.fraAspekt.Controls.Add(Me.optAspekt7)
        Me.fraAspekt.Controls.Add(Me.optAspekt4)
        Me.fraAspekt.Controls.Add(Me.optAspekt2)
        Me.fraAspekt.Controls.Add(Me.optAspekt1)
        Me.fraAspekt.Controls.Add(Me.optAspekt12)
        Me.fraAspekt.Controls.Add(Me.optAspekt0)
        Me.fraAspekt.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspekt.ForeColor = System.Drawing.Color.White
        Me.fraAspekt.Location = New System.Drawing.Point(384, 126)
        Me.fraAspekt.Name = "fraAspekt"
        Me.fraAspekt.Size = New System.Drawing.Size(222, 458)
        Me.fraAspekt.TabIndex = 1
        Me.fraAspekt.TabStop = False
        Me.fraAspekt.Text = "Szukany aspekt"
        '
        'optAspekt14
        '
        Me.optAspekt14.AutoSize = True
        Me.optAspekt14.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt14.ForeColor = System.Drawing.Color.Red
        Me.optAspekt14.Location = New System.Drawing.Point(131, 390)
        Me.optAspekt14.Name = "optAspekt14"
        Me.optAspekt14.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt14.TabIndex = 10
        Me.optAspekt14.TabStop = True
        Me.optAspekt14.Text = "K"
        Me.optAspekt14.UseVisualStyleBackColor = True
        '
        'optAspekt13
        '
        Me.optAspekt13.AutoSize = True
        Me.optAspekt13.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt13.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt13.Location = New System.Drawing.Point(131, 340)
        Me.optAspekt13.Name = "optAspekt13"
        Me.optAspekt13.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt13.TabIndex = 11
        Me.optAspekt13.TabStop = True
        Me.optAspekt13.Text = "Q"
        Me.optAspekt13.UseVisualStyleBackColor = True
        '
        'optAspekt9
        '
        Me.optAspekt9.AutoSize = True
        Me.optAspekt9.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt9.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt9.Location = New System.Drawing.Point(28, 340)
        Me.optAspekt9.Name = "optAspekt9"
        Me.optAspekt9.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt9.TabIndex = 14
        Me.optAspekt9.TabStop = True
        Me.optAspekt9.Text = "O"
        Me.optAspekt9.UseVisualStyleBackColor = True
        '
        'optASpekt8
        '
        Me.optASpekt8.AutoSize = True
        Me.optASpekt8.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optASpekt8.ForeColor = System.Drawing.Color.Lime
        Me.optASpekt8.Location = New System.Drawing.Point(28, 290)
        Me.optASpekt8.Name = "optASpekt8"
        Me.optASpekt8.Size = New System.Drawing.Size(76, 57)
        Me.optASpekt8.TabIndex = 15
        Me.optASpekt8.TabStop = True
        Me.optASpekt8.Text = "N"
        Me.optASpekt8.UseVisualStyleBackColor = True
        '
        'optAspekt10
        '
        Me.optAspekt10.AutoSize = True
        Me.optAspekt10.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt10.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt10.Location = New System.Drawing.Point(28, 390)
        Me.optAspekt10.Name = "optAspekt10"
        Me.optAspekt10.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt10.TabIndex = 13
        Me.optAspekt10.TabStop = True
        Me.optAspekt10.Text = "M"
        Me.optAspekt10.UseVisualStyleBackColor = True
        '
        'optAspekt11
        '
        Me.optAspekt11.AutoSize = True
        Me.optAspekt11.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt11.ForeColor = System.Drawing.Color.Red
        Me.optAspekt11.Location = New System.Drawing.Point(131, 234)
        Me.optAspekt11.Name = "optAspekt11"
        Me.optAspekt11.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt11.TabIndex = 8
        Me.optAspekt11.TabStop = True
        Me.optAspekt11.Text = "P"
        Me.optAspekt11.UseVisualStyleBackColor = True
        '
        'optAspekt7
        '
        Me.optAspekt7.AutoSize = True
        Me.optAspekt7.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt7.ForeColor = System.Drawing.Color.Lime
        Me.optAspekt7.Location = New System.Drawing.Point(27, 234)
        Me.optAspekt7.Name = "optAspekt7"
        Me.optAspekt7.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt7.TabIndex = 12
        Me.optAspekt7.TabStop = True
        Me.optAspekt7.Text = "L"
        Me.optAspekt7.UseVisualStyleBackColor = True
        '
        'optAspekt12
        '
        Me.optAspekt12.AutoSize = True
        Me.optAspekt12.Font = New System.Drawing.Font("Astrolog1", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspekt12.ForeColor = System.Drawing.Color.Red
        Me.optAspekt12.Location = New System.Drawing.Point(131, 290)
        Me.optAspekt12.Name = "optAspekt12"
        Me.optAspekt12.Size = New System.Drawing.Size(76, 57)
        Me.optAspekt12.TabIndex = 9
        Me.optAspekt12.TabStop = True
        Me.optAspekt12.Text = "J"
        Me.optAspekt12.UseVisualStyleBackColor = True
        '
        'fraDaty
        '
        Me.fraDaty.BackColor = System.Drawing.Color.Transparent
        Me.fraDaty.Controls.Add(Me.txtDataK)
        Me.fraDaty.Controls.Add(Me.txtDataP)
        Me.fraDaty.Controls.Add(Me.lblDo)
        Me.fraDaty.Controls.Add(Me.lblOd)
        Me.fraDaty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDaty.ForeColor = System.Drawing.Color.White
        Me.fraDaty.Location = New System.Drawing.Point(76, 18)
        Me.fraDaty.Name = "fraDaty"
        Me.fraDaty.Size = New System.Drawing.Size(375, 90)
        Me.fraDaty.TabIndex = 9
        Me.fraDaty.TabStop = False
        Me.fraDaty.Text = "Zakres lat"
        '
        'txtDataK
        '
        Me.txtDataK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataK.Location = New System.Drawing.Point(270, 35)
        Me.txtDataK.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtDataK.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtDataK.Name = "txtDataK"
        Me.txtDataK.Size = New System.Drawing.Size(86, 32)
        Me.txtDataK.TabIndex = 12
        Me.txtDataK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDataK.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'txtDataP
        '
        Me.txtDataP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataP.Location = New System.Drawing.Point(120, 35)
        Me.txtDataP.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtDataP.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtDataP.Name = "txtDataP"
        Me.txtDataP.Size = New System.Drawing.Size(86, 32)
        Me.txtDataP.TabIndex = 10
        Me.txtDataP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDataP.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.Location = New System.Drawing.Point(224, 41)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(39, 24)
        Me.lblDo.TabIndex = 11
        Me.lblDo.Text = "do:"
        '
        'lblOd
        '
        Me.lblOd.AutoSize = True
        Me.lblOd.Location = New System.Drawing.Point(75, 38)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Size = New System.Drawing.Size(39, 24)
        Me.lblOd.TabIndex = 10
        Me.lblOd.Text = "od:"
        '
        'lblEfemerydalny
        '
        Me.lblEfemerydalny.AutoSize = True
        Me.lblEfemerydalny.BackColor = System.Drawing.Color.Transparent
        Me.lblEfemerydalny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEfemerydalny.ForeColor = System.Drawing.Color.White
        Me.lblEfemerydalny.Location = New System.Drawing.Point(216, 617)
        Me.lblEfemerydalny.Name = "lblEfemerydalny"
        Me.lblEfemerydalny.Size = New System.Drawing.Size(557, 22)
        Me.lblEfemerydalny.TabIndex = 181
        Me.lblEfemerydalny.Text = "Dla aspektu efemerydalnego ustaw Planetę1 bliższą od Planety 2"
        Me.lblEfemerydalny.Visible = False
        '
        'frmSzukanie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.lblEfemerydalny)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.fraAspekt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraDaty)
        Me.Controls.Add(Me.fraPlaneta1)
        Me.Controls.Add(Me.fraRetro)
        Me.Controls.Add(Me.fraPlaneta2)
        Me.Controls.Add(Me.fraDom)
        Me.Controls.Add(Me.fraZodiak)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSzukanie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Szukanie"
        Me.fraPlaneta1.ResumeLayout(False)
        Me.fraPlaneta1.PerformLayout()
        Me.fraZodiak.ResumeLayout(False)
        Me.fraZodiak.PerformLayout()
        Me.fraDom.ResumeLayout(False)
        Me.fraDom.PerformLayout()
        Me.fraPlaneta2.ResumeLayout(False)
        Me.fraPlaneta2.PerformLayout()
        Me.fraRetro.ResumeLayout(False)
        Me.fraRetro.PerformLayout()
        Me.fraAspekt.ResumeLayout(False)
        Me.fraAspekt.PerformLayout()
        Me.fraDaty.ResumeLayout(False)
        Me.fraDaty.PerformLayout()
        CType(Me.txtDataK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
