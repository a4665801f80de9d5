' Lays out a borderless, fixed form of small tooltipped figure icons under two captions, closed
' only through a Cancel-result button.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSymbolFigury
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the ToolTip, which registers itself here through its constructor.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSymbolFigury))
        Me.lblDuże = New System.Windows.Forms.Label()
        Me.lblMałe = New System.Windows.Forms.Label()
        Me.picWielkiTrygon3 = New System.Windows.Forms.PictureBox()
        Me.picWielkiTrygon2 = New System.Windows.Forms.PictureBox()
        Me.picWielkiTrygon1 = New System.Windows.Forms.PictureBox()
        Me.picKrzyż4 = New System.Windows.Forms.PictureBox()
        Me.picKrzyż1 = New System.Windows.Forms.PictureBox()
        Me.picKrzyż3 = New System.Windows.Forms.PictureBox()
        Me.picKrzyż2 = New System.Windows.Forms.PictureBox()
        Me.picPółkrzyż1 = New System.Windows.Forms.PictureBox()
        Me.picPółkrzyż3 = New System.Windows.Forms.PictureBox()
        Me.picPółkrzyż2 = New System.Windows.Forms.PictureBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.picTrapez1 = New System.Windows.Forms.PictureBox()
        Me.picTrapez4 = New System.Windows.Forms.PictureBox()
        Me.picTrapez2 = New System.Windows.Forms.PictureBox()
        Me.picTrapez3 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatDynamiczny1 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatDynamiczny2 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatDynamiczny3 = New System.Windows.Forms.PictureBox()
        Me.picWachlarz2 = New System.Windows.Forms.PictureBox()
        Me.picWachlarz4 = New System.Windows.Forms.PictureBox()
        Me.picWachlarz1 = New System.Windows.Forms.PictureBox()
        Me.picWachlarz3 = New System.Windows.Forms.PictureBox()
        Me.picStella1 = New System.Windows.Forms.PictureBox()
        Me.picStella2 = New System.Windows.Forms.PictureBox()
        Me.picStella3 = New System.Windows.Forms.PictureBox()
        Me.picPalecBoży3 = New System.Windows.Forms.PictureBox()
        Me.picPalecBoży1 = New System.Windows.Forms.PictureBox()
        Me.picPalecBoży2 = New System.Windows.Forms.PictureBox()
        Me.picBumerang3 = New System.Windows.Forms.PictureBox()
        Me.picBumerang1 = New System.Windows.Forms.PictureBox()
        Me.picBumerang2 = New System.Windows.Forms.PictureBox()
        Me.picLatawiec1 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl1 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl2 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl3 = New System.Windows.Forms.PictureBox()
        Me.picMistycznyProstokat1 = New System.Windows.Forms.PictureBox()
        Me.picMistycznyProstokat2 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatSyntetyczny1 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatSyntetyczny2 = New System.Windows.Forms.PictureBox()
        Me.picBisekstyl1 = New System.Windows.Forms.PictureBox()
        Me.picBisekstyl2 = New System.Windows.Forms.PictureBox()
        Me.picBisekstyl3 = New System.Windows.Forms.PictureBox()
        Me.picPalecDiabla3 = New System.Windows.Forms.PictureBox()
        Me.picPalecDiabla1 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatTworczy3 = New System.Windows.Forms.PictureBox()
        Me.picStatek1 = New System.Windows.Forms.PictureBox()
        Me.picStatek2 = New System.Windows.Forms.PictureBox()
        Me.picWieniec1 = New System.Windows.Forms.PictureBox()
        Me.picWieniec2 = New System.Windows.Forms.PictureBox()
        Me.picWieniec3 = New System.Windows.Forms.PictureBox()
        Me.picWieniec5 = New System.Windows.Forms.PictureBox()
        Me.picWieniec4 = New System.Windows.Forms.PictureBox()
        Me.picZamek2 = New System.Windows.Forms.PictureBox()
        Me.picZamek3 = New System.Windows.Forms.PictureBox()
        Me.picZamek1 = New System.Windows.Forms.PictureBox()
        Me.picPetla1 = New System.Windows.Forms.PictureBox()
        Me.picPetla3 = New System.Windows.Forms.PictureBox()
        Me.picPetla2 = New System.Windows.Forms.PictureBox()
        Me.picKlatka4 = New System.Windows.Forms.PictureBox()
        Me.picKlatka2 = New System.Windows.Forms.PictureBox()
        Me.picKlatka1 = New System.Windows.Forms.PictureBox()
        Me.picKlatka3 = New System.Windows.Forms.PictureBox()
        Me.picKlatka5 = New System.Windows.Forms.PictureBox()
        Me.picKlatka7 = New System.Windows.Forms.PictureBox()
        Me.picKlatka9 = New System.Windows.Forms.PictureBox()
        Me.picKlatka8 = New System.Windows.Forms.PictureBox()
        Me.picKlatka6 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picMistycznyProstokat4 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatSyntetyczny3 = New System.Windows.Forms.PictureBox()
        Me.picBumerang4 = New System.Windows.Forms.PictureBox()
        Me.picLatawiec4 = New System.Windows.Forms.PictureBox()
        Me.picLatawiec3 = New System.Windows.Forms.PictureBox()
        Me.picLatawiec2 = New System.Windows.Forms.PictureBox()
        Me.picMistycznyProstokat3 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl5 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl6 = New System.Windows.Forms.PictureBox()
        Me.picWielkiSekstyl4 = New System.Windows.Forms.PictureBox()
        Me.picPalecDiabla2 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatTworczy2 = New System.Windows.Forms.PictureBox()
        Me.picTrojkatTworczy1 = New System.Windows.Forms.PictureBox()
        Me.picPudlo4 = New System.Windows.Forms.PictureBox()
        Me.picPudlo2 = New System.Windows.Forms.PictureBox()
        Me.picPudlo1 = New System.Windows.Forms.PictureBox()
        Me.picPudlo3 = New System.Windows.Forms.PictureBox()
        Me.picLodz3 = New System.Windows.Forms.PictureBox()
        Me.picStatek3 = New System.Windows.Forms.PictureBox()
        Me.picLodz1 = New System.Windows.Forms.PictureBox()
        Me.picLodz2 = New System.Windows.Forms.PictureBox()
        Me.picTwardy1 = New System.Windows.Forms.PictureBox()
        Me.picTwardy2 = New System.Windows.Forms.PictureBox()
        Me.picTwardy3 = New System.Windows.Forms.PictureBox()
        Me.picTwardy4 = New System.Windows.Forms.PictureBox()
        CType(Me.picWielkiTrygon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiTrygon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiTrygon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKrzyż4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKrzyż1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKrzyż3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKrzyż2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPółkrzyż1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPółkrzyż3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPółkrzyż2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrapez1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrapez4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrapez2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrapez3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatDynamiczny1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatDynamiczny2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatDynamiczny3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWachlarz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWachlarz4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWachlarz1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWachlarz3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStella1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStella2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStella3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecBoży3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecBoży1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecBoży2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBumerang3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBumerang1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBumerang2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLatawiec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMistycznyProstokat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMistycznyProstokat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatSyntetyczny1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatSyntetyczny2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBisekstyl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBisekstyl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBisekstyl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecDiabla3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecDiabla1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatTworczy3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatek1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatek2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWieniec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWieniec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWieniec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWieniec5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWieniec4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZamek2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZamek3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZamek1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPetla1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPetla3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPetla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKlatka6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMistycznyProstokat4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatSyntetyczny3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBumerang4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLatawiec4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLatawiec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLatawiec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMistycznyProstokat3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWielkiSekstyl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalecDiabla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatTworczy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrojkatTworczy1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPudlo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPudlo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPudlo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPudlo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLodz3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatek3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLodz1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLodz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTwardy1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTwardy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTwardy3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTwardy4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDuże
        '
        Me.lblDuże.AutoSize = True
        Me.lblDuże.BackColor = System.Drawing.Color.Transparent
        Me.lblDuże.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDuże.ForeColor = System.Drawing.Color.White
        Me.lblDuże.Location = New System.Drawing.Point(338, 6)
        Me.lblDuże.Name = "lblDuże"
        Me.lblDuże.Size = New System.Drawing.Size(312, 24)
        Me.lblDuże.TabIndex = 15
        Me.lblDuże.Text = "FIGURY Z ASPEKTAMI DUŻYMI"
        '
        'lblMałe
        '
        Me.lblMałe.AutoSize = True
        Me.lblMałe.BackColor = System.Drawing.Color.Transparent
        Me.lblMałe.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMałe.ForeColor = System.Drawing.Color.White
        Me.lblMałe.Location = New System.Drawing.Point(338, 326)
        Me.lblMałe.Name = "lblMałe"
        Me.lblMałe.Size = New System.Drawing.Size(312, 24)
        Me.lblMałe.TabIndex = 16
        Me.lblMałe.Text = "FIGURY Z ASPEKTAMI MAŁYMI"
        '
        'picWielkiTrygon3
        '
        Me.picWielkiTrygon3.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiTrygon3.Image = CType(resources.GetObject("picWielkiTrygon3.Image"), System.Drawing.Image)
        Me.picWielkiTrygon3.Location = New System.Drawing.Point(892, 129)
        Me.picWielkiTrygon3.Name = "picWielkiTrygon3"
        Me.picWielkiTrygon3.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiTrygon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiTrygon3.TabIndex = 17
        Me.picWielkiTrygon3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiTrygon3, "Wielki trygon - trzy trygony")
        '
        'picWielkiTrygon2
        '
        Me.picWielkiTrygon2.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiTrygon2.Image = CType(resources.GetObject("picWielkiTrygon2.Image"), System.Drawing.Image)
        Me.picWielkiTrygon2.Location = New System.Drawing.Point(930, 61)
        Me.picWielkiTrygon2.Name = "picWielkiTrygon2"
        Me.picWielkiTrygon2.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiTrygon2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiTrygon2.TabIndex = 18
        Me.picWielkiTrygon2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiTrygon2, "Wielki trygon - trzy trygony")
        '
        'picWielkiTrygon1
        '
        Me.picWielkiTrygon1.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiTrygon1.Image = CType(resources.GetObject("picWielkiTrygon1.Image"), System.Drawing.Image)
        Me.picWielkiTrygon1.Location = New System.Drawing.Point(854, 61)
        Me.picWielkiTrygon1.Name = "picWielkiTrygon1"
        Me.picWielkiTrygon1.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiTrygon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiTrygon1.TabIndex = 19
        Me.picWielkiTrygon1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiTrygon1, "Wielki trygon - trzy trygony")
        '
        'picKrzyż4
        '
        Me.picKrzyż4.BackColor = System.Drawing.Color.Transparent
        Me.picKrzyż4.Image = CType(resources.GetObject("picKrzyż4.Image"), System.Drawing.Image)
        Me.picKrzyż4.Location = New System.Drawing.Point(757, 129)
        Me.picKrzyż4.Name = "picKrzyż4"
        Me.picKrzyż4.Size = New System.Drawing.Size(14, 14)
        Me.picKrzyż4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKrzyż4.TabIndex = 20
        Me.picKrzyż4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKrzyż4, "Krzyż - cztery kwadratury (dwie opozycje)")
        '
        'picKrzyż1
        '
        Me.picKrzyż1.BackColor = System.Drawing.Color.Transparent
        Me.picKrzyż1.Image = CType(resources.GetObject("picKrzyż1.Image"), System.Drawing.Image)
        Me.picKrzyż1.Location = New System.Drawing.Point(757, 39)
        Me.picKrzyż1.Name = "picKrzyż1"
        Me.picKrzyż1.Size = New System.Drawing.Size(14, 14)
        Me.picKrzyż1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKrzyż1.TabIndex = 21
        Me.picKrzyż1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKrzyż1, "Krzyż - cztery kwadratury (dwie opozycje)")
        '
        'picKrzyż3
        '
        Me.picKrzyż3.BackColor = System.Drawing.Color.Transparent
        Me.picKrzyż3.Image = CType(resources.GetObject("picKrzyż3.Image"), System.Drawing.Image)
        Me.picKrzyż3.Location = New System.Drawing.Point(802, 84)
        Me.picKrzyż3.Name = "picKrzyż3"
        Me.picKrzyż3.Size = New System.Drawing.Size(14, 14)
        Me.picKrzyż3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKrzyż3.TabIndex = 22
        Me.picKrzyż3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKrzyż3, "Krzyż - cztery kwadratury (dwie opozycje)")
        '
        'picKrzyż2
        '
        Me.picKrzyż2.BackColor = System.Drawing.Color.Transparent
        Me.picKrzyż2.Image = CType(resources.GetObject("picKrzyż2.Image"), System.Drawing.Image)
        Me.picKrzyż2.Location = New System.Drawing.Point(712, 84)
        Me.picKrzyż2.Name = "picKrzyż2"
        Me.picKrzyż2.Size = New System.Drawing.Size(14, 14)
        Me.picKrzyż2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKrzyż2.TabIndex = 23
        Me.picKrzyż2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKrzyż2, "Krzyż - cztery kwadratury (dwie opozycje)")
        '
        'picPółkrzyż1
        '
        Me.picPółkrzyż1.BackColor = System.Drawing.Color.Transparent
        Me.picPółkrzyż1.Image = CType(resources.GetObject("picPółkrzyż1.Image"), System.Drawing.Image)
        Me.picPółkrzyż1.Location = New System.Drawing.Point(622, 39)
        Me.picPółkrzyż1.Name = "picPółkrzyż1"
        Me.picPółkrzyż1.Size = New System.Drawing.Size(14, 14)
        Me.picPółkrzyż1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPółkrzyż1.TabIndex = 24
        Me.picPółkrzyż1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPółkrzyż1, "Półkrzyż - dwie kwadratury i opozycja")
        '
        'picPółkrzyż3
        '
        Me.picPółkrzyż3.BackColor = System.Drawing.Color.Transparent
        Me.picPółkrzyż3.Image = CType(resources.GetObject("picPółkrzyż3.Image"), System.Drawing.Image)
        Me.picPółkrzyż3.Location = New System.Drawing.Point(622, 129)
        Me.picPółkrzyż3.Name = "picPółkrzyż3"
        Me.picPółkrzyż3.Size = New System.Drawing.Size(14, 14)
        Me.picPółkrzyż3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPółkrzyż3.TabIndex = 25
        Me.picPółkrzyż3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPółkrzyż3, "Półkrzyż - dwie kwadratury i opozycja")
        '
        'picPółkrzyż2
        '
        Me.picPółkrzyż2.BackColor = System.Drawing.Color.Transparent
        Me.picPółkrzyż2.Image = CType(resources.GetObject("picPółkrzyż2.Image"), System.Drawing.Image)
        Me.picPółkrzyż2.Location = New System.Drawing.Point(577, 84)
        Me.picPółkrzyż2.Name = "picPółkrzyż2"
        Me.picPółkrzyż2.Size = New System.Drawing.Size(14, 14)
        Me.picPółkrzyż2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPółkrzyż2.TabIndex = 26
        Me.picPółkrzyż2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPółkrzyż2, "Półkrzyż - dwie kwadratury i opozycja")
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(864, 608)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(103, 34)
        Me.cmdExit.TabIndex = 120
        Me.cmdExit.Text = "Zamknij"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'picTrapez1
        '
        Me.picTrapez1.BackColor = System.Drawing.Color.Transparent
        Me.picTrapez1.Image = CType(resources.GetObject("picTrapez1.Image"), System.Drawing.Image)
        Me.picTrapez1.Location = New System.Drawing.Point(487, 39)
        Me.picTrapez1.Name = "picTrapez1"
        Me.picTrapez1.Size = New System.Drawing.Size(14, 14)
        Me.picTrapez1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrapez1.TabIndex = 121
        Me.picTrapez1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrapez1, "Trapez - trzy sekstyle i opozycja")
        '
        'picTrapez4
        '
        Me.picTrapez4.BackColor = System.Drawing.Color.Transparent
        Me.picTrapez4.Image = CType(resources.GetObject("picTrapez4.Image"), System.Drawing.Image)
        Me.picTrapez4.Location = New System.Drawing.Point(487, 129)
        Me.picTrapez4.Name = "picTrapez4"
        Me.picTrapez4.Size = New System.Drawing.Size(14, 14)
        Me.picTrapez4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrapez4.TabIndex = 122
        Me.picTrapez4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrapez4, "Trapez - trzy sekstyle i opozycja")
        '
        'picTrapez2
        '
        Me.picTrapez2.BackColor = System.Drawing.Color.Transparent
        Me.picTrapez2.Image = CType(resources.GetObject("picTrapez2.Image"), System.Drawing.Image)
        Me.picTrapez2.Location = New System.Drawing.Point(449, 61)
        Me.picTrapez2.Name = "picTrapez2"
        Me.picTrapez2.Size = New System.Drawing.Size(14, 14)
        Me.picTrapez2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrapez2.TabIndex = 123
        Me.picTrapez2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrapez2, "Trapez - trzy sekstyle i opozycja")
        '
        'picTrapez3
        '
        Me.picTrapez3.BackColor = System.Drawing.Color.Transparent
        Me.picTrapez3.Image = CType(resources.GetObject("picTrapez3.Image"), System.Drawing.Image)
        Me.picTrapez3.Location = New System.Drawing.Point(449, 107)
        Me.picTrapez3.Name = "picTrapez3"
        Me.picTrapez3.Size = New System.Drawing.Size(14, 14)
        Me.picTrapez3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrapez3.TabIndex = 124
        Me.picTrapez3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrapez3, "Trapez - trzy sekstyle i opozycja")
        '
        'picTrojkatDynamiczny1
        '
        Me.picTrojkatDynamiczny1.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatDynamiczny1.Image = CType(resources.GetObject("picTrojkatDynamiczny1.Image"), System.Drawing.Image)
        Me.picTrojkatDynamiczny1.Location = New System.Drawing.Point(352, 39)
        Me.picTrojkatDynamiczny1.Name = "picTrojkatDynamiczny1"
        Me.picTrojkatDynamiczny1.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatDynamiczny1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatDynamiczny1.TabIndex = 125
        Me.picTrojkatDynamiczny1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatDynamiczny1, "Trójkąt dynamiczny - kwadratura, kwinkunks i trygon, powiązane ze soba i dające w " &
        "sumie 360°")
        '
        'picTrojkatDynamiczny2
        '
        Me.picTrojkatDynamiczny2.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatDynamiczny2.Image = CType(resources.GetObject("picTrojkatDynamiczny2.Image"), System.Drawing.Image)
        Me.picTrojkatDynamiczny2.Location = New System.Drawing.Point(397, 84)
        Me.picTrojkatDynamiczny2.Name = "picTrojkatDynamiczny2"
        Me.picTrojkatDynamiczny2.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatDynamiczny2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatDynamiczny2.TabIndex = 126
        Me.picTrojkatDynamiczny2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatDynamiczny2, "Trójkąt dynamiczny - kwadratura, kwinkunks i trygon, powiązane ze soba i dające w " &
        "sumie 360°")
        '
        'picTrojkatDynamiczny3
        '
        Me.picTrojkatDynamiczny3.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatDynamiczny3.Image = CType(resources.GetObject("picTrojkatDynamiczny3.Image"), System.Drawing.Image)
        Me.picTrojkatDynamiczny3.Location = New System.Drawing.Point(314, 108)
        Me.picTrojkatDynamiczny3.Name = "picTrojkatDynamiczny3"
        Me.picTrojkatDynamiczny3.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatDynamiczny3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatDynamiczny3.TabIndex = 127
        Me.picTrojkatDynamiczny3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatDynamiczny3, "Trójkąt dynamiczny - kwadratura, kwinkunks i trygon, powiązane ze soba i dające w " &
        "sumie 360°")
        '
        'picWachlarz2
        '
        Me.picWachlarz2.BackColor = System.Drawing.Color.Transparent
        Me.picWachlarz2.Image = CType(resources.GetObject("picWachlarz2.Image"), System.Drawing.Image)
        Me.picWachlarz2.Location = New System.Drawing.Point(217, 39)
        Me.picWachlarz2.Name = "picWachlarz2"
        Me.picWachlarz2.Size = New System.Drawing.Size(14, 14)
        Me.picWachlarz2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWachlarz2.TabIndex = 128
        Me.picWachlarz2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWachlarz2, "Wachlarz - Stella wraz z planetą będącą do niej w opozycji")
        '
        'picWachlarz4
        '
        Me.picWachlarz4.BackColor = System.Drawing.Color.Transparent
        Me.picWachlarz4.Image = CType(resources.GetObject("picWachlarz4.Image"), System.Drawing.Image)
        Me.picWachlarz4.Location = New System.Drawing.Point(217, 129)
        Me.picWachlarz4.Name = "picWachlarz4"
        Me.picWachlarz4.Size = New System.Drawing.Size(14, 14)
        Me.picWachlarz4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWachlarz4.TabIndex = 129
        Me.picWachlarz4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWachlarz4, "Wachlarz - Stella wraz z planetą będącą do niej w opozycji")
        '
        'picWachlarz1
        '
        Me.picWachlarz1.BackColor = System.Drawing.Color.Transparent
        Me.picWachlarz1.Image = CType(resources.GetObject("picWachlarz1.Image"), System.Drawing.Image)
        Me.picWachlarz1.Location = New System.Drawing.Point(217, 23)
        Me.picWachlarz1.Name = "picWachlarz1"
        Me.picWachlarz1.Size = New System.Drawing.Size(14, 14)
        Me.picWachlarz1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWachlarz1.TabIndex = 130
        Me.picWachlarz1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWachlarz1, "Wachlarz - Stella wraz z planetą będącą do niej w opozycji")
        '
        'picWachlarz3
        '
        Me.picWachlarz3.BackColor = System.Drawing.Color.Transparent
        Me.picWachlarz3.Image = CType(resources.GetObject("picWachlarz3.Image"), System.Drawing.Image)
        Me.picWachlarz3.Location = New System.Drawing.Point(217, 55)
        Me.picWachlarz3.Name = "picWachlarz3"
        Me.picWachlarz3.Size = New System.Drawing.Size(14, 14)
        Me.picWachlarz3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWachlarz3.TabIndex = 131
        Me.picWachlarz3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWachlarz3, "Wachlarz - Stella wraz z planetą będącą do niej w opozycji")
        '
        'picStella1
        '
        Me.picStella1.BackColor = System.Drawing.Color.Transparent
        Me.picStella1.Image = CType(resources.GetObject("picStella1.Image"), System.Drawing.Image)
        Me.picStella1.Location = New System.Drawing.Point(82, 23)
        Me.picStella1.Name = "picStella1"
        Me.picStella1.Size = New System.Drawing.Size(14, 14)
        Me.picStella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStella1.TabIndex = 132
        Me.picStella1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStella1, "Stella - koniunkcja więcej niz dwóch planet w tym samym domu lub znaku (wzajemne " &
        "koniunkcje Słońca, Merkurego i Wenus liczymy jako połowę - świta Słońca)")
        '
        'picStella2
        '
        Me.picStella2.BackColor = System.Drawing.Color.Transparent
        Me.picStella2.Image = CType(resources.GetObject("picStella2.Image"), System.Drawing.Image)
        Me.picStella2.Location = New System.Drawing.Point(82, 39)
        Me.picStella2.Name = "picStella2"
        Me.picStella2.Size = New System.Drawing.Size(14, 14)
        Me.picStella2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStella2.TabIndex = 133
        Me.picStella2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStella2, "Stella - koniunkcja więcej niz dwóch planet w tym samym domu lub znaku (wzajemne " &
        "koniunkcje Słońca, Merkurego i Wenus liczymy jako połowę - świta Słońca)")
        '
        'picStella3
        '
        Me.picStella3.BackColor = System.Drawing.Color.Transparent
        Me.picStella3.Image = CType(resources.GetObject("picStella3.Image"), System.Drawing.Image)
        Me.picStella3.Location = New System.Drawing.Point(82, 55)
        Me.picStella3.Name = "picStella3"
        Me.picStella3.Size = New System.Drawing.Size(14, 14)
        Me.picStella3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStella3.TabIndex = 134
        Me.picStella3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStella3, "Stella - koniunkcja więcej niz dwóch planet w tym samym domu lub znaku (wzajemne " &
        "koniunkcje Słońca, Merkurego i Wenus liczymy jako połowę - świta Słońca)")
        '
        'picPalecBoży3
        '
        Me.picPalecBoży3.BackColor = System.Drawing.Color.Transparent
        Me.picPalecBoży3.Image = CType(resources.GetObject("picPalecBoży3.Image"), System.Drawing.Image)
        Me.picPalecBoży3.Location = New System.Drawing.Point(82, 271)
        Me.picPalecBoży3.Name = "picPalecBoży3"
        Me.picPalecBoży3.Size = New System.Drawing.Size(14, 14)
        Me.picPalecBoży3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecBoży3.TabIndex = 135
        Me.picPalecBoży3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecBoży3, "Palec boży - sekstyl i dwa kwinkunksy (tworzą wierzchołek)")
        '
        'picPalecBoży1
        '
        Me.picPalecBoży1.BackColor = System.Drawing.Color.Transparent
        Me.picPalecBoży1.Image = CType(resources.GetObject("picPalecBoży1.Image"), System.Drawing.Image)
        Me.picPalecBoży1.Location = New System.Drawing.Point(61, 187)
        Me.picPalecBoży1.Name = "picPalecBoży1"
        Me.picPalecBoży1.Size = New System.Drawing.Size(14, 14)
        Me.picPalecBoży1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecBoży1.TabIndex = 136
        Me.picPalecBoży1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecBoży1, "Palec boży - sekstyl i dwa kwinkunksy (tworzą wierzchołek)")
        '
        'picPalecBoży2
        '
        Me.picPalecBoży2.BackColor = System.Drawing.Color.Transparent
        Me.picPalecBoży2.Image = CType(resources.GetObject("picPalecBoży2.Image"), System.Drawing.Image)
        Me.picPalecBoży2.Location = New System.Drawing.Point(103, 187)
        Me.picPalecBoży2.Name = "picPalecBoży2"
        Me.picPalecBoży2.Size = New System.Drawing.Size(14, 14)
        Me.picPalecBoży2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecBoży2.TabIndex = 137
        Me.picPalecBoży2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecBoży2, "Palec boży - sekstyl i dwa kwinkunksy (tworzą wierzchołek)")
        '
        'picBumerang3
        '
        Me.picBumerang3.BackColor = System.Drawing.Color.Transparent
        Me.picBumerang3.Image = CType(resources.GetObject("picBumerang3.Image"), System.Drawing.Image)
        Me.picBumerang3.Location = New System.Drawing.Point(238, 187)
        Me.picBumerang3.Name = "picBumerang3"
        Me.picBumerang3.Size = New System.Drawing.Size(14, 14)
        Me.picBumerang3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBumerang3.TabIndex = 139
        Me.picBumerang3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBumerang3, "Bumerang - palec boży i planeta opozycyjna do wierzchołka")
        '
        'picBumerang1
        '
        Me.picBumerang1.BackColor = System.Drawing.Color.Transparent
        Me.picBumerang1.Image = CType(resources.GetObject("picBumerang1.Image"), System.Drawing.Image)
        Me.picBumerang1.Location = New System.Drawing.Point(196, 187)
        Me.picBumerang1.Name = "picBumerang1"
        Me.picBumerang1.Size = New System.Drawing.Size(14, 14)
        Me.picBumerang1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBumerang1.TabIndex = 140
        Me.picBumerang1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBumerang1, "Bumerang - palec boży i planeta opozycyjna do wierzchołka")
        '
        'picBumerang2
        '
        Me.picBumerang2.BackColor = System.Drawing.Color.Transparent
        Me.picBumerang2.Image = CType(resources.GetObject("picBumerang2.Image"), System.Drawing.Image)
        Me.picBumerang2.Location = New System.Drawing.Point(217, 181)
        Me.picBumerang2.Name = "picBumerang2"
        Me.picBumerang2.Size = New System.Drawing.Size(14, 14)
        Me.picBumerang2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBumerang2.TabIndex = 141
        Me.picBumerang2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBumerang2, "Bumerang - palec boży i planeta opozycyjna do wierzchołka")
        '
        'picLatawiec1
        '
        Me.picLatawiec1.BackColor = System.Drawing.Color.Transparent
        Me.picLatawiec1.Image = CType(resources.GetObject("picLatawiec1.Image"), System.Drawing.Image)
        Me.picLatawiec1.Location = New System.Drawing.Point(352, 181)
        Me.picLatawiec1.Name = "picLatawiec1"
        Me.picLatawiec1.Size = New System.Drawing.Size(14, 14)
        Me.picLatawiec1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLatawiec1.TabIndex = 143
        Me.picLatawiec1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLatawiec1, "Latawiec - dwa sekstyle i dwa trygony rozpostarte na opozycji i trygonie")
        '
        'picWielkiSekstyl1
        '
        Me.picWielkiSekstyl1.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl1.Image = CType(resources.GetObject("picWielkiSekstyl1.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl1.Location = New System.Drawing.Point(487, 181)
        Me.picWielkiSekstyl1.Name = "picWielkiSekstyl1"
        Me.picWielkiSekstyl1.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl1.TabIndex = 148
        Me.picWielkiSekstyl1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl1, "Wielki sekstyl - sześć sekstyli")
        '
        'picWielkiSekstyl2
        '
        Me.picWielkiSekstyl2.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl2.Image = CType(resources.GetObject("picWielkiSekstyl2.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl2.Location = New System.Drawing.Point(449, 205)
        Me.picWielkiSekstyl2.Name = "picWielkiSekstyl2"
        Me.picWielkiSekstyl2.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl2.TabIndex = 149
        Me.picWielkiSekstyl2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl2, "Wielki sekstyl - sześć sekstyli")
        '
        'picWielkiSekstyl3
        '
        Me.picWielkiSekstyl3.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl3.Image = CType(resources.GetObject("picWielkiSekstyl3.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl3.Location = New System.Drawing.Point(525, 205)
        Me.picWielkiSekstyl3.Name = "picWielkiSekstyl3"
        Me.picWielkiSekstyl3.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl3.TabIndex = 150
        Me.picWielkiSekstyl3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl3, "Wielki sekstyl - sześć sekstyli")
        '
        'picMistycznyProstokat1
        '
        Me.picMistycznyProstokat1.BackColor = System.Drawing.Color.Transparent
        Me.picMistycznyProstokat1.Image = CType(resources.GetObject("picMistycznyProstokat1.Image"), System.Drawing.Image)
        Me.picMistycznyProstokat1.Location = New System.Drawing.Point(584, 205)
        Me.picMistycznyProstokat1.Name = "picMistycznyProstokat1"
        Me.picMistycznyProstokat1.Size = New System.Drawing.Size(14, 14)
        Me.picMistycznyProstokat1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMistycznyProstokat1.TabIndex = 153
        Me.picMistycznyProstokat1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMistycznyProstokat1, "Mistyczny prostokąt - dwa sekstyle i dwa trygony (przekątne tworzą dwie opozycje)")
        '
        'picMistycznyProstokat2
        '
        Me.picMistycznyProstokat2.BackColor = System.Drawing.Color.Transparent
        Me.picMistycznyProstokat2.Image = CType(resources.GetObject("picMistycznyProstokat2.Image"), System.Drawing.Image)
        Me.picMistycznyProstokat2.InitialImage = Nothing
        Me.picMistycznyProstokat2.Location = New System.Drawing.Point(660, 205)
        Me.picMistycznyProstokat2.Name = "picMistycznyProstokat2"
        Me.picMistycznyProstokat2.Size = New System.Drawing.Size(14, 14)
        Me.picMistycznyProstokat2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMistycznyProstokat2.TabIndex = 154
        Me.picMistycznyProstokat2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMistycznyProstokat2, "Mistyczny prostokąt - dwa sekstyle i dwa trygony (przekątne tworzą dwie opozycje)")
        '
        'picTrojkatSyntetyczny1
        '
        Me.picTrojkatSyntetyczny1.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatSyntetyczny1.Image = CType(resources.GetObject("picTrojkatSyntetyczny1.Image"), System.Drawing.Image)
        Me.picTrojkatSyntetyczny1.Location = New System.Drawing.Point(757, 181)
        Me.picTrojkatSyntetyczny1.Name = "picTrojkatSyntetyczny1"
        Me.picTrojkatSyntetyczny1.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatSyntetyczny1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatSyntetyczny1.TabIndex = 157
        Me.picTrojkatSyntetyczny1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatSyntetyczny1, "Trójkąt syntetyczny - opozycja, trygon i sekstyl")
        '
        'picTrojkatSyntetyczny2
        '
        Me.picTrojkatSyntetyczny2.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatSyntetyczny2.Image = CType(resources.GetObject("picTrojkatSyntetyczny2.Image"), System.Drawing.Image)
        Me.picTrojkatSyntetyczny2.Location = New System.Drawing.Point(719, 205)
        Me.picTrojkatSyntetyczny2.Name = "picTrojkatSyntetyczny2"
        Me.picTrojkatSyntetyczny2.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatSyntetyczny2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatSyntetyczny2.TabIndex = 159
        Me.picTrojkatSyntetyczny2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatSyntetyczny2, "Trójkąt syntetyczny - opozycja, trygon i sekstyl")
        '
        'picBisekstyl1
        '
        Me.picBisekstyl1.BackColor = System.Drawing.Color.Transparent
        Me.picBisekstyl1.Image = CType(resources.GetObject("picBisekstyl1.Image"), System.Drawing.Image)
        Me.picBisekstyl1.Location = New System.Drawing.Point(892, 181)
        Me.picBisekstyl1.Name = "picBisekstyl1"
        Me.picBisekstyl1.Size = New System.Drawing.Size(14, 14)
        Me.picBisekstyl1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBisekstyl1.TabIndex = 160
        Me.picBisekstyl1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBisekstyl1, "Bisekstyl - trygon i dwa sekstyle")
        '
        'picBisekstyl2
        '
        Me.picBisekstyl2.BackColor = System.Drawing.Color.Transparent
        Me.picBisekstyl2.Image = CType(resources.GetObject("picBisekstyl2.Image"), System.Drawing.Image)
        Me.picBisekstyl2.Location = New System.Drawing.Point(854, 203)
        Me.picBisekstyl2.Name = "picBisekstyl2"
        Me.picBisekstyl2.Size = New System.Drawing.Size(14, 14)
        Me.picBisekstyl2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBisekstyl2.TabIndex = 161
        Me.picBisekstyl2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBisekstyl2, "Bisekstyl - trygon i dwa sekstyle")
        '
        'picBisekstyl3
        '
        Me.picBisekstyl3.BackColor = System.Drawing.Color.Transparent
        Me.picBisekstyl3.Image = CType(resources.GetObject("picBisekstyl3.Image"), System.Drawing.Image)
        Me.picBisekstyl3.Location = New System.Drawing.Point(930, 203)
        Me.picBisekstyl3.Name = "picBisekstyl3"
        Me.picBisekstyl3.Size = New System.Drawing.Size(14, 14)
        Me.picBisekstyl3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBisekstyl3.TabIndex = 162
        Me.picBisekstyl3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBisekstyl3, "Bisekstyl - trygon i dwa sekstyle")
        '
        'picPalecDiabla3
        '
        Me.picPalecDiabla3.BackColor = System.Drawing.Color.Transparent
        Me.picPalecDiabla3.Image = CType(resources.GetObject("picPalecDiabla3.Image"), System.Drawing.Image)
        Me.picPalecDiabla3.Location = New System.Drawing.Point(217, 449)
        Me.picPalecDiabla3.Name = "picPalecDiabla3"
        Me.picPalecDiabla3.Size = New System.Drawing.Size(14, 14)
        Me.picPalecDiabla3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecDiabla3.TabIndex = 163
        Me.picPalecDiabla3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecDiabla3, "Palec diabła - dwie półtorakwadratury (135°) i kwadratura")
        '
        'picPalecDiabla1
        '
        Me.picPalecDiabla1.BackColor = System.Drawing.Color.Transparent
        Me.picPalecDiabla1.Image = CType(resources.GetObject("picPalecDiabla1.Image"), System.Drawing.Image)
        Me.picPalecDiabla1.Location = New System.Drawing.Point(184, 374)
        Me.picPalecDiabla1.Name = "picPalecDiabla1"
        Me.picPalecDiabla1.Size = New System.Drawing.Size(14, 14)
        Me.picPalecDiabla1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecDiabla1.TabIndex = 165
        Me.picPalecDiabla1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecDiabla1, "Palec diabła - dwie półtorakwadratury (135°) i kwadratura")
        '
        'picTrojkatTworczy3
        '
        Me.picTrojkatTworczy3.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatTworczy3.Image = CType(resources.GetObject("picTrojkatTworczy3.Image"), System.Drawing.Image)
        Me.picTrojkatTworczy3.Location = New System.Drawing.Point(352, 449)
        Me.picTrojkatTworczy3.Name = "picTrojkatTworczy3"
        Me.picTrojkatTworczy3.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatTworczy3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatTworczy3.TabIndex = 167
        Me.picTrojkatTworczy3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatTworczy3, "Trójkąt twórczy - dwa bikwintyle (144°) i kwintyl (72°)")
        '
        'picStatek1
        '
        Me.picStatek1.BackColor = System.Drawing.Color.Transparent
        Me.picStatek1.Image = CType(resources.GetObject("picStatek1.Image"), System.Drawing.Image)
        Me.picStatek1.Location = New System.Drawing.Point(487, 359)
        Me.picStatek1.Name = "picStatek1"
        Me.picStatek1.Size = New System.Drawing.Size(14, 14)
        Me.picStatek1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStatek1.TabIndex = 168
        Me.picStatek1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStatek1, "Statek - bikwintyl (144°) i dwa kwintyle (72°)")
        '
        'picStatek2
        '
        Me.picStatek2.BackColor = System.Drawing.Color.Transparent
        Me.picStatek2.Image = CType(resources.GetObject("picStatek2.Image"), System.Drawing.Image)
        Me.picStatek2.Location = New System.Drawing.Point(444, 390)
        Me.picStatek2.Name = "picStatek2"
        Me.picStatek2.Size = New System.Drawing.Size(14, 14)
        Me.picStatek2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStatek2.TabIndex = 175
        Me.picStatek2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStatek2, "Statek - bikwintyl (144°) i dwa kwintyle (72°)")
        '
        'picWieniec1
        '
        Me.picWieniec1.BackColor = System.Drawing.Color.Transparent
        Me.picWieniec1.Image = CType(resources.GetObject("picWieniec1.Image"), System.Drawing.Image)
        Me.picWieniec1.Location = New System.Drawing.Point(487, 501)
        Me.picWieniec1.Name = "picWieniec1"
        Me.picWieniec1.Size = New System.Drawing.Size(14, 14)
        Me.picWieniec1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWieniec1.TabIndex = 181
        Me.picWieniec1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWieniec1, "Wieniec - 5 kwintyli (72°) opartych na przekątnych z 5 bikwintyli (144°)")
        '
        'picWieniec2
        '
        Me.picWieniec2.BackColor = System.Drawing.Color.Transparent
        Me.picWieniec2.Image = CType(resources.GetObject("picWieniec2.Image"), System.Drawing.Image)
        Me.picWieniec2.Location = New System.Drawing.Point(444, 532)
        Me.picWieniec2.Name = "picWieniec2"
        Me.picWieniec2.Size = New System.Drawing.Size(14, 14)
        Me.picWieniec2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWieniec2.TabIndex = 182
        Me.picWieniec2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWieniec2, "Wieniec - 5 kwintyli (72°) opartych na przekątnych z 5 bikwintyli (144°)")
        '
        'picWieniec3
        '
        Me.picWieniec3.BackColor = System.Drawing.Color.Transparent
        Me.picWieniec3.Image = CType(resources.GetObject("picWieniec3.Image"), System.Drawing.Image)
        Me.picWieniec3.Location = New System.Drawing.Point(530, 532)
        Me.picWieniec3.Name = "picWieniec3"
        Me.picWieniec3.Size = New System.Drawing.Size(14, 14)
        Me.picWieniec3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWieniec3.TabIndex = 183
        Me.picWieniec3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWieniec3, "Wieniec - 5 kwintyli (72°) opartych na przekątnych z 5 bikwintyli (144°)")
        '
        'picWieniec5
        '
        Me.picWieniec5.BackColor = System.Drawing.Color.Transparent
        Me.picWieniec5.Image = CType(resources.GetObject("picWieniec5.Image"), System.Drawing.Image)
        Me.picWieniec5.Location = New System.Drawing.Point(514, 582)
        Me.picWieniec5.Name = "picWieniec5"
        Me.picWieniec5.Size = New System.Drawing.Size(14, 14)
        Me.picWieniec5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWieniec5.TabIndex = 184
        Me.picWieniec5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWieniec5, "Wieniec - 5 kwintyli (72°) opartych na przekątnych z 5 bikwintyli (144°)")
        '
        'picWieniec4
        '
        Me.picWieniec4.BackColor = System.Drawing.Color.Transparent
        Me.picWieniec4.Image = CType(resources.GetObject("picWieniec4.Image"), System.Drawing.Image)
        Me.picWieniec4.Location = New System.Drawing.Point(461, 582)
        Me.picWieniec4.Name = "picWieniec4"
        Me.picWieniec4.Size = New System.Drawing.Size(14, 14)
        Me.picWieniec4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWieniec4.TabIndex = 185
        Me.picWieniec4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWieniec4, "Wieniec - 5 kwintyli (72°) opartych na przekątnych z 5 bikwintyli (144°)")
        '
        'picZamek2
        '
        Me.picZamek2.BackColor = System.Drawing.Color.Transparent
        Me.picZamek2.Image = CType(resources.GetObject("picZamek2.Image"), System.Drawing.Image)
        Me.picZamek2.Location = New System.Drawing.Point(352, 501)
        Me.picZamek2.Name = "picZamek2"
        Me.picZamek2.Size = New System.Drawing.Size(14, 14)
        Me.picZamek2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picZamek2.TabIndex = 186
        Me.picZamek2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picZamek2, "Zamek - dwa półnonagony (20°) i nonagon (40°)")
        '
        'picZamek3
        '
        Me.picZamek3.BackColor = System.Drawing.Color.Transparent
        Me.picZamek3.Image = CType(resources.GetObject("picZamek3.Image"), System.Drawing.Image)
        Me.picZamek3.Location = New System.Drawing.Point(368, 503)
        Me.picZamek3.Name = "picZamek3"
        Me.picZamek3.Size = New System.Drawing.Size(14, 14)
        Me.picZamek3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picZamek3.TabIndex = 187
        Me.picZamek3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picZamek3, "Zamek - dwa półnonagony (20°) i nonagon (40°)")
        '
        'picZamek1
        '
        Me.picZamek1.BackColor = System.Drawing.Color.Transparent
        Me.picZamek1.Image = CType(resources.GetObject("picZamek1.Image"), System.Drawing.Image)
        Me.picZamek1.Location = New System.Drawing.Point(336, 503)
        Me.picZamek1.Name = "picZamek1"
        Me.picZamek1.Size = New System.Drawing.Size(14, 14)
        Me.picZamek1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picZamek1.TabIndex = 188
        Me.picZamek1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picZamek1, "Zamek - dwa półnonagony (20°) i nonagon (40°)")
        '
        'picPetla1
        '
        Me.picPetla1.BackColor = System.Drawing.Color.Transparent
        Me.picPetla1.Image = CType(resources.GetObject("picPetla1.Image"), System.Drawing.Image)
        Me.picPetla1.Location = New System.Drawing.Point(217, 501)
        Me.picPetla1.Name = "picPetla1"
        Me.picPetla1.Size = New System.Drawing.Size(14, 14)
        Me.picPetla1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPetla1.TabIndex = 189
        Me.picPetla1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPetla1, "Pętla - dwa nonagony (40°) i binonagon (80°)")
        '
        'picPetla3
        '
        Me.picPetla3.BackColor = System.Drawing.Color.Transparent
        Me.picPetla3.Image = CType(resources.GetObject("picPetla3.Image"), System.Drawing.Image)
        Me.picPetla3.Location = New System.Drawing.Point(246, 512)
        Me.picPetla3.Name = "picPetla3"
        Me.picPetla3.Size = New System.Drawing.Size(14, 14)
        Me.picPetla3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPetla3.TabIndex = 190
        Me.picPetla3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPetla3, "Pętla - dwa nonagony (40°) i binonagon (80°)")
        '
        'picPetla2
        '
        Me.picPetla2.BackColor = System.Drawing.Color.Transparent
        Me.picPetla2.Image = CType(resources.GetObject("picPetla2.Image"), System.Drawing.Image)
        Me.picPetla2.Location = New System.Drawing.Point(188, 512)
        Me.picPetla2.Name = "picPetla2"
        Me.picPetla2.Size = New System.Drawing.Size(14, 14)
        Me.picPetla2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPetla2.TabIndex = 191
        Me.picPetla2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPetla2, "Pętla - dwa nonagony (40°) i binonagon (80°)")
        '
        'picKlatka4
        '
        Me.picKlatka4.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka4.Image = CType(resources.GetObject("picKlatka4.Image"), System.Drawing.Image)
        Me.picKlatka4.Location = New System.Drawing.Point(578, 538)
        Me.picKlatka4.Name = "picKlatka4"
        Me.picKlatka4.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka4.TabIndex = 192
        Me.picKlatka4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka4, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka2
        '
        Me.picKlatka2.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka2.Image = CType(resources.GetObject("picKlatka2.Image"), System.Drawing.Image)
        Me.picKlatka2.Location = New System.Drawing.Point(593, 512)
        Me.picKlatka2.Name = "picKlatka2"
        Me.picKlatka2.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka2.TabIndex = 193
        Me.picKlatka2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka2, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka1
        '
        Me.picKlatka1.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka1.Image = CType(resources.GetObject("picKlatka1.Image"), System.Drawing.Image)
        Me.picKlatka1.Location = New System.Drawing.Point(622, 501)
        Me.picKlatka1.Name = "picKlatka1"
        Me.picKlatka1.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka1.TabIndex = 194
        Me.picKlatka1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka1, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka3
        '
        Me.picKlatka3.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka3.Image = CType(resources.GetObject("picKlatka3.Image"), System.Drawing.Image)
        Me.picKlatka3.Location = New System.Drawing.Point(651, 512)
        Me.picKlatka3.Name = "picKlatka3"
        Me.picKlatka3.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka3.TabIndex = 195
        Me.picKlatka3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka3, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka5
        '
        Me.picKlatka5.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka5.Image = CType(resources.GetObject("picKlatka5.Image"), System.Drawing.Image)
        Me.picKlatka5.Location = New System.Drawing.Point(666, 538)
        Me.picKlatka5.Name = "picKlatka5"
        Me.picKlatka5.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka5.TabIndex = 196
        Me.picKlatka5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka5, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka7
        '
        Me.picKlatka7.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka7.Image = CType(resources.GetObject("picKlatka7.Image"), System.Drawing.Image)
        Me.picKlatka7.Location = New System.Drawing.Point(661, 569)
        Me.picKlatka7.Name = "picKlatka7"
        Me.picKlatka7.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka7.TabIndex = 197
        Me.picKlatka7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka7, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka9
        '
        Me.picKlatka9.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka9.Image = CType(resources.GetObject("picKlatka9.Image"), System.Drawing.Image)
        Me.picKlatka9.Location = New System.Drawing.Point(637, 588)
        Me.picKlatka9.Name = "picKlatka9"
        Me.picKlatka9.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka9.TabIndex = 198
        Me.picKlatka9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka9, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka8
        '
        Me.picKlatka8.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka8.Image = CType(resources.GetObject("picKlatka8.Image"), System.Drawing.Image)
        Me.picKlatka8.Location = New System.Drawing.Point(607, 588)
        Me.picKlatka8.Name = "picKlatka8"
        Me.picKlatka8.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka8.TabIndex = 199
        Me.picKlatka8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka8, "Klatka - 9 nonagonów (40°)")
        '
        'picKlatka6
        '
        Me.picKlatka6.BackColor = System.Drawing.Color.Transparent
        Me.picKlatka6.Image = CType(resources.GetObject("picKlatka6.Image"), System.Drawing.Image)
        Me.picKlatka6.Location = New System.Drawing.Point(583, 569)
        Me.picKlatka6.Name = "picKlatka6"
        Me.picKlatka6.Size = New System.Drawing.Size(14, 14)
        Me.picKlatka6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKlatka6.TabIndex = 200
        Me.picKlatka6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKlatka6, "Klatka - 9 nonagonów (40°)")
        '
        'picMistycznyProstokat4
        '
        Me.picMistycznyProstokat4.BackColor = System.Drawing.Color.Transparent
        Me.picMistycznyProstokat4.Image = CType(resources.GetObject("picMistycznyProstokat4.Image"), System.Drawing.Image)
        Me.picMistycznyProstokat4.InitialImage = Nothing
        Me.picMistycznyProstokat4.Location = New System.Drawing.Point(660, 249)
        Me.picMistycznyProstokat4.Name = "picMistycznyProstokat4"
        Me.picMistycznyProstokat4.Size = New System.Drawing.Size(14, 14)
        Me.picMistycznyProstokat4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMistycznyProstokat4.TabIndex = 205
        Me.picMistycznyProstokat4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMistycznyProstokat4, "Mistyczny prostokąt - dwa sekstyle i dwa trygony (przekątne tworzą dwie opozycje)")
        '
        'picTrojkatSyntetyczny3
        '
        Me.picTrojkatSyntetyczny3.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatSyntetyczny3.Image = CType(resources.GetObject("picTrojkatSyntetyczny3.Image"), System.Drawing.Image)
        Me.picTrojkatSyntetyczny3.Location = New System.Drawing.Point(757, 271)
        Me.picTrojkatSyntetyczny3.Name = "picTrojkatSyntetyczny3"
        Me.picTrojkatSyntetyczny3.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatSyntetyczny3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatSyntetyczny3.TabIndex = 207
        Me.picTrojkatSyntetyczny3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatSyntetyczny3, "Trójkąt syntetyczny - opozycja, trygon i sekstyl")
        '
        'picBumerang4
        '
        Me.picBumerang4.BackColor = System.Drawing.Color.Transparent
        Me.picBumerang4.Image = CType(resources.GetObject("picBumerang4.Image"), System.Drawing.Image)
        Me.picBumerang4.Location = New System.Drawing.Point(217, 271)
        Me.picBumerang4.Name = "picBumerang4"
        Me.picBumerang4.Size = New System.Drawing.Size(14, 14)
        Me.picBumerang4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBumerang4.TabIndex = 218
        Me.picBumerang4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBumerang4, "Bumerang - palec boży i planeta opozycyjna do wierzchołka")
        '
        'picLatawiec4
        '
        Me.picLatawiec4.BackColor = System.Drawing.Color.Transparent
        Me.picLatawiec4.Image = CType(resources.GetObject("picLatawiec4.Image"), System.Drawing.Image)
        Me.picLatawiec4.Location = New System.Drawing.Point(352, 271)
        Me.picLatawiec4.Name = "picLatawiec4"
        Me.picLatawiec4.Size = New System.Drawing.Size(14, 14)
        Me.picLatawiec4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLatawiec4.TabIndex = 219
        Me.picLatawiec4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLatawiec4, "Latawiec - dwa sekstyle i dwa trygony rozpostarte na opozycji i trygonie")
        '
        'picLatawiec3
        '
        Me.picLatawiec3.BackColor = System.Drawing.Color.Transparent
        Me.picLatawiec3.Image = CType(resources.GetObject("picLatawiec3.Image"), System.Drawing.Image)
        Me.picLatawiec3.Location = New System.Drawing.Point(390, 205)
        Me.picLatawiec3.Name = "picLatawiec3"
        Me.picLatawiec3.Size = New System.Drawing.Size(14, 14)
        Me.picLatawiec3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLatawiec3.TabIndex = 220
        Me.picLatawiec3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLatawiec3, "Latawiec - dwa sekstyle i dwa trygony rozpostarte na opozycji i trygonie")
        '
        'picLatawiec2
        '
        Me.picLatawiec2.BackColor = System.Drawing.Color.Transparent
        Me.picLatawiec2.Image = CType(resources.GetObject("picLatawiec2.Image"), System.Drawing.Image)
        Me.picLatawiec2.Location = New System.Drawing.Point(314, 205)
        Me.picLatawiec2.Name = "picLatawiec2"
        Me.picLatawiec2.Size = New System.Drawing.Size(14, 14)
        Me.picLatawiec2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLatawiec2.TabIndex = 221
        Me.picLatawiec2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLatawiec2, "Latawiec - dwa sekstyle i dwa trygony rozpostarte na opozycji i trygonie")
        '
        'picMistycznyProstokat3
        '
        Me.picMistycznyProstokat3.BackColor = System.Drawing.Color.Transparent
        Me.picMistycznyProstokat3.Image = CType(resources.GetObject("picMistycznyProstokat3.Image"), System.Drawing.Image)
        Me.picMistycznyProstokat3.Location = New System.Drawing.Point(585, 249)
        Me.picMistycznyProstokat3.Name = "picMistycznyProstokat3"
        Me.picMistycznyProstokat3.Size = New System.Drawing.Size(14, 14)
        Me.picMistycznyProstokat3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMistycznyProstokat3.TabIndex = 222
        Me.picMistycznyProstokat3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMistycznyProstokat3, "Mistyczny prostokąt - dwa sekstyle i dwa trygony (przekątne tworzą dwie opozycje)")
        '
        'picWielkiSekstyl5
        '
        Me.picWielkiSekstyl5.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl5.Image = CType(resources.GetObject("picWielkiSekstyl5.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl5.Location = New System.Drawing.Point(525, 249)
        Me.picWielkiSekstyl5.Name = "picWielkiSekstyl5"
        Me.picWielkiSekstyl5.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl5.TabIndex = 223
        Me.picWielkiSekstyl5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl5, "Wielki sekstyl - sześć sekstyli")
        '
        'picWielkiSekstyl6
        '
        Me.picWielkiSekstyl6.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl6.Image = CType(resources.GetObject("picWielkiSekstyl6.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl6.Location = New System.Drawing.Point(487, 271)
        Me.picWielkiSekstyl6.Name = "picWielkiSekstyl6"
        Me.picWielkiSekstyl6.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl6.TabIndex = 224
        Me.picWielkiSekstyl6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl6, "Wielki sekstyl - sześć sekstyli")
        '
        'picWielkiSekstyl4
        '
        Me.picWielkiSekstyl4.BackColor = System.Drawing.Color.Transparent
        Me.picWielkiSekstyl4.Image = CType(resources.GetObject("picWielkiSekstyl4.Image"), System.Drawing.Image)
        Me.picWielkiSekstyl4.Location = New System.Drawing.Point(449, 249)
        Me.picWielkiSekstyl4.Name = "picWielkiSekstyl4"
        Me.picWielkiSekstyl4.Size = New System.Drawing.Size(14, 14)
        Me.picWielkiSekstyl4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWielkiSekstyl4.TabIndex = 225
        Me.picWielkiSekstyl4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWielkiSekstyl4, "Wielki sekstyl - sześć sekstyli")
        '
        'picPalecDiabla2
        '
        Me.picPalecDiabla2.BackColor = System.Drawing.Color.Transparent
        Me.picPalecDiabla2.Image = CType(resources.GetObject("picPalecDiabla2.Image"), System.Drawing.Image)
        Me.picPalecDiabla2.Location = New System.Drawing.Point(250, 374)
        Me.picPalecDiabla2.Name = "picPalecDiabla2"
        Me.picPalecDiabla2.Size = New System.Drawing.Size(14, 14)
        Me.picPalecDiabla2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPalecDiabla2.TabIndex = 217
        Me.picPalecDiabla2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPalecDiabla2, "Palec diabła - dwie półtorakwadratury (135°) i kwadratura")
        '
        'picTrojkatTworczy2
        '
        Me.picTrojkatTworczy2.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatTworczy2.Image = CType(resources.GetObject("picTrojkatTworczy2.Image"), System.Drawing.Image)
        Me.picTrojkatTworczy2.Location = New System.Drawing.Point(379, 369)
        Me.picTrojkatTworczy2.Name = "picTrojkatTworczy2"
        Me.picTrojkatTworczy2.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatTworczy2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatTworczy2.TabIndex = 215
        Me.picTrojkatTworczy2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatTworczy2, "Trójkąt twórczy - dwa bikwintyle (144°) i kwintyl (72°)")
        '
        'picTrojkatTworczy1
        '
        Me.picTrojkatTworczy1.BackColor = System.Drawing.Color.Transparent
        Me.picTrojkatTworczy1.Image = CType(resources.GetObject("picTrojkatTworczy1.Image"), System.Drawing.Image)
        Me.picTrojkatTworczy1.Location = New System.Drawing.Point(325, 369)
        Me.picTrojkatTworczy1.Name = "picTrojkatTworczy1"
        Me.picTrojkatTworczy1.Size = New System.Drawing.Size(14, 14)
        Me.picTrojkatTworczy1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTrojkatTworczy1.TabIndex = 216
        Me.picTrojkatTworczy1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrojkatTworczy1, "Trójkąt twórczy - dwa bikwintyle (144°) i kwintyl (72°)")
        '
        'picPudlo4
        '
        Me.picPudlo4.BackColor = System.Drawing.Color.Transparent
        Me.picPudlo4.Image = CType(resources.GetObject("picPudlo4.Image"), System.Drawing.Image)
        Me.picPudlo4.Location = New System.Drawing.Point(791, 375)
        Me.picPudlo4.Name = "picPudlo4"
        Me.picPudlo4.Size = New System.Drawing.Size(14, 14)
        Me.picPudlo4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPudlo4.TabIndex = 206
        Me.picPudlo4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPudlo4, "Pudło - dwa nonagony (40°), półnonagon (20°) i sentagon (100°)")
        '
        'picPudlo2
        '
        Me.picPudlo2.BackColor = System.Drawing.Color.Transparent
        Me.picPudlo2.Image = CType(resources.GetObject("picPudlo2.Image"), System.Drawing.Image)
        Me.picPudlo2.Location = New System.Drawing.Point(765, 360)
        Me.picPudlo2.Name = "picPudlo2"
        Me.picPudlo2.Size = New System.Drawing.Size(14, 14)
        Me.picPudlo2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPudlo2.TabIndex = 208
        Me.picPudlo2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPudlo2, "Pudło - dwa nonagony (40°), półnonagon (20°) i sentagon (100°)")
        '
        'picPudlo1
        '
        Me.picPudlo1.BackColor = System.Drawing.Color.Transparent
        Me.picPudlo1.Image = CType(resources.GetObject("picPudlo1.Image"), System.Drawing.Image)
        Me.picPudlo1.Location = New System.Drawing.Point(749, 360)
        Me.picPudlo1.Name = "picPudlo1"
        Me.picPudlo1.Size = New System.Drawing.Size(14, 14)
        Me.picPudlo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPudlo1.TabIndex = 209
        Me.picPudlo1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPudlo1, "Pudło - dwa nonagony (40°), półnonagon (20°) i sentagon (100°)")
        '
        'picPudlo3
        '
        Me.picPudlo3.BackColor = System.Drawing.Color.Transparent
        Me.picPudlo3.Image = CType(resources.GetObject("picPudlo3.Image"), System.Drawing.Image)
        Me.picPudlo3.Location = New System.Drawing.Point(723, 375)
        Me.picPudlo3.Name = "picPudlo3"
        Me.picPudlo3.Size = New System.Drawing.Size(14, 14)
        Me.picPudlo3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPudlo3.TabIndex = 210
        Me.picPudlo3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPudlo3, "Pudło - dwa nonagony (40°), półnonagon (20°) i sentagon (100°)")
        '
        'picLodz3
        '
        Me.picLodz3.BackColor = System.Drawing.Color.Transparent
        Me.picLodz3.Image = CType(resources.GetObject("picLodz3.Image"), System.Drawing.Image)
        Me.picLodz3.Location = New System.Drawing.Point(649, 368)
        Me.picLodz3.Name = "picLodz3"
        Me.picLodz3.Size = New System.Drawing.Size(14, 14)
        Me.picLodz3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLodz3.TabIndex = 211
        Me.picLodz3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLodz3, "Łódź - kwintyl (72°) i dwa decyle (36°)")
        '
        'picStatek3
        '
        Me.picStatek3.BackColor = System.Drawing.Color.Transparent
        Me.picStatek3.Image = CType(resources.GetObject("picStatek3.Image"), System.Drawing.Image)
        Me.picStatek3.Location = New System.Drawing.Point(530, 390)
        Me.picStatek3.Name = "picStatek3"
        Me.picStatek3.Size = New System.Drawing.Size(14, 14)
        Me.picStatek3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStatek3.TabIndex = 212
        Me.picStatek3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStatek3, "Statek - bikwintyl (144°) i dwa kwintyle (72°)")
        '
        'picLodz1
        '
        Me.picLodz1.BackColor = System.Drawing.Color.Transparent
        Me.picLodz1.Image = CType(resources.GetObject("picLodz1.Image"), System.Drawing.Image)
        Me.picLodz1.Location = New System.Drawing.Point(622, 359)
        Me.picLodz1.Name = "picLodz1"
        Me.picLodz1.Size = New System.Drawing.Size(14, 14)
        Me.picLodz1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLodz1.TabIndex = 213
        Me.picLodz1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLodz1, "Łódź - kwintyl (72°) i dwa decyle (36°)")
        '
        'picLodz2
        '
        Me.picLodz2.BackColor = System.Drawing.Color.Transparent
        Me.picLodz2.Image = CType(resources.GetObject("picLodz2.Image"), System.Drawing.Image)
        Me.picLodz2.Location = New System.Drawing.Point(595, 368)
        Me.picLodz2.Name = "picLodz2"
        Me.picLodz2.Size = New System.Drawing.Size(14, 14)
        Me.picLodz2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLodz2.TabIndex = 214
        Me.picLodz2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLodz2, "Łódź - kwintyl (72°) i dwa decyle (36°)")
        '
        'picTwardy1
        '
        Me.picTwardy1.BackColor = System.Drawing.Color.Transparent
        Me.picTwardy1.Image = CType(resources.GetObject("picTwardy1.Image"), System.Drawing.Image)
        Me.picTwardy1.Location = New System.Drawing.Point(757, 501)
        Me.picTwardy1.Name = "picTwardy1"
        Me.picTwardy1.Size = New System.Drawing.Size(14, 14)
        Me.picTwardy1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwardy1.TabIndex = 201
        Me.picTwardy1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTwardy1, "Twardy prostokąt - dwie opzycje (180°), będące przekątnymi, półtorakwadratura (14" &
        "5°) i półkwadratura(45°), będące bokami")
        '
        'picTwardy2
        '
        Me.picTwardy2.BackColor = System.Drawing.Color.Transparent
        Me.picTwardy2.Image = CType(resources.GetObject("picTwardy2.Image"), System.Drawing.Image)
        Me.picTwardy2.Location = New System.Drawing.Point(724, 516)
        Me.picTwardy2.Name = "picTwardy2"
        Me.picTwardy2.Size = New System.Drawing.Size(14, 14)
        Me.picTwardy2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwardy2.TabIndex = 202
        Me.picTwardy2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTwardy2, "Twardy prostokąt - dwie opzycje (180°), będące przekątnymi, półtorakwadratura (14" &
        "5°) i półkwadratura(45°), będące bokami")
        '
        'picTwardy3
        '
        Me.picTwardy3.BackColor = System.Drawing.Color.Transparent
        Me.picTwardy3.Image = CType(resources.GetObject("picTwardy3.Image"), System.Drawing.Image)
        Me.picTwardy3.Location = New System.Drawing.Point(757, 591)
        Me.picTwardy3.Name = "picTwardy3"
        Me.picTwardy3.Size = New System.Drawing.Size(14, 14)
        Me.picTwardy3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwardy3.TabIndex = 203
        Me.picTwardy3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTwardy3, "Twardy prostokąt - dwie opzycje (180°), będące przekątnymi, półtorakwadratura (14" &
        "5°) i półkwadratura(45°), będące bokami")
        '
        'picTwardy4
        '
        Me.picTwardy4.BackColor = System.Drawing.Color.Transparent
        Me.picTwardy4.Image = CType(resources.GetObject("picTwardy4.Image"), System.Drawing.Image)
        Me.picTwardy4.Location = New System.Drawing.Point(790, 576)
        Me.picTwardy4.Name = "picTwardy4"
        Me.picTwardy4.Size = New System.Drawing.Size(14, 14)
        Me.picTwardy4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwardy4.TabIndex = 204
        Me.picTwardy4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTwardy4, "Twardy prostokąt - dwie opzycje (180°), będące przekątnymi, półtorakwadratura (14" &
        "5°) i półkwadratura(45°), będące bokami")
        '
        'frmSymbolFigury
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo0
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.picWielkiSekstyl4)
        Me.Controls.Add(Me.picWielkiSekstyl6)
        Me.Controls.Add(Me.picWielkiSekstyl5)
        Me.Controls.Add(Me.picMistycznyProstokat3)
        Me.Controls.Add(Me.picLatawiec2)
        Me.Controls.Add(Me.picLatawiec3)
        Me.Controls.Add(Me.picLatawiec4)
        Me.Controls.Add(Me.picBumerang4)
        Me.Controls.Add(Me.picPalecDiabla2)
        Me.Controls.Add(Me.picTrojkatTworczy1)
        Me.Controls.Add(Me.picTrojkatTworczy2)
        Me.Controls.Add(Me.picLodz2)
        Me.Controls.Add(Me.picLodz1)
        Me.Controls.Add(Me.picStatek3)
        Me.Controls.Add(Me.picLodz3)
        Me.Controls.Add(Me.picPudlo3)
        Me.Controls.Add(Me.picPudlo1)
        Me.Controls.Add(Me.picPudlo2)
        Me.Controls.Add(Me.picTrojkatSyntetyczny3)
        Me.Controls.Add(Me.picPudlo4)
        Me.Controls.Add(Me.picMistycznyProstokat4)
        Me.Controls.Add(Me.picTwardy4)
        Me.Controls.Add(Me.picTwardy3)
        Me.Controls.Add(Me.picTwardy2)
        Me.Controls.Add(Me.picTwardy1)
        Me.Controls.Add(Me.picKlatka6)
        Me.Controls.Add(Me.picKlatka8)
        Me.Controls.Add(Me.picKlatka9)
        Me.Controls.Add(Me.picKlatka7)
        Me.Controls.Add(Me.picKlatka5)
        Me.Controls.Add(Me.picKlatka3)
        Me.Controls.Add(Me.picKlatka1)
        Me.Controls.Add(Me.picKlatka2)
        Me.Controls.Add(Me.picKlatka4)
        Me.Controls.Add(Me.picPetla2)
        Me.Controls.Add(Me.picPetla3)
        Me.Controls.Add(Me.picPetla1)
        Me.Controls.Add(Me.picZamek1)
        Me.Controls.Add(Me.picZamek3)
        Me.Controls.Add(Me.picZamek2)
        Me.Controls.Add(Me.picWieniec4)
        Me.Controls.Add(Me.picWieniec5)
        Me.Controls.Add(Me.picWieniec3)
        Me.Controls.Add(Me.picWieniec2)
        Me.Controls.Add(Me.picWieniec1)
        Me.Controls.Add(Me.picStatek2)
        Me.Controls.Add(Me.picStatek1)
        Me.Controls.Add(Me.picTrojkatTworczy3)
        Me.Controls.Add(Me.picPalecDiabla1)
        Me.Controls.Add(Me.picPalecDiabla3)
        Me.Controls.Add(Me.picBisekstyl3)
        Me.Controls.Add(Me.picBisekstyl2)
        Me.Controls.Add(Me.picBisekstyl1)
        Me.Controls.Add(Me.picTrojkatSyntetyczny2)
        Me.Controls.Add(Me.picTrojkatSyntetyczny1)
        Me.Controls.Add(Me.picMistycznyProstokat2)
        Me.Controls.Add(Me.picMistycznyProstokat1)
        Me.Controls.Add(Me.picWielkiSekstyl3)
        Me.Controls.Add(Me.picWielkiSekstyl2)
        Me.Controls.Add(Me.picWielkiSekstyl1)
        Me.Controls.Add(Me.picLatawiec1)
        Me.Controls.Add(Me.picBumerang2)
        Me.Controls.Add(Me.picBumerang1)
        Me.Controls.Add(Me.picBumerang3)
        Me.Controls.Add(Me.picPalecBoży2)
        Me.Controls.Add(Me.picPalecBoży1)
        Me.Controls.Add(Me.picPalecBoży3)
        Me.Controls.Add(Me.picStella3)
        Me.Controls.Add(Me.picStella2)
        Me.Controls.Add(Me.picStella1)
        Me.Controls.Add(Me.picWachlarz3)
        Me.Controls.Add(Me.picWachlarz1)
        Me.Controls.Add(Me.picWachlarz4)
        Me.Controls.Add(Me.picWachlarz2)
        Me.Controls.Add(Me.picTrojkatDynamiczny3)
        Me.Controls.Add(Me.picTrojkatDynamiczny2)
        Me.Controls.Add(Me.picTrojkatDynamiczny1)
        Me.Controls.Add(Me.picTrapez3)
        Me.Controls.Add(Me.picTrapez2)
        Me.Controls.Add(Me.picTrapez4)
        Me.Controls.Add(Me.picTrapez1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.picPółkrzyż2)
        Me.Controls.Add(Me.picPółkrzyż3)
        Me.Controls.Add(Me.picPółkrzyż1)
        Me.Controls.Add(Me.picKrzyż2)
        Me.Controls.Add(Me.picKrzyż3)
        Me.Controls.Add(Me.picKrzyż1)
        Me.Controls.Add(Me.picKrzyż4)
        Me.Controls.Add(Me.picWielkiTrygon1)
        Me.Controls.Add(Me.picWielkiTrygon2)
        Me.Controls.Add(Me.picWielkiTrygon3)
        Me.Controls.Add(Me.lblMałe)
        Me.Controls.Add(Me.lblDuże)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSymbolFigury"
        CType(Me.picWielkiTrygon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiTrygon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiTrygon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKrzyż4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKrzyż1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKrzyż3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKrzyż2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPółkrzyż1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPółkrzyż3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPółkrzyż2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrapez1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrapez4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrapez2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrapez3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatDynamiczny1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatDynamiczny2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatDynamiczny3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWachlarz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWachlarz4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWachlarz1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWachlarz3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStella1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStella2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStella3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecBoży3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecBoży1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecBoży2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBumerang3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBumerang1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBumerang2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLatawiec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMistycznyProstokat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMistycznyProstokat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatSyntetyczny1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatSyntetyczny2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBisekstyl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBisekstyl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBisekstyl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecDiabla3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecDiabla1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatTworczy3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatek1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatek2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWieniec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWieniec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWieniec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWieniec5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWieniec4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZamek2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZamek3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZamek1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPetla1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPetla3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPetla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKlatka6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMistycznyProstokat4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatSyntetyczny3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBumerang4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLatawiec4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLatawiec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLatawiec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMistycznyProstokat3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWielkiSekstyl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalecDiabla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatTworczy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrojkatTworczy1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPudlo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPudlo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPudlo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPudlo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLodz3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatek3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLodz1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLodz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTwardy1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTwardy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTwardy3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTwardy4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
