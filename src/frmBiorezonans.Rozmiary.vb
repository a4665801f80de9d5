' Sizes and places the Human Design window inside the main frmAstrolog window, then rescales its
' child controls to match. Load applies the shared colour settings and menu state, then reads the
' data. Activated and Resize work out skalaX and skalaY against a base size of 990 by 640. Resize
' then moves each top-level control using the kartaL, kartaT, kartaW, kartaH and kartaF arrays.
' When that loop resizes panKanały, panOpis, the two header panels and the two grids, their own
' Resize handlers run and reuse the scale just computed. The flags lupka, skalaFormy, blokuj,
' blokResize and wejscie decide whether a pass runs at all, and a window without an MDI parent can
' save itself as a PNG when double-clicked.
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmBiorezonans
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the current lupka mode as already applied, so the next Resize exits at the no-change
    ''' check unless lupka flips while the form is inactive.
    ''' </summary>
    Private Sub frmBiorezonans_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmBiorezonans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default My.Forms instance is docked in frmAstrolog here, whatever kopiuj held when
        ' it was constructed.
        If Me Is My.Forms.frmBiorezonans Then MdiParent = frmAstrolog
        forma = "Human Design"
        ' With the (64,64,64) background choice the image is dropped and the plain colour shows;
        ' any other choice keeps the image and puts a dark navy BackColor behind it.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
        Else
            BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' The panels, the two headings and fraCentrum1 to fraCentrum7 take the wybraneDane colour;
        ' fraCentrum8 and fraCentrum9 are not touched here.
        panKanały.BackColor = wybraneDane
        panOpis.BackColor = wybraneDane
        lblBramy.BackColor = wybraneDane
        lblCentra.BackColor = wybraneDane
        fraCentrum1.BackColor = wybraneDane
        fraCentrum2.BackColor = wybraneDane
        fraCentrum3.BackColor = wybraneDane
        fraCentrum4.BackColor = wybraneDane
        fraCentrum5.BackColor = wybraneDane
        fraCentrum6.BackColor = wybraneDane
        fraCentrum7.BackColor = wybraneDane
        ' Marks the mode as laid out, so a later Resize with lupka unchanged does no layout work.
        skalaFormy = lupka
        menuHide()
        przyciski()
        menuNie()
        frmAstrolog.mnuKopia.Enabled = True
        frmAstrolog.mnuObraz.Enabled = True
        frmAstrolog.mnuNowy.Enabled = True
        frmAstrolog.mnuMenu.Enabled = True
        wpiszTytuł()

        wczytajDaneLocal()
        wczytajPlanety()
    End Sub

    Private Sub frmBiorezonans_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The form is pinned to the top-left corner each time it gains focus.
        Left = 0
        Top = 0
        forma = "Human Design"
        ' String comparison with Nothing in Visual Basic is a test against an empty string, so any
        ' caption text makes this exit and the window keeps its size.
        If blokResize Or Text <> Nothing Then Exit Sub
        ' Outside lupka mode the main window is forced to 1010 by 710. The lines below then make
        ' this form exactly 990 by 640, the size the karta values are measured against, so both
        ' scales come out as 1.
        If Not lupka Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 70
        ' skalaF is the smaller scale, so fonts follow the tighter dimension. Example: a main
        ' window of 1530 by 710 gives 1510 by 640, so skalaX is about 1.53, skalaY is 1 and skalaF
        ' is 1.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 640
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
    End Sub

    Private Sub frmBiorezonans_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Slot i pairs with karta entry i. The arrays hold 0 to 20 for these controls, 21 to 155
        ' for panKanały, 156 to 171 for panOpis and 172 to 235 for the gate labels, so inserting a
        ' control means shifting every later offset.
        Dim kontrolki(20) As Control
        kontrolki(0) = panWcielenie
        kontrolki(1) = lblProjekt
        kontrolki(2) = panUrodzenie
        kontrolki(3) = lblOsobowość
        kontrolki(4) = dgvTabela1
        kontrolki(5) = dgvTabela2
        kontrolki(6) = lblBramy
        kontrolki(7) = txtBramy
        kontrolki(8) = panKanały
        kontrolki(9) = lblCentra
        kontrolki(10) = fraCentrum1
        kontrolki(11) = fraCentrum2
        kontrolki(12) = fraCentrum3
        kontrolki(13) = fraCentrum4
        kontrolki(14) = fraCentrum5
        kontrolki(15) = fraCentrum6
        kontrolki(16) = fraCentrum7
        kontrolki(17) = fraCentrum8
        kontrolki(18) = fraCentrum9
        kontrolki(19) = panOpis
        kontrolki(20) = lblCopy

        ' The 64 gate labels read karta entries from 172 onward.
        Dim kontrolkiL(63) As Label
        kontrolkiL(0) = lbl1
        kontrolkiL(1) = lbl2
        kontrolkiL(2) = lbl3
        kontrolkiL(3) = lbl4
        kontrolkiL(4) = lbl5
        kontrolkiL(5) = lbl6
        kontrolkiL(6) = lbl7
        kontrolkiL(7) = lbl8
        kontrolkiL(8) = lbl9
        kontrolkiL(9) = lbl10
        kontrolkiL(10) = lbl11
        kontrolkiL(11) = lbl12
        kontrolkiL(12) = lbl13
        kontrolkiL(13) = lbl14
        kontrolkiL(14) = lbl15
        kontrolkiL(15) = lbl16
        kontrolkiL(16) = lbl17
        kontrolkiL(17) = lbl18
        kontrolkiL(18) = lbl19
        kontrolkiL(19) = lbl20
        kontrolkiL(20) = lbl21
        kontrolkiL(21) = lbl22
        kontrolkiL(22) = lbl23
        kontrolkiL(23) = lbl24
        kontrolkiL(24) = lbl25
        kontrolkiL(25) = lbl26
        kontrolkiL(26) = lbl27
        kontrolkiL(27) = lbl28
        kontrolkiL(28) = lbl29
        kontrolkiL(29) = lbl30
        kontrolkiL(30) = lbl31
        kontrolkiL(31) = lbl32
        kontrolkiL(32) = lbl33
        kontrolkiL(33) = lbl34
        kontrolkiL(34) = lbl35
        kontrolkiL(35) = lbl36
        kontrolkiL(36) = lbl37
        kontrolkiL(37) = lbl38
        kontrolkiL(38) = lbl39
        kontrolkiL(39) = lbl40
        kontrolkiL(40) = lbl41
        kontrolkiL(41) = lbl42
        kontrolkiL(42) = lbl43
        kontrolkiL(43) = lbl44
        kontrolkiL(44) = lbl45
        kontrolkiL(45) = lbl46
        kontrolkiL(46) = lbl47
        kontrolkiL(47) = lbl48
        kontrolkiL(48) = lbl49
        kontrolkiL(49) = lbl50
        kontrolkiL(50) = lbl51
        kontrolkiL(51) = lbl52
        kontrolkiL(52) = lbl53
        kontrolkiL(53) = lbl54
        kontrolkiL(54) = lbl55
        kontrolkiL(55) = lbl56
        kontrolkiL(56) = lbl57
        kontrolkiL(57) = lbl58
        kontrolkiL(58) = lbl59
        kontrolkiL(59) = lbl60
        kontrolkiL(60) = lbl61
        kontrolkiL(61) = lbl62
        kontrolkiL(62) = lbl63
        kontrolkiL(63) = lbl64

        forma = "Human Design"
        If blokResize Or Text <> Nothing Then Exit Sub
        Left = 0
        Top = 0
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 70
        ' Only lupka mode scales to the window; otherwise the layout stays at base size whatever
        ' the window size.
        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 640
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
            skalaF = 1
        End If
        ' In lupka mode with blokuj set, the main window is made fully transparent, wyrazOpa is
        ' set, Timer1 is started and the data is reread. While blokuj stays set, the layout loops
        ' below are skipped.
        If blokuj And lupka Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajDaneLocal()
        End If
        ' True when lupka differs from the mode last recorded in skalaFormy.
        zmianaRozmiaru = lupka <> skalaFormy
        ' Switching into lupka mode at exactly scale 1 only drops the background image and leaves
        ' the controls where they are.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            BackgroundImage = Nothing
            Exit Sub
        End If
        ' Exits when this form's width or height is 0, and when the recorded mode already matches
        ' lupka, so repeated Resize events with no mode change do nothing.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And Not zmianaRozmiaru) Then Exit Sub
        ' During a mode change with a non-grey choice, the image is removed before the controls
        ' move.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then BackgroundImage = Nothing
        If Not blokuj Then
            For i As Int16 = 0 To 20
                ' Each value is the base geometry times the scale. A fractional product is rounded
                ' to an Integer with halves going to even, so 22.5 becomes 22.
                kontrolki(i).Left = kartaL(i) * skalaX
                kontrolki(i).Top = kartaT(i) * skalaY
                kontrolki(i).Width = kartaW(i) * skalaX
                kontrolki(i).Height = kartaH(i) * skalaY
                ' The font size is the base size times skalaF, keeping name, style and unit; a new
                ' Font is built on every pass.
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i) * skalaF, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
            For i As Int16 = 0 To 63
                ' Gate label i reads entry i + 172 for position, height and font, and entry 172
                ' for width.
                kontrolkiL(i).Left = kartaL(i + 172) * skalaX
                kontrolkiL(i).Top = kartaT(i + 172) * skalaY
                kontrolkiL(i).Width = kartaW(172) * skalaX
                kontrolkiL(i).Height = kartaH(i + 172) * skalaY
                kontrolkiL(i).Font = New Font(kontrolkiL(i).Font.Name, kartaF(i + 172) * skalaF, kontrolkiL(i).Font.Style, kontrolkiL(i).Font.Unit)
            Next i
        End If
        ' The sky image is put back only when both scales are 1 or both exceed 1, the grey choice
        ' is off and wejscie is clear.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then BackgroundImage = My.Resources.niebo_blue
        ' Both assignments after Then belong to the If. With either scale below 1, skalaFormy
        ' keeps the old mode, so later Resize events lay the form out again.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then zmianaRozmiaru = False : skalaFormy = lupka
    End Sub

    ''' <summary>
    ''' Showing this form with a non-grey choice restores the image and clears wejscie. Hiding it in
    ''' lupka mode while forma names another form, or any grey choice, drops the image and sets
    ''' wejscie, which stops Resize from putting it back.
    ''' </summary>
    Private Sub frmBiorezonans_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible And forma = "Human Design" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            BackgroundImage = My.Resources.niebo_blue
            wejscie = False
        ElseIf (lupka And forma <> "Human Design" And Not Visible) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    ''' <summary>
    ''' Runs when the main Resize loop changes panKanały's size, so it reuses the skalaX and skalaY
    ''' set there. Slot i maps to karta entry i + 21, covering 21 to 155, and fonts scale by skalaY.
    ''' </summary>
    Private Sub panKanały_Resize(sender As Object, e As EventArgs) Handles panKanały.Resize
        Dim kontrolki(134) As Control
        kontrolki(0) = lblKanały
        kontrolki(1) = hex1
        kontrolki(2) = hex2
        kontrolki(3) = hex3
        kontrolki(4) = hex4
        kontrolki(5) = hex5
        kontrolki(6) = hex6
        kontrolki(7) = hex7
        kontrolki(8) = hex8
        kontrolki(9) = hex9
        kontrolki(10) = hex10
        kontrolki(11) = hex11
        kontrolki(12) = hex12
        kontrolki(13) = hex13
        kontrolki(14) = hex14
        kontrolki(15) = hex15
        kontrolki(16) = hex16
        kontrolki(17) = hex17
        kontrolki(18) = hex18
        kontrolki(19) = hex19
        kontrolki(20) = hex20
        kontrolki(21) = hex21
        kontrolki(22) = hex22
        kontrolki(23) = hex23
        kontrolki(24) = hex24
        kontrolki(25) = hex25
        kontrolki(26) = hex26
        kontrolki(27) = hex27
        kontrolki(28) = hex28
        kontrolki(29) = hex29
        kontrolki(30) = hex30
        kontrolki(31) = hex31
        kontrolki(32) = hex32
        kontrolki(33) = hex33
        kontrolki(34) = hex34
        kontrolki(35) = hex35
        kontrolki(36) = hex36
        kontrolki(37) = hex37
        kontrolki(38) = hex38
        kontrolki(39) = hex39
        kontrolki(40) = hex40
        kontrolki(41) = hex41
        kontrolki(42) = hex42
        kontrolki(43) = hex43
        kontrolki(44) = hex44
        kontrolki(45) = hex45
        kontrolki(46) = hex46
        kontrolki(47) = hex47
        kontrolki(48) = hex48
        kontrolki(49) = hex49
        kontrolki(50) = hex50
        kontrolki(51) = hex51
        kontrolki(52) = hex52
        kontrolki(53) = hex53
        kontrolki(54) = hex54
        kontrolki(55) = hex55
        kontrolki(56) = hex56
        kontrolki(57) = hex57
        kontrolki(58) = hex58
        kontrolki(59) = hex59
        kontrolki(60) = hex60
        kontrolki(61) = hex61
        kontrolki(62) = hex62
        kontrolki(63) = hex63
        kontrolki(64) = hex64
        kontrolki(65) = hex34a
        kontrolki(66) = hex57a
        kontrolki(67) = lin1
        kontrolki(68) = lin2
        kontrolki(69) = lin3
        kontrolki(70) = lin4
        kontrolki(71) = lin5
        kontrolki(72) = lin6
        kontrolki(73) = lin7
        kontrolki(74) = lin8
        kontrolki(75) = lin9
        kontrolki(76) = lin10
        kontrolki(77) = lin11
        kontrolki(78) = lin12
        kontrolki(79) = lin13
        kontrolki(80) = lin14
        kontrolki(81) = lin15
        kontrolki(82) = lin16
        kontrolki(83) = lin17
        kontrolki(84) = lin18
        kontrolki(85) = lin19
        kontrolki(86) = lin20
        kontrolki(87) = lin21
        kontrolki(88) = lin22
        kontrolki(89) = lin23
        kontrolki(90) = lin24
        kontrolki(91) = lin25
        kontrolki(92) = lin26
        kontrolki(93) = lin27
        kontrolki(94) = lin28
        kontrolki(95) = lin29
        kontrolki(96) = lin30
        kontrolki(97) = lin31
        kontrolki(98) = lin32
        kontrolki(99) = lin33
        kontrolki(100) = lin34
        kontrolki(101) = lin35
        kontrolki(102) = lin36
        kontrolki(103) = lin37
        kontrolki(104) = lin38
        kontrolki(105) = lin39
        kontrolki(106) = lin40
        kontrolki(107) = lin41
        kontrolki(108) = lin42
        kontrolki(109) = lin43
        kontrolki(110) = lin44
        kontrolki(111) = lin45
        kontrolki(112) = lin46
        kontrolki(113) = lin47
        kontrolki(114) = lin48
        kontrolki(115) = lin49
        kontrolki(116) = lin50
        kontrolki(117) = lin51
        kontrolki(118) = lin52
        kontrolki(119) = lin53
        kontrolki(120) = lin54
        kontrolki(121) = lin55
        kontrolki(122) = lin56
        kontrolki(123) = lin57
        kontrolki(124) = lin58
        kontrolki(125) = lin59
        kontrolki(126) = lin60
        kontrolki(127) = lin61
        kontrolki(128) = lin62
        kontrolki(129) = lin63
        kontrolki(130) = lin64
        kontrolki(131) = lin10a
        kontrolki(132) = lin20a
        kontrolki(133) = lin34a
        kontrolki(134) = lin57a
        If Not blokuj Then
            For i As Int16 = 0 To 134
                kontrolki(i).Left = kartaL(i + 21) * skalaX
                kontrolki(i).Top = kartaT(i + 21) * skalaY
                kontrolki(i).Width = kartaW(i + 21) * skalaX
                kontrolki(i).Height = kartaH(i + 21) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 21) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Same scheme for the sixteen label and text pairs, reading karta entries 156 to 171.
    ''' </summary>
    Private Sub panOpis_Resize(sender As Object, e As EventArgs) Handles panOpis.Resize
        Dim kontrolki(15) As Control
        kontrolki(0) = lblTyp
        kontrolki(1) = txtTyp
        kontrolki(2) = lblDefinicja
        kontrolki(3) = txtDefinicja
        kontrolki(4) = lblStrategia
        kontrolki(5) = txtStrategia
        kontrolki(6) = lblAutorytet
        kontrolki(7) = txtAutorytet
        kontrolki(8) = lblMotyw
        kontrolki(9) = txtMotyw
        kontrolki(10) = lblKlucz
        kontrolki(11) = txtKlucz
        kontrolki(12) = lblAura
        kontrolki(13) = txtAura
        kontrolki(14) = lblProfil
        kontrolki(15) = txtProfil

        If Not blokuj Then
            For i As Int16 = 0 To 15
                kontrolki(i).Left = kartaL(i + 156) * skalaX
                kontrolki(i).Top = kartaT(i + 156) * skalaY
                kontrolki(i).Width = kartaW(i + 156) * skalaX
                kontrolki(i).Height = kartaH(i + 156) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 156) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' The header panels use fixed base numbers rather than the karta arrays. At skalaY 1.2 the
    ''' 24-pixel height becomes 28.8, stored as 29, and the 15.75-point font becomes 18.9 points.
    ''' </summary>
    Private Sub panWcielenie_Resize(sender As Object, e As EventArgs) Handles panWcielenie.Resize
        lblWcielenie.Left = 15 * skalaX
        lblWcielenie.Top = 6 * skalaY
        lblWcielenie.Width = 103 * skalaX
        lblWcielenie.Height = 24 * skalaY
        lblWcielenie.Font = New Font(lblWcielenie.Font.Name, 15.75 * skalaY, lblWcielenie.Font.Style, lblWcielenie.Font.Unit)
        lblDataW.Left = 15 * skalaX
        lblDataW.Top = 32 * skalaY
        lblDataW.Width = 55 * skalaX
        lblDataW.Height = 24 * skalaY
        lblDataW.Font = New Font(lblWcielenie.Font.Name, 15.75 * skalaY, lblWcielenie.Font.Style, lblWcielenie.Font.Unit)
    End Sub
    ''' <summary>
    ''' Uses the same offsets as panWcielenie_Resize and builds its fonts from lblWcielenie's font.
    ''' </summary>
    Private Sub panUrodzenie_Resize(sender As Object, e As EventArgs) Handles panUrodzenie.Resize
        lblOsoba.Left = 15 * skalaX
        lblOsoba.Top = 6 * skalaY
        lblOsoba.Width = 72 * skalaX
        lblOsoba.Height = 24 * skalaY
        lblOsoba.Font = New Font(lblWcielenie.Font.Name, 15.75 * skalaY, lblWcielenie.Font.Style, lblWcielenie.Font.Unit)
        lblData.Left = 15 * skalaX
        lblData.Top = 32 * skalaY
        lblData.Width = 55 * skalaX
        lblData.Height = 24 * skalaY
        lblData.Font = New Font(lblWcielenie.Font.Name, 15.75 * skalaY, lblWcielenie.Font.Style, lblWcielenie.Font.Unit)
    End Sub

    ''' <summary>
    ''' Column widths scale by skalaX from bases of 2, 30, 130, 50 and 41. Every font scales by
    ''' skalaY from 11.25 points, with the sign column in Astrolog4 and the rest in Arial.
    ''' </summary>
    Private Sub dgvTabela1_Resize(sender As Object, e As EventArgs) Handles dgvTabela1.Resize
        dgvTabela1.ColumnHeadersDefaultCellStyle.Font = New Font(dgvTabela1.ColumnHeadersDefaultCellStyle.Font.Name, 11.25 * skalaY, dgvTabela1.ColumnHeadersDefaultCellStyle.Font.Style, dgvTabela1.ColumnHeadersDefaultCellStyle.Font.Unit)
        colPlaneta.Width = 2 * skalaX
        colZnak.Width = 30 * skalaX
        colZnak.DefaultCellStyle.Font = New Font("Astrolog4", 11.25 * skalaY)
        colPozycja.Width = 130 * skalaX
        colPozycja.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        colHex.Width = 50 * skalaX
        colHex.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        colLinia.Width = 41 * skalaX
        colLinia.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        colKolor.Width = 41 * skalaX
        colKolor.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        colTon.Width = 41 * skalaX
        colTon.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        colBaza.Width = 41 * skalaX
        colBaza.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
    End Sub

    ''' <summary>
    ''' Same widths and fonts as dgvTabela1_Resize, so the two tables keep matching columns.
    ''' </summary>
    Private Sub dgvTabela2_Resize(sender As Object, e As EventArgs) Handles dgvTabela2.Resize
        dgvTabela2.ColumnHeadersDefaultCellStyle.Font = New Font(dgvTabela2.ColumnHeadersDefaultCellStyle.Font.Name, 11.25 * skalaY, dgvTabela2.ColumnHeadersDefaultCellStyle.Font.Style, dgvTabela2.ColumnHeadersDefaultCellStyle.Font.Unit)
        DataGridViewTextBoxColumn1.Width = 2 * skalaX
        colOzn.Width = 30 * skalaX
        colOzn.DefaultCellStyle.Font = New Font("Astrolog4", 11.25 * skalaY)
        DataGridViewTextBoxColumn2.Width = 130 * skalaX
        DataGridViewTextBoxColumn2.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        DataGridViewTextBoxColumn3.Width = 50 * skalaX
        DataGridViewTextBoxColumn3.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        DataGridViewTextBoxColumn4.Width = 41 * skalaX
        DataGridViewTextBoxColumn4.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        DataGridViewTextBoxColumn5.Width = 41 * skalaX
        DataGridViewTextBoxColumn5.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        DataGridViewTextBoxColumn6.Width = 41 * skalaX
        DataGridViewTextBoxColumn6.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        DataGridViewTextBoxColumn7.Width = 41 * skalaX
        DataGridViewTextBoxColumn7.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
    End Sub

    ''' <summary>
    ''' Only a window without an MDI parent reacts. The first three caption characters pick the
    ''' kopiaHor entry used as the file name in the startup folder's Kopie ekranowe directory; a
    ''' caption shorter than three characters makes Substring throw.
    ''' </summary>
    Private Sub frmBiorezonans_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        If MdiParent Is Nothing Then
            kopiaAkt = Text.Substring(0, 3)
            kopiaOrient = True
            sciezynka = Windows.Forms.Application.StartupPath + "\Kopie ekranowe\" + kopiaHor(kopiaAkt)
            ' The image comes from frmAstrolog.GetDecoratedFormImage and is disposed by Using once
            ' it has been written as PNG.
            Using obraz As Image = frmAstrolog.GetDecoratedFormImage
                obraz.Save(sciezynka, Imaging.ImageFormat.Png)
            End Using
            ' Style 64 shows the information icon; kopiaDruk is then set for this copy.
            MsgBox("Obraz kopii zapisano w pliku " + sciezynka, 64, "Zapis bitmapy w formacie Png")
            kopiaDruk(kopiaAkt) = True
        End If
    End Sub

    Private Sub frmBiorezonans_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The caption prefix must convert to a Byte from 0 to 255, or CByte throws. That kopiaHor
        ' slot, the same one DoubleClick reads, is then overwritten with the removal text.
        If MdiParent Is Nothing Then kopiaHor(CByte(Text.Substring(0, 3))) = "usunięto z paska"
    End Sub
End Class
