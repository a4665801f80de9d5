' A place-and-date picker form that runs as an MDI child of frmAstrolog and trades its values with
' the shared Deklar module. On Load it sets up colours and the city list, fills the date, time and
' weekday pickers according to the horoscope mode, and caches the chosen date and time in the
' form's own fields. Load then calls wczytajMiastaLocal, which takes a one-time snapshot of
' control bounds and font sizes. Each Activated event resizes the form to its parent and
' recomputes the Deklar scale factors. It then writes the cached date and time back into Deklar,
' so this form's values replace any left there by another form.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    Dim tetkazap As String
    Dim yform As Integer
    Dim mform As Integer
    Dim dform As Integer
    Dim gform As Integer
    Dim fform As Integer
    Dim skdform As Integer  'sekundy czasu w formularzu
    Dim sform As Integer    'poprzednia wartość sekund czasu
    Dim scform As String    'poprzednia strefa czasowa
    Dim blokujdate As Boolean
    ''' <summary>
    ''' Gates the layout snapshot in wczytajMiastaLocal: it starts True, and the first snapshot
    ''' clears it so later calls leave the arrays alone.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Slots run from 0 to 44: 0-4 come from h1, 5-13 from h2 and 14-44 from h3. Each array holds
    ''' these 45 slots.
    ''' </summary>
    Dim kartaL(44), kartaW(44), kartaT(44), kartaH(44) As Integer
    ''' <summary>
    ''' Font size per slot, using the same slot numbering as the four Integer arrays above.
    ''' </summary>
    Dim kartaF(44) As Single
    Dim skalaFormy As Boolean

    Public WithEvents fraMiasto As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents lblMiasto As System.Windows.Forms.Label
    Public WithEvents lblPanstwo As System.Windows.Forms.Label
    Public WithEvents cmdNoweMiasto As System.Windows.Forms.Button
    Public WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents DzienTygodnia As System.Windows.Forms.DateTimePicker
    Public WithEvents cmdCzasZegarowy As System.Windows.Forms.Button
    Public WithEvents lblStrefa As System.Windows.Forms.Label
    Public WithEvents chkDomy As System.Windows.Forms.CheckBox
    Friend WithEvents panMiasto As System.Windows.Forms.Panel
    Friend WithEvents panData As System.Windows.Forms.Panel
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSzerGeogr As System.Windows.Forms.Label
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblDzienTyg As System.Windows.Forms.Label
    Public WithEvents lblDługGeogr As System.Windows.Forms.Label
    Public WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents Kalendarz As System.Windows.Forms.MonthCalendar
    Public WithEvents lblTablica As System.Windows.Forms.Label

    ''' <summary>
    ''' Each loop bound must equal its array length minus one (5, 9 and 31 controls), so adding a
    ''' control to h1, h2 or h3 means changing both the loop bound and the array size.
    ''' cmdCzasZegarowy sits in both h2 and h3, so its bounds are stored twice, in slot 7 and in
    ''' slot 42.
    ''' </summary>
    Private Sub wczytajMiastaLocal()
        Dim h1() As Control = {panData, Kalendarz, panMiasto, cmdExit, cmdOK}
        Dim h2() As Control = {lblData, Data, cmdCzasZegarowy, lblCzas, Czas, lblDzienTyg,
                               DzienTygodnia, chkDomy, chkKalendarz}
        Dim h3() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDługGeogr,
                               txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE,
                               lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty,
                               lblSepSzerMinuty, txtNS, lblStrefa, chkGMT, txtStrefa, txtCzasStrefowy,
                               lblTablica, txtTablica, fraKomunikat, cboPanstwo, cmdInfo, cboMiasta,
                               cboTown, cboTowns, cmdCzasZegarowy, cmdNoweMiasto, fraMiasto}

        If blokuj Then
            For n As Short = 0 To 4
                ' On a single-line If, every statement joined by colons runs under the condition.
                ' Slot 1 (Kalendarz) is therefore skipped here and takes the fixed values on the
                ' next line instead of its measured ones.
                If n <> 1 Then kartaL(n) = h1(n).Left : kartaT(n) = h1(n).Top : kartaW(n) = h1(n).Width : kartaH(n) = h1(n).Height : kartaF(n) = h1(n).Font.Size
                If n = 1 Then kartaL(n) = 88 : kartaT(n) = 142 : kartaW(n) = 815 : kartaH(n) = 162 : kartaF(n) = 8.25
            Next
            For n As Short = 0 To 8
                kartaL(5 + n) = h2(n).Left : kartaT(5 + n) = h2(n).Top : kartaW(5 + n) = h2(n).Width :
                kartaH(5 + n) = h2(n).Height : kartaF(5 + n) = h2(n).Font.Size
            Next
            For n As Short = 0 To 30
                kartaL(14 + n) = h3(n).Left : kartaT(14 + n) = h3(n).Top : kartaW(14 + n) = h3(n).Width :
                kartaH(14 + n) = h3(n).Height : kartaF(14 + n) = h3(n).Font.Size
            Next
            ' Cleared only after all 45 slots are filled, so the snapshot is taken once per form
            ' instance.
            blokuj = False
        End If
    End Sub

    Private Sub frmMiastaDMR_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Me.Left = 0 : Me.Top = 0
        Deklar.forma = "MiastaDMR"
        ' Unless Deklar.lupka is set, the parent is forced back to its base size on every
        ' activation.
        If Deklar.lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 43
        ' Scales are measured against a 990x667 base. With a 1010x710 parent the form is 990x667
        ' and both scales are 1. A 1530x1053 parent gives a 1510x1010 form, skalaX ≈ 1.525 and
        ' skalaY ≈ 1.514, and skalaF takes the smaller, so fonts fit both directions.
        Deklar.skalaX = CSng(Me.Width / 990) : Deklar.skalaY = CSng(Me.Height / 667)
        If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX

        Deklar.tetka = tetkamiast
        kal = chkKalendarz.Checked
        chkDomy.Checked = Deklar.wkde
        Deklar.wkd = Deklar.wkde
        chkDomy.Visible = Deklar.lw = "t" And Not Deklar.horoskop = "wektor" And Not Deklar.horoskop = "kontaktzegar"
        okreslStan()
        ' In VB a String compared with Nothing acts like an empty-string test. The saved tetka and
        ' zone are therefore restored only when all three values hold text.
        If tetkazap <> Nothing And txtMiasto.Text <> Nothing And txtStrefa.Text <> Nothing Then
            Deklar.tetka = tetkazap
            Deklar.sc = txtStrefa.Text
        End If

        Deklar.ustawJul = False
        ' These cached values come from Load, so whatever another form left in Deklar is
        ' overwritten here.
        Deklar.y = yform : Deklar.m = mform : Deklar.d = dform : Deklar.g = gform : Deklar.f = fform
        ' Seconds are kept only when the calendar box is ticked and seconds are in use; otherwise
        ' they are zeroed.
        If kal And Deklar.liczSekundy Then Deklar.skd = skdform Else Deklar.skd = 0
        Deklar.sc = scform

        Czas.Enabled = Not Deklar.grafik And Not (Deklar.horoskop = "pusty" And Deklar.dni > 0)
        ' CShort(True) is -1, so the width is (88+30)×skalaX = 118×skalaX with seconds and
        ' 88×skalaX without.
        Czas.Width = (88 - 30 * CShort(Deklar.liczSekundy)) * Deklar.skalaX
        If Deklar.grafik Or Deklar.horoskop = "tattwydzienne" Then
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, 0, 0, 0)
            DzienTygodnia.CustomFormat = "    dddd"
            DzienTygodnia.Value = Data.Value
        ElseIf Deklar.horoskop = "pusty" And Deklar.dni > 0 Then
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, 0, 0, 0)
            ' CInt(True) is -1, so a seven-day range gets 148×skalaX (room for a full date) and
            ' other values of dni get 167×skalaX.
            DzienTygodnia.Width = (167 + 19 * CInt(Deklar.dni = 7)) * Deklar.skalaX
            If Deklar.dni = 7 Then
                DzienTygodnia.CustomFormat = " dd.MM.yyyy"
                ' For a seven-day span the weekday picker shows the last day, six days after the
                ' start date.
                DzienTygodnia.Value = Data.Value.Date.AddDays(6)
            Else
                DzienTygodnia.CustomFormat = "    dddd"
                DzienTygodnia.Value = Data.Value
            End If
        Else
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            If Deklar.liczSekundy Then Czas.CustomFormat = " HH:mm:ss" : Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, Deklar.skd) _
            Else Czas.CustomFormat = " HH:mm" : Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, 0)
            DzienTygodnia.CustomFormat = "    dddd"
            DzienTygodnia.Value = Data.Value
        End If
        If Deklar.uniw = 0 Then lblCzas.Text = "czas efemerydalny" Else lblCzas.Text = "czas rzeczywisty"
    End Sub

    Private Sub frmMiastaDMR_ChangeUICues(ByVal sender As Object, ByVal e As UICuesEventArgs) Handles Me.ChangeUICues
        ' Visible must be True for either branch to run. blokTab becomes True when only the focus
        ' cues change, and False when the change flags equal UICues.Changed, which combines focus
        ' and keyboard cues.
        If e.Changed = UICues.ChangeFocus And Visible = True Then
            Deklar.blokTab = True
        ElseIf e.Changed = UICues.Changed And Visible = True Then
            Deklar.blokTab = False
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Public Sub frmMiastaDMR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        Deklar.forma = "MiastaDMR"
        skalaFormy = Deklar.lupka
        If Deklar.wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        txtMiasto.BackColor = Deklar.wybraneMiasta
        txtPanstwo.BackColor = Deklar.wybraneMiasta
        txtDlugStopien.BackColor = Deklar.wybraneMiasta
        txtDlugMinuty.BackColor = Deklar.wybraneMiasta
        txtWE.BackColor = Deklar.wybraneMiasta
        txtSzerStopien.BackColor = Deklar.wybraneMiasta
        txtSzerMinuty.BackColor = Deklar.wybraneMiasta
        txtNS.BackColor = Deklar.wybraneMiasta
        lblSepDlugStopien.BackColor = Deklar.wybraneMiasta
        lblSepDlugMinuty.BackColor = Deklar.wybraneMiasta
        lblSepSzerStopien.BackColor = Deklar.wybraneMiasta
        lblSepSzerMinuty.BackColor = Deklar.wybraneMiasta
        txtStrefa.BackColor = Deklar.wybraneMiasta
        txtCzasStrefowy.BackColor = Deklar.wybraneMiasta
        txtTablica.BackColor = Deklar.wybraneMiasta
        cboMiasta.BackColor = Deklar.wybraneMiasta
        cboTown.BackColor = Deklar.wybraneMiasta
        cboTowns.BackColor = Deklar.wybraneMiasta
        ' optPolskie_CheckedChanged focuses cboMiasta only when this entry is above 3, so zeroing
        ' it sends focus to txtMiasto until the entry is raised.
        Deklar.cityWczyt(6) = 0
        chkDomy.Checked = Deklar.wkde : Deklar.wkd = Deklar.wkde
        ' nom stays 2 while Load sets up the controls and is reset to 0 at the end of Load.
        nom = 2
        schowajMiasto()
        If optPolskie.Checked Then
            cboMiasta.Visible = True : cboTown.Visible = False : cboTowns.Visible = False
            Deklar.mpol = "p"
            cboMiasta.Focus()
        Else
            cboMiasta.Visible = False : cboTown.Visible = True : cboTowns.Visible = True
            Deklar.mpol = "z"
            cboTowns.Focus()
        End If
        If Deklar.horoskop = "wektor" Then Me.Text = "ASTROLOG 5.0 DEMO   WEKTOR CHWILI - WYBÓR MIEJSCOWOŚCI I CZASU"
        chkKalendarz.Checked = True
        kal = chkKalendarz.Checked
        ' Centres the calendar horizontally on the form's current width.
        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
        If Deklar.uniw = 0 Then lblCzas.Text = "czas efemerydalny" Else lblCzas.Text = _
        "czas rzeczywisty"
        Deklar.mp = 0
        Data.Visible = True : Czas.Visible = True
        Czas.Width = (88 - 30 * CShort(Deklar.liczSekundy)) * Deklar.skalaX
        If Deklar.liczSekundy Then Czas.CustomFormat = " HH:mm:ss" _
        Else Czas.CustomFormat = " HH:mm"
        DzienTygodnia.Visible = True : Kalendarz.Visible = True
        Data.Value = Now
        ' Month and day come from today's date. The year is built by joining two 2-character
        ' slices of Deklar.ng (Mid is 1-based), and CInt throws if the joined text isn't numeric.
        Deklar.y = CInt(Mid(Deklar.ng, 41, 2) & Mid(Deklar.ng, 51, 2)) : Deklar.m = Data.Value.Month
        Deklar.d = Data.Value.Day
        If Deklar.grafik Then
            Deklar.g = 0 : Deklar.f = 0 : Deklar.skd = 0
            ' Graph mode uses midnight on today's month and day in a fixed year. DaysInMonth
            ' clamps the day, so February 29 becomes 28 when that year has 28 days in February.
            Data.Value = New Date(2025, Deklar.m, Math.Min(Deklar.d, Date.DaysInMonth(2025, Deklar.m))) : Czas.Value = New Date(2025, Deklar.m, Math.Min(Deklar.d, Date.DaysInMonth(2025, Deklar.m)), 0, 0, 0)
            DzienTygodnia.Width = 167 * Deklar.skalaX : DzienTygodnia.CustomFormat = "    dddd" : DzienTygodnia.Value = Data.Value
        ElseIf Deklar.horoskop = "pusty" And Deklar.dni > 0 Then
            ' In this mode Data keeps today's date while the hour and minute are taken from Czas
            ' as it stands; seconds are dropped.
            Deklar.g = Czas.Value.Hour : Deklar.f = Czas.Value.Minute : Deklar.skd = 0
            Czas.Value = New Date(2025, Deklar.m, Math.Min(Deklar.d, Date.DaysInMonth(2025, Deklar.m)), Deklar.g, Deklar.f, Deklar.skd)
            If Deklar.dni = 7 Then DzienTygodnia.Width = 148 * Deklar.skalaX : DzienTygodnia.CustomFormat = " dd.MM.yyyy" : DzienTygodnia.Value = Data.Value.AddDays(6) Else _
            DzienTygodnia.CustomFormat = "    dddd" : DzienTygodnia.Value = Data.Value
        Else
            ' Default mode uses the current clock time, keeping seconds only when seconds are in
            ' use.
            Czas.Value = Now : Deklar.g = Czas.Value.Hour : Deklar.f = Czas.Value.Minute
            If Deklar.liczSekundy Then Deklar.skd = Czas.Value.Second Else Deklar.skd = 0
            DzienTygodnia.Width = 167 * Deklar.skalaX : DzienTygodnia.CustomFormat = "    dddd" : DzienTygodnia.Value = Data.Value
        End If
        ' These fields are what frmMiastaDMR_Activated copies back into Deklar, so they must be
        ' set before the first activation reads them.
        yp = Deklar.y : yform = Deklar.y : mform = Deklar.m : dform = Deklar.d : gform = Deklar.g : fform = Deklar.f : sform = Deklar.skd : blokujdate = False : nom = 0
        ' Called last so the snapshot records the layout after the widths and visibility set
        ' above.
        wczytajMiastaLocal()
    End Sub

    Private Sub cmdNoweMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click
        nom = 0
        ' Marks that the city is entered by hand, not picked from a list.
        Deklar.nowemiasto = True    'nie znajduje na liście miasta
        schowajMiasto()
        ' With chkGMT ticked only tetetka is set and tetka is left as it was; otherwise both are
        ' cleared.
        If chkGMT.Checked Then
            Deklar.tetetka = "n"
        Else
            Deklar.tetka = Nothing : Deklar.tetetka = Nothing
        End If
        txtMiasto.Enabled = True : txtMiasto.Focus() : nom = 0 : Deklar.spis2 = ""
    End Sub

    Private Sub optPolskie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPolskie.CheckedChanged
        schowajMiasto()
        ' The selected option gets the city-field colour and the other gets a fixed system colour.
        If optPolskie.Checked = True Then optPolskie.BackColor = Deklar.wybraneMiasta : optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        ' The list gets focus only if it is showing and cityWczyt(6) has passed 3; otherwise
        ' typing starts in txtMiasto.
        If Deklar.cityWczyt(6) > 3 And cboMiasta.Visible = True Then cboMiasta.Focus() Else _
        txtMiasto.Focus()
    End Sub

    Private Sub optZagraniczne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZagraniczne.CheckedChanged
        schowajMiasto()
        ' Unlike the Polish option, focus always goes to the free-text city box here.
        txtMiasto.Focus()
    End Sub

End Class
