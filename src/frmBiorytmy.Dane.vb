' Collects the birth data of one or two people for biorhythm charts, lets the user pick a month or
' a year to show, and then hides itself so that frm1 can take over. The handlers share
' module-level state rather than passing arguments. bior holds the mode: 1 or 3 come from the
' individual or partner option, and the draw button turns them into 2 or 4 when a year is chosen.
' y, m, d, g, f and skd hold the birth moment being edited, and cmdWprowadzDane copies them, with
' the computed jd, into the person-1 or person-2 slot. A person is loaded from the list only after
' the DropDown handler has filled cboOsoby and set osobyWczyt to 1.
Partial Public Class frmBiorytmy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns each cycle's position into a one-character mark. The physical, emotional and
    ''' intellectual blocks use the same thresholds as the generic block with cykl = 23, 28 and 33:
    ''' "0" within half a day of the start or end, "X" near the midpoint, "~" near three quarters,
    ''' "^" near one quarter, "+" in the rest of the first half and character code 150 in the rest
    ''' of the second. The tests run in that order, so the narrow bands win over "+". Example: fiz =
    ''' 8 misses every band and is below 11, giving "+"; fiz = 14 gives character 150.
    ''' </summary>
    Private Sub znak()

        If fiz <= 0.5 Or fiz >= 22.5 Then
            fzbior = "0"
        ElseIf fiz >= 11 And fiz <= 12 Then
            fzbior = "X"
        ElseIf fiz >= 16.75 And fiz <= 17.75 Then
            fzbior = "~"
        ElseIf fiz >= 5.25 And fiz <= 6.25 Then
            fzbior = "^"
        ElseIf fiz < 11 Then
            fzbior = "+"
        Else
            fzbior = Chr(150)
        End If

        If psy <= 0.5 Or psy >= 27.5 Then
            psbior = "0"
        ElseIf psy >= 13.5 And psy <= 14.5 Then
            psbior = "X"
        ElseIf psy >= 20.5 And psy <= 21.5 Then
            psbior = "~"
        ElseIf psy >= 6.5 And psy <= 7.5 Then
            psbior = "^"
        ElseIf psy < 13.5 Then
            psbior = "+"
        Else
            psbior = Chr(150)
        End If

        If intl <= 0.5 Or intl >= 32.5 Then
            inbior = "0"
        ElseIf intl >= 16 And intl <= 17 Then
            inbior = "X"
        ElseIf intl >= 24.25 And intl <= 25.25 Then
            inbior = "~"
        ElseIf intl >= 7.75 And intl <= 8.75 Then
            inbior = "^"
        ElseIf intl < 16 Then
            inbior = "+"
        Else
            inbior = Chr(150)
        End If

        ' The own-period cycle is classified only when cykl is positive; otherwise wlbior keeps
        ' whatever it held before. With cykl = 20 the bands are 0–0.5 and 19.5 and above for "0",
        ' 9.5–10.5 for "X", 14.5–15.5 for "~" and 4.5–5.5 for "^".
        If cykl > 0 Then
            If wla <= 0.5 Or wla >= cykl - 0.5 Then
                wlbior = "0"
            ElseIf wla >= cykl / 2 - 0.5 And wla <= cykl / 2 + 0.5 Then
                wlbior = "X"
            ElseIf wla >= 3 * cykl / 4 - 0.5 And wla <= 3 * cykl / 4 + 0.5 Then
                wlbior = "~"
            ElseIf wla >= cykl / 4 - 0.5 And wla <= cykl / 4 + 0.5 Then
                wlbior = "^"
            ElseIf wla < cykl / 2 - 0.5 Then
                wlbior = "+"
            Else
                wlbior = Chr(150)
            End If
        End If


    End Sub

    Private Sub cmdWykreslBiorytmy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWykreslBiorytmy.Click
        If txtStrefa.Text = "" Then
            MsgBox("Uzupełnij dane osoby, dla której chcesz wykreślić biorytmy", MsgBoxStyle.Exclamation, "Wprowadzanie danych biorytmicznych")
            txtStrefa.Focus()
            Exit Sub
        End If
        ' The two person boxes are filled only by cmdWprowadzDane, so a partner chart needs that
        ' button to have been used for both slots.
        If optPartnerskie.Checked = True And (txtOsoba1.Text = "" Or txtOsoba2.Text = "") Then
            MsgBox("Wprowadź dane obu osób, dla których chcesz wykreslić biorytmy partnerskie", MsgBoxStyle.Exclamation, "Wprowadzanie danych biorytmicznych")
            Exit Sub
        End If

        'okreslenie rodzaju biorytmy'
        If optRok.Checked Then
            ' Year mode moves bior from 1 to 2 or from 3 to 4, and month mode moves it back. This
            ' means the value stays correct even if the user switches modes between draws.
            If bior = 1 Then
                bior = 2
            ElseIf bior = 3 Then
                bior = 4
            End If
            mbior = 1
            ' The "H" orientation is forced only for a year view that is not being printed.
            If orient = True And drukuj = False Then
                orientacja = "H"
            End If
        Else
            mbior = DataAktualna.Value.Month
            If bior = 2 Then
                bior = 1
            ElseIf bior = 4 Then
                bior = 3
            End If
        End If
        ybior = DataAktualna.Value.Year

        ' The order matters: both forms are hidden before frm1 is shown, and the main form
        ' reappears only after its title has been rewritten by wpiszTytuł.
        Me.Hide()
        frmAstrolog.Hide()
        wloz = True

        frm1.Show()

        Call wpiszTytuł()
        frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' Re-runs the layout and the mode on every activation. With lupka False the main form is
    ''' 1010×710, so this form becomes 990×667, and both skalaX and skalaY come out as exactly 1.
    ''' </summary>
    Private Sub frmBiorytmy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Top = 0
        Me.Left = 0
        forma = "Biorytmy"
        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43

        skalaX = Width / 990
        skalaY = Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
        ' CShort(True) is -1 in VB. The time picker is therefore 118 units wide when seconds are
        ' shown and 88 when they are not, before scaling.
        Czas.Width = (88 - 30 * CShort(liczSekundy)) * skalaX
        If liczSekundy = True Then Czas.CustomFormat = " HH:mm:ss" Else Czas.CustomFormat = " HH:mm"
        ' bior is rebuilt here from the option buttons, so a 2 or 4 left by an earlier draw goes
        ' back to 1 or 3.
        If optIndywidualne.Checked Then
            bior = 1
            Text = "ASTROLOG 5.0 DEMO   Dane: BIORYTMY INDYWIDUALNE"
            If optMiesiac.Checked = True Then
                optWykres.Checked = True
                optTabela.Enabled = False
            Else
                optRok.Enabled = True
            End If
            txtWłasny.Enabled = True
            txtDni.Enabled = True
        Else
            bior = 3
            Text = "ASTROLOG 5.0 DEMO   Dane: BIORYTMY PARTNERSKIE"
            txtWłasny.Enabled = False
            txtDni.Enabled = False
            If optMiesiac.Checked = True Then
                optWykres.Checked = True
            Else
                optTabela.Checked = True
            End If
            panPrezentacja.Enabled = True
        End If

        cboSpisy.Items.Clear()
        ' Index 0 of spistemat holds the name of the current list, and entries 1 to spistem are
        ' the choices offered.
        For i As Byte = 1 To spistem
            cboSpisy.Items.Add(spistemat(i))
        Next i
        cboSpisy.Text = spistemat(0)
        ' When the loaded person list belongs to a different base, or no base is set, osobyWczyt
        ' is reset and the list is emptied. The next DropDown then reloads it.
        If bazaWczyt(3) <> bazka Or bazka = 0 Then
            osobyWczyt = 0
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych biorytmicznych - spis " & spistemat(0)
        End If


    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmBiorytmy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        ' Only the 64,64,64 theme drops the background image. Every other theme keeps the image
        ' and gets a dark back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
        Else
            BackColor = Color.FromArgb(32, 32, 32)
        End If
        forma = "Biorytmy"
        skalaFormy = lupka
        wczytajBiorytmyLocal()
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      B I O R Y T M Y"
        panPamiec.BackColor = wybranaPamiec
        panPamiec.ForeColor = wybranaPamiec_tekst
        optOsoba1.BackColor = wybranaPamiec
        optOsoba1.ForeColor = wybranaPamiec_tekst
        optOsoba2.BackColor = wybranaPamiec
        optOsoba2.ForeColor = wybranaPamiec_tekst
        txtOsoba1.BackColor = wybranaPamiec
        txtOsoba1.ForeColor = wybranaPamiec_tekst
        txtOsoba2.BackColor = wybranaPamiec
        txtOsoba2.ForeColor = wybranaPamiec_tekst
        cboSpisy.BackColor = wybraneDane
        cmdNowaOsoba.BackColor = wybraneDane
        cboOsoby.BackColor = wybraneDane
        txtImie.BackColor = wybraneDane
        txtNazwisko.BackColor = wybraneDane
        txtWłasny.BackColor = wybraneDane
        txtDni.BackColor = wybraneDane
        optRok.BackColor = wybraneDane
        optWykres.BackColor = wybraneDane

        ' The displayed period starts on day 1 of the current month, and the birth fields start at
        ' the current moment.
        ybior = Now.Year
        mbior = Now.Month
        dbior = 1

        chkKalendarz.Checked = True
        kal = True

        y = Now.Year
        m = Now.Month
        d = Now.Day
        g = Now.Hour
        f = Now.Minute
        If liczSekundy Then skd = Now.Second Else skd = 0
        Data.Visible = True
        Czas.Visible = True
        DzienTygodnia.Visible = True
        Kalendarz.Visible = True
        Data.Value = New Date(y, m, d)
        Czas.Value = New Date(y, m, d, g, f, skd)
        DzienTygodnia.Value = Data.Value
        Call zegczas()
        DataAktualna.Value = New Date(ybior, mbior, dbior)

        ' Each CShort of a Boolean gives -1 for True. For WinVers "10.0" the sum is 3 − 2 + 0 = 1
        ' month. For "6.1" without stylXP it is 3 + 0 + (−1 And −1) = 2. For "6.1" with stylXP it
        ' is 3.
        Kalendarz.CalendarDimensions = New Size(3 + CShort(Val(WinVers) > 6.1) * 2 + (CShort(Val(WinVers) < 6.2) And CShort(Not stylXP)), 1)
        txtStrefa.Text = sc

        ' Because CShort(stylXP) is -1 when stylXP is set, the height is 162 with it and 172
        ' without it, before scaling.
        chkKalendarz.Height = (172 + CShort(stylXP) * 10) * skalaY
        nom = True
        Call schowajOsobeBior()
        matka = "biorytmy"

        cboOsoby.Focus()
        wyrazOpa = "start"
        ' wyrazOpa is set to "start" before Timer1 starts, so it is already in place on the first
        ' tick, and the main form starts fully transparent.
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cboOsoby_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOsoby.DropDown
        spis2 = "osoby"
        ' The list is loaded lazily, and only when the base has changed since the last load.
        ' osobyWczyt is 2 while loading, so SelectedIndexChanged, which acts only on 1, ignores
        ' selections raised while the items are being added.
        If bazaWczyt(3) <> bazka Or bazaWczyt(3) = 0 Then
            osobyWczyt = 2
            matka = "biorytmy"
            WczytSpisOsob()
            osobyWczyt = 1
            Call OkreślZmianę()
            bazaWczyt(3) = bazka
        End If
    End Sub

    Private Sub cboOsoby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOsoby.SelectedIndexChanged
        If osobyWczyt = 1 Then
            nom = False
            ' Reads the record number from the end of the item text. For "Kowalski Jan [123]",
            ' Right(…, 7) gives "n [123]", Mid gives "n [123", the loop strips up to "[", and
            ' Right drops the "[" to leave "123". The "[" must fall within those six characters.
            num = Mid(Strings.Right(cboOsoby.Text, 7), 1, 6)
            Do While Strings.Left(num, 1) <> "["
                num = Strings.Right(num, Len(num) - 1)
            Loop
            CurrentRecord = Strings.Right(num, Len(num) - 1)
            ' The random-access file opened in cboSpisy_SelectedIndexChanged is read by record
            ' number, and Osoby gets the result through objO.
            FileGet(BazaNum, objO, CurrentRecord)
            Osoby = objO
            txtNazwisko.Text = Trim(Osoby.nazwisko)
            txtImie.Text = Trim(Osoby.imie)
            ' The calendar checkbox is ticked only for birth years from 1753 through 9998.
            chkKalendarz.Checked = CDbl(Val(Osoby.rokur)) >= 1753 And CDbl(Val(Osoby.rokur)) < 9999
            kal = chkKalendarz.Checked
            Data.Value = New Date(Osoby.rokur, Osoby.miesiacur, Osoby.dzienur)
            Czas.Value = New Date(Osoby.rokur, Osoby.miesiacur, Osoby.dzienur, Osoby.godzinaur, Osoby.minutyur, 0)
            txtStrefa.Text = Trim(Osoby.strefa)
            sc = Trim(Osoby.strefa)
            y = Data.Value.Year
            m = Data.Value.Month
            d = Data.Value.Day
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then skd = Czas.Value.Second Else skd = 0
            ' The fields of a loaded person are locked. cmdNowaOsoba re-enables the date and time
            ' for a new entry.
            Data.Enabled = False
            Czas.Enabled = False
            DzienTygodnia.Enabled = False
            txtStrefa.Enabled = False
            txtCzasStrefowy.Enabled = False
        End If
    End Sub

    Private Sub cmdNowaOsoba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNowaOsoba.Click
        nom = True
        Call schowajOsobeBior()
        Data.Enabled = True
        Czas.Enabled = True
        txtStrefa.ReadOnly = False
        txtImie.Focus()
    End Sub

    ''' <summary>
    ''' In month mode an individual chart can only be shown as a graph, so the table option is
    ''' disabled and given the neutral system colour. The highlight colour is used only when kolform
    ''' is positive.
    ''' </summary>
    Private Sub optIndywidualne_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIndywidualne.CheckedChanged
        bior = 1
        Text = "ASTROLOG 5.0 DEMO   Dane: BIORYTMY INDYWIDUALNE"
        If optMiesiac.Checked Then
            optTabela.Enabled = False
            optTabela.BackColor = ColorTranslator.FromOle(&H8000000F)
            optWykres.Enabled = True
            optWykres.Checked = True
            If kolform > 0 Then optWykres.BackColor = wybraneDane Else optWykres.BackColor = ColorTranslator.FromOle(&H8000000F)
        Else
            optTabela.Enabled = True
            optWykres.Enabled = True
        End If
        txtWłasny.Enabled = True
        txtDni.Enabled = True
        cboOsoby.Focus()
    End Sub

    Private Sub cboSpisy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpisy.SelectedIndexChanged
        'zmiana spisu danych osobowych'
        wyraz = cboSpisy.Text
        If wyraz <> spistemat(0) Then
            spistemat(0) = wyraz
            ' A list file that is already open is closed and its file number reused. Otherwise a
            ' fresh number is taken.
            If BazaNum > 0 Then
                FileClose(BazaNum)
            Else
                BazaNum = FreeFile()
            End If
            bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
            ' The record length is Len(Osoby), so every FileGet on BazaNum reads one whole person
            ' record.
            FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Osoby))
            osobyWczyt = 0
            matka = "biorytmy"
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & spistemat(0)
            spisynum = FreeFile()
            ' Output mode rewrites Spisy.txt, leaving only the chosen list name in it.
            FileOpen(spisynum, "Spisy.txt", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            PrintLine(spisynum, spistemat(0))
            FileClose(spisynum)
            cboSpisy.Text = spistemat(0)
            ' Zeroing bazaWczyt(3) makes the next DropDown reload the person list from the newly
            ' opened file.
            bazaWczyt(3) = 0
            Call OkreślZmianę()
        End If
    End Sub

    Private Sub cmdDataZegarowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataZegarowa.Click
        Call zegczas()
        sbior = sc
        dbior = 1
        ' y and m here are the values as they are after zegczas. Setting DataAktualna also raises
        ' its ValueChanged handler, which writes mbior and ybior again.
        If optMiesiac.Checked Then
            mbior = m
            ybior = y
            DataAktualna.Value = New Date(ybior, mbior, 1)
        Else
            mbior = 1
            ybior = y
            DataAktualna.Value = New Date(ybior, mbior, 1)
        End If
    End Sub


    Private Sub cmdWprowadzDane_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWprowadzDane.Click
        If txtStrefa.Text = "" Then
            MsgBox("Uzupełnij dane osoby, dla której chcesz wykreslić biorytmy partnerskie", MsgBoxStyle.Exclamation, "Wprowadzanie danych biorytmicznych")
            txtStrefa.Focus()
            Exit Sub
        End If


        'obliczanie JD dla podanej daty'
        y = Data.Value.Year
        m = Data.Value.Month
        d = Data.Value.Day
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then skd = Czas.Value.Second Else skd = 0
        Me.Cursor = Cursors.WaitCursor
        osobabior = txtImie.Text & " " & txtNazwisko.Text
        nazwimiebior = Trim(txtNazwisko.Text) & " " & txtImie.Text
        sc = txtStrefa.Text

        Call datajul()
        ' For any zone other than "m", the day fraction in Universal Time is added to jd, leaving
        ' seconds out. Example: g = 14, f = 30, sc = "1" gives (14 − 1 + 0.5) / 24 = 0.5625.
        If sc = "m" Then
            Call rownanieCzasu(2)
        Else
            jd = jd + (g - Val(sc) + f / 60) / 24
        End If
        Call datybiez()
        databior = databiez
        ' optOsoba1 decides which slot gets the whole set of values. The other slot keeps its
        ' earlier person.
        If optOsoba1.Checked Then
            osoba1bior = osobabior
            nazwimie1bior = nazwimiebior
            data1bior = databior
            txtOsoba1.Text = " " & osoba1bior & "  " & data1bior
            y1bior = y
            m1bior = m
            d1bior = d
            g1bior = g
            f1bior = f
            skd1bior = skd
            s1bior = sc
            j1bior = jd
        Else
            osoba2bior = osobabior
            nazwimie2bior = nazwimiebior
            data2bior = databior
            txtOsoba2.Text = " " & osoba2bior & "  " & data2bior
            y2bior = y
            m2bior = m
            d2bior = d
            g2bior = g
            f2bior = f
            skd2bior = skd
            s2bior = sc
            j2bior = jd
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdWyjscie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWyjscie.Click
        Me.Close()
        frmAstrolog.Hide()
        ' Zeroing bazaWczyt(3) makes the person list reload the next time the form is used.
        bazaWczyt(3) = 0
        wczytajMenu(1)
    End Sub

    Private Sub optPartnerskie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPartnerskie.CheckedChanged
        bior = 3
        Text = "ASTROLOG 5.0 DEMO   Dane: BIORYTMY PARTNERSKIE"
        ' A partner chart for a whole year is only available as a table, so the graph option is
        ' disabled and the table is selected.
        If optRok.Checked Then
            optWykres.Enabled = False
            optWykres.BackColor = ColorTranslator.FromOle(&H8000000F)
            optTabela.Enabled = True
            optTabela.Checked = True
            If kolform > 0 Then optTabela.BackColor = wybraneDane Else optTabela.BackColor = ColorTranslator.FromOle(&H8000000F)
        End If
        txtWłasny.Enabled = False
        txtDni.Enabled = False
        txtImie.Focus()
    End Sub

    Private Sub optTabela_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTabela.CheckedChanged
        ' The checked option gets the highlight colour when kolform is positive, and the other
        ' option always gets the neutral colour.
        If kolform > 0 Then optTabela.BackColor = wybraneDane Else optTabela.BackColor = ColorTranslator.FromOle(&H8000000F)
        optWykres.BackColor = ColorTranslator.FromOle(&H8000000F)
    End Sub

    Private Sub optWykres_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optWykres.CheckedChanged
        If kolform > 0 Then optWykres.BackColor = wybraneDane Else optWykres.BackColor = ColorTranslator.FromOle(&H8000000F)
        optTabela.BackColor = ColorTranslator.FromOle(&H8000000F)
    End Sub

    Private Sub txtCzasStrefowy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCzasStrefowy.TextChanged
        ' Any change to this field moves the focus to the period picker.
        DataAktualna.Focus()
    End Sub

    Private Sub txtImie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImie.KeyPress
        Dim odn As Integer = Asc(e.KeyChar)
        e.KeyChar = Chr(odn)
        ' In VB "And" binds tighter than "Or", so the ranges work as written. They block 34, 39,
        ' 42–44, 46, 47, 58–63, 91–94, 96 and 124, which are the same characters listed in the
        ' message.
        If odn = 34 Or odn = 39 Or odn > 41 And odn < 45 Or odn = 46 Or odn = 47 Or odn > 57 And odn < 64 Or odn > 90 And odn < 95 Or odn = 96 Or odn = 124 Then
            'blokada znaków niedozwolonych
            Beep()
            odn = 0
            e.Handled = True
            MsgBox("Znaki  "" ' * + , . /: ; < = > ? [ \ ] ^ ` |  nie mogą zostać użyte", MsgBoxStyle.Exclamation, "Wprowadzanie danych biorytmicznych")
        ElseIf odn = 13 Then
            odn = 0
            txtNazwisko.Focus()
        End If
    End Sub

    Private Sub txtNazwisko_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNazwisko.KeyPress
        Dim odn As Integer = Asc(e.KeyChar)
        e.KeyChar = Chr(odn)
        ' Uses the same blocked set as the first-name field. Enter here moves the focus on to the
        ' birth date.
        If odn = 34 Or odn = 39 Or odn > 41 And odn < 45 Or odn = 46 Or odn = 47 Or odn > 57 And odn < 64 Or odn > 90 And odn < 95 Or odn = 96 Or odn = 124 Then
            'blokada znaków niedozwolonych
            Beep()
            odn = 0
            e.Handled = True
            MsgBox("Znaki  "" ' * + , . /: ; < = > ? [ \ ] ^ ` |  nie mogą zostać użyte", MsgBoxStyle.Exclamation, "Wprowadzanie danych biorytmicznych")
        ElseIf odn = 13 Then
            odn = 0
            Data.Focus()
        End If
    End Sub

    Private Sub txtWłasny_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWłasny.KeyPress
        Dim odn As Integer = Asc(e.KeyChar)
        e.KeyChar = Chr(odn)
        ' Enter moves the focus on to the days field.
        If odn = 13 Then
            odn = 0
            txtDni.Focus()
        End If
    End Sub

    Private Sub DataAktualna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataAktualna.ValueChanged
        ' For individual charts the graph is always allowed and the table only in year mode. For
        ' partner charts the table is allowed only in year mode and the graph only in month mode.
        ' When the checked option becomes disabled, the other one is checked.
        If bior < 3 Then
            optWykres.Enabled = True
            optTabela.Enabled = optRok.Checked
            If optTabela.Enabled = False Then
                optWykres.Checked = True
            End If
        Else
            optTabela.Enabled = optRok.Checked
            optWykres.Enabled = optMiesiac.Checked
            If optTabela.Enabled = False Then
                optWykres.Checked = True
            Else
                If optWykres.Enabled = False Then
                    optTabela.Checked = True
                End If
            End If
        End If
        ' Keeps the month calendar and mbior and ybior in step with the chosen period.
        Kalendarz.SetDate(DataAktualna.Value)
        mbior = DataAktualna.Value.Month
        ybior = DataAktualna.Value.Year
    End Sub

    Private Sub optMiesiac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMiesiac.CheckedChanged
        ' Changing the radio pair also raises optRok_CheckedChanged, which sets the same captions
        ' and widths for the opposite state.
        If optMiesiac.Checked Then
            cmdDataZegarowa.Text = "miesiąc i rok bieżący"
            cmdDataZegarowa.Width = 200 * skalaX
            DataAktualna.CustomFormat = "  MMMM  yyyy"
            DataAktualna.Width = 200 * skalaX
            lblMR.Text = "miesiąc i rok"
        Else
            cmdDataZegarowa.Text = "rok bieżący"
            cmdDataZegarowa.Width = 120 * skalaX
            DataAktualna.CustomFormat = "   yyyy"
            DataAktualna.Width = 100 * skalaX
            lblMR.Text = "rok"
        End If
    End Sub


    Private Sub optRok_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRok.CheckedChanged
        If optRok.Checked Then
            cmdDataZegarowa.Text = "rok bieżący"
            cmdDataZegarowa.Width = 120 * skalaX
            DataAktualna.CustomFormat = "   yyyy"
            DataAktualna.Width = 100 * skalaX
            lblMR.Text = "rok"
        Else
            cmdDataZegarowa.Text = "miesiąc i rok bieżący"
            cmdDataZegarowa.Width = 200 * skalaX
            DataAktualna.CustomFormat = "  MMMM  yyyy"
            DataAktualna.Width = 227 * skalaX
            lblMR.Text = "miesiąc i rok"
        End If
    End Sub

    ''' <summary>
    ''' Apart from the layout, a click on the month option forces graph output, disables the table,
    ''' reloads mbior, and moves the highlight from the year option to the month option.
    ''' </summary>
    Private Sub optMiesiac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMiesiac.Click
        If optMiesiac.Checked Then
            cmdDataZegarowa.Text = "miesiąc i rok bieżący"
            DataAktualna.CustomFormat = "  MMMM  yyyy"
            DataAktualna.Width = 200 * skalaX
            lblMR.Text = "miesiąc i rok"
            optWykres.Checked = True
            optTabela.Checked = False
            optTabela.Enabled = False
            optTabela.BackColor = ColorTranslator.FromOle(&H8000000F)
            If kolform > 0 Then optWykres.BackColor = wybraneDane Else optWykres.BackColor = ColorTranslator.FromOle(&H8000000F)
            mbior = DataAktualna.Value.Month
            If kolform > 0 Then optMiesiac.BackColor = wybraneDane Else optMiesiac.BackColor = ColorTranslator.FromOle(&H8000000F)
            optRok.BackColor = ColorTranslator.FromOle(&H8000000F)
        Else
            cmdDataZegarowa.Text = "rok bieżący"
            DataAktualna.CustomFormat = "   yyyy"
            DataAktualna.Width = 100 * skalaX
            lblMR.Text = "rok"
        End If
    End Sub
End Class
