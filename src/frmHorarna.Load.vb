' Runs the horary chart form, where the user enters a question, date, time and place and picks a
' chart and rulership mode. Load applies the colour scheme, checks the horary database (179-byte
' records) and restores it from its backup if needed, then opens it for random access under the
' shared handle HorNum and lists each record in cboHorarne with its record number in square
' brackets. Choosing a list entry reads that number back, loads the record and fills the place,
' time zone and house-system fields. The four rulership options write iDruk(9), and iDruk(0) holds
' the last applied mode, so zmienWladztwo runs only on a real change. Activated copies the current
' field values into shared variables.
Option Strict Off
Option Explicit On
Partial Public Class frmHorarna
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Sets rulership mode 2, returns the other three mode buttons to the system button-face colour
	''' and highlights this one in the colour chosen by kolform.
	''' </summary>
	Private Sub optPojedyncze_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPojedyncze.CheckedChanged
		iDruk(9) = 2
		optTradycyjne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		optPodwojne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		optWłasne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		' Colour schemes 1 and 3 highlight with wybraneDane; every other kolform value uses
		' wybraneMiasta.
		If kolform = 1 Or kolform = 3 Then
			optPojedyncze.BackColor = wybraneDane
		Else
			optPojedyncze.BackColor = wybraneMiasta
		End If 
		
		' iDruk(0) is the mode already applied. For example, with iDruk(0)=0, choosing this option
		' gives 2≠0, so the rulership is recomputed and iDruk(0) becomes 2. A repeated event then
		' finds them equal and does nothing.
		If iDruk(0) <> iDruk(9) Then
			
			Call zmienWladztwo()
			iDruk(0) = iDruk(9)
		End If 
	End Sub
	
    ''' <summary>
    ''' Sets rulership mode 3, with the same recolouring and change check as the other mode buttons.
    ''' </summary>
    Private Sub optWłasne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWłasne.CheckedChanged
		iDruk(9) = 3
		
		optTradycyjne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		optPojedyncze.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		optPodwojne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		If kolform = 1 Or kolform = 3 Then
			optWłasne.BackColor = wybraneDane
		Else
			optWłasne.BackColor = wybraneMiasta
		End If 
		
		If iDruk(0) <> iDruk(9) Then
			
			Call zmienWladztwo()
			iDruk(0) = iDruk(9)
		End If 
	End Sub
	
	
    Private Sub cmdWyjscie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWyjscie.Click
        ' Closes the random-access database and sets HorNum back to 0, so the next Load or
        ' DropDown opens it again.
        If HorNum > 0 Then FileClose(HorNum) : HorNum = 0
        frmAstrolog.Hide()
        Me.Close()
        Call wczytajMenu(1)
    End Sub
	
	''' <summary>
	''' Runs on each activation. It pins the form to the corner of the parent window, resizes it and
	''' recomputes the scale factors and shared input values.
	''' </summary>
	Private Sub frmHorarna_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Top = 0
        Left = 0
        forma = "Horarna"
        ' Without lupka the parent is forced to 1010×710, which gives a form of 990×667 and skalaX
        ' = skalaY = 1.
        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43
        skalaX = Width / 990
        skalaY = Height / 667
        ' skalaF takes the smaller factor so scaled content fits both ways. For example, a
        ' 1200-wide form gives skalaX≈1.21, and with skalaY=1, skalaF=1.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
        OkreslStan()
        ' Setting Checked raises that option's CheckedChanged handler, which recolours the
        ' buttons. iDruk(0) normally already matches, so nothing is recomputed.
        If iDruk(9) = 0 Then
            optTradycyjne.Checked = True
        ElseIf iDruk(9) = 1 Then
            optPodwojne.Checked = True
        ElseIf iDruk(9) = 2 Then
            optPojedyncze.Checked = True
        ElseIf iDruk(9) = 3 Then
            optWłasne.Checked = True
        End If
        ' When Ceres or Eris display is turned off globally, the matching checkbox on frmHorPlan
        ' is cleared and locked.
        If wysCer = False Then
            frmHorPlan.chkCeres.Checked = False
            frmHorPlan.chkCeres.Enabled = False
        End If
        If wysEri = False Then
            frmHorPlan.chkEris.Checked = False
            frmHorPlan.chkEris.Enabled = False
        End If
        y = Data.Value.Year
        m = Data.Value.Month
        d = Data.Value.Day
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        ' Under Option Strict Off, True converts to -1. The width is then 88+30=118 with seconds
        ' shown and 88 without, times skalaX.
        Czas.Width = (88 - 30 * liczSekundy) * skalaX
        If liczSekundy = True Then
            Czas.CustomFormat = " HH:mm:ss"
            skd = Czas.Value.Second
        Else
            skd = 0
            Czas.CustomFormat = " HH:mm"
        End If
        ' An empty city resets the table code to "0". Otherwise the coordinates become decimal
        ' degrees. For example, 21°30' gives 21.5, negated for W or S.
        If txtMiasto.Text = "" Then
            tetkamiast = "0"
        Else
            mt = Trim(txtMiasto.Text)
            ptw = Trim(txtPanstwo.Text)
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            lm = l1m + l2m / 60
            bm = b1m + b2m / 60
            If txtWE.Text = "W" Then lm = -lm
            If txtNS.Text = "S" Then bm = -bm
        End If
        ' mpol selects the Polish ("p") or foreign ("z") city handling used by the other handlers.
        If optPolskie.Checked = True Or ptw = "Polska" Then
            mpol = "p"
        Else
            mpol = "z"
        End If
        tetka = tetkamiast
        sc = Trim(txtStrefa.Text)
    End Sub
	
    Private Sub frmHorarna_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles Me.ChangeUICues
        ' blokTab is set only when the focus cues change while the form is visible.
        If (e.Changed = UICues.ChangeFocus) And Me.Visible = True Then blokTab = True
    End Sub
	
	''' <summary>
	''' One-time setup. The form becomes an MDI child of frmAstrolog and takes its scale mode from
	''' lupka.
	''' </summary>
	Private Sub frmHorarna_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		MdiParent = frmAstrolog
		forma = "Horarna"
		skalaFormy = lupka
		' The dark-grey theme removes the background image. Any other theme keeps the image and
		' sets a midnight-blue back colour.
		If wybraneTlo = Color.FromArgb(64, 64, 64) Then
			Me.BackgroundImage = Nothing 
		Else
			BackColor = Color.MidnightBlue
		End If
        ' Question and list controls take the data colour, and every place-related control takes
        ' the city colour.
        txtPytanie.BackColor = wybraneDane
        cboDomy.BackColor = wybraneDane
        cboHorarne.BackColor = wybraneDane
        txtMiasto.BackColor = wybraneMiasta
        txtPanstwo.BackColor = wybraneMiasta
        txtDlugStopien.BackColor = wybraneMiasta
        txtDlugMinuty.BackColor = wybraneMiasta
        txtWE.BackColor = wybraneMiasta
        txtSzerStopien.BackColor = wybraneMiasta
        txtSzerMinuty.BackColor = wybraneMiasta
        lblSepDlugStopien.BackColor = wybraneMiasta
        lblSepDlugMinuty.BackColor = wybraneMiasta
        lblSepSzerStopien.BackColor = wybraneMiasta
        lblSepSzerMinuty.BackColor = wybraneMiasta
        txtNS.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        txtCzasStrefowy.BackColor = wybraneMiasta
        txtTablica.BackColor = wybraneMiasta
        optPolskie.BackColor = wybraneMiasta
        cboMiasta.BackColor = wybraneMiasta
        cboTown.BackColor = wybraneMiasta
        cboTowns.BackColor = wybraneMiasta
        ' Colour schemes 2 and 4 draw buttons and options in the system style; the others use the
        ' standard style.
        If (kolform = 2 Or kolform = 4) Then
            cmdNowaOsoba.FlatStyle = FlatStyle.System
            cmdZapiszOsobe.FlatStyle = FlatStyle.System
            cmdUsunOsobe.FlatStyle = FlatStyle.System
            cmdNoweMiasto.FlatStyle = FlatStyle.System
            cmdZapiszMiasto.FlatStyle = FlatStyle.System
            cmdUsunMiasto.FlatStyle = FlatStyle.System
            optPojedyncze.FlatStyle = FlatStyle.System
            optPodwojne.FlatStyle = FlatStyle.System
            optTradycyjne.FlatStyle = FlatStyle.System
            optWłasne.FlatStyle = FlatStyle.System
        Else
            cmdNowaOsoba.FlatStyle = FlatStyle.Standard
            cmdZapiszOsobe.FlatStyle = FlatStyle.Standard
            cmdUsunOsobe.FlatStyle = FlatStyle.Standard
            cmdNoweMiasto.FlatStyle = FlatStyle.Standard
            cmdZapiszMiasto.FlatStyle = FlatStyle.Standard
            cmdUsunMiasto.FlatStyle = FlatStyle.Standard
            optPojedyncze.FlatStyle = FlatStyle.Standard
            optPodwojne.FlatStyle = FlatStyle.Standard
            optTradycyjne.FlatStyle = FlatStyle.Standard
            optWłasne.FlatStyle = FlatStyle.Standard

        End If
        DzienTygodnia.Value = Data.Value
        cityWczyt(0) = 0
        Call schowajOsobe()
        Call schowajMiasto()
        iDruk12 = iDruk(9)
        ' Polish places are picked from cboMiasta. Foreign places use the cboTown and cboTowns
        ' pair instead.
        If optPolskie.Checked = True Then
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            mpol = "p"
        Else
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            mpol = "z"

        End If
        ' A new horary chart defaults to the current date and time.
        Data.Value = Now
        If liczSekundy = True Then
            Czas.CustomFormat = " HH:mm:ss"
        Else
            Czas.CustomFormat = " HH:mm"
        End If
        Czas.Width = (88 - 30 * liczSekundy) * skalaX
        Czas.Value = Now
        Call wczytajDaneLocal()
        ' The file is valid only when its length is a nonzero multiple of the 179-byte record. For
        ' example, 537 bytes (3 records) is valid and is copied to Horarne.old, while 540 bytes is
        ' not. In that case a valid .old file is copied back and the user is told. If both files
        ' fail the check, nothing is changed.
        If System.IO.File.Exists(Application.StartupPath & "\osoby\Horarne.txt") Then
            zet = FileLen(Application.StartupPath & "\osoby\Horarne.txt")
            If zet / 179 = Int(zet / 179) And zet > 0 Then
                FileCopy(Application.StartupPath & "\osoby\Horarne.txt", Application.StartupPath & "\osoby\Horarne.old")
            ElseIf System.IO.File.Exists(Application.StartupPath & "\osoby\Horarne.old") Then
                zet = FileLen(Application.StartupPath & "\osoby\Horarne.old")
                If zet / 179 = Int(zet / 179) And zet > 0 Then
                    FileCopy(Application.StartupPath & "\osoby\Horarne.old", Application.StartupPath & "\osoby\Horarne.txt")
                    MsgBox("Baza horoskopów horarnych została odtworzona z kopii zapasowej", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "ASTROLOG 5.0 DEMO   Sprawdzenie spisu horoskopów horarnych")
                End If
            End If
        End If

        ' Opens the file only when HorNum is 0. The record length of 179 must match the size
        ' checked above. Each record from 1 to LastRecord is read through objH into Horarne and
        ' listed.
        If HorNum = 0 Then
            Cursor = Cursors.WaitCursor
            HorNum = FreeFile()
            FileOpen(HorNum, Application.StartupPath & "\osoby\Horarne.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 179)
            LastRecord = FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179
            CurrentRecord = 1
            cboHorarne.Items.Clear()
            Do While CurrentRecord <= LastRecord
                FileGet(HorNum, objH, CurrentRecord)
                Horarne = objH
                ' The trailing "[n]" holds the record number, which
                ' cboHorarne_SelectedIndexChanged parses to find the record again.
                spis1 = Trim(Horarne.rok) & "." & Horarne.miesiac & "." & Horarne.dzien & " " & Horarne.godzina & ":" & Horarne.minuty & ":" & Horarne.sekundy & "  " & Trim(Horarne.miejscowosc) & " " & Trim(Horarne.pytanie) & "   [" & Trim(Str(CurrentRecord)) & "]"
                cboHorarne.Items.Add(spis1)
                CurrentRecord = CurrentRecord + 1
            Loop
            Cursor = Cursors.Default
        End If
        ' Keeps the Ceres/Eris display flags as they were when the form opened.
        wysHorCer = wysCer
        wysHorEri = wysEri
        ' Any mode other than traditional (0) prompts a suggestion to switch.
        If iDruk(9) <> 0 Then
            MsgBox("Dla analizy horarnej sugerowane jest przyjęcie władztwa tradycyjnego" & Chr(13) & Chr(10) & "Władztwo planetarne możesz zmienić w formularzu horarnym", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Określanie władztwa planetranego")
        End If
        ' iDruk(0) is aligned before the options are checked below. The CheckedChanged handlers
        ' therefore see no change and skip zmienWladztwo. władPam keeps the mode in effect at
        ' opening.
        iDruk(0) = iDruk(9)
        władPam = iDruk(9)
        ' The matching option is checked and explicitly highlighted in the scheme's colour.
        If iDruk(9) = 0 Then
            optTradycyjne.Checked = True
            If kolform = 1 Or kolform = 3 Then
                optTradycyjne.BackColor = wybraneDane
            Else
                optTradycyjne.BackColor = wybraneMiasta
            End If
        ElseIf iDruk(9) = 1 Then
            optPodwojne.Checked = True
            If kolform = 1 Or kolform = 3 Then
                optPodwojne.BackColor = wybraneDane
            Else
                optPodwojne.BackColor = wybraneMiasta
            End If
        ElseIf iDruk(9) = 2 Then
            optPojedyncze.Checked = True
            If kolform = 1 Or kolform = 3 Then
                optPojedyncze.BackColor = wybraneDane
            Else
                optPojedyncze.BackColor = wybraneMiasta
            End If
        ElseIf iDruk(9) = 3 Then
            optWłasne.Checked = True
            If kolform = 1 Or kolform = 3 Then
                optWłasne.BackColor = wybraneDane
            Else
                optWłasne.BackColor = wybraneMiasta
            End If
        End If
    End Sub
    Private Sub cboHorarne_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHorarne.DropDown

        ' Opens and relists the database the same way as Load when it was closed, that is, when
        ' HorNum is 0.
        If HorNum = 0 Then
            Cursor = Cursors.WaitCursor
            HorNum = FreeFile()
            FileOpen(HorNum, Application.StartupPath & "\osoby\Horarne.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 179)
            LastRecord = FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179
            CurrentRecord = 1
            cboHorarne.Items.Clear()
            Do While CurrentRecord <= LastRecord
                FileGet(HorNum, objH, CurrentRecord)
                Horarne = objH
                spis1 = Trim(Horarne.rok) & "." & Horarne.miesiac & "." & Horarne.dzien & " " & Horarne.godzina & ":" & Horarne.minuty & ":" & Horarne.sekundy & "  " & Trim(Horarne.miejscowosc) & " " & Trim(Horarne.pytanie) & "   [" & Trim(Str(CurrentRecord)) & "]"
                cboHorarne.Items.Add(spis1)
                CurrentRecord = CurrentRecord + 1
            Loop
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub cboHorarne_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHorarne.SelectedIndexChanged
        ' nom = 2 marks the list as the source of the current data.
        nom = 2 ' dla cboHorarne
        Call schowajOsobe()
        ' The last seven characters minus the final "]" are kept, then characters are dropped up
        ' to the "[". For example, "   [12]" becomes "   [12", then "[12", and Val gives 12. The
        ' bracketed number must have at most five digits for the "[" to lie within those six
        ' characters.
        num = Mid(Strings.Right(cboHorarne.Text, 7), 1, 6)
        Do While Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        CurrentRecord = Val(Strings.Right(num, Len(num) - 1))
        FileGet(HorNum, objH, CurrentRecord)
        Horarne = objH
        txtPytanie.Text = Trim(Horarne.pytanie)
        ' The stored date and time fill the pickers. Seconds are dropped when liczSekundy is off.
        Data.Value = New Date(Horarne.rok, Horarne.miesiac, Horarne.dzien)
        If liczSekundy = True Then
            Czas.Value = New Date(Horarne.rok, Horarne.miesiac, Horarne.dzien, Horarne.godzina, Horarne.minuty, Horarne.sekundy)
        Else
            Czas.Value = New Date(Horarne.rok, Horarne.miesiac, Horarne.dzien, Horarne.godzina, Horarne.minuty, 0)
        End If
        txtMiasto.Text = Horarne.miejscowosc
        txtPanstwo.Text = Horarne.panstwo
        txtDlugStopien.Text = Horarne.stopnieDlug
        txtDlugMinuty.Text = Horarne.minutyDlug
        txtWE.Text = Horarne.dlugoscGeog
        txtSzerStopien.Text = Horarne.stopnieSzer
        txtSzerMinuty.Text = Horarne.minutySzer
        txtNS.Text = Horarne.szerokoscGeog
        sc = Trim(Horarne.strefa)

        txtStrefa.Text = sc
        ' The shared date and time variables are refreshed from the pickers just set.
        d = Data.Value.Day
        m = Data.Value.Month
        y = Data.Value.Year
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy = True Then skd = Czas.Value.Second Else skd = 0

        DzienTygodnia.Value = Data.Value
        lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
        If txtWE.Text = "W" Then lm = -lm
        ' A one-letter house-system code maps to its list text. An unknown code leaves cboDomy
        ' unchanged.
        If Horarne.sysdom = "B" Then
            cboDomy.Text = "Bez domów"
        ElseIf Horarne.sysdom = "P" Then
            cboDomy.Text = "Placidus"
        ElseIf Horarne.sysdom = "L" Then
            cboDomy.Text = "Alcabitius"
        ElseIf Horarne.sysdom = "C" Then
            cboDomy.Text = "Campanus"
        ElseIf Horarne.sysdom = "K" Then
            cboDomy.Text = "Koch"
        ElseIf Horarne.sysdom = "O" Then
            cboDomy.Text = "Porfiriusz"
        ElseIf Horarne.sysdom = "R" Then
            cboDomy.Text = "Regiomontanus"
        ElseIf Horarne.sysdom = "T" Then
            cboDomy.Text = "Topocentryczne"
        ElseIf Horarne.sysdom = "A" Then
            cboDomy.Text = "Domy Równe od Asc"
        ElseIf Horarne.sysdom = "M" Then
            cboDomy.Text = "Domy Równe od MC"

        End If
        ' The table code is first looked up for the city. If that gives 0, it is looked up again
        ' with nowemiasto briefly set to True. The result is stored in tetkamiast and shown.
        nowemiasto = False
        Call znajdzTetkeMiasta()
        If Val(tetka) = 0 Then
            nowemiasto = True
            Call ZnajdzTetke()
            nowemiasto = False
        End If
        tetkamiast = tetka
        txtTablica.Text = Trim(tetka)
        nom = 0
        unic = 1
        ' An empty zone triggers TabeleStref, after which the zone text is set back to sc.
        If txtStrefa.Text = vbNullString Then Call TabeleStref() : txtStrefa.Text = sc
        cmdWykreslHoroskop.Focus()
    End Sub

	
    Private Sub DzienTygodnia_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DzienTygodnia.ValueChanged
        ' Keeps the date picker in step with the weekday picker.
        Data.Value = DzienTygodnia.Value
    End Sub
	
    Private Sub optPolskie_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPolskie.CheckedChanged
        If optPolskie.Checked = True Then
            mpol = "p"
            Call schowajMiasto()
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            ' With cityWczyt(0) above 3 the Polish city list takes focus; otherwise the city text
            ' box does, when enabled.
            If cityWczyt(0) > 3 Then cboMiasta.Focus() : Exit Sub
            If txtMiasto.Enabled = True Then txtMiasto.Focus()
        End If
    End Sub
	
    Private Sub optZagraniczne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optZagraniczne.CheckedChanged

        If optZagraniczne.Checked = True Then
            mpol = "z"
            Call schowajMiasto()
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            ' cboTown takes focus unless cityWczyt(0) is 2 or 6. cboTowns takes it unless
            ' cityWczyt(0) is 0 or 4. Otherwise focus falls back to the city box.
            If cityWczyt(0) <> 2 And cityWczyt(0) <> 6 And cboTown.Enabled = True Then cboTown.Focus() : Exit Sub
            If cityWczyt(0) <> 0 And cityWczyt(0) <> 4 And cboTowns.Enabled = True Then cboTowns.Focus() : Exit Sub
            If txtMiasto.Enabled = True Then txtMiasto.Focus()
        End If
    End Sub
	
    Private Sub txtMiasto_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        ' Enter moves on: Polish cities skip the country and go to longitude, foreign ones go to
        ' the country field. An empty name keeps the focus here.
        If KeyAscii = 13 Then
            If txtMiasto.Text = vbNullString Then txtMiasto.Focus() : Exit Sub
            If mpol = "p" Then eventArgs.Handled = True : txtDlugStopien.Focus() : Exit Sub
            eventArgs.Handled = True : txtPanstwo.Focus()
            Exit Sub
        End If
        ' A read-only box means the city came from a list, so typing is refused until "Nowa
        ' miejscowość" is used.
        If txtMiasto.ReadOnly = True Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Wprowadzanie nowej miejscowości")
            cmdNoweMiasto.Focus()
        ElseIf Len(txtMiasto.Text) = 25 And KeyAscii <> Keys.Back Then
            MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Długość wprowadzanej miejscowości")
            KeyAscii = 0
            txtMiasto.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' nom = 1 marks typed city input as the current data source.
        nom = 1
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
End Class
