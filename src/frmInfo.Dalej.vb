' Runs a step-by-step wizard on frmInfo. It moves from a birth step, through a preliminary
' conception time, a conception place and a secondary conception time, to a final correlation
' step; it also holds the town-picking and coordinate-entry controls that feed it. The current
' step lives in the string odkryj. cmdNext_Click dispatches on it, and the EnabledChanged handlers
' of fraPorod, fraTermin, fraMiejsce and fraKorelacja rewrite it when their frame becomes enabled.
' pocz0 must be set before fraTermin is enabled, because its handler reads it to choose "termin1"
' or "termin2". The calculations share outside fields (y, m, d, g, f, skd, sc, lm, bm) that each
' step loads before calling routines such as czasgw, szul, ilemin and ksiezyc, then restores from
' saved copies.
Option Strict Off
Option Explicit On
Imports System.Text.Encoding
Partial Public Class frmInfo
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Advances one step according to odkryj; each branch enables the next frame so that frame's
	''' EnabledChanged handler sets the following value of odkryj.
	''' </summary>
	Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click


		If odkryj = "porod" Then
			obliczWstepnie()
		ElseIf odkryj = "termin1" Then

            fraTermin.Enabled = False
            ' Maps the four option buttons in order to ij 1 to 4; if none is checked, ij keeps its
            ' earlier value, and po(ij) then chooses which entry of the parallel arrays a, b, c,
            ' d1, e1 and f1 is loaded.
            If optTermin0.Checked Then
                ij = 1
            ElseIf optTermin1.Checked Then
                ij = 2
            ElseIf optTermin2.Checked Then
                ij = 3
            ElseIf optTermin3.Checked Then
                ij = 4

            End If

            y = a(po(ij))
            m = b(po(ij))
            d = c(po(ij))
            g = d1(po(ij))
            f = e1(po(ij))
            ' skd takes the stored value only when liczSekundy is on; otherwise it is forced to 0.
            If liczSekundy Then skd = f1(po(ij)) Else skd = 0
            ' If fraPorod was enabled, disabling it makes its handler enable cmdPrev and cmdInny,
            ' and enabling fraMiejsce sets odkryj to "miejsce".
            fraPorod.Enabled = False
            fraMiejsce.Enabled = True
		ElseIf odkryj = "miejsce" Then

            ' An empty town name stops the step with a warning and leaves every frame as it was.
            If txtMiasto.Text = "" Then
                MsgBox("Musisz określić miejscowość poczęcia", MsgBoxStyle.Exclamation, "Miejscowość poczęcia")
                Beep()
                Exit Sub
            Else
                ' pocz0 is set before fraTermin is enabled so fraTermin_EnabledChanged picks
                ' "termin2" and the "wtórny" caption.
                pocz0 = True
                fraMiejsce.Enabled = False
                fraTermin.Enabled = True
                mt = Trim(txtMiasto.Text)
                ptw = Trim(txtPanstwo.Text)
                ' Coordinates become signed decimal degrees: longitude 21° 30' gives 21.5, negated
                ' to -21.5 when txtWE holds lowercase "w", and latitude 52° 15' gives 52.25,
                ' negated when txtNS is "S"; lmpo and bmpo keep these for later restores.
                lm = txtDlugStopien.Value + (txtDlugMinuty.Value / 60)
                If txtWE.Text = "w" Then lm = -lm
                bm = txtSzerStopien.Value + (txtSzerMinuty.Value / 60)
                If txtNS.Text = "S" Then bm = -bm
                lmpo = lm
                bmpo = bm
                l1m = txtDlugStopien.Value
                l2m = txtDlugMinuty.Value
                b1m = txtSzerStopien.Value
                b2m = txtSzerMinuty.Value
                dg = txtWE.Text
                sg = txtNS.Text
                ' Reloads the values saved in the *zap fields before czasgw, podmiasto, szul and
                ' ilemin run for the new place, with xad taken from sA(2) between them.
                y = yzap
                m = mzap
                d = dzap
                g = gzap
                f = fzap
                skd = skdzap
                sc = sczap
                czasgw()
                podmiasto()
                xad = sA(2)
                szul()
                ilemin()

                optTermin(1).Visible = True
                optTermin(2).Visible = True
                optTermin(3).Visible = True

                fontStyl = FontStyle.Regular
                ' Rebuilds the label of each of the four candidates loaded through po(ilew); ilew
                ' is 1-based while the optTermin array is 0-based, hence ilew - 1.
                For ilew As Byte = 1 To 4
                    y = a(po(ilew))
                    m = b(po(ilew))
                    d = c(po(ilew))
                    g = d1(po(ilew))
                    f = e1(po(ilew))
                    skd = f1(po(ilew))

                    ' Year threshold: y = 1884 gives sc "m", y = 1885 gives "0".
                    If y > 1884 Then sc = "0" Else sc = "m"

                    ' lm and bm are reset from lmpo and bmpo on every pass so each candidate is
                    ' formatted with the same conception coordinates.
                    lm = lmpo
                    bm = bmpo

                    ' The candidate whose po entry equals j is checked and drawn in red; the
                    ' others use wybraneTlo_tekst.
                    If j = po(ilew) Then
                        optTermin(ilew - 1).Checked = True
                        optTermin(ilew - 1).ForeColor = Color.Red
                    Else
                        optTermin(ilew - 1).ForeColor = wybraneTlo_tekst
                    End If
                    datybiez()

                    ' The suffix after databiez is "GMT" only when unic is 1, otherwise "TDT".
                    If unic = 1 Then
                        wyraz = "GMT"
                    Else
                        wyraz = "TDT"
                    End If

                    optTermin(ilew - 1).Text = databiez & "  " & wyraz

                Next ilew

                kredka(16)
                wyraz = mtpo

            End If
		ElseIf odkryj = "termin2" Then

            ' If fraKorelacja was disabled, enabling it makes its handler set odkryj to
            ' "korelacja", disable cmdNext and enable cmdOK before the calculation below runs.
            fraTermin.Enabled = False
            fraKorelacja.Enabled = True

            If optTermin0.Checked Then
                ij = 1
            ElseIf optTermin1.Checked Then
                ij = 2
            ElseIf optTermin2.Checked Then
                ij = 3
            ElseIf optTermin3.Checked Then
                ij = 4
            End If

            y = a(po(ij))
            m = b(po(ij))
            d = c(po(ij))
            g = d1(po(ij))
            f = e1(po(ij))
            If liczSekundy Then skd = f1(po(ij)) Else skd = 0

            ' The chosen candidate is kept in the *po fields, which together with lmpo and bmpo
            ' are what each half of the loop below restores.
            ypo = y
            mpo = m
            dpo = d
            gpo = g
            fpo = f
            skdpo = skd
            lm = lmpo
            bm = bmpo

            czasgw()

            ' ipoz is set to 2 before every ksiezyc call, and xad is read from s(2) right after
            ' it.
            ipoz = 2
            ksiezyc()

            xad = s(2)

            ' Switches to the A set, later shown under lblRadix: longitude is negated for dgA "W"
            ' and latitude for sgA "S", and after czasgw the signed coordinates are kept in lmur
            ' and bmur.
            y = yyA
            m = mmA
            d = ddA
            sc = scA
            f = ffA
            g = ggA
            If liczSekundy Then skd = skdA Else skd = 0
            lm = l1mA + l2mA / 60
            If dgA = "W" Then lm = -lm
            bm = b1mA + b2mA / 60
            If sgA = "S" Then bm = -bm

            czasgw()

            bmur = bm
            lmur = lm

            szul()
            ilemin()

            ' After szul and ilemin, the entry at index j is loaded as the starting point of the
            ' iteration.
            y = a(j)
            m = b(j)
            d = c(j)
            g = d1(j)
            f = e1(j)

            If liczSekundy Then skd = f1(j) Else skd = 0

            ' Each pass saves the current values in the *ur fields and runs ksiezyc for them. It
            ' then switches to the *po values and coordinates, reruns szul and ilemin, and stores
            ' the entry at j as the new *po values. Next it runs ksiezyc for those, switches back
            ' to the *ur values and reruns szul and ilemin, stopping once g and f read from d1(j)
            ' and e1(j) equal gur and fur.
            licz = 0
            Do
                yur = y
                mur = m
                dur = d
                gur = g
                fur = f

                If liczSekundy Then skdur = skd

                sc = scA

                czasgw()

                ipoz = 2
                ksiezyc()

                xad = s(2)

                y = ypo
                m = mpo
                d = dpo
                g = gpo
                f = fpo
                If liczSekundy Then skd = skdpo

                'poprawka na zaslepke sG gdy miej=1
                If sc <> "m" Then sc = "0"

                bm = bmpo
                lm = lmpo

                czasgw()

                szul()
                ilemin()

                y = a(j)
                m = b(j)
                d = c(j)
                g = d1(j)
                f = e1(j)
                If liczSekundy Then skd = f1(j) Else skd = 0

                ypo = y
                mpo = m
                dpo = d
                gpo = g
                fpo = f
                If liczSekundy Then skdpo = skd

                'poprawka na zaslepke sG gdy miej=1
                If sc <> "m" Then sc = "0"

                czasgw()

                ipoz = 2
                ksiezyc()

                xad = s(2)

                y = yur
                m = mur
                d = dur
                g = gur
                f = fur
                If liczSekundy Then skd = skdur Else skd = 0

                sc = scA
                lm = lmur
                bm = bmur

                czasgw()

                szul()
                ilemin()

                y = a(j)
                m = b(j)
                d = c(j)
                g = d1(j)
                f = e1(j)
                If liczSekundy Then skd = f1(j) Else skd = 0

                ' Exit Do comes before the increment, so a match on the third pass leaves licz at
                ' 2, while ten passes without a match leave licz at 10, which the check below
                ' treats as failure.
                If Not (g <> gur Or f <> fur) Then
                    Exit Do
                End If
                licz = licz + 1
            Loop Until licz >= 10

            ' On failure, a warning asks for another starting conception date, gFlag is reset to
            ' 0, and the step ends without filling the result labels.
            If licz >= 10 Then
                MsgBox("Wybierz inną datę początkową poczęcia", MsgBoxStyle.Exclamation,
                "Brak pełnej korelacji horoskopów poczęcia i urodzenia")
                gFlag = 0
                Exit Sub
            End If

            y = ypo
            m = mpo
            d = dpo
            g = gpo
            f = fpo
            If liczSekundy Then skd = skdpo Else skd = 0
            lm = lmpo
            bm = bmpo
            ' For years after 1884, a tetkapo whose Val is above 0 makes SprawdzStrefe(1) run with
            ' zmiana "h" and znakczas "góra" before the date text is built; earlier years use sc
            ' "m" and skip it.
            If y > 1884 Then
                sc = "0"

                tetka = tetkapo
                If Val(tetka) > 0 Then
                    zmiana = "h"
                    znakczas = "góra"
                    SprawdzStrefe(1)
                End If
            Else
                sc = "m"
            End If
            datybiez()
            ' datapocz keeps the conception date text for the note in kome3.
            datapocz = databiez
            ypo = y
            mpo = m
            dpo = d
            gpo = g
            fpo = f
            If liczSekundy Then skdpo = skd Else skd = 0
            scpo = sc

            datybiez()
            gFlag = 2
            lblPoczęcie2.Text = databiez
            lblPoczęcie3.Text = mtpo

            ' kome1 to kome3 assemble a note naming the conception date the rectified chart was
            ' based on.
            kome1 = "zrektyfikowany radix wg "
            kome2 = "horoskopu poczęcia z dn."
            kome3 = datapocz & " "

            ' Repeats the display steps for the *ur values with scA, lmur and bmur, filling
            ' lblRadix2 and lblRadix3, after which only cmdOK remains usable.
            y = yur
            m = mur
            d = dur
            g = gur
            f = fur
            If liczSekundy Then skd = skdur Else skd = 0
            lm = lmur
            bm = bmur
            sc = scA
            If y > 1884 Then
                tetka = tetkapo
                If Val(tetka) > 0 Then
                    zmiana = "h"
                    znakczas = "góra"
                    SprawdzStrefe(1)
                End If
            End If
            datybiez()
            lblRadix2.Text = databiez
            lblRadix3.Text = mtA
            cmdNext.Enabled = False
            cmdOK.Enabled = True
		End If

	End Sub

	''' <summary>
	''' Picks the Polish plural for the week count: 1 gives "tydzień", 2 to 4 give "tygodnie", and 0
	''' or 5 and above give "tygodni".
	''' </summary>
	Private Sub txtIle_ValueChanged(sender As Object, e As EventArgs) Handles txtIle.ValueChanged

		If txtIle.Value = 1 Then
			lblIle.Text = "tydzień"
		ElseIf 1 < txtIle.Value And txtIle.Value < 5 Then 
			lblIle.Text = "tygodnie"
		Else
			lblIle.Text = "tygodni"
		End If

	End Sub

	''' <summary>
	''' optPrzed and optPo both reset the count to one week and unlock it, while optW fixes it at 0
	''' and disables it.
	''' </summary>
	Private Sub optPrzed_Click(sender As Object, e As EventArgs) Handles optPrzed.Click
		txtIle.Text = "1"
		lblIle.Text = "tydzień"
		txtIle.Enabled = True
	End Sub

	Private Sub optW_Click(sender As Object, e As EventArgs) Handles optW.Click
		txtIle.Text = "0"
		lblIle.Text = "tygodni"
		txtIle.Enabled = False
	End Sub

	Private Sub optPo_Click(sender As Object, e As EventArgs) Handles optPo.Click
		txtIle.Text = "1"
		lblIle.Text = "tydzień"
		txtIle.Enabled = True
	End Sub

	''' <summary>
	''' Goes back one step, choosing the branch by which frame is enabled, with fraMiejsce tested
	''' first; pocz0 is changed before fraTermin is enabled so its handler sets the matching step
	''' and caption, and odkryj is then set explicitly as well.
	''' </summary>
	Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click

		If fraMiejsce.Enabled = True Then
			fraMiejsce.Enabled = False
			pocz0 = False
			fraTermin.Enabled = True
			' Returning from the place step recomputes the preliminary candidates with
			' obliczWstepnie.
			obliczWstepnie()
			odkryj = "termin1"
		ElseIf fraTermin.Enabled And pocz0 Then 
			fraTermin.Enabled = False
			fraMiejsce.Enabled = True
			odkryj = "miejsce"
		ElseIf fraTermin.Enabled And Not pocz0 Then 
			fraTermin.Enabled = False
			fraPorod.Enabled = True
			cmdPrev.Enabled = False
			odkryj = "porod"
		ElseIf fraKorelacja.Enabled = True Then 
			fraKorelacja.Enabled = False
			pocz0 = True
			fraTermin.Enabled = True
			cmdNext.Enabled = True
			odkryj = "termin2"
		End If

	End Sub

	Private Sub cmdNowy_Click(sender As Object, e As EventArgs) Handles cmdNowy.Click
		' Clears gFlag and odkryj so the next run of the wizard starts from the birth step.
		gFlag = 0
		odkryj = ""
		Me.Close()
		frmAstrolog.Hide()
		frmDane.Show()
		wpiszPodtytuł()
		frmAstrolog.Show()
	End Sub

	Private Sub fraPorod_EnabledChanged(sender As Object, e As EventArgs) Handles fraPorod.EnabledChanged

		If fraPorod.Enabled = True Then
			odkryj = "porod"
			pocz0 = False
		End If
		' cmdPrev and cmdInny are usable only while fraPorod is disabled; cmdNext is re-enabled on
		' every change.
		cmdPrev.Enabled = Not fraPorod.Enabled
		cmdNext.Enabled = True
		cmdInny.Enabled = Not fraPorod.Enabled

	End Sub

	Private Sub fraTermin_EnabledChanged(sender As Object, e As EventArgs) Handles fraTermin.EnabledChanged

		If fraTermin.Enabled = True Then
			If Not pocz0 Then
				odkryj = "termin1"
				fraTermin.Text = "Czas poczęcia wstępny"
			Else
				odkryj = "termin2"
				fraTermin.Text = "Czas poczęcia wtórny"
			End If
		End If

	End Sub

	Private Sub fraKorelacja_EnabledChanged(sender As Object, e As EventArgs) Handles fraKorelacja.EnabledChanged

		If fraKorelacja.Enabled = True Then
			odkryj = "korelacja"
			cmdNext.Enabled = False
			cmdOK.Enabled = True
			cmdOK.Focus()
		End If

	End Sub

	Private Sub fraMiejsce_EnabledChanged(sender As Object, e As EventArgs) Handles fraMiejsce.EnabledChanged

		If fraMiejsce.Enabled = True Then
			odkryj = "miejsce"
		End If

	End Sub

	Private Sub cmdKomputer_Click(sender As Object, e As EventArgs) Handles cmdKomputer.Click


		' Fills the place boxes from mt, ptw, l1m, l2m, b1m, b2m, dg and sg, with tetka copied to
		' tetkamiast between the two zegczas calls; mpol "p" selects the Polish list, and the
		' other button is reset to the fixed colour &H8000000F.
		zegczas()
		tetkamiast = tetka
		If mpol = "p" Then
			optPolskie.Checked = True
			optPolskie.BackColor = wybraneMiasta
			optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		Else
			optZagraniczne.Checked = True
			optZagraniczne.BackColor = wybraneMiasta
			optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		End If
		zegczas()
		txtMiasto.Text = mt
		txtPanstwo.Text = ptw
		txtDlugStopien.Text = Trim(CStr(l1m))
		txtDlugMinuty.Text = Trim(CStr(l2m))
		txtWE.Text = dg
		txtSzerStopien.Text = Trim(CStr(b1m))
		txtSzerMinuty.Text = Trim(CStr(b2m))
		txtNS.Text = sg
		txtTablica.Text = Trim(tetka)
		sc = "0"
		zmiana = "n"

	End Sub

	Private Sub cboMiasta_DropDown(sender As Object, e As EventArgs) Handles cboMiasta.DropDown


        spis2 = "miasta"
        ' Loads the town list only once: cityWczyt(8) below 4 means not loaded, and adding 4 marks
        ' it loaded while keeping the lower value, so 2 becomes 6; miastaWczyt is 2 during loading
        ' so selection events raised while the list fills are ignored.
        If cityWczyt(8) < 4 Then
            Me.Cursor = Cursors.WaitCursor
            miastaWczyt = 2
            WczytSpisMiast()
            miastaWczyt = 1

            cityWczyt(8) += 4
            Me.Cursor = Cursors.Default
            cboMiasta.Focus()
        End If

	End Sub

	Private Sub cboMiasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboMiasta.KeyPress

		' Every key first runs the drop-down loader, which does nothing once the list is loaded;
		' Enter is swallowed by turning it into Chr(0) with Handled set, and runs the selection
		' handler directly.
		Dim keyascii As Integer = Asc(e.KeyChar)
		cboMiasta_DropDown(cboMiasta, New System.EventArgs())
		If keyascii = 13 Then
			keyascii = 0
			cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs()) 
		End If
		e.KeyChar = Chr(keyascii)
		If keyascii = 0 Then
			e.Handled = True
		End If

	End Sub

	Private Sub cboMiasta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiasta.SelectedIndexChanged

		If miastaWczyt = 2 Then Exit Sub
		' Any runtime error jumps to Err_cboMiasta_Click, which ends the Sub with whatever fields
		' were already set.
		On Error GoTo Err_cboMiasta_Click
		tetetka = Nothing
		If okinfo = 0 Then
			schowajMiasto()
		End If

        ' Extracts the record number from the bracket at the end of the item text: for "Abc [12]",
        ' Right gives "c [12]", Mid keeps "c [12", the loop strips it to "[12", and dropping the
        ' bracket leaves "12".
        num = Mid(Strings.Right(cboMiasta.Text, 6), 1, 5)
		Do While Strings.Left(num, 1) <> "["
			num = Strings.Right(num, Len(num) - 1)
        Loop 

        CurrentRecord = Strings.Right(num, Len(num) - 1)

        ' FileGet reads that record from file miastaNum into objM, and bkod is one less than the
        ' record number when odkodujMiasto runs.
        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM

        bkod = CurrentRecord - 1

        odkodujMiasto()

		' Only with miastaWczyt 1 are the boxes filled: okinfo 0 writes the name, otherwise
		' cmdInfo is shown, and okinfo is reset to 0 at the end; coordinates here stay unsigned
		' and ptw is always "Polska".
		If miastaWczyt = 1 Then
			If okinfo = 0 Then
				txtMiasto.Text = Trim(Miasta.miasto)
			Else
				cmdInfo.Visible = True
				cmdInfo.BringToFront()
			End If
			txtDlugStopien.Text = Trim(Miasta.stopnieDlug)
			txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
			txtSzerStopien.Text = Trim(Miasta.stopnieSzer)
			txtSzerMinuty.Text = Trim(Miasta.minutySzer)
			txtTablica.Text = Trim(Miasta.tablica)
			ptw = "Polska"
			tetkamiast = txtTablica.Text
			tetka = tetkamiast
			l1m = txtDlugStopien.Value
			l2m = txtDlugMinuty.Value
			lm = l1m + (l2m / 60)
			b1m = txtSzerStopien.Value
			b2m = txtSzerMinuty.Value
			bm = b1m + (b2m / 60)
			tetkazap = tetka
			okinfo = 0
		End If
Err_cboMiasta_Click:
	End Sub

	Private Sub cmdMiasto_Click(sender As Object, e As EventArgs) Handles cmdMiasto.Click
		' Switches to manual entry: tetka, tetetka and spis2 are cleared and every name and
		' coordinate box is unlocked.
		nowemiasto = True
		schowajMiasto()
		tetka = Nothing
		tetetka = Nothing
		txtMiasto.ReadOnly = False
		txtPanstwo.ReadOnly = False
		txtDlugStopien.ReadOnly = False
		txtDlugMinuty.ReadOnly = False
		txtWE.ReadOnly = False
		txtSzerStopien.ReadOnly = False
		txtSzerMinuty.ReadOnly = False
		txtNS.ReadOnly = False
		txtMiasto.Enabled = True
		txtMiasto.Focus()
		spis2 = ""
	End Sub

	Private Sub optPolskie_CheckedChanged(sender As Object, e As EventArgs) Handles optPolskie.CheckedChanged

		schowajMiasto()

		If optPolskie.Checked Then
			optPolskie.BackColor = wybraneMiasta
			optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		End If
		' cityWczyt(8) above 3 means the town list is loaded, so focus goes to cboMiasta only
		' then.
		If cityWczyt(8) > 3 And cboMiasta.Visible Then
			cboMiasta.Focus()
		Else
			txtMiasto.Focus()
		End If
	End Sub

	Private Sub optZagraniczne_CheckedChanged(sender As Object, e As EventArgs) Handles optZagraniczne.CheckedChanged

		schowajMiasto()
		If optZagraniczne.Checked Then
			optZagraniczne.BackColor = wybraneMiasta
			optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		End If
		' Values 2 and 6 skip cboTown and values 0 and 4 skip cboTowns, so with 6 focus goes to
		' cboTowns if it is enabled, else to txtMiasto.
		If cityWczyt(8) <> 2 And cityWczyt(8) <> 6 And cboTown.Enabled Then
			cboTown.Focus()
		ElseIf cityWczyt(8) <> 0 And cityWczyt(8) <> 4 And cboTowns.Enabled Then 
			cboTowns.Focus()
		Else
			txtMiasto.Focus()
		End If
	End Sub

	Private Sub txtDlugMinuty_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress

		' Enter moves on only from a non-empty box, Polish towns jumping straight to latitude
		' degrees and foreign ones to txtWE; digits and backspace (8) pass, other characters warn
		' and are dropped, as is any digit once two are present.
		Dim keyascii As Integer = Asc(e.KeyChar)
		If keyascii = 13 Then
			keyascii = 0
			If txtDlugMinuty.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
				txtDlugMinuty.Focus()
			ElseIf optPolskie.Checked Then 
				txtSzerStopien.Focus()
			Else
				txtWE.Focus()
			End If
		ElseIf keyascii <> 8 And (keyascii < 48 Or keyascii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
			keyascii = 0
		ElseIf Len(txtDlugMinuty.Text) = 2 And keyascii <> 8 Then 
			keyascii = 0
		End If
		e.KeyChar = Chr(keyascii)
		If keyascii = 0 Then
			e.Handled = True
		End If

	End Sub

	Private Sub txtDlugStopien_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress

		Dim keyascii As Integer = Asc(e.KeyChar)
		If keyascii = 13 Then
            keyascii = 0
			If txtDlugStopien.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
				txtDlugStopien.Focus()
			Else
				txtDlugMinuty.Focus()
			End If
		ElseIf keyascii <> 8 And (keyascii < 48 Or keyascii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
			keyascii = 0
		ElseIf Len(txtDlugStopien.Text) = 2 - (optZagraniczne.Checked = True) And keyascii <> 8 Then 
			keyascii = 0
		End If
        e.KeyChar = Chr(keyascii)
        If keyascii = 0 Then e.Handled = True
    End Sub

	Private Sub txtSzerStopien_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
		' Follows the longitude rules: Enter moves to txtSzerMinuty only from a non-empty box,
		' characters other than digits and backspace are refused, and two digits is the limit.
		Dim keyascii As Integer = Asc(e.KeyChar)
        If keyascii = 13 Then
            keyascii = 0
			If txtSzerStopien.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
				txtSzerStopien.Focus()
			Else
				txtSzerMinuty.Focus()
			End If
		ElseIf keyascii <> 8 And (keyascii < 48 Or keyascii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
			keyascii = 0
		ElseIf Len(txtSzerStopien.Text) = 2 And keyascii <> 8 Then 
			keyascii = 0
		End If
        e.KeyChar = Chr(keyascii)
        If keyascii = 0 Then e.Handled = True
    End Sub

	Private Sub txtSzerMinuty_Enter(sender As Object, e As EventArgs) Handles txtSzerMinuty.Enter

        blokMsgBox = False

    End Sub

End Class
