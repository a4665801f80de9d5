' Collects the settings for a periodic harmonic transit or direction report: tabular or graphic
' presentation, which planets or radix midpoints to use, the cycle length, the orb and the date
' range. Load sets the colours and the default date, takes a one-time snapshot of control geometry
' through wczytajHarmonTraLocal, and sets blokHarmon to 0. Activated then sizes the form against
' frmAstrolog, computes the scale factors, and labels options for transits or directions from the
' first 14 characters of horoskop. On the first activation after Load it also copies the harmonic
' and orb values from frmDane. The click handlers write shared fields such as cykl and blokdat,
' then rerun SprawdzCykl, SprawdzDaty or SprawdzLinie so dependent options stay consistent.
Partial Public Class frmHarmontra
    Inherits Form

    ''' <summary>
    ''' Records Left, Top, Width, Height and font size of each listed control into the parallel
    ''' arrays kartaL, kartaT, kartaW, kartaH and kartaF. All groups share one flat index. karta0
    ''' fills 0-14, karta1 15-18, karta3 19-20, karta4 21-23, karta5 24-46, karta6 47-64, karta7
    ''' 65-82, karta8 83-88, karta9 89-93, karta10 94-96, karta11 97-99, karta12 100-108 and karta13
    ''' 109-114, for 115 entries. Reordering or inserting a control shifts every later index.
    ''' </summary>
    Private Sub wczytajHarmonTraLocal()

        Dim karta0() As Control = New Control() {fraPrezentacja, fraPrezentacjaTabelaryczna, fraPrezentacjaGraficzna, fraTabelaryczne, fraMidpunkty, fraGraficzne, fraCykl, fraZakres, fraCyklOkres, fraOkresCzasu, fraData, fraOkres, cmdAnuluj, chkKalendarz, cmdOk}
        Dim karta1() As Control = New Control() {optPrezentacjaTabelaryczna, lblHarmon1, txtHarmon1, optPrezentacjaGraficzna}
        Dim karta3() As Control = New Control() {optWierszowa, optMinutowa}
        Dim karta4() As Control = New Control() {optPlanety, optMidpunkty, optKoniunkcje}
        Dim karta5() As Control = New Control() {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta17, chkLinie, cmdLekkie, cmdCiezkie, cmdZaznacz, cmdOdznacz}
        Dim karta6() As Control = New Control() {chkPlanetaMid0, chkPlanetaMid1, chkPlanetaMid2, chkPlanetaMid3, chkPlanetaMid4, chkPlanetaMid5, chkPlanetaMid6, chkPlanetaMid7, chkPlanetaMid8, chkPlanetaMid9, chkPlanetaMid10, chkPlanetaMid11, chkPlanetaMid12, chkPlanetaMid13, chkPlanetaMid14, chkPlanetaMid15, chkPlanetaMid16, chkPlanetaMid17}
        Dim karta7() As Control = New Control() {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlaneta13, optPlaneta14, optPlaneta15, optPlaneta16, optPlaneta17}
        Dim karta8() As Control = New Control() {optDzienny, optMiesięczny, optRoczny, opt12letni, opt25letni, opt100letni}
        Dim karta9() As Control = New Control() {lblOrb, lblStopnie, lblSepOrbStopien, lblMinuty, lblSepOrbMinuty}
        Dim karta10() As Control = New Control() {optDzień, optMiesiąc, optRok}
        Dim karta11() As Control = New Control() {optKalendarzowy, optOkreslony, optDowolny}
        Dim karta12() As Control = New Control() {lblData, lblPoczątek, lblDzieńTygodnia, Data, DataP, DataK, DzienTygodnia, DzienTygodniaP, DzienTygodniaK}
        Dim karta13() As Control = New Control() {txtDzienP, txtDzienK, txtMiesiacP, txtMiesiacK, txtRokP, txtRokK}
        ' The % suffix makes both Integer. odstep is the running start offset of the current group
        ' inside the karta* arrays.
        Dim tab%, odstep%
        ' blokuj gates the snapshot, and it is cleared at the end, so the geometry is recorded
        ' once and later calls return without doing anything.
        If blokuj Then
            ' Each loop bound is a fixed literal equal to its array length minus one, but odstep
            ' advances by .Length. Adding a control to a group means changing both the array and
            ' its bound.
            For tab = 0 To 14
                kartaL(tab) = karta0(tab).Left
                kartaT(tab) = karta0(tab).Top
                kartaW(tab) = karta0(tab).Width
                kartaH(tab) = karta0(tab).Height
                kartaF(tab) = karta0(tab).Font.Size
            Next

            ' odstep = 15 here, so karta1 lands at 15-18.
            odstep = karta0.Length
            For tab = 0 To 3
                kartaL(odstep + tab) = karta1(tab).Left
                kartaT(odstep + tab) = karta1(tab).Top
                kartaW(odstep + tab) = karta1(tab).Width
                kartaH(odstep + tab) = karta1(tab).Height
                kartaF(odstep + tab) = karta1(tab).Font.Size
            Next

            odstep += karta1.Length
            For tab = 0 To 1
                kartaL(odstep + tab) = karta3(tab).Left
                kartaT(odstep + tab) = karta3(tab).Top
                kartaW(odstep + tab) = karta3(tab).Width
                kartaH(odstep + tab) = karta3(tab).Height
                kartaF(odstep + tab) = karta3(tab).Font.Size
            Next

            odstep += karta3.Length
            For tab = 0 To 2
                kartaL(odstep + tab) = karta4(tab).Left
                kartaT(odstep + tab) = karta4(tab).Top
                kartaW(odstep + tab) = karta4(tab).Width
                kartaH(odstep + tab) = karta4(tab).Height
                kartaF(odstep + tab) = karta4(tab).Font.Size
            Next

            ' After karta4, odstep is 15 + 4 + 2 + 3 = 24, the start of the 23-entry karta5 block.
            odstep += karta4.Length
            For tab = 0 To 22
                kartaL(odstep + tab) = karta5(tab).Left
                kartaT(odstep + tab) = karta5(tab).Top
                kartaW(odstep + tab) = karta5(tab).Width
                kartaH(odstep + tab) = karta5(tab).Height
                kartaF(odstep + tab) = karta5(tab).Font.Size
            Next

            odstep += karta5.Length
            For tab = 0 To 17
                kartaL(odstep + tab) = karta6(tab).Left
                kartaT(odstep + tab) = karta6(tab).Top
                kartaW(odstep + tab) = karta6(tab).Width
                kartaH(odstep + tab) = karta6(tab).Height
                kartaF(odstep + tab) = karta6(tab).Font.Size
            Next

            odstep += karta6.Length
            For tab = 0 To 17
                kartaL(odstep + tab) = karta7(tab).Left
                kartaT(odstep + tab) = karta7(tab).Top
                kartaW(odstep + tab) = karta7(tab).Width
                kartaH(odstep + tab) = karta7(tab).Height
                kartaF(odstep + tab) = karta7(tab).Font.Size
            Next

            odstep += karta7.Length
            For tab = 0 To 5
                kartaL(odstep + tab) = karta8(tab).Left
                kartaT(odstep + tab) = karta8(tab).Top
                kartaW(odstep + tab) = karta8(tab).Width
                kartaH(odstep + tab) = karta8(tab).Height
                kartaF(odstep + tab) = karta8(tab).Font.Size
            Next

            odstep += karta8.Length
            For tab = 0 To 4
                kartaL(odstep + tab) = karta9(tab).Left
                kartaT(odstep + tab) = karta9(tab).Top
                kartaW(odstep + tab) = karta9(tab).Width
                kartaH(odstep + tab) = karta9(tab).Height
                kartaF(odstep + tab) = karta9(tab).Font.Size
            Next

            odstep += karta9.Length
            For tab = 0 To 2
                kartaL(odstep + tab) = karta10(tab).Left
                kartaT(odstep + tab) = karta10(tab).Top
                kartaW(odstep + tab) = karta10(tab).Width
                kartaH(odstep + tab) = karta10(tab).Height
                kartaF(odstep + tab) = karta10(tab).Font.Size
            Next

            odstep += karta10.Length
            For tab = 0 To 2
                kartaL(odstep + tab) = karta11(tab).Left
                kartaT(odstep + tab) = karta11(tab).Top
                kartaW(odstep + tab) = karta11(tab).Width
                kartaH(odstep + tab) = karta11(tab).Height
                kartaF(odstep + tab) = karta11(tab).Font.Size
            Next

            odstep += karta11.Length
            For tab = 0 To 8
                kartaL(odstep + tab) = karta12(tab).Left
                kartaT(odstep + tab) = karta12(tab).Top
                kartaW(odstep + tab) = karta12(tab).Width
                kartaH(odstep + tab) = karta12(tab).Height
                kartaF(odstep + tab) = karta12(tab).Font.Size
            Next

            odstep += karta12.Length
            For tab = 0 To 5
                kartaL(odstep + tab) = karta13(tab).Left
                kartaT(odstep + tab) = karta13(tab).Top
                kartaW(odstep + tab) = karta13(tab).Width
                kartaH(odstep + tab) = karta13(tab).Height
                kartaF(odstep + tab) = karta13(tab).Font.Size
            Next

            ' Cleared only after all 13 groups are stored, so an exception partway through leaves
            ' blokuj True and the snapshot is retaken on the next call.
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Maps the Polish month name in txtMiesiacK to its number in mk, for example "październik"
    ''' gives 10. The comparison is exact and case-sensitive. Text that matches no name leaves mk at
    ''' its previous value.
    ''' </summary>
    Private Sub wpiszMiesiacK()
        If txtMiesiacK.Text = "styczeń" Then mk = 1 : Exit Sub
        If txtMiesiacK.Text = "luty" Then mk = 2 : Exit Sub
        If txtMiesiacK.Text = "marzec" Then mk = 3 : Exit Sub
        If txtMiesiacK.Text = "kwiecień" Then mk = 4 : Exit Sub
        If txtMiesiacK.Text = "maj" Then mk = 5 : Exit Sub
        If txtMiesiacK.Text = "czerwiec" Then mk = 6 : Exit Sub
        If txtMiesiacK.Text = "lipiec" Then mk = 7 : Exit Sub
        If txtMiesiacK.Text = "sierpień" Then mk = 8 : Exit Sub
        If txtMiesiacK.Text = "wrzesień" Then mk = 9 : Exit Sub
        If txtMiesiacK.Text = "październik" Then mk = 10 : Exit Sub
        If txtMiesiacK.Text = "listopad" Then mk = 11 : Exit Sub
        If txtMiesiacK.Text = "grudzień" Then mk = 12 : Exit Sub
    End Sub

    ''' <summary>
    ''' Same mapping as wpiszMiesiacP's counterpart above, but for the start field: txtMiesiacP into
    ''' mp. Unmatched text leaves mp unchanged.
    ''' </summary>
    Private Sub wpiszMiesiacP()
        If txtMiesiacP.Text = "styczeń" Then mp = 1 : Exit Sub
        If txtMiesiacP.Text = "luty" Then mp = 2 : Exit Sub
        If txtMiesiacP.Text = "marzec" Then mp = 3 : Exit Sub
        If txtMiesiacP.Text = "kwiecień" Then mp = 4 : Exit Sub
        If txtMiesiacP.Text = "maj" Then mp = 5 : Exit Sub
        If txtMiesiacP.Text = "czerwiec" Then mp = 6 : Exit Sub
        If txtMiesiacP.Text = "lipiec" Then mp = 7 : Exit Sub
        If txtMiesiacP.Text = "sierpień" Then mp = 8 : Exit Sub
        If txtMiesiacP.Text = "wrzesień" Then mp = 9 : Exit Sub
        If txtMiesiacP.Text = "październik" Then mp = 10 : Exit Sub
        If txtMiesiacP.Text = "listopad" Then mp = 11 : Exit Sub
        If txtMiesiacP.Text = "grudzień" Then mp = 12 : Exit Sub
    End Sub

    ''' <summary>
    ''' Runs on every activation, not just the first, so the sizing and enabling below are redone
    ''' each time the form regains focus.
    ''' </summary>
    Private Sub frmHarmontra_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        frmAstrolog.StartPosition = FormStartPosition.CenterScreen
        Me.Left = 0 : Me.Top = 0
        forma = "Harmontra"
        ' Seeds the harmonic from har. On the first activation after Load this value is
        ' overwritten from frmDane further down.
        txtHarmon1.Value = har
        ' Without lupka the parent is forced to 1010x710. That makes this form 990x667 and both
        ' scale factors exactly 1. With lupka and a 1210x710 parent, skalaX is 1190/990 ≈ 1.20 and
        ' skalaY is 1, so skalaF takes the smaller value, 1.
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 43
        skalaX = Me.Width / 990 : skalaY = Me.Height / 667
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX

        ' Slots 5, 11, 15 and 16 are enabled by the same four wys* flags in the checkbox, midpoint
        ' and option groups, so the three groups stay aligned by index.
        chkPlaneta5.Enabled = wysCer : chkPlaneta11.Enabled = wysEri : chkPlaneta15.Enabled = wysCzK : chkPlaneta16.Enabled = wysChi
        chkPlanetaMid5.Enabled = wysCer : chkPlanetaMid11.Enabled = wysEri : chkPlanetaMid15.Enabled = wysCzK : chkPlanetaMid16.Enabled = wysChi
        optPlaneta5.Enabled = wysCer : optPlaneta11.Enabled = wysEri : optPlaneta15.Enabled = wysCzK : optPlaneta16.Enabled = wysChi

        ' Slots 12 and 13 are disabled whenever bezdomA is "t". In the plain checkbox group they
        ' additionally need grafik, which Load sets to False.
        chkPlanetaMid12.Enabled = bezdomA <> "t" : chkPlanetaMid13.Enabled = bezdomA <> "t"
        chkPlaneta12.Enabled = bezdomA <> "t" And grafik : chkPlaneta13.Enabled = bezdomA <> "t" And grafik
        chkKalendarz.Checked = True : kal = True
        ' Graphic mode revalidates the checks, the cycle and the lines. Tabular mode shows the
        ' midpoint frame and retitles the main window for directions or transits.
        If optPrezentacjaGraficzna.Checked Then
            SprawdzChecki()
            SprawdzCykl()
            SprawdzLinie()
        Else
            fraMidpunkty.Visible = True : fraMidpunkty.Enabled = True
            ' Mid, unlike Substring, tolerates a horoskop shorter than 14 characters and simply
            ' returns fewer characters.
            If Mid(horoskop, 1, 14) = "okresharmondyr" Then
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE TABELARYCZNE DO MIDPUNKTÓW NATALNYCH"
                fraTabelaryczne.Text = "Wybór planet dyrekcyjnych"
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY TABELARYCZNE DO MIDPUNKTÓW NATALNYCH"
                fraTabelaryczne.Text = "Wybór planet tranzytujących"
            End If

        End If
        If Mid(horoskop, 1, 14) = "okresharmontra" Then
            optPlanety.Text = "Tranzyty wybranych planet do planet radix"
            optMidpunkty.Text = "Tranzyty do wybranych midpunktów radix"
        ElseIf Mid(horoskop, 1, 14) = "okresharmondyr" Then
            optPlanety.Text = "Dyrekcje wybranych planet do planet radix"
            optMidpunkty.Text = "Dyrekcje do wybranych midpunktów radix"
        End If


        ' Load sets blokHarmon to 0 and this block sets it to 2. So the values from frmDane are
        ' copied only on the first activation, and later activations keep the user's edits.
        If blokHarmon = 0 Then
            txtHarmon1.Value = frmDane.txtHarmon1.Value
            lblStopnie.Value = frmDane.lblStopnie.Value
            lblMinuty.Value = frmDane.lblMinuty.Value
        End If
        ' blokdat is cleared before SprawdzDaty, as every handler here that calls it does.
        blokdat = False
        SprawdzDaty()
        blokHarmon = 2
    End Sub

    ''' <summary>
    ''' Load assigns MdiParent again, so both paths leave the form parented to frmAstrolog.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmHarmontra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        forma = "Harmontra" : skalaFormy = lupka
        ' A dark grey (64,64,64) theme drops the background image. Any other theme keeps the image
        ' and sets a midnight-blue back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then BackgroundImage = Nothing Else BackColor = Color.MidnightBlue
        ' The geometry snapshot is taken here, after the background is set but before menuHide and
        ' the colour changes below run.
        wczytajHarmonTraLocal()
        menuHide()
        lblStopnie.BackColor = wybraneDane : lblMinuty.BackColor = wybraneDane : txtHarmon1.BackColor = wybraneDane
        lblSepOrbStopien.BackColor = wybraneDane : lblSepOrbMinuty.BackColor = wybraneDane
        grafik = False
        chkKalendarz.Checked = True : kal = True
        ' The custom format shows only the year, padded with leading spaces.
        Data.Format = DateTimePickerFormat.Custom : Data.CustomFormat = "        yyyy"
        ' Resets the picker to 1 January of the current year. For example, if the current year is
        ' Y, then d = 1, m = 1, y = Y and Data becomes Y-01-01.
        Data.Value = Date.Now : d = 1 : m = 1 : y = Data.Value.Year
        Data.Value = New Date(y, m, d)
        ' Arms the one-time copy from frmDane in the Activated handler.
        blokHarmon = 0
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        ' The statements after Close still run. They restore the main window to 1200x728 with the
        ' harmonic menu visible and bring frmDane back.
        Me.Close()
        odkryj = "harmon"
        grafik = False
        frmAstrolog.Hide() : frmAstrolog.menuHarmon.Visible = True
        frmAstrolog.Width = 1200 : frmAstrolog.Height = 728
        frmDane.Show() : frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' This list clears every slot 0-17. Only slots 6-11 end up checked.
    ''' </summary>
    Private Sub cmdCiezkie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCiezkie.Click
        Dim ch_nazw() As CheckBox, i%
        ch_nazw = New CheckBox() {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta17}

        For i = 0 To 17
            ch_nazw(i).Checked = False
        Next
        For i = 6 To 11
            ch_nazw(i).Checked = True
        Next

        ' Setting Checked in code does not raise the checkboxes' Click events, so the per-planet
        ' handlers do not run. SprawdzCykl is called here instead.
        SprawdzCykl()
    End Sub

    Private Sub cmdZaznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZaznacz.Click
        Dim ch_nazw() As CheckBox, i%

        ch_nazw = New CheckBox() {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta17}

        ' Slots 12 and 13 are checked only for directions with bezdomA other than "t"; for
        ' transits they are cleared. Substring(0, 14) requires horoskop to be at least 14
        ' characters long. VB And evaluates both sides.
        chkPlaneta12.Checked = horoskop.Substring(0, 14) = "okresharmondyr" And bezdomA <> "t"
        chkPlaneta13.Checked = horoskop.Substring(0, 14) = "okresharmondyr" And bezdomA <> "t"
        ' Slots 0-11 and 14-17 are always checked, whatever their Enabled state.
        For i = 0 To 11
            ch_nazw(i).Checked = True
        Next
        For i = 14 To 17
            ch_nazw(i).Checked = True
        Next
        SprawdzCykl()
    End Sub

    Private Sub cmdOdznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdznacz.Click
        Dim ch_nazw() As CheckBox, i%
        ch_nazw = New CheckBox() {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta17}

        ' Clears every slot. Instead of calling SprawdzCykl, it directly disables all six cycle
        ' options, since no planet remains selected.
        For i = 0 To 17
            ch_nazw(i).Checked = False
        Next

        opt100letni.Enabled = False : opt25letni.Enabled = False : opt12letni.Enabled = False
        optRoczny.Enabled = False : optMiesięczny.Enabled = False : optDzienny.Enabled = False

    End Sub

    Private Sub cmdLekkie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLekkie.Click
        Dim ch_nazw() As CheckBox, i%
        ch_nazw = New CheckBox() {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta17}
        ' Leaves only slot 0 and slots 2-5 checked. Slot 1 is explicitly cleared by the first
        ' loop.
        For i = 0 To 17
            ch_nazw(i).Checked = False
        Next
        ch_nazw(0).Checked = True
        For i = 2 To 5
            ch_nazw(i).Checked = True
        Next
        SprawdzCykl()
    End Sub

    Private Sub optDzienny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDzienny.Click
        ' The daily cycle is cykl 6 and is the only cycle that disables fraOkres.
        fraOkres.Enabled = False : cykl = 6 : blokdat = False
        SprawdzDaty()

        ' Unlike the monthly and yearly handlers, this enables chkLinie directly instead of
        ' calling SprawdzLinie.
        If Not optKoniunkcje.Checked Then chkLinie.Enabled = True
    End Sub

    Private Sub optMiesięczny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMiesięczny.Click
        fraOkres.Enabled = True : cykl = 5 : blokdat = False
        SprawdzDaty()
        If Not optKoniunkcje.Checked Then SprawdzLinie()
    End Sub

    Private Sub optMiesiąc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMiesiąc.Click
        ' cykl 4 is the same value that optRok and optRoczny set. Unlike optRok, this also reruns
        ' SprawdzDaty.
        cykl = 4 : blokdat = False
        SprawdzDaty()
    End Sub

    Private Sub optMinutowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutowa.Click
        optMinutowa.ForeColor = Color.Gold : optWierszowa.ForeColor = wybraneTlo_tekst
        ' Checking optMiesiąc from code does not raise its Click event, so optMiesiąc_Click's cykl
        ' = 4 and SprawdzDaty are not run here.
        optDowolny.Text = "10 - letni" : optRok.Enabled = False : optMiesiąc.Checked = True
    End Sub

    ''' <summary>
    ''' In this file, options 0-11 and 14-16 each have a handler that only reruns SprawdzCykl.
    ''' </summary>
    Private Sub optPlaneta0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta0.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta1.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta2.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta3.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta4.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta5.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta6.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta7.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta8.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta9.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta10.Click
        SprawdzCykl()

    End Sub

    Private Sub optPlaneta11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta11.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta14.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta15.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlaneta16.Click
        SprawdzCykl()
    End Sub

    ''' <summary>
    ''' The yearly cycle also uses cykl 4, the same as optMiesiąc and optRok.
    ''' </summary>
    Private Sub optRoczny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRoczny.Click
        fraOkres.Enabled = True : cykl = 4 : blokdat = False
        SprawdzDaty()
        If Not optKoniunkcje.Checked Then SprawdzLinie()
    End Sub

    ''' <summary>
    ''' Sets cykl alone and does not call SprawdzDaty, unlike optMiesiąc_Click.
    ''' </summary>
    Private Sub optRok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRok.Click
        cykl = 4
    End Sub

    Private Sub optWierszowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWierszowa.Click
        optWierszowa.ForeColor = Color.Gold : optMinutowa.ForeColor = wybraneTlo_tekst
        ' Restores optRok but leaves optMiesiąc selected if optMinutowa had forced it.
        optDowolny.Text = "100 - letni" : optRok.Enabled = True
    End Sub

    ''' <summary>
    ''' Graphic mode: checking this planet when horoskop is exactly "okresharmontra" clears slots 12
    ''' and 13. That is a whole-string comparison, unlike the 14-character prefix tests elsewhere.
    ''' Tabular mode: optRok stays enabled only without optMinutowa and when slot 1 is unchecked or
    ''' the mode is directions. For example, transits with slot 1 checked disable optRok and force
    ''' optMiesiąc.
    ''' </summary>
    Private Sub chkPlaneta0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta0.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta0.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False : chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = Not optMinutowa.Checked And (Not chkPlaneta1.Checked Or horoskop.Substring(0, 14) = "okresharmondyr")
            If Not optRok.Enabled And Not optMiesiąc.Checked Then optMiesiąc.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as chkPlaneta0_Click. Here the tested slot 1 is the box just clicked.
    ''' </summary>
    Private Sub chkPlaneta1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta1.Click
        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta1.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False : chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = Not optMinutowa.Checked And (Not chkPlaneta1.Checked Or horoskop.Substring(0, 14) = "okresharmondyr")
            If Not optRok.Enabled And Not optMiesiąc.Checked Then optMiesiąc.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The tabular branch tests chkPlaneta1, not this box, so clicking slot 2 only reapplies slot
    ''' 1's effect on optRok.
    ''' </summary>
    Private Sub chkPlaneta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta2.Click
        If optPrezentacjaGraficzna.Checked Then

            If chkPlaneta2.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False : chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = Not optMinutowa.Checked And (Not chkPlaneta1.Checked Or horoskop.Substring(0, 14) = "okresharmondyr")
            If Not optRok.Enabled And Not optMiesiąc.Checked Then optMiesiąc.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as slots 0-2. The graphic branch clears 12 and 13 only for an exact
    ''' "okresharmontra", and the tabular branch again depends on chkPlaneta1.
    ''' </summary>
    Private Sub chkPlaneta3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta3.Click

        If optPrezentacjaGraficzna.Checked Then
            If chkPlaneta3.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False : chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            optRok.Enabled = Not optMinutowa.Checked And (Not chkPlaneta1.Checked Or horoskop.Substring(0, 14) = "okresharmondyr")
            If Not optRok.Enabled And Not optMiesiąc.Checked Then optMiesiąc.Checked = True
        End If
    End Sub


End Class
