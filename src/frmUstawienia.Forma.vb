' Settings form code that rescales its nested containers and reacts to option changes. Each
' container's Resize handler rebuilds the position, size and font size of a fixed list of child
' controls. It takes design values from the karta arrays and multiplies them by skalaX
' horizontally and skalaY vertically. When a parent handler changes the size of a child container,
' that child's own Resize handler runs in turn, so resizing panForma or panPozostałe cascades down
' the tree. Every layout handler does nothing while blokuj is True. The other handlers keep paired
' options consistent, raise zmianaWed, swap the background image on visibility changes and open
' frmWładztwo.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdAkceptuj As System.Windows.Forms.Button
    Public WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents chkStylXP As System.Windows.Forms.CheckBox
    Friend WithEvents chkCentruj As System.Windows.Forms.CheckBox
    Friend WithEvents fraOrientacja As System.Windows.Forms.GroupBox
    Friend WithEvents optPion As System.Windows.Forms.RadioButton
    Friend WithEvents optPoziom As System.Windows.Forms.RadioButton
    Public WithEvents txtCzas As System.Windows.Forms.TextBox
    Friend WithEvents cmdFormularz As System.Windows.Forms.Button
    Friend WithEvents lblWzorzec As System.Windows.Forms.Button
    ''' <summary>
    ''' Disabled by optTropikalny_CheckedChanged whenever that option changes.
    ''' </summary>
    Public WithEvents cboAyanamsa As System.Windows.Forms.ComboBox
    Friend WithEvents optJalowyTak As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Enabled only while optJalowyTak is checked; see optJalowyTak_CheckedChanged.
    ''' </summary>
    Public WithEvents cboJalowy As System.Windows.Forms.ComboBox
    Friend WithEvents fraSkala As System.Windows.Forms.GroupBox
    Friend WithEvents lblRozdzielczosc As System.Windows.Forms.Label
    ''' <summary>
    ''' Kept mutually exclusive with chkAntiscia by the two CheckedChanged handlers near the end of
    ''' this class.
    ''' </summary>
    Friend WithEvents chkAspektyDomy As System.Windows.Forms.CheckBox

    ' True until wczytajUstawLocal has stored the design layout in the karta arrays.
    Private blokuj As Boolean = True
    ''' <summary>
    ''' Set True when optN, optS, optDashas or cboDashas changes, in either direction; nothing in
    ''' this class sets it back to False.
    ''' </summary>
    Private zmianaWed As Boolean
    ''' <summary>
    ''' Receives lupka on each Deactivate. The Short loop counter declared in fraSkala_Resize hides
    ''' this field inside that method, so that handler never touches it.
    ''' </summary>
    Private skalaFormy As Boolean
    ''' <summary>
    ''' Set False when VisibleChanged applies the niebo5 background and True when it clears the
    ''' background.
    ''' </summary>
    Private wejscie As Boolean

    ''' <summary>
    ''' All five arrays have slots 0 to 134, and the layout handlers here read only slots 76 and up.
    ''' Each handler reads its own block: 76–78, 79–80, 81–85, 86, 87–89, 90–93, 98–106, 107–113,
    ''' 114–115, 116–117, 118–119, 120–122, 123–127, 128–131, 132–133 and 134.
    ''' </summary>
    Private kartaL(134) As Integer 'położenia w kartotece Forms
    Private kartaW(134) As Integer 'szerokość w kartotece Forms
    Private kartaT(134) As Integer 'położenia w kartotece Forms
    Private kartaH(134) As Integer 'wysokość w kartotece Forms
    Private kartaF(134) As Single 'rozmiar czcionki w kartotece Forms

    Private Sub fraObliczeniaWedyjskie_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraObliczeniaWedyjskie.Resize
        Dim wed As Short
        Dim skalaWedyjska() As Windows.Forms.Control
        ' Array position equals slot offset: optDevisional reads slot 90, optDasha 91, optDashas
        ' 92 and cboDashas 93.
        skalaWedyjska = New Windows.Forms.Control() {optDevisional, optDasha, optDashas, cboDashas}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraObliczeniaWedyjskie
        For wed = 0 To 3
            ' Example: kartaL(90) = 24 with skalaX = 1.25 puts optDevisional at Left 30. Left is
            ' an Integer, so any fractional product is rounded when it is assigned.
            skalaWedyjska(wed).Left = kartaL(wed + 90) * skalaX
            skalaWedyjska(wed).Top = kartaT(wed + 90) * skalaY
            skalaWedyjska(wed).Width = kartaW(wed + 90) * skalaX
            skalaWedyjska(wed).Height = kartaH(wed + 90) * skalaY
            ' A new Font is built on each pass, keeping the current name, style and unit and
            ' taking only the size from kartaF times skalaY. The Font constructor throws if that
            ' size is zero or negative, so both factors must stay positive.
            skalaWedyjska(wed).Font = New System.Drawing.Font(skalaWedyjska(wed).Font.Name, (kartaF(wed + 90) * skalaY), skalaWedyjska(wed).Font.Style, skalaWedyjska(wed).Font.Unit)
        Next wed
    End Sub

    Private Sub optN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optN.CheckedChanged
        zmianaWed = True
    End Sub

    Private Sub optS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optS.CheckedChanged
        zmianaWed = True
    End Sub

    Private Sub chkSekundy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSekundy.CheckedChanged
        ' Copied on every change, whether the box is checked or cleared.
        liczSekundy = chkSekundy.Checked
    End Sub

    Private Sub optJalowyTak_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optJalowyTak.CheckedChanged

        cboJalowy.Enabled = optJalowyTak.Checked
        ' When the option is switched on and the box is empty or holds only spaces, a default
        ' entry is filled in; existing text is left as it is.
        If optJalowyTak.Checked And Trim(cboJalowy.Text) = vbNullString Then cboJalowy.Text = "Kwinkunks Tak"

    End Sub

    Private Sub cboDashas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDashas.SelectedIndexChanged
        zmianaWed = True
    End Sub

    Private Sub fraInterpretacje_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraInterpretacje.Resize
        Dim int As Short
        Dim Interpretacje() As Windows.Forms.Control = New Windows.Forms.Control() {lblSortRad, cboInterpretRad, lblSortOkres, cboInterpretTra}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraInterpretacje
        For int = 0 To 3
            ' lblSortRad, cboInterpretRad, lblSortOkres and cboInterpretTra read slots 128 to 131
            ' in that order.
            Interpretacje(int).Left = kartaL(int + 128) * skalaX
            Interpretacje(int).Top = kartaT(int + 128) * skalaY
            Interpretacje(int).Width = kartaW(int + 128) * skalaX
            Interpretacje(int).Height = kartaH(int + 128) * skalaY
            Interpretacje(int).Font = New System.Drawing.Font(Interpretacje(int).Font.Name, (kartaF(int + 128) * skalaY), Interpretacje(int).Font.Style, Interpretacje(int).Font.Unit)
        Next int

    End Sub

    Private Sub panForma_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panForma.Resize
        Dim forma As Short
        ' Slots 98–106. panKolorystyka, fraOrientacja, fraKopie, fraSkala and fraPixele are
        ' containers, so resizing them here fires their own Resize handlers, which place their
        ' children.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {lblKolorForm, panKolorystyka, fraOrientacja, chkAnimacja, chkCentruj, chkStylXP, fraKopie, fraSkala, fraPixele}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na PanelForma
        For forma = 0 To 8
            karta(forma).Left = kartaL(forma + 98) * skalaX
            karta(forma).Top = kartaT(forma + 98) * skalaY
            ' Width and Height are set separately, so a child container whose width and height
            ' both change runs its Resize handler twice, once after each assignment; the second
            ' pass uses the final size.
            karta(forma).Width = kartaW(forma + 98) * skalaX
            karta(forma).Height = kartaH(forma + 98) * skalaY
            karta(forma).Font = New System.Drawing.Font(karta(forma).Font.Name, (kartaF(forma + 98) * skalaY), karta(forma).Font.Style, karta(forma).Font.Unit)
        Next forma

    End Sub

    Private Sub panKolorystyka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panKolorystyka.Resize
        Dim kolor As Short
        ' Slots 107–113. This runs on its own resize and again whenever panForma_Resize changes
        ' the panel's size.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {lblWzorzec, txtPamiec, txtDane, txtMiasta, txtCzas, lblWzór, cmdFormularz}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na panKolorystyka
        For kolor = 0 To 6
            karta(kolor).Left = kartaL(kolor + 107) * skalaX
            karta(kolor).Top = kartaT(kolor + 107) * skalaY
            karta(kolor).Width = kartaW(kolor + 107) * skalaX
            karta(kolor).Height = kartaH(kolor + 107) * skalaY
            karta(kolor).Font = New System.Drawing.Font(karta(kolor).Font.Name, (kartaF(kolor + 107) * skalaY), karta(kolor).Font.Style, karta(kolor).Font.Unit)
        Next kolor

    End Sub

    Private Sub fraOrientacja_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraOrientacja.Resize
        Dim orientacja As Short
        ' optPion reads slot 114 and optPoziom slot 115.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optPion, optPoziom}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraOrientacja
        For orientacja = 0 To 1
            karta(orientacja).Left = kartaL(orientacja + 114) * skalaX
            karta(orientacja).Top = kartaT(orientacja + 114) * skalaY
            karta(orientacja).Width = kartaW(orientacja + 114) * skalaX
            karta(orientacja).Height = kartaH(orientacja + 114) * skalaY
            karta(orientacja).Font = New System.Drawing.Font(karta(orientacja).Font.Name, (kartaF(orientacja + 114) * skalaY), karta(orientacja).Font.Style, karta(orientacja).Font.Unit)
        Next orientacja

    End Sub

    Private Sub optDashas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDashas.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, so the combo is enabled and the
        ' flag raised in either case.
        cboDashas.Enabled = True
        zmianaWed = True
    End Sub

    Private Sub optTropikalny_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTropikalny.CheckedChanged
        ' Also runs when optTropikalny is unchecked, since CheckedChanged fires both ways.
        frmAstrolog.mnuSfera.Enabled = True
        cboAyanamsa.Enabled = False

    End Sub

    Private Sub fraKopie_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraKopie.Resize
        Dim kopia As Short
        ' chkMiniatury reads slot 116 and chkLista slot 117.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {chkMiniatury, chkLista}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraKopie
        For kopia = 0 To 1
            karta(kopia).Left = kartaL(kopia + 116) * skalaX
            karta(kopia).Top = kartaT(kopia + 116) * skalaY
            karta(kopia).Width = kartaW(kopia + 116) * skalaX
            karta(kopia).Height = kartaH(kopia + 116) * skalaY
            karta(kopia).Font = New System.Drawing.Font(karta(kopia).Font.Name, (kartaF(kopia + 116) * skalaY), karta(kopia).Font.Style, karta(kopia).Font.Unit)
        Next kopia

    End Sub

    Private Sub fraSkala_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraSkala.Resize
        Dim skalaFormy As Short
        ' lblSkala and lblZalecana read slots 118 and 119. The loop counter skalaFormy is local
        ' and hides the Boolean field of the same name.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {lblSkala, lblZalecana}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraSkala
        For skalaFormy = 0 To 1
            karta(skalaFormy).Left = kartaL(skalaFormy + 118) * skalaX
            karta(skalaFormy).Top = kartaT(skalaFormy + 118) * skalaY
            karta(skalaFormy).Width = kartaW(skalaFormy + 118) * skalaX
            karta(skalaFormy).Height = kartaH(skalaFormy + 118) * skalaY
            karta(skalaFormy).Font = New System.Drawing.Font(karta(skalaFormy).Font.Name, (kartaF(skalaFormy + 118) * skalaY), karta(skalaFormy).Font.Style, karta(skalaFormy).Font.Unit)
        Next skalaFormy

    End Sub

    Private Sub fraPixele_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPixele.Resize
        Dim piksele As Short
        ' Slots 120 to 122 for the three labels.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {lblRozdzielczosc, lblSkalaTekstu, lblwSkali}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraPixele
        For piksele = 0 To 2
            karta(piksele).Left = kartaL(piksele + 120) * skalaX
            karta(piksele).Top = kartaT(piksele + 120) * skalaY
            karta(piksele).Width = kartaW(piksele + 120) * skalaX
            karta(piksele).Height = kartaH(piksele + 120) * skalaY
            karta(piksele).Font = New System.Drawing.Font(karta(piksele).Font.Name, (kartaF(piksele + 120) * skalaY), karta(piksele).Font.Style, karta(piksele).Font.Unit)
        Next piksele

    End Sub

    Private Sub fraZapisPDF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraZapisPDF.Resize
        Dim piksele As Short
        ' One control at slot 134, the last index of the karta arrays.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {chkPDF}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraZapisPDF
        For piksele = 0 To 0
            karta(piksele).Left = kartaL(piksele + 134) * skalaX
            karta(piksele).Top = kartaT(piksele + 134) * skalaY
            karta(piksele).Width = kartaW(piksele + 134) * skalaX
            karta(piksele).Height = kartaH(piksele + 134) * skalaY
            karta(piksele).Font = New System.Drawing.Font(karta(piksele).Font.Name, (kartaF(piksele + 134) * skalaY), karta(piksele).Font.Style, karta(piksele).Font.Unit)
        Next piksele

    End Sub

    Private Sub frmUstawienia_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' Records lupka each time the form loses activation.
        skalaFormy = lupka

    End Sub

    Private Sub frmUstawienia_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Traces: shown as Ustawienia with any background other than dark grey (64,64,64) gets
        ' niebo5. Hidden while lupka is True and forma is not Ustawienia clears the image. With
        ' the dark grey background the first branch fails and the second always clears it. Any
        ' other case leaves the image and wejscie unchanged. Color equality also compares name
        ' state, so a named colour with the same components does not match.
        If Visible = True And forma = "Ustawienia" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo5
            wejscie = False
        ElseIf (lupka = True And forma <> "Ustawienia" And Visible = False) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If

    End Sub

    Private Sub optDefiniowane_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDefiniowane.Click

        ' Runs only when the option ends up checked and blokklik is False. iDruk(9) is set to 3
        ' before WczytajWladztwo is called.
        If optDefiniowane.Checked = True And blokklik = False Then
            iDruk(9) = 3
            Call WczytajWladztwo()
            ' Both this form and frmAstrolog are hidden before the caption is changed, so the new
            ' title is in place before frmWładztwo and frmAstrolog are shown.
            Me.Hide()
            frmAstrolog.Hide()
            tytuł = "W Ł A D Z T W O   P L A N E T A R N E   D E F I N I O W A N E   P R Z E Z   U Ż Y T K O W N I K A"
            Me.Text = ("ASTROLOG  5.0      " & tytuł)
            ' While blokuj is still True the method returns here: both forms are left hidden and
            ' frmWładztwo is not shown.
            If blokuj = True Then Exit Sub
            frmWładztwo.Show()
            frmAstrolog.Show()
        End If
    End Sub

    Private Sub chkAntiscia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAntiscia.CheckedChanged
        ' Trace: with chkAspektyDomy already on, checking chkAntiscia shows the message and clears
        ' chkAntiscia. Clearing it raises this handler again, but the condition is then False, so
        ' there is no loop.
        If chkAspektyDomy.Checked = True And chkAntiscia.Checked = True Then MsgBox("Ze względu na ogranoczone miejsce, możesz wybrać albo powiększoną tabelę aspektów o aspekty do domów albo tabelkę Antiscii", MsgBoxStyle.Information, "Ustawienia w opcjach menu programu, które są zapisywane") : chkAntiscia.Checked = False

    End Sub

    Private Sub chkAspektyDomy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAspektyDomy.CheckedChanged
        ' Same rule from the other side: the box just checked is the one cleared, and the earlier
        ' choice stays.
        If chkAspektyDomy.Checked = True And chkAntiscia.Checked = True Then MsgBox("Ze względu na ogranoczone miejsce, możesz wybrać albo powiększoną tabelę aspektów o aspekty do domów albo tabelkę Antiscii", MsgBoxStyle.Information, "Ustawienia w opcjach menu programu, które są zapisywane") : chkAspektyDomy.Checked = False

    End Sub

    Private Sub fraProgPryKlucz_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraProgPryKlucz.Resize
        Dim proga As Short
        ' optKluczPrymNaibod, optKluczPlacidus and optKluczPtolemeusz read slots 76, 77 and 78.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optKluczPrymNaibod, optKluczPlacidus, optKluczPtolemeusz}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraProgPryKlucz
        For proga = 0 To 2
            karta(proga).Left = kartaL(proga + 76) * skalaX
            karta(proga).Top = kartaT(proga + 76) * skalaY
            karta(proga).Width = kartaW(proga + 76) * skalaX
            karta(proga).Height = kartaH(proga + 76) * skalaY
            karta(proga).Font = New System.Drawing.Font(karta(proga).Font.Name, (kartaF(proga + 76) * skalaY), karta(proga).Font.Style, karta(proga).Font.Unit)
        Next proga

    End Sub

    Private Sub fraŁuk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraŁuk.Resize
        Dim łukp As Short
        ' optŁukStopnie reads slot 79 and optŁukDziesiętny slot 80.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optŁukStopnie, optŁukDziesiętny}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraŁuk
        For łukp = 0 To 1
            karta(łukp).Left = kartaL(łukp + 79) * skalaX
            karta(łukp).Top = kartaT(łukp + 79) * skalaY
            karta(łukp).Width = kartaW(łukp + 79) * skalaX
            karta(łukp).Height = kartaH(łukp + 79) * skalaY
            karta(łukp).Font = New System.Drawing.Font(karta(łukp).Font.Name, (kartaF(łukp + 79) * skalaY), karta(łukp).Font.Style, karta(łukp).Font.Unit)
        Next łukp

    End Sub

    Private Sub FraProgSekTer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraProgSekTer.Resize
        Dim proga As Short
        ' Five options read slots 81 to 85 in array order.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optKluczTime, optKLuczArcRa, optKluczRAMC361, optKluczSekTerNaibod, optKluczSolar}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na FraProgSekTer
        For proga = 0 To 4
            karta(proga).Left = kartaL(proga + 81) * skalaX
            karta(proga).Top = kartaT(proga + 81) * skalaY
            karta(proga).Width = kartaW(proga + 81) * skalaX
            karta(proga).Height = kartaH(proga + 81) * skalaY
            karta(proga).Font = New System.Drawing.Font(karta(proga).Font.Name, (kartaF(proga + 81) * skalaY), karta(proga).Font.Style, karta(proga).Font.Unit)
        Next proga

    End Sub

    Private Sub fraArabskie_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraArabskie.Resize
        Dim proga As Short
        ' chkUrodzenie alone reads slot 86.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {chkUrodzenie}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraArabskie
        For proga = 0 To 0
            karta(proga).Left = kartaL(proga + 86) * skalaX
            karta(proga).Top = kartaT(proga + 86) * skalaY
            karta(proga).Width = kartaW(proga + 86) * skalaX
            karta(proga).Height = kartaH(proga + 86) * skalaY
            karta(proga).Font = New System.Drawing.Font(karta(proga).Font.Name, (kartaF(proga + 86) * skalaY), karta(proga).Font.Style, karta(proga).Font.Unit)
        Next proga

    End Sub

    Private Sub fraBiodynamika_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraBiodynamika.Resize
        Dim proga As Short
        ' optKonstelacyjny, optStały and optZmienny read slots 87 to 89.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optKonstelacyjny, optStały, optZmienny}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na fraBiodynamika
        For proga = 0 To 2
            karta(proga).Left = kartaL(proga + 87) * skalaX
            karta(proga).Top = kartaT(proga + 87) * skalaY
            karta(proga).Width = kartaW(proga + 87) * skalaX
            karta(proga).Height = kartaH(proga + 87) * skalaY
            karta(proga).Font = New System.Drawing.Font(karta(proga).Font.Name, (kartaF(proga + 87) * skalaY), karta(proga).Font.Style, karta(proga).Font.Unit)
        Next proga

    End Sub

    Private Sub panPozostałe_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panPozostałe.Resize
        Dim plik As Short
        ' Slots 123–127. fraInterpretacje, fraWydruk and fraZapisPDF are containers, so resizing
        ' them here runs their own handlers for slots 128–134.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {fraInterpretacje, fraWydruk, fraZapisPDF, cmdAnuluj, cmdAkceptuj}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki na panPozostałe
        For plik = 0 To 4
            karta(plik).Left = kartaL(plik + 123) * skalaX
            karta(plik).Top = kartaT(plik + 123) * skalaY
            karta(plik).Width = kartaW(plik + 123) * skalaX
            karta(plik).Height = kartaH(plik + 123) * skalaY
            karta(plik).Font = New System.Drawing.Font(karta(plik).Font.Name, (kartaF(plik + 123) * skalaY), karta(plik).Font.Style, karta(plik).Font.Unit)
        Next plik

    End Sub

    Private Sub fraWydruk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraWydruk.Resize
        Dim wydruk As Short
        ' optDrukKolor reads slot 132 and optDrukMono slot 133.
        Dim karta() As Windows.Forms.Control = New Windows.Forms.Control() {optDrukKolor, optDrukMono}

        If blokuj = True Then Exit Sub
        'umieszczamy kontrolki Wydruk
        For wydruk = 0 To 1
            karta(wydruk).Left = kartaL(wydruk + 132) * skalaX
            karta(wydruk).Top = kartaT(wydruk + 132) * skalaY
            karta(wydruk).Width = kartaW(wydruk + 132) * skalaX
            karta(wydruk).Height = kartaH(wydruk + 132) * skalaY
            karta(wydruk).Font = New System.Drawing.Font(karta(wydruk).Font.Name, (kartaF(wydruk + 132) * skalaY), karta(wydruk).Font.Style, karta(wydruk).Font.Unit)
        Next wydruk

    End Sub

    Private Sub chkPDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPDF.CheckedChanged
        ' Checking the box does nothing more; only clearing it shows the warning.
        If chkPDF.Checked Then Exit Sub
        ' The message box offers only OK and its result is not used, so the box stays cleared
        ' whatever the user does.
        MsgBox("Nadawanie nazw plikom jezt nieodzowne do poprawnego zapisu kopii ekranowych" & vbNewLine & "Czy jesteś pewien, że chcesz z nich zrezygnować?", MsgBoxStyle.Exclamation, "NADAWANIE NAZWY PLIKOM PDF i PNG")

    End Sub

End Class
