' Drives the planet-report options form: it sizes itself to the main MDI window, saves the
' starting geometry and font size of its controls into the shared karta arrays while blokuj is
' set, and keeps dependent controls enabled or disabled as the user clicks. Handlers either store
' a choice in shared state (ew, cww, pkw, rw, iws, mp, mk) or call UstawLinie, UstawFramki,
' SprawdzCykl or SprawdzOkres to bring the rest of the form into line. The planet selection is
' summarised in pw, pew and pewu; cmdCiezkie rebuilds these, and UstawLinie and the period
' handlers read them to decide whether aspect lines can be drawn. Load runs wczytajPlanetyLocal,
' menuHide and wpiszStanTla in that order and then resets the date picker to today.
Partial Public Class frmPlanety
    Inherits Form

    ''' <summary>
    ''' Each time-span option has its own rule. As cmdCiezkie fills them, pw is the number of
    ''' selected planets, pew is the 1-based index of the last selected one, and pewu(2) is the flag
    ''' for chkPlaneta1. If no span option is checked, Enabled keeps its previous value.
    ''' </summary>
    Private Sub UstawLinie()' Ustawia enabled linii aspektow
        If optDzienny.Checked Then
            chkLinieAspektów.Enabled = True
        ElseIf optMiesięczny.Checked Then
            ' Monthly span: lines are allowed when chkPlaneta1 is not flagged. They are also
            ' allowed when it is the only selected planet, or when only radix houses, without
            ' radix planets, are ticked.
            chkLinieAspektów.Enabled = (pw = 1 And pewu(2)) Or pewu(2) = False Or (chkPlanetyRadix.Checked = False And chkDomyRadix.Checked)
        ElseIf optRoczny.Checked Then
            ' Yearly span is stricter than monthly: chkPlaneta1 must not be flagged, and then
            ' either a single planet is selected or only radix houses are ticked.
            chkLinieAspektów.Enabled = (pewu(2) = False) And ((pw = 1) Or ((chkPlanetyRadix.Checked = False) And chkDomyRadix.Checked))
        ElseIf opt12letni.Checked Then
            ' Under the i+1 mapping of cmdCiezkie, pew values 8, 9, 15 and 17 are chkPlaneta7,
            ' chkPlaneta8, chkPlaneta14 and chkPlaneta16. One of these alone, or houses-only radix
            ' with chkPlaneta1 unflagged, enables lines.
            chkLinieAspektów.Enabled = (pw = 1 And (pew = 8 Or pew = 9 Or pew = 15 Or pew = 17)) Or (chkPlanetyRadix.Checked = False And chkDomyRadix.Checked And pewu(2) = False)
        ElseIf opt25letni.Checked Then
            ' True only for a single selected planet with 1-based index 10 to 12, i.e. chkPlaneta9
            ' to chkPlaneta11; the radix checkboxes play no part here.
            chkLinieAspektów.Enabled = pw = 1 And pew > 9 And pew < 13
        ElseIf opt100letni.Checked Then
            chkLinieAspektów.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Groups the form's controls into local arrays and, if blokuj is set, copies each control's
    ''' Left, Top, Width, Height and font size into the shared kartaL/T/W/H/F arrays under one flat
    ''' index 0 to 136. The groups follow each other in this order: T, U, V, W, X, Y, Z, Q, R, P, O,
    ''' N.
    ''' </summary>
    Private Sub wczytajPlanetyLocal()   'TABLICE
        ' Array sizes fix the flat layout: T holds 23 entries (0-22), U 6, V 8, W 5, X 22, Y 6, Z
        ' and Q 17 each, R 12, P 5, O 12 and N 4. Changing any size shifts every later index in
        ' the karta arrays.
        Dim T(22) As Control, U(5) As Control, V(7) As Control, W(4) As Control, X(21) As Control, Y(5) As Control, Z(16) As Control, Q(16) As Control
        Dim R(11) As Control, P(4) As Control, O(11) As Control, N(3) As Control, i As Short

        T(0) = fraPrezentacjaPlanet
        T(1) = fraPrezentacjaTabelaryczna
        T(2) = fraPrezentacjaGraficzna
        T(3) = fraWektor
        T(4) = fraPlanetyWybrane
        T(5) = fraCykl
        T(6) = fraPlanetaWybrana
        T(7) = fraPlanetaRadix
        T(8) = fraElementRadix
        T(9) = fraDom
        T(10) = fraCyklOkres
        T(11) = fraOkresCzasu
        T(12) = fraPunktEkliptyki
        T(13) = fraZodiak
        T(14) = fraAspektyTabelaryczne
        T(15) = fraZakresCzasu
        T(16) = fraAspektyGraficzne
        T(17) = fraOkres
        T(18) = fraPozycje
        T(19) = fraKalendarz
        T(20) = fraData
        T(21) = cmdAnuluj
        T(22) = cmdOk

        U(0) = optWierszowa
        U(1) = optMinutowa
        U(2) = optKolumnowa
        U(3) = chkAspektDomy
        U(4) = chkDomyRadix
        U(5) = chkLinieAspektów

        V(0) = optAsc
        V(1) = optMC
        V(2) = optPlanetyWybranedoRadix
        V(3) = chkPlanetyRadix
        V(4) = chkOpisy
        V(5) = chkOrb
        V(6) = optPlanetaWybranadoRadix
        V(7) = optPlanetydoElementRadix

        W(0) = optJednostkowy
        W(1) = optIndywidualny
        W(2) = optInny
        W(3) = txtWektor
        W(4) = lblWektor

        X(0) = chkPlaneta0
        X(1) = chkPlaneta1
        X(2) = chkPlaneta2
        X(3) = chkPlaneta3
        X(4) = chkPlaneta4
        X(5) = chkPlaneta5
        X(6) = chkPlaneta6
        X(7) = chkPlaneta7
        X(8) = chkPlaneta8
        X(9) = chkPlaneta9
        X(10) = chkPlaneta10
        X(11) = chkPlaneta11
        X(12) = chkPlaneta12
        X(13) = chkPlaneta13
        X(14) = chkPlaneta14
        X(15) = chkPlaneta15
        X(16) = chkPlaneta16
        X(17) = chkPlanetoidy
        X(18) = cmdOdznacz
        X(19) = cmdCiezkie
        X(20) = cmdLekkie
        X(21) = cmdZaznacz

        Y(0) = optDzienny
        Y(1) = optMiesięczny
        Y(2) = optRoczny
        Y(3) = opt12letni
        Y(4) = opt25letni
        Y(5) = opt100letni

        Z(0) = optPlaneta0
        Z(1) = optPlaneta1
        Z(2) = optPlaneta2
        Z(3) = optPlaneta3
        Z(4) = optPlaneta4
        Z(5) = optPlaneta5
        Z(6) = optPlaneta6
        Z(7) = optPlaneta7
        Z(8) = optPlaneta8
        Z(9) = optPlaneta9
        Z(10) = optPlaneta10
        Z(11) = optPlaneta11
        Z(12) = optPlaneta12
        Z(13) = optPlaneta13
        Z(14) = optPlaneta14
        Z(15) = optPlaneta15
        Z(16) = optPlaneta16

        Q(0) = optRadix0
        Q(1) = optRadix1
        Q(2) = optRadix2
        Q(3) = optRadix3
        Q(4) = optRadix4
        Q(5) = optRadix5
        Q(6) = optRadix6
        Q(7) = optRadix7
        Q(8) = optRadix8
        Q(9) = optRadix9
        Q(10) = optRadix10
        Q(11) = optRadix11
        Q(12) = optRadix12
        Q(13) = optRadix13
        Q(14) = optRadix14
        Q(15) = optRadix15
        Q(16) = optRadix16


        R(0) = optDom0
        R(1) = optDom1
        R(2) = optDom2
        R(3) = optDom3
        R(4) = optDom4
        R(5) = optDom5
        R(6) = optDom6
        R(7) = optDom7
        R(8) = optDom8
        R(9) = optDom9
        R(10) = optDom10
        R(11) = optDom11

        P(0) = txtStopien
        P(1) = lblStopien
        P(2) = txtMinuta
        P(3) = lblMinuta
        P(4) = txtZnak

        O(0) = optZnak0
        O(1) = optZnak1
        O(2) = optZnak2
        O(3) = optZnak3
        O(4) = optZnak4
        O(5) = optZnak5
        O(6) = optZnak6
        O(7) = optZnak7
        O(8) = optZnak8
        O(9) = optZnak9
        O(10) = optZnak10
        O(11) = optZnak11

        N(0) = lblData
        N(1) = Data
        N(2) = lblDzieńTygodnia
        N(3) = DzienTygodnia
        ' Geometry is captured only while blokuj is True. Clearing it at the end means later loads
        ' keep the first snapshot instead of overwriting it with already-rescaled sizes.
        If blokuj = True Then
            For i = 0 To 22
                kartaL(i) = T(i).Left
                kartaT(i) = T(i).Top
                kartaW(i) = T(i).Width
                kartaH(i) = T(i).Height
                kartaF(i) = T(i).Font.Size
            Next i
            ' Each loop subtracts its group's starting index. For example, flat index 25 maps to
            ' U(2), optKolumnowa, and chkPlaneta5 = X(5) lands at 42 + 5 = 47.
            For i = 23 To 28
                kartaL(i) = U(i - 23).Left
                kartaT(i) = U(i - 23).Top
                kartaW(i) = U(i - 23).Width
                kartaH(i) = U(i - 23).Height
                kartaF(i) = U(i - 23).Font.Size
            Next i
            For i = 29 To 36
                kartaL(i) = V(i - 29).Left
                kartaT(i) = V(i - 29).Top
                kartaW(i) = V(i - 29).Width
                kartaH(i) = V(i - 29).Height
                kartaF(i) = V(i - 29).Font.Size
            Next i
            For i = 37 To 41
                kartaL(i) = W(i - 37).Left
                kartaT(i) = W(i - 37).Top
                kartaW(i) = W(i - 37).Width
                kartaH(i) = W(i - 37).Height
                kartaF(i) = W(i - 37).Font.Size
            Next i
            For i = 42 To 63
                kartaL(i) = X(i - 42).Left
                kartaT(i) = X(i - 42).Top
                kartaW(i) = X(i - 42).Width
                kartaH(i) = X(i - 42).Height
                kartaF(i) = X(i - 42).Font.Size
            Next i
            For i = 64 To 69
                kartaL(i) = Y(i - 64).Left
                kartaT(i) = Y(i - 64).Top
                kartaW(i) = Y(i - 64).Width
                kartaH(i) = Y(i - 64).Height
                kartaF(i) = Y(i - 64).Font.Size
            Next i
            For i = 70 To 86
                kartaL(i) = Z(i - 70).Left
                kartaT(i) = Z(i - 70).Top
                kartaW(i) = Z(i - 70).Width
                kartaH(i) = Z(i - 70).Height
                kartaF(i) = Z(i - 70).Font.Size
            Next i
            For i = 87 To 103
                kartaL(i) = Q(i - 87).Left
                kartaT(i) = Q(i - 87).Top
                kartaW(i) = Q(i - 87).Width
                kartaH(i) = Q(i - 87).Height
                kartaF(i) = Q(i - 87).Font.Size
            Next i
            For i = 104 To 115
                kartaL(i) = R(i - 104).Left
                kartaT(i) = R(i - 104).Top
                kartaW(i) = R(i - 104).Width
                kartaH(i) = R(i - 104).Height
                kartaF(i) = R(i - 104).Font.Size
            Next i
            For i = 116 To 120
                kartaL(i) = P(i - 116).Left
                kartaT(i) = P(i - 116).Top
                kartaW(i) = P(i - 116).Width
                kartaH(i) = P(i - 116).Height
                kartaF(i) = P(i - 116).Font.Size
            Next i
            For i = 121 To 132
                kartaL(i) = O(i - 121).Left
                kartaT(i) = O(i - 121).Top
                kartaW(i) = O(i - 121).Width
                kartaH(i) = O(i - 121).Height
                kartaF(i) = O(i - 121).Font.Size
            Next i
            For i = 133 To 136
                kartaL(i) = N(i - 133).Left
                kartaT(i) = N(i - 133).Top
                kartaW(i) = N(i - 133).Width
                kartaH(i) = N(i - 133).Height
                kartaF(i) = N(i - 133).Font.Size
            Next i
            ' Cleared only after all 137 entries are written, so a later call skips the whole
            ' capture.
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Fills iws from the chosen option and shows it in txtWektor. The unit option gives 1, the
    ''' individual option reduces the birth date to one digit, and the other option takes the value
    ''' the user typed.
    ''' </summary>
    Private Sub wektorek()
        If optJednostkowy.Checked Then
            iws = 1
        ElseIf optIndywidualny.Checked Then
            iws = 0
            ' Year (sign dropped), month and day are joined without zero padding. For example,
            ' 1985, 7, 23 gives "1985723". At most eight digits are produced, so their sum stays
            ' below 100.
            dataur = Trim(Str(Math.Abs(yyA))) & Trim(Str(mmA)) & Trim(Str(ddA))
            For i As Byte = 1 To Len(dataur)

                iws = iws + CSng(Mid(dataur, i, 1))

            Next i
            ' Str puts a leading space before non-negative numbers, so a length over 2 means two
            ' digits. The loop adds the last digit to the first until one digit is left: 35 gives
            ' 3 + 5 = 8, and 19 gives 10, which then gives 1.
            Do While Len(Str(iws)) > 2
                iws = CSng(Strings.Right(Str(iws), 1)) + CSng(Mid(Str(iws), 2, 1))

            Loop

        Else
            iws = txtWektor.Value
        End If

        ' Written back in every branch, so the box always shows the value that will be used.
        txtWektor.Value = iws

        ' The box can be edited only for the custom option; the other two compute their value.
        txtWektor.Enabled = optInny.Checked
    End Sub
    Private Sub wpiszStanTla()
        Dim X(16) As CheckBox, Q(16) As RadioButton, Z(16) As RadioButton, O(11) As RadioButton, R(11) As RadioButton

        X(0) = chkPlaneta0
        X(1) = chkPlaneta1
        X(2) = chkPlaneta2
        X(3) = chkPlaneta3
        X(4) = chkPlaneta4
        X(5) = chkPlaneta5
        X(6) = chkPlaneta6
        X(7) = chkPlaneta7
        X(8) = chkPlaneta8
        X(9) = chkPlaneta9
        X(10) = chkPlaneta10
        X(11) = chkPlaneta11
        X(12) = chkPlaneta12
        X(13) = chkPlaneta13
        X(14) = chkPlaneta14
        X(15) = chkPlaneta15
        X(16) = chkPlaneta16

        Q(0) = optPlaneta0
        Q(1) = optPlaneta1
        Q(2) = optPlaneta2
        Q(3) = optPlaneta3
        Q(4) = optPlaneta4
        Q(5) = optPlaneta5
        Q(6) = optPlaneta6
        Q(7) = optPlaneta7
        Q(8) = optPlaneta8
        Q(9) = optPlaneta9
        Q(10) = optPlaneta10
        Q(11) = optPlaneta11
        Q(12) = optPlaneta12
        Q(13) = optPlaneta13
        Q(14) = optPlaneta14
        Q(15) = optPlaneta15
        Q(16) = optPlaneta16

        Z(0) = optRadix0
        Z(1) = optRadix1
        Z(2) = optRadix2
        Z(3) = optRadix3
        Z(4) = optRadix4
        Z(5) = optRadix5
        Z(6) = optRadix6
        Z(7) = optRadix7
        Z(8) = optRadix8
        Z(9) = optRadix9
        Z(10) = optRadix10
        Z(11) = optRadix11
        Z(12) = optRadix12
        Z(13) = optRadix13
        Z(14) = optRadix14
        Z(15) = optRadix15
        Z(16) = optRadix16

        O(0) = optZnak0
        O(1) = optZnak1
        O(2) = optZnak2
        O(3) = optZnak3
        O(4) = optZnak4
        O(5) = optZnak5
        O(6) = optZnak6
        O(7) = optZnak7
        O(8) = optZnak8
        O(9) = optZnak9
        O(10) = optZnak10
        O(11) = optZnak11

        R(0) = optDom0
        R(1) = optDom1
        R(2) = optDom2
        R(3) = optDom3
        R(4) = optDom4
        R(5) = optDom5
        R(6) = optDom6
        R(7) = optDom7
        R(8) = optDom8
        R(9) = optDom9
        R(10) = optDom10
        R(11) = optDom11
    End Sub
    ''' <summary>
    ''' Turns a Polish month name into 1 to 12. par1 chooses the target: 1 writes mp and 2 writes
    ''' mk; any other par1 changes nothing. A name that matches none of the twelve leaves e1 at its
    ''' default 0, and that 0 is stored.
    ''' </summary>
    Private Sub zdekodujMiesiac(ByVal par1 As Byte, ByVal par2 As String)      'Zdekodowanie nazwy miesiaca na liczbe

        Dim e1 As Short

        If par2 = "styczeń" Then
            e1 = 1
        ElseIf par2 = "luty" Then
            e1 = 2
        ElseIf par2 = "marzec" Then
            e1 = 3
        ElseIf par2 = "kwiecień" Then
            e1 = 4
        ElseIf par2 = "maj" Then
            e1 = 5
        ElseIf par2 = "czerwiec" Then
            e1 = 6
        ElseIf par2 = "lipiec" Then
            e1 = 7
        ElseIf par2 = "sierpień" Then
            e1 = 8
        ElseIf par2 = "wrzesień" Then
            e1 = 9
        ElseIf par2 = "październik" Then
            e1 = 10
        ElseIf par2 = "listopad" Then
            e1 = 11
        ElseIf par2 = "grudzień" Then
            e1 = 12
        End If

        If par1 = 1 Then
            mp = e1
        ElseIf par1 = 2 Then
            mk = e1
        End If
    End Sub
    ''' <summary>
    ''' Runs each time the form gets focus. It places the form at the top-left of the MDI parent,
    ''' sizes it to the parent, recomputes the scale factors, reloads the working date and refreshes
    ''' which presentation modes are allowed.
    ''' </summary>
    Private Sub frmPlanety_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        frmAstrolog.StartPosition = FormStartPosition.CenterScreen
        forma = "Planety"
        Me.Left = 0
        Me.Top = 0
        ' When lupka is False the main window is forced back to its base size of 1010 by 710. When
        ' lupka is True the current size is kept, so the scale factors below can differ from 1.
        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' Scale is measured against a 990 by 667 design. With the base parent, the form is 1010 -
        ' 20 = 990 by 710 - 43 = 667, so both factors are 1. skalaF takes the smaller factor, so
        ' fonts fit the tighter direction.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

        ' Restores the working date from the values saved by Load or elsewhere, so each activation
        ' starts from yform, mform and dform.
        y = yform
        m = mform
        d = dform
        ' Tabular output is disabled only when lw is "f" and aw is "1", "14" or "18".
        optPrezentacjaTabelaryczna.Enabled = Not ((lw = "f") And (aw = "1" Or aw = "14" Or aw = "18"))

        ' Dates are checked only once the form is visible.
        If Visible Then SprawdzDaty()
    End Sub
    ''' <summary>
    ''' Saves the zoom flag when focus leaves, matching what Load stores.
    ''' </summary>
    Private Sub frmPlanety_Deactivate(sender As System.Object, e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Prepares the form: background, control geometry snapshot, menus, input colours, the
    ''' availability and caption of the descriptions checkbox, and a date picker set to today
    ''' showing only the year.
    ''' </summary>
    Private Sub frmPlanety_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        ' With the grey 64,64,64 background the picture is removed; with any other choice the
        ' picture stays and the back colour becomes dark blue.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        forma = "Planety"
        skalaFormy = lupka

        ' Runs first, so the geometry snapshot is taken before any later step changes the
        ' controls.
        wczytajPlanetyLocal()
        menuHide()
        wpiszStanTla()

        txtStopien.BackColor = wybraneDane
        txtMinuta.BackColor = wybraneDane
        txtZnak.BackColor = wybraneDane
        txtWektor.BackColor = wybraneDane

        ' Descriptions need lw "t" (or lw "o" with aw "2") and an orb that is both checked and
        ' enabled. They are refused when the time-range frame is enabled with optDowolny chosen.
        chkOpisy.Enabled = (lw = "t" Or (lw = "o" And aw = "2")) And chkOrb.Checked And chkOrb.Enabled And Not (fraOkresCzasu.Enabled And optDowolny.Checked)
        If lw = "o" Then
            chkOpisy.Text = "Progresywne opisy interptretacyjne"
        Else
            chkOpisy.Text = "Tranzytowe opisy interptretacyjne"
        End If
        txtStopien.BackColor = wybraneDane
        txtMinuta.BackColor = wybraneDane
        txtMinuta.BackColor = wybraneDane
        'wczytanie ustawień z kalendarza
        optPrezentacjaTabelaryczna.Checked = True
        ' The leading spaces pad the text inside the picker, and only the year is shown.
        Data.CustomFormat = "        yyyy"
        Data.Value = Date.Now
        dform = Now.Day
        mform = Now.Month
        yform = Now.Year
        ' Rebuilding the value from day, month and year drops the time of day that Date.Now
        ' carried.
        Data.Value = New Date(yform, mform, dform)
        kal = True
        ' The graphic option follows the shared grafik flag; the tabular option was checked just
        ' above as the default.
        optPrezentacjaGraficzna.Checked = grafik
    End Sub
    ''' <summary>
    ''' The 100-year span never allows aspect lines, but that is applied here only when lw is "t"
    ''' and planets are mapped to the radix. In every case the period frame is disabled.
    ''' </summary>
    Private Sub opt100letni_Click(sender As System.Object, e As System.EventArgs) Handles opt100letni.Click
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then chkLinieAspektów.Enabled = False
        fraOkres.Enabled = False
    End Sub
    ''' <summary>
    ''' Same rule as the 12-year branch of UstawLinie, applied only for lw "t" with planets mapped
    ''' to the radix.
    ''' </summary>
    Private Sub opt12letni_Click(sender As System.Object, e As System.EventArgs) Handles opt12letni.Click
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then chkLinieAspektów.Enabled = (pw = 1 And (pew = 8 Or pew = 9 Or pew = 15 Or pew = 17)) Or (chkPlanetyRadix.Checked = False And chkDomyRadix.Checked And pewu(2) = False)
        fraOkres.Enabled = False
    End Sub
    ''' <summary>
    ''' Same rule as the 25-year branch of UstawLinie, under the same lw "t" and radix-mapping
    ''' condition.
    ''' </summary>
    Private Sub opt25letni_Click(sender As System.Object, e As System.EventArgs) Handles opt25letni.Click
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then chkLinieAspektów.Enabled = pw = 1 And pew > 9 And pew < 13
        fraOkres.Enabled = False
    End Sub
    Private Sub optAsc_Click(sender As System.Object, e As System.EventArgs) Handles optAsc.Click
        UstawFramki()
    End Sub
    Private Sub optDowolny_Click(sender As System.Object, e As System.EventArgs) Handles optDowolny.Click
        ' rw 4 marks the free time range before the frames are refreshed.
        rw = 4
        UstawFramki()
    End Sub
    ''' <summary>
    ''' Besides enabling aspect lines under the lw "t" radix condition, switches the picker to a
    ''' full day.month.year display. It resets the picker to now and copies its day, month and year
    ''' into d, m and y.
    ''' </summary>
    Private Sub optDzienny_Click(sender As System.Object, e As System.EventArgs) Handles optDzienny.Click

        If lw = "t" And optPlanetyWybranedoRadix.Checked Then chkLinieAspektów.Enabled = True
        fraOkres.Enabled = False
        Data.Format = DateTimePickerFormat.Custom
        Data.CustomFormat = "    dd.MM.yyyy"
        Data.Value = Date.Now
        d = Data.Value.Day
        m = Data.Value.Month
        y = Data.Value.Year

    End Sub
    Private Sub chkAspektDomy_Click(sender As System.Object, e As System.EventArgs) Handles chkAspektDomy.Click
        UstawFramki()
    End Sub
    Private Sub chkDomyRadix_Click(sender As System.Object, e As System.EventArgs) Handles chkDomyRadix.Click
        UstawLinie()
    End Sub
    Private Sub chkKwadrat_Click(sender As System.Object, e As System.EventArgs) Handles chkKwadrat.Click
        ' CShort(True) is -1 in Visual Basic, so the expression gives 0.5 when the box is checked
        ' and 1 when it is not.
        pkw = 1 + 0.5 * CShort(chkKwadrat.Checked)
    End Sub
    Private Sub chkOrb_Click(sender As System.Object, e As System.EventArgs) Handles chkOrb.Click
        UstawFramki()
    End Sub
    ''' <summary>
    ''' Each planet checkbox handler has the same shape. In graphic mode it rechecks the cycle and,
    ''' under the lw "t" radix condition, the aspect-line rule; otherwise it rechecks the period.
    ''' </summary>
    Private Sub chkPlaneta1_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta1.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta10_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta10.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    ''' <summary>
    ''' Unlike its siblings, which use Click, this handler reacts to CheckStateChanged. It therefore
    ''' also runs when code sets the box, as cmdCiezkie does in its loops.
    ''' </summary>
    Private Sub chkPlaneta11_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkPlaneta11.CheckStateChanged
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta12_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta12.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta13_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta13.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta14_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta14.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta15_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta15.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta16_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta16.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta2_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta2.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta3_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta3.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta4_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta4.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta5_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta5.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta6_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta6.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta7_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta7.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta8_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta8.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlaneta9_Click(sender As System.Object, e As System.EventArgs) Handles chkPlaneta9.Click
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
    End Sub
    Private Sub chkPlanetyRadix_Click(sender As System.Object, e As System.EventArgs) Handles chkPlanetyRadix.Click
        UstawLinie()
    End Sub
    Private Sub chkPol_Click(sender As System.Object, e As System.EventArgs) Handles chkPol.Click
        ' ew stores the checkbox as "t" when checked and "n" when unchecked.
        If chkPol.Checked = True Then
            ew = "t"
        Else
            ew = "n"
        End If
    End Sub
    Private Sub chkPolowa_Click(sender As System.Object, e As System.EventArgs) Handles chkPolowa.Click
        ' Half-period output is accepted only for monthly or yearly spans. Otherwise a check is
        ' undone; unchecking is always taken.
        If chkPolowa.Checked And optMiesięczny.Checked = False And optRoczny.Checked = False Then
            Beep()
            chkPolowa.Checked = False
            Return
        End If
        ' cww is set only once the check has passed the span test above.
        If chkPolowa.Checked = True Then
            cww = "t"
        Else
            cww = "n"
        End If
    End Sub
    ''' <summary>
    ''' Clears gFlag, closes this form, hides the main window and reloads menu 1.
    ''' </summary>
    Private Sub cmdAnuluj_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnuluj.Click
        gFlag = 0
        Me.Close()
        frmAstrolog.Hide()

        wczytajMenu(1)
    End Sub
    ''' <summary>
    ''' Replaces the planet selection with a fixed block of checkboxes, rebuilding pw, pew and pewu
    ''' along the way, then reruns the cycle or period check.
    ''' </summary>
    Private Sub cmdCiezkie_Click(sender As System.Object, e As System.EventArgs) Handles cmdCiezkie.Click
        Dim X(16) As CheckBox
        Dim i As Integer

        X(0) = chkPlaneta0
        X(1) = chkPlaneta1
        X(2) = chkPlaneta2
        X(3) = chkPlaneta3
        X(4) = chkPlaneta4
        X(5) = chkPlaneta5
        X(6) = chkPlaneta6
        X(7) = chkPlaneta7
        X(8) = chkPlaneta8
        X(9) = chkPlaneta9
        X(10) = chkPlaneta10
        X(11) = chkPlaneta11
        X(12) = chkPlaneta12
        X(13) = chkPlaneta13
        X(14) = chkPlaneta14
        X(15) = chkPlaneta15
        X(16) = chkPlaneta16

        ' Everything is cleared first, so pw ends up counting only the boxes ticked in the second
        ' loop. pewu is 1-based: box i uses pewu(i + 1).
        pw = 0
        pew = 0
        For i = 0 To 16
            X(i).Checked = False
            pewu(i + 1) = False
        Next i

        ' CShort(True) is -1, so the upper bound is 11 - 4 = 7 when lw is "o" and aw is "2", and
        ' 11 otherwise. Disabled boxes are skipped. With all boxes enabled in the usual case, pw
        ' ends at 6 and pew at 12.
        For i = 6 To 11 + 4 * CShort(lw = "o" And aw = "2")
            If X(i).Enabled Then
                X(i).Checked = True
                pewu(i + 1) = True
                pw = pw + 1
                pew = i + 1
            End If
        Next i
        If grafik = True Then
            SprawdzCykl()
        Else
            SprawdzOkres()
        End If
        ' When the graphic frame is enabled, aspect lines are switched off after the bulk
        ' selection.
        If fraPrezentacjaGraficzna.Enabled = True Then chkLinieAspektów.Checked = False
    End Sub

End Class
