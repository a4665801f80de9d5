' Browses, edits and rescales the people form, whose records hold a first name, surname, sex,
' place, country and comment. Key-press handlers cap field lengths and move focus from one field
' to the next. Navigator buttons and the record list set the grid row position ij and sometimes
' CurrentRecord, then redraw. The redraw goes through wyswietlSelekt when a selection file is open
' (Deklar.SelNum > 0) and through wyswietlOsobe otherwise. The form's Resize handler computes
' skalaX and skalaY and places the top-level controls from the kartaL, kartaT, kartaW, kartaH and
' kartaF tables; frame and grid Resize handlers then place their children from later slices of
' those tables using the same scale factors.
Partial Public Class frmOsoby
    Inherits Form

    ''' <summary>
    ''' Caps the first-name box at 25 characters and makes Enter jump to the surname box. For
    ''' example, with 25 characters typed, pressing "a" shows the warning, drops the "a" and moves
    ''' focus on, while Backspace still passes so the text can be shortened.
    ''' </summary>
    Private Sub txtImie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImie.KeyPress

        Dim keyascii As Integer = Asc(e.KeyChar)

        ' Keys.Enter is 13 and Keys.Back is 8, so comparing them with the character code matches
        ' the carriage-return and backspace characters.
        If keyascii = Keys.Enter Or (Len(txtImie.Text) = 25 And keyascii <> Keys.Back) Then
            If keyascii <> Keys.Enter Then
                MsgBox("Imię nie może składać się z więcej jak 25 liter.", 48, "Długość wprowadzanego imienia")
            End If
            keyascii = 0
            txtNazwisko.Focus()
        End If


        ' Writing the code back is what discards a zeroed key; any other key is written back
        ' unchanged and reaches the box.
        e.KeyChar = Chr(keyascii)

        If keyascii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same rule for the surname box: 25 characters at most, and Enter or an over-long key moves
    ''' focus to the sex box.
    ''' </summary>
    Private Sub txtNazwisko_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNazwisko.KeyPress

        Dim keyascii As Integer = Asc(e.KeyChar)

        If keyascii = Keys.Enter Or (Len(txtNazwisko.Text) = 25 And keyascii <> Keys.Back) Then
            If keyascii <> Keys.Enter Then
                MsgBox("Nazwisko nie może składać się z więcej jak 25 liter.", 48, "Długość wprowadzanego nazwiska")
            End If
            keyascii = 0
            txtPlec.Focus()
        End If

        e.KeyChar = Chr(keyascii)

        If keyascii = 0 Then e.Handled = True
    End Sub

    Private Sub ToolStripOsoby_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripOsoby.SelectedIndexChanged

        Dim li As String
        ' Takes the last six characters and drops the final one; for an entry ending "Jan Kowalski
        ' [123]" this gives " [123", and the loop below trims it to "[123".
        li = Mid(Strings.Right(ToolStripOsoby.Text, 6), 1, 5)

        ' The "[" must fall within those five characters, so the entry has to end with a bracketed
        ' id of at most four digits for the loop to stop on it.
        While Strings.Left(li, 1) <> "["
            li = Microsoft.VisualBasic.Right(li, Len(li) - 1)
        End While
        CurrentRecord = Microsoft.VisualBasic.Right(li, Len(li) - 1)
        ' The comparison yields True, which is -1, when the id is 0, so subtracting it turns 0
        ' into 1; any other id is left unchanged.
        CurrentRecord -= CurrentRecord = 0

        PorownywanyRecord = CurrentRecord
        ' Rows are matched on the id in column 0, so ij becomes the 1-based row position, which
        ' differs from the id when ids are not consecutive. If no row matches, ij and
        ' AktualnyRecord keep their previous values. The grid must hold at least LastRecord rows.
        For im As Short = 1 To LastRecord
            If CurrentRecord = CShort(dgvOsoby(0, im - 1).Value) Then
                ij = im
                AktualnyRecord = ij
                Exit For
            End If
        Next
        If optPrzeglądaj.Checked Then
            cmdPrzegladaj_Click(sender, e)
        End If

        ' Only in search mode with opt8 chosen is the selected person loaded as the comparison
        ' subject.
        If CurrentRecord > 0 AndAlso opt8.Checked = True And optWyszukaj.Checked = True Then
            ' A SelNum of zero means selekt.dat is not open yet; it is opened once, shared, with
            ' 270-byte records. Its file number stays in Deklar.SelNum, which also switches every
            ' display call in this class to wyswietlSelekt.
            If Deklar.SelNum = 0 Then
                Deklar.SelNum = FreeFile()
                FileOpen(Deklar.SelNum, Application.StartupPath & "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            End If
            ' CurrentRecord is used directly as the 1-based record number in selekt.dat, so record
            ' order in that file must follow the ids.
            FileGet(Deklar.SelNum, Deklar.objSel, CurrentRecord)
            Deklar.Selekt = Deklar.objSel

            txtPorównanie.Text = Trim(Deklar.Selekt.imie) & " " & Trim(Deklar.Selekt.nazwisko)

            ' Slots 1 to 12 of plan take the twelve body fields in this fixed order, and slots 13
            ' and 14 take dom1 and dom4; code reading plan depends on that order.
            plan(1) = Deklar.Selekt.slonce : plan(2) = Deklar.Selekt.ksiezyc : plan(3) = Deklar.Selekt.merkury
            plan(4) = Deklar.Selekt.wenus : plan(5) = Deklar.Selekt.mars : plan(6) = Deklar.Selekt.ceres
            plan(7) = Deklar.Selekt.jowisz : plan(8) = Deklar.Selekt.saturn : plan(9) = Deklar.Selekt.uran
            plan(10) = Deklar.Selekt.neptun : plan(11) = Deklar.Selekt.pluton : plan(12) = Deklar.Selekt.eris
            plan(13) = Deklar.Selekt.dom1 : plan(14) = Deklar.Selekt.dom4
        End If
        ' Checked again because the block above may just have opened the file.
        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into entry mode and sets korekta to 1. The boxes the user types into are
    ''' unlocked and painted with the change button's colour. The record, coordinate and zone boxes
    ''' get the configured highlight colours. txtData, txtWspolrzedne and txtStrefa are not unlocked
    ''' here.
    ''' </summary>
    Private Sub BindingNavigatorAddNewIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewIndex.Click

        txtRecord.BackColor = Deklar.wybraneDane
        txtImie.BackColor = cmdZmien.BackColor
        txtNazwisko.BackColor = cmdZmien.BackColor
        txtPlec.BackColor = cmdZmien.BackColor
        txtData.BackColor = Color.White
        txtMiejscowosc.BackColor = cmdZmien.BackColor
        txtPanstwo.BackColor = cmdZmien.BackColor
        txtWspolrzedne.BackColor = Deklar.wybraneMiasta
        txtStrefa.BackColor = Deklar.wybraneMiasta
        txtKomentarz.BackColor = cmdZmien.BackColor

        txtImie.ReadOnly = False : txtNazwisko.ReadOnly = False : txtPlec.ReadOnly = False
        txtMiejscowosc.ReadOnly = False : txtPanstwo.ReadOnly = False
        txtKomentarz.ReadOnly = False

        cboDomy.Enabled = True : cboDomy.BackColor = cmdZmien.BackColor
        cmdUsun.Enabled = False : cmdOK.Enabled = True : cmdPrzegladaj.Enabled = True
        korekta = 1

    End Sub

    ''' <summary>
    ''' Paints every field with the delete button's colour, disables the change button and sets
    ''' korekta to 2; the fields' ReadOnly state is left as it was.
    ''' </summary>
    Private Sub BindingNavigatorDeleteIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteIndex.Click

        txtRecord.BackColor = cmdUsun.BackColor
        txtImie.BackColor = cmdUsun.BackColor
        txtNazwisko.BackColor = cmdUsun.BackColor
        txtPlec.BackColor = cmdUsun.BackColor
        txtData.BackColor = cmdUsun.BackColor
        txtMiejscowosc.BackColor = cmdUsun.BackColor
        txtPanstwo.BackColor = cmdUsun.BackColor
        txtWspolrzedne.BackColor = cmdUsun.BackColor
        txtStrefa.BackColor = cmdUsun.BackColor
        txtKomentarz.BackColor = cmdUsun.BackColor
        cboDomy.BackColor = cmdUsun.BackColor

        cmdZmien.Enabled = False : cmdOK.Enabled = True : cmdPrzegladaj.Enabled = True
        korekta = 2
    End Sub

    ''' <summary>
    ''' Only the row position ij is set here; CurrentRecord keeps its previous value.
    ''' </summary>
    Private Sub BindingNavigatorMoveFirstIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstIndex.Click

        ij = 1
        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If
    End Sub

    Private Sub BindingNavigatorMoveLastIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastIndex.Click

        ij = LastRecord
        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If

    End Sub

    Private Sub BindingNavigatorMoveNextIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextIndex.Click

        ' ij is clamped to 1..LastRecord; at either end the handler beeps and redraws the
        ' unchanged record.
        If ij < LastRecord Then ij += 1 Else Beep()
        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If

    End Sub

    Private Sub BindingNavigatorMovePreviousIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousIndex.Click

        If ij > 1 Then ij -= 1 Else Beep()
        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If

    End Sub

    ''' <summary>
    ''' Accepts only digits, Backspace and Enter in the navigator's record box. Here keyascii is the
    ''' shared class field, not a local. A rejected key is replaced by Chr(0) without setting
    ''' Handled.
    ''' </summary>
    Private Sub BindingNavigatorCurrentIndex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BindingNavigatorCurrentIndex.KeyPress

        keyascii = Asc(e.KeyChar)

        If (keyascii < 48 Or keyascii > 57) And keyascii <> Keys.Back And keyascii <> Keys.Enter Then
            MsgBox("Wprowadzony znak nie jest cyfrą.", 48, "Wprowadzanie numeru rekordu")
            e.KeyChar = Chr(0)
            keyascii = 0
        End If


        If keyascii = Keys.Enter Then

            ' Zeroing changes only the shared field, so Enter itself still passes; moving focus to
            ' the list raises the LostFocus check below.
            keyascii = 0
            ToolStripOsoby.Focus()
        End If

    End Sub

    Private Sub BindingNavigatorCurrentIndex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorCurrentIndex.LostFocus
        ' Only values from 1 to LastRecord are accepted here. Anything else beeps, restores
        ' the current record number and keeps focus in the box.
        If Val(BindingNavigatorCurrentIndex.Text) > 0 And Val(BindingNavigatorCurrentIndex.Text) <= LastRecord Then

            ' The range check above uses LastRecord, the row count, but the number is matched
            ' against the id column. With ids 1, 2 and 5, typing 5 is rejected and typing 3 passes
            ' but matches no row. In that case CurrentRecord takes 3 while ij is unchanged.
            CurrentRecord = BindingNavigatorCurrentIndex.Text

            For im As Short = 1 To LastRecord
                If CurrentRecord = CShort(dgvOsoby(0, im - 1).Value) Then
                    ij = im
                    Exit For
                End If
            Next
            If Deklar.SelNum > 0 Then
                wyswietlSelekt()
            Else
                wyswietlOsobe()
            End If
        Else
            Beep()
            BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
            BindingNavigatorCurrentIndex.Focus()
        End If

    End Sub

    Private Sub BindingNavigatorLastIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorLastIndex.Click

        ' Sets both the id and the row position to LastRecord, so the shown number equals the last
        ' row's id only when ids run from 1 to LastRecord.
        CurrentRecord = LastRecord
        BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
        ij = CurrentRecord

        If Deklar.SelNum > 0 Then
            wyswietlSelekt()
        Else
            wyswietlOsobe()
        End If

    End Sub

    ''' <summary>
    ''' Caps the place box at 24 characters; Enter or an over-long key moves focus to the country
    ''' box.
    ''' </summary>
    Private Sub txtMiejscowosc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiejscowosc.KeyPress

        Dim keyascii As Integer = Asc(e.KeyChar)

        If keyascii = Keys.Enter Or (Len(txtMiejscowosc.Text) = 24 And keyascii <> Keys.Back) Then
            If keyascii <> Keys.Enter Then
                ' vbOKOnly + vbExclamation is 48, the same style the name boxes pass as a literal.
                MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", vbOKOnly + vbExclamation, "Długość wprowadzanej miejscowości")
            End If
            keyascii = 0
            txtPanstwo.Focus()
        End If


        e.KeyChar = Chr(keyascii)

        If keyascii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Caps the country box at 24 characters; Enter or an over-long key moves focus to the comment
    ''' box.
    ''' </summary>
    Private Sub txtPanstwo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress

        Dim keyascii As Integer = Asc(e.KeyChar)

        If keyascii = Keys.Enter Or (Len(txtPanstwo.Text) = 24 And keyascii <> Keys.Back) Then
            If keyascii <> Keys.Enter Then
                MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", vbOKOnly + vbExclamation, "Długość wprowadzanego państwa")
            End If
            keyascii = 0
            txtKomentarz.Focus()
        End If

        e.KeyChar = Chr(keyascii)

        If keyascii = 0 Then e.Handled = True

    End Sub

    Private Sub txtPlec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlec.KeyPress

        Dim keyascii As Integer = Asc(e.KeyChar)
        ' Whitespace-only text is cleared before the key is applied, so a stray space does not
        ' stay in front of the letter.
        If Trim(txtPlec.Text) = "" Then txtPlec.Text = Nothing
        ' k and m in either case, and Enter, pass unchanged while focus moves to the place box.
        ' Backspace passes and focus stays. Any other key warns and is dropped.
        If LCase(Chr(keyascii)) = "m" Or LCase(Chr(keyascii)) = "k" Or keyascii = 13 Then
            txtMiejscowosc.Focus()
        Else
            If keyascii <> 8 Then
                MsgBox("W polu tekstowym płci mogą zostać użyte jedynie znaki: k lub m i klawisze Tab lub Enter.", 48, "Użycie znaków w formularzu wprowadzania danych")
                keyascii = 0
            End If
        End If

        e.KeyChar = Chr(keyascii)

        If keyascii = 0 Then e.Handled = True
    End Sub


    Private Sub frmOsoby_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Array positions 0 to 14 match the table indices used in the loop below, so reordering or
        ' adding controls here must be mirrored in the karta tables.
        Dim obiekty() As Control
        obiekty = {fraInformacja, fraWarunki, panMiasta, panKolko, lblSpis, BindingNavigator1, cboSpisy, optWyszukaj, optPrzeglądaj, cmdOdtworz, cmdZmien, cmdUsun, cmdOK, cmdPrzegladaj, dgvOsoby}

        ' forma and the top-left position are set before the early exits, so they apply on every
        ' resize.
        forma = "Osoby" : Me.Left = 0 : Me.Top = 0
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub

        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 70

        If lupka = True Then
            ' Scales against a 1270 by 667 design size, and skalaF takes the smaller factor; 1905
            ' by 1000 gives skalaX 1.5 and skalaY about 1.499, so skalaF is skalaY.
            skalaX = Me.Width / 1270 : skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1 : skalaY = 1
        End If

        ' With both flags set, the main window is made transparent, its Timer1 is started with
        ' wyrazOpa "startResize", and the list is reloaded through wczytajOsobyLocal.
        If blokuj = True And lupka = True Then
            wyrazOpa = "startResize" : frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajOsobyLocal()
        End If

        ' skalaFormy holds the lupka state last applied in full, so zmianaRozmiaru is True when
        ' the magnifier setting changed since then.
        zmianaRozmiaru = lupka <> skalaFormy
        ' At exact design size with the magnifier on and a change pending, only the background is
        ' removed; skalaFormy is not updated, so the change stays pending.
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing : Exit Sub

        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
        ' Every group is hidden; below, only the pair matching the current mode is shown again, so
        ' the other pair stays hidden.
        fraWarunki.Visible = False : fraInformacja.Visible = False : panKolko.Visible = False : panMiasta.Visible = False
        lblSpis.Visible = False : BindingNavigator1.Visible = False
        cboSpisy.Visible = False : optWyszukaj.Visible = False : optPrzeglądaj.Visible = False
        cmdOK.Visible = False : cmdUsun.Visible = False : cmdZmien.Visible = False
        cmdPrzegladaj.Visible = False : cmdOdtworz.Visible = False

        If blokuj = False Then
            ' Resizing frames here, fraInformacja included, raises their own Resize handlers,
            ' which read the skalaX and skalaY just computed. Fonts scale by skalaY alone, so text
            ' follows the height factor.
            For i As Int16 = 0 To 14
                obiekty(i).Left = kartaL(i) * skalaX
                obiekty(i).Top = kartaT(i) * skalaY
                obiekty(i).Width = kartaW(i) * skalaX
                obiekty(i).Height = kartaH(i) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
        ' Browse mode gives the grid 392 design pixels and search mode 300; dgvOsoby_Resize
        ' repeats the same heights.
        If optPrzeglądaj.Checked Then
            panKolko.Visible = True : panMiasta.Visible = True
            dgvOsoby.Height = 392 * skalaY
        Else
            fraWarunki.Visible = True : fraInformacja.Visible = True
            dgvOsoby.Height = 300 * skalaY
        End If
        lblSpis.Visible = True : BindingNavigator1.Visible = True
        cboSpisy.Visible = True : optWyszukaj.Visible = True : optPrzeglądaj.Visible = True
        cmdOK.Visible = True : cmdUsun.Visible = True : cmdZmien.Visible = True
        cmdPrzegladaj.Visible = True : cmdOdtworz.Visible = True

        ' The sky image returns only when the background colour is not dark grey 64,64,64, neither
        ' axis shrinks, and wejscie is False.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
                If wejscie = False Then Me.BackgroundImage = My.Resources.niebo
            End If
        End If

        ' skalaFormy is updated only when the factors are 1 or both above 1; when shrinking,
        ' zmianaRozmiaru stays True, so the next Resize redoes the layout.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
            zmianaRozmiaru = False : skalaFormy = lupka
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Places the thirteen planet options from the karta tables using the current factors; nothing
    ''' moves while blokuj is set. A design left of 100 at skalaX 1.5 becomes 150.
    ''' </summary>
    Private Sub fraPlaneta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPlaneta.Resize
        Dim obiekty() As Control
        obiekty = {optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlanetaD}
        If blokuj = False Then
            For i As Int16 = 0 To 12
                ' Index offsets per frame: conditions 15, planets 161, houses 174, aspects 186,
                ' signs 199, second planet 211.
                obiekty(i).Left = kartaL(i + 161) * skalaX
                obiekty(i).Top = kartaT(i + 161) * skalaY
                obiekty(i).Width = kartaW(i + 161) * skalaX
                obiekty(i).Height = kartaH(i + 161) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 161) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Thirteen aspect controls take entries 186 to 198, ending just before the sign block at 199;
    ''' a control's array position fixes which entry it gets.
    ''' </summary>
    Private Sub fraAspekty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraAspekty.Resize
        Dim obiekty() As Control
        obiekty = {optKoniunkcja, optPolsekstyl, optSekstyl, optKwadratura, optTrygon, optKwinkunks, optOpozycja, optDowolny, optPozytywny, optNegatywny, lblOrb, txtOrb, lblStopień}
        If blokuj = False Then
            For i As Int16 = 0 To 12
                obiekty(i).Left = kartaL(i + 186) * skalaX
                obiekty(i).Top = kartaT(i + 186) * skalaY
                obiekty(i).Width = kartaW(i + 186) * skalaX
                obiekty(i).Height = kartaH(i + 186) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 186) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Twelve house options take entries 174 to 185, right after the planet block (161 to 173) and
    ''' before the aspect block.
    ''' </summary>
    Private Sub fraDom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDom.Resize
        Dim obiekty() As Control
        obiekty = {optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8, optDom9, optDom10, optDom11, optDom12}
        If blokuj = False Then
            For i As Int16 = 0 To 11
                obiekty(i).Left = kartaL(i + 174) * skalaX
                obiekty(i).Top = kartaT(i + 174) * skalaY
                obiekty(i).Width = kartaW(i + 174) * skalaX
                obiekty(i).Height = kartaH(i + 174) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 174) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Twelve sign options take entries 199 to 210, ending just before the second-planet block.
    ''' </summary>
    Private Sub fraZodiak_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraZodiak.Resize
        Dim obiekty() As Control
        obiekty = {optBar, optByk, optBli, optRak, optLew, optPan, optWag, optSko, optStr, optKoz, optWod, optRyb}
        If blokuj = False Then
            For i As Int16 = 0 To 11
                obiekty(i).Left = kartaL(i + 199) * skalaX
                obiekty(i).Top = kartaT(i + 199) * skalaY
                obiekty(i).Width = kartaW(i + 199) * skalaX
                obiekty(i).Height = kartaH(i + 199) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 199) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fourteen controls take entries 211 to 224, the highest entries this class reads.
    ''' </summary>
    Private Sub fraPlaneta2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPlaneta2.Resize
        Dim obiekty() As Control
        obiekty = {optPlaneta1a, optPlaneta2a, optPlaneta3a, optPlaneta4a, optPlaneta5a, optPlaneta6a, optPlaneta7a, optPlaneta8a, optPlaneta9a, optPlaneta10a, optPlaneta11a, optPlaneta12a, optAsc, optMC}
        If blokuj = False Then
            For i As Int16 = 0 To 13
                obiekty(i).Left = kartaL(i + 211) * skalaX
                obiekty(i).Top = kartaT(i + 211) * skalaY
                obiekty(i).Width = kartaW(i + 211) * skalaX
                obiekty(i).Height = kartaH(i + 211) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 211) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub dgvOsoby_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOsoby.Resize
        ' Header font, header height and row template all scale by skalaY, so rows added later get
        ' the scaled height.
        dgvOsoby.ColumnHeadersDefaultCellStyle.Font = New Font(dgvOsoby.ColumnHeadersDefaultCellStyle.Font.Name, 8.25! * skalaY, dgvOsoby.ColumnHeadersDefaultCellStyle.Font.Style, dgvOsoby.ColumnHeadersDefaultCellStyle.Font.Unit)

        dgvOsoby.ColumnHeadersHeight = 21.0! * skalaY
        dgvOsoby.RowTemplate.Height = 21.0! * skalaY

        id.Width = 40 * skalaX

        imię.Width = 75 * skalaX
        ' The surname column gains 20 extra pixels per unit of scale above 1: skalaX 1.5 gives
        ' 157.5 + 10 = 167.5 before conversion to an integer width, while skalaX 1 gives 105.
        nazwisko.Width = 105 * skalaX + 20 * (skalaX - 1)
        płeć.Width = 20 * skalaX
        data.Width = 108 * skalaX : miejscowość.Width = 79 * skalaX
        państwo.Width = 75 * skalaX

        ' All seventeen body and point columns share a 44-pixel design width.
        Słońce.Width = 44 * skalaX : Księżyc.Width = 44 * skalaX : Merkury.Width = 44 * skalaX
        Wenus.Width = 44 * skalaX : Mars.Width = 44 * skalaX : Ceres.Width = 44 * skalaX : Jowisz.Width = 44 * skalaX
        Saturn.Width = 44 * skalaX : Uran.Width = 44 * skalaX : Neptun.Width = 44 * skalaX : Pluton.Width = 44 * skalaX
        Eris.Width = 44 * skalaX : Ascendent.Width = 44 * skalaX : MC.Width = 44 * skalaX
        Węzeł.Width = 44 * skalaX : Lilith.Width = 44 * skalaX : Chiron.Width = 44 * skalaX

        ' Only when wypełnij is set are existing rows restyled one by one, each getting Arial at
        ' 8.25 times skalaY. The loop expects at least LastRecord rows.
        If wypełnij = True Then
            Cursor = Cursors.WaitCursor
            Dim tytul As String = frmAstrolog.Text

            If optWyszukaj.Checked Then
                dgvOsoby.Height = 300 * skalaY
            Else
                dgvOsoby.Height = 392 * skalaY
            End If

            For im As Short = 1 To LastRecord
                dgvOsoby.Rows(im - 1).Height = 21.0! * skalaY

                dgvOsoby.Rows(im - 1).DefaultCellStyle.Font = New Font("Arial", 8.25! * skalaY)

                ' The grid is repainted once at row 27. Every 50th row, the main window title
                ' shows the count, so 120 rows show 50 and then 100. The original title returns
                ' after the loop.
                If im = 27 Then
                    dgvOsoby.Refresh()
                    Cursor = Cursors.WaitCursor
                ElseIf im Mod 50 = 0 Then
                    frmAstrolog.Text = tytul & Space(12) & "Skalowanie rekordu " & im.ToString
                    Cursor = Cursors.WaitCursor
                End If
            Next
            frmAstrolog.Text = tytul : Cursor = Cursors.Default
        End If
    End Sub

    Private Sub fraInformacja_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraInformacja.Resize
        Dim obiekty() As Control
        ' The opt/chk pairs in order, with txtPorównanie after the eighth pair and cboWarunki
        ' last, take entries 15 to 46, just after the fifteen top-level entries.
        obiekty = {opt1, chk1, opt2, chk2, opt3, chk3, opt4, chk4, opt5, chk5, opt6, chk6, opt7, chk7, opt8, chk8, txtPorównanie, opt9, chk9, opt10, chk10, opt11, chk11, opt12, chk12, opt13, chk13, opt14, chk14, opt15, chk15, cboWarunki}
        If blokuj = False Then
            For i As Int16 = 0 To 31
                obiekty(i).Left = kartaL(i + 15) * skalaX
                obiekty(i).Top = kartaT(i + 15) * skalaY
                obiekty(i).Width = kartaW(i + 15) * skalaX
                obiekty(i).Height = kartaH(i + 15) * skalaY
                obiekty(i).Font = New Font(obiekty(i).Font.Name, kartaF(i + 15) * skalaY, obiekty(i).Font.Style, obiekty(i).Font.Unit)
            Next
        End If
    End Sub

End Class
