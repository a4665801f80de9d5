' Drives a conception-chart window. The user picks whether birth came before, at or after term,
' and obliczWstepnie steps back from the saved birth moment to an estimated conception day. It
' then runs the shared search routines to list up to three candidate moments as radio buttons,
' marking the one nearest the estimate. Load saves the current birth date into ypam, mpam and the
' like, which obliczWstepnie restores before each run, while Activated rescales the window and
' rechecks the place lists through okreslStan and schowajMiasto. cmdOK copies the chosen date into
' frmDane, recomputes the chart and hands over to frm1.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInfo
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled from optTermin0 to optTermin3 in obliczWstepnie so the candidates can be handled by
    ''' index; index w-1 holds the candidate shown in position w.
    ''' </summary>
    Private optTermin(3) As RadioButton
    Private okinfo As Byte
    Private tetkamiast As String
    ''' <summary>
    ''' blokuj starts True so that wczytajPoczecieLocal records the designer layout only on its
    ''' first call.
    ''' </summary>
    Private blokuj As Boolean = True, wejscie As Boolean
    Private yur, mur, dur, gur, fur, skdur As Integer
    Private lmur, bmur As Double
    ''' <summary>
    ''' Date and time of the candidate nearest the estimated conception, copied while the radio
    ''' buttons are filled.
    ''' </summary>
    Private yzap, mzap, dzap, gzap, fzap, skdzap As Integer
    Private sczap As String

    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents lblRadix3 As System.Windows.Forms.Label
    Friend WithEvents lblPoczęcie3 As System.Windows.Forms.Label
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblTablica As System.Windows.Forms.Label
    Public WithEvents cmdInfo As System.Windows.Forms.Button
    Public WithEvents txtTablica As System.Windows.Forms.TextBox
    Public WithEvents cboPanstwo As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' jdp is the Julian day of the saved birth moment, jp the estimated conception day after the
    ''' term offset, and g0p the g0 value in force when that estimate was made.
    ''' </summary>
    Dim jp, jdp, g0p As Double
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New: the form closes itself (cmdOK).
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub obliczWstepnie()
        ' Restores the birth moment saved in frmInfo_Load, so each run starts from the birth date
        ' rather than from a previous candidate.
        y = ypam : m = mpam : d = dpam : g = gpam : f = fpam
        If liczSekundy Then skd = skdpam Else skd = 0
        sc = scpam : datajul() : gdwa()
        jdp = jd
        If optPrzed.Checked = True Then
            ' An empty week count ends the procedure here, so no candidates are computed or shown.
            If txtIle.Text = "" Then
                MsgBox("Wpisz liczbę tygodni", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Czas porodu przed terminem")
                Beep() : Exit Sub
            End If
            ' Conception is placed 273 days before birth, shifted by the weeks entered; 2 weeks
            ' early gives jd = jdp - 273 + 14, i.e. 259 days before birth.
            jd = jdp - 273 + 7 * Val(txtIle.Text)
        ElseIf optW.Checked Then
            jd = jdp - 273
        ElseIf optPo.Checked Then
            If txtIle.Text = "" Then
                MsgBox("Wpisz liczbę tygodni", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Czas porodu po terminie")
                Beep() : Exit Sub
            End If
            jd = jdp - 273 - 7 * Val(txtIle.Text)
        End If
        ' The estimate's calendar date is kept in dp, mp and yp because each solar search below
        ' overwrites y, m and d.
        jp = jd : g0p = g0 : uni() : j3 = jd - 2451545.0# - g0p : datakal(1) : dp = d : mp = m : yp = y
        lun = 109 : ssl = xA(1) : esol = 0 : solar("sol")

        ' Candidate 1 is stored in slot 1 of a, b, c, d1, e1 and f1; as the only one so far it
        ' becomes the provisional nearest (ld = 1, min = its distance from jp).
        datajul() : gdwa() : j1 = jd : min = Math.Abs(j1 - jp) : ld = 1 : a(1) = y : b(1) = m : c(1) = d
        d1(1) = g : e1(1) = f : If liczSekundy Then f1(1) = skd Else f1(1) = 0
        ' The second search restarts from the estimate's date, not from candidate 1, and aims at
        ' xA(7) instead of xA(1).
        d = dp : m = mp : y = yp
        ssl = xA(7) : esol = 0 : solar("sol") : datajul() : gdwa() : j2 = jd
        If Math.Abs(jp - j2) < min Then min = Math.Abs(jp - j2) : ld = 2
        a(2) = y : b(2) = m : c(2) = d : d1(2) = g : e1(2) = f : If liczSekundy Then f1(2) = skd Else f1(2) = 0
        ' When the estimate lies within 4 days of one candidate, a third search aims at the other
        ' target starting two weeks away. CShort(True) is -1, so if j2 > j1 the start is jp + 14 -
        ' 28 = jp - 14, otherwise jp + 14. If neither candidate is that close, jpro = 0 and the
        ' third search is skipped.
        If Math.Abs(jp - j1) < 4 Then ssl = xA(7) : jpro = jp + 14 + 28 * CShort(j2 > j1) _
        Else If Math.Abs(jp - j2) < 4 Then ssl = xA(1) : jpro = jp + 14 + 28 * CShort(j1 > j2) Else jpro = 0 : GoTo L0
        jd = jpro : datakal(2) : esol = 0 : j3 = jd - 2451545.0# - g0p : solar("sol")
        datajul() : gdwa() : j3 = jd : If Math.Abs(jp - j3) < min Then min = Math.Abs(jp - j3) : ld = 3
        a(3) = y : b(3) = m : c(3) = d : d1(3) = g : e1(3) = f : If liczSekundy Then f1(3) = skd Else f1(3) = 0
L0:     mv(1) = j1 : mv(2) = j2
        ' A third candidate within 0.000694… days (one minute) of either of the first two is
        ' dropped by zeroing jpro.
        If jpro Then mv(3) = j3 : If Math.Abs(mv(3) - mv(1)) < 0.0006944444444444445 _
        Or Math.Abs(mv(3) - mv(2)) < 0.0006944444444444445 Then jpro = 0
        ' lp counts the candidates to list: 3, minus 1 without a third, minus 1 more if the first
        ' two coincide. For example, jpro = 0 and j1 <> j2 gives 3 - 1 + 0 = 2.
        lp = 3 + CShort(jpro = 0) + CShort(jpro = 0 And mv(1) = mv(2))
        ' The loop below reads po(w) as the candidate slot shown in position w, so it relies on
        ' pordat having filled po.
        pordat()
        fraPorod.Enabled = False : fraTermin.Enabled = True
        pocz0 = False

        ' All four buttons are hidden first, so buttons left over from an earlier run with more
        ' candidates do not stay visible.
        optTermin(0) = optTermin0 : optTermin(1) = optTermin1 : optTermin(2) = optTermin2 : optTermin(3) = optTermin3
        optTermin(0).Visible = False : optTermin(0).ForeColor = wybraneTlo_tekst
        optTermin(1).Visible = False : optTermin(1).ForeColor = wybraneTlo_tekst
        optTermin(2).Visible = False : optTermin(2).ForeColor = wybraneTlo_tekst
        optTermin(3).Visible = False : optTermin(3).ForeColor = wybraneTlo_tekst
        For w As Short = 1 To lp
            optTermin(w - 1).Visible = True
        Next w
        fontStyl = FontStyle.Regular : hName("Arial")
        For w As Byte = 1 To lp
            y = a(po(w)) : m = b(po(w)) : d = c(po(w)) : g = d1(po(w)) : f = e1(po(w)) : If liczSekundy Then skd = f1(po(w)) _
            Else skd = 0
            ' The candidate in slot ld, nearest the estimate, is checked and shown in red, and its
            ' moment is saved in yzap through skdzap and sczap.
            If ld = po(w) Then optTermin(w - 1).Checked = 1 : optTermin(w - 1).ForeColor = Color.Red : yzap = y : mzap = m : dzap = d _
            : gzap = g : fzap = f : skdzap = skd : sczap = sc _
            Else optTermin(w - 1).Checked = 0 : optTermin(w - 1).ForeColor = wybraneTlo_tekst
            datybiez()
            ' The label names the time scale: GMT when unic is 1, TDT otherwise.
            If unic = 1 Then wyraz = "GMT" Else wyraz = "TDT"
            optTermin(w - 1).Text = databiez & "  " & wyraz : optTermin(w - 1).Refresh()
        Next w

    End Sub

    ''' <summary>
    ''' Reads cityWczyt(8) as flags: 4 for the Polish list, 1 for cboTown, 2 for cboTowns. A flagged
    ''' list still showing its " alfabet…" prompt has its flag cleared. A flagged list holding a
    ''' real entry sets its Wczyt variable to 1. An unflagged list not showing the prompt is
    ''' emptied, given the prompt again, and the place fields are cleared.
    ''' </summary>
    Private Sub okreslStan()
        ojciec = "poczęcie" '<- type of analysis
        miastaWczyt = 0
        townWczyt = 0 : townsWczyt = 0 'new format variables
        ' Values above 3 carry the 4 flag; subtracting 4 leaves only the 1 and 2 flags for the
        ' tests below.
        If cityWczyt(8) > 3 Then 'both
            If Strings.Left(cboMiasta.Text, 8) = " alfabet" Then
                cityWczyt(8) = cityWczyt(8) - 4
            Else
                miastaWczyt = 1 'Me NOT reading from file
            End If
        Else 'miasta: not both - you are reading?
            If Strings.Left(cboMiasta.Text, 8) <> " alfabet" Then
                cboMiasta.Items.Clear()
                cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
                schowajMiasto()
            End If
        End If
        'town
        If cityWczyt(8) = 1 Or cityWczyt(8) = 3 Or cityWczyt(8) = 5 Or cityWczyt(8) = 7 Then
            If Strings.Left(cboTown.Text, 8) = " alfabet" Then
                cityWczyt(8) = cityWczyt(8) - 1
            Else
                townWczyt = 1
            End If
        Else 'town: not
            If Strings.Left(cboTown.Text, 8) <> " alfabet" Then
                cboTown.Items.Clear()
                cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
                schowajMiasto()
            End If
        End If
        'towns
        If cityWczyt(8) = 2 Or cityWczyt(8) = 3 Or cityWczyt(8) = 6 Or cityWczyt(8) = 7 Then
            If Strings.Left(cboTowns.Text, 8) = " alfabet" Then
                cityWczyt(8) = cityWczyt(8) - 2
            Else
                townsWczyt = 1
            End If
        Else
            If Strings.Left(cboTowns.Text, 8) <> " alfabet" Then
                cboTowns.Items.Clear()
                cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
                schowajMiasto()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties the place fields and sets the layout for Polish or foreign places. Polish fixes E, N
    ''' and Polska and removes them from the tab order; foreign blanks them for entry and shows both
    ''' foreign lists.
    ''' </summary>
    Private Sub schowajMiasto()
        txtMiasto.Text = Nothing : txtDlugStopien.Text = Nothing : txtDlugMinuty.Text = Nothing : txtSzerStopien.Text = Nothing
        txtSzerMinuty.Text = Nothing : txtTablica.Text = Nothing : cmdInfo.Visible = False : txtPanstwo.BringToFront()
        If optPolskie.Checked Then
            cboMiasta.Visible = True : cboTown.Visible = False : cboTowns.Visible = False : txtDlugStopien.Width = 60 : txtDlugStopien.Left = 500
            txtWE.Text = "E" : txtNS.Text = "N" : txtPanstwo.Text = "Polska" : txtWE.TabStop = False : txtNS.TabStop = False _
            : txtPanstwo.TabStop = False : optPolskie.BackColor = wybraneMiasta : optZagraniczne.BackColor = ColorTranslator.FromOle(-2147483633) : mpol = "p"
        Else
            cboMiasta.Visible = False : cboTown.Visible = True : cboTowns.Visible = True : txtDlugStopien.Width = 75 : txtDlugStopien.Left = 485
            txtWE.Text = "" : txtNS.Text = "" : txtPanstwo.Text = ""
            txtWE.TabStop = True : txtNS.TabStop = True : txtPanstwo.TabStop = True : mpol = "z" : optZagraniczne.BackColor = wybraneMiasta : optPolskie.BackColor = ColorTranslator.FromOle(-2147483633)
        End If
        tetkamiast = "0" : okinfo = 0
    End Sub

    ''' <summary>
    ''' Captures Left, Top, Width, Height and font size of 52 controls into kartaL, kartaT, kartaW,
    ''' kartaH and kartaF at fixed offsets: G1 at 0–9, G2 at 10–15, G3 at 16–20, radix at 21–26, G4
    ''' at 27–51. Adding a control to a group means changing that loop's bound and every later
    ''' offset.
    ''' </summary>
    Private Sub wczytajPoczecieLocal()
        Dim Karta_G1() As Control = {fraPorod, fraTermin, fraKorelacja, fraMiejsce, cmdNowy, cmdMenu, cmdInny, cmdPrev, cmdNext, cmdOK}
        Dim Karta_G2() As Control = {lblTermin, optPrzed, optW, optPo, txtIle, lblIle}
        Dim Karta_G3() As Control = {lblCzas, optTermin0, optTermin1, optTermin2, optTermin3}
        Dim Karta_radix() As Control = {lblPoczęcie1, lblPoczęcie2, lblPoczęcie3, lblRadix1, lblRadix2, lblRadix3}
        Dim Karta_G4() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, _
            txtDlugMinuty, lblSepDlugMinuty, txtWE, lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, _
            cboPanstwo, txtTablica, cmdInfo, cboMiasta, cboTown, cboTowns, cmdKomputer, cmdMiasto, fraMiasto}  'format 9 
        If blokuj Then

            For s As Short = 0 To 9
                kartaL(s) = Karta_G1(s).Left : kartaT(s) = Karta_G1(s).Top : kartaW(s) = Karta_G1(s).Width : kartaH(s) = Karta_G1(s).Height : kartaF(s) = Karta_G1(s).Font.Size
            Next s
            For s As Short = 0 To 5
                kartaL(s + 10) = Karta_G2(s).Left : kartaT(s + 10) = Karta_G2(s).Top : kartaW(s + 10) = Karta_G2(s).Width : kartaH(s + 10) = Karta_G2(s).Height : kartaF(s + 10) = Karta_G2(s).Font.Size
            Next s
            For s As Short = 0 To 4
                kartaL(s + 16) = Karta_G3(s).Left : kartaT(s + 16) = Karta_G3(s).Top : kartaW(s + 16) = Karta_G3(s).Width _
                : kartaH(s + 16) = Karta_G3(s).Height : kartaF(s + 16) = Karta_G3(s).Font.Size
            Next s
            For s As Short = 0 To 5
                kartaL(s + 21) = Karta_radix(s).Left : kartaT(s + 21) = Karta_radix(s).Top : kartaW(s + 21) = Karta_radix(s).Width : kartaH(s + 21) = Karta_radix(s).Height _
            : kartaF(s + 21) = Karta_radix(s).Font.Size
            Next s
            For s As Short = 0 To 24 'format 9
                kartaL(s + 27) = Karta_G4(s).Left : kartaT(s + 27) = Karta_G4(s).Top : kartaW(s + 27) = Karta_G4(s).Width _
                : kartaH(s + 27) = Karta_G4(s).Height : kartaF(s + 27) = Karta_G4(s).Font.Size
            Next s

            blokuj = False
        End If
    End Sub

#Region "Form events"


    Private Sub frmInfo_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Left = 0 : Top = 0 : forma = "Poczęcie"
        If Not lupka Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        ' Scale factors are relative to a 990 × 667 base; with the default 1010 × 710 parent the
        ' form becomes 990 × 667 and both factors are 1. skalaF takes the smaller, so text fits in
        ' both directions.
        Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        skalaX = CSng(Width / 990) : skalaY = CSng(Height / 667)
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        ' Runs on every activation, so the place lists are rechecked each time the user returns to
        ' this window.
        okreslStan()
    End Sub

    Private Sub frmInfo_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles Me.ChangeUICues
        ' UICues.Changed combines the focus and keyboard cues, so blokTab is cleared only when
        ' both change in the same event.
        If e.Changed = UICues.ChangeFocus And Visible Then blokTab = True _
        Else If e.Changed = UICues.Changed And Visible Then blokTab = False
    End Sub


    Private Sub frmInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then BackgroundImage = Nothing Else BackColor = Color.MidnightBlue
        forma = "Poczęcie" : skalaFormy = lupka : wczytajPoczecieLocal()
        txtMiasto.BackColor = wybraneMiasta : txtPanstwo.BackColor = wybraneMiasta : txtDlugStopien.BackColor = wybraneMiasta
        txtDlugMinuty.BackColor = wybraneMiasta : txtWE.BackColor = wybraneMiasta : txtSzerStopien.BackColor = wybraneMiasta
        txtSzerMinuty.BackColor = wybraneMiasta : txtNS.BackColor = wybraneMiasta : txtTablica.BackColor = wybraneMiasta
        cmdInfo.BackColor = wybraneMiasta : lblSepDlugStopien.BackColor = wybraneMiasta : lblSepDlugMinuty.BackColor = wybraneMiasta
        lblSepSzerStopien.BackColor = wybraneMiasta : lblSepSzerMinuty.BackColor = wybraneMiasta : cboMiasta.BackColor = wybraneMiasta : cboTown.BackColor = wybraneMiasta : cboTowns.BackColor = wybraneMiasta
        optPolskie.BackColor = wybraneMiasta
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      H O R O S K O P   P O C Z Ę C I A"
        pocz0 = False : odkryj = "porod"

        ' Saves the current birth moment; obliczWstepnie restores from these variables before each
        ' calculation.
        dpam = d : mpam = m : ypam = y : gpam = g : fpam = f : If liczSekundy Then skdpam = skd Else skdpam = 0
        ' Zeroing cityWczyt(8) makes the first okreslStan reset all three place lists to their
        ' prompts.
        scpam = sc : cityWczyt(8) = 0

        ' Only the term frame is enabled at start; obliczWstepnie later disables it and enables
        ' the candidate frame.
        fraPorod.Enabled = True : cmdNext.Focus()
    End Sub

#End Region


    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ptw = Trim(txtPanstwo.Text) : If ptw = "Polska" Then mpol = "p" Else mpol = "z" 'necessary
        datarad = databiez : typ = 1
        mt = mtA : ptw = ptwA : l1m = l1mA : l2m = l2mA : b1m = b1mA : b2m = b2mA : lm = lmur : bm = bmur
        ' New Date throws if y, m, d, g, f or skd is out of range, so the chosen moment must be a
        ' valid calendar date and time.
        frmDane.chkKalendarz.Checked = True : frmDane.Data.Value = New Date(y, m, d)
        frmDane.Czas.Value = New Date(y, m, d, g, f, skd)
        frmDane.txtKomentarz.Text = "Zrektyfikowana data urodzenia skorelowana z datą poczęcia"
        frmDane.txtStrefa.Text = sc : frmDane.wprowadz() : frmDane.pamiecA() : frmDane.txtPamiecA.Text = "  " & Trim(spis) : frmDane.optPamiecA.Checked = True
        ' The chart is computed with nieradix set to "Poczęcie", switched to "Radix" only for
        ' spisbiezacy, then set back; y through f are then restored from ypo through fpo.
        czasgw() : nieradix = "Poczęcie" : domy("") : pozycje("") : nieradix = "Radix" : spisbiezacy() : lw = "#" : nieradix = "Poczęcie" : y = ypo : m = mpo : d = dpo : g = gpo : f = fpo
        If liczSekundy Then skd = skdpo Else skd = 0

        sc = scpo : powmiasto() : wyraz = mt : odkryj = "" : gFlag = 2
        If bezdom = "t" Then bezdom = "n" : sd = sysd
        ' The main window stays hidden while this form closes and frm1 opens, then is shown again.
        frmAstrolog.Hide()
        wyraz = mt : Me.Close() : wyraz = mt : wloz = True : frm1.Show() : wpiszTytuł()
        frmAstrolog.Show()

    End Sub

End Class
