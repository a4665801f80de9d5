' Manages the data-entry side of the chart form: it filters keys in the combo boxes, sets noon for
' an unknown birth time, swaps the full set of chart data between slots A, B and the third slot,
' and fills place fields from the city list. A city pick reads one record from the random-access
' city file, decodes it, and works out longitude, latitude and time zone from the year and zone
' table. The people list reloads only when a base or load flag changes, and a Demo base must match
' its three expected entries. Shared flags (miastaWczyt, osobyWczyt, cityWczyt, bazaWczyt) control
' when lists load and when selection events may fill fields, and spb with nieradixc blocks city
' edits for non-Radix charts.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

#Region "Spis bieżący osób"

    ''' <summary>
    ''' Zone string kept from the last city pick: the table zone before any GMT override, or the
    ''' zone chosen when the year has no table.
    ''' </summary>
    Dim strefazap As String
    ''' <summary>
    ''' Zone table name read from the chosen city record.
    ''' </summary>
    Dim tetkamiast As String
    ''' <summary>
    ''' Set to 2 while a city record is being applied and back to 0 when done, on the error path
    ''' too.
    ''' </summary>
    Dim nom As Byte
    ''' <summary>
    ''' When nonzero, the next city pick leaves txtMiasto and schowajMiasto alone and shows cmdInfo
    ''' instead, and then resets this flag to 0.
    ''' </summary>
    Dim okinfo As Byte
    ''' <summary>
    ''' Answer from the zone-choice message box, compared with vbYes.
    ''' </summary>
    Dim result As Integer

    Public WithEvents txtPamiecB As System.Windows.Forms.Label
    Public WithEvents cboOsoby As System.Windows.Forms.ComboBox
    Public WithEvents chkGMT As System.Windows.Forms.CheckBox
    Public WithEvents cmdWykreslHoroskop As System.Windows.Forms.Button


    ''' <summary>
    ''' Allows only Backspace and Enter, so the house list can only be changed by picking from it,
    ''' never by typing.
    ''' </summary>
    Private Sub cboDomy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDomy.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 8
                'nic
            Case 13
                ' Enter keeps its code 13 and passes on after focus moves to the date field.
                Data.Focus()
            Case Else
                ' A code of 0 marks the key to be swallowed through Handled below.
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub cmdCzasNieokreślony_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCzasNieokreślony.Click

        ' An unknown birth time is set to noon and the chart is drawn without houses. Seconds are
        ' reset only when they are in use. g and f come first: Czas_ValueChanged takes a minute 0
        ' after f = 59 for a step of one minute and would move the hour on.
        g = 12
        f = 0
        If liczSekundy = True Then skd = 0
        Czas.Value = Date.Parse("12:00")
        cboDomy.Text = "Bez domów"
        bezdom = "t"

    End Sub


    ''' <summary>
    ''' Exchanges all chart data between slots A and B, so pressing it twice restores the starting
    ''' state, and it also swaps the caption labels and kontA/kontB.
    ''' </summary>
    Public Sub cmdZamien12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZamien12.Click

        Dim num As Byte
        Dim pom As Byte

        ' pom is how many entries of the per-point arrays take part; with Boolean flags True
        ' counts as -1, so pom is 18 when both are false, 22 when only aspdom is set, and 26 when
        ' wysPla is set.
        pom = 18 - 4 * (aspdom And Not wysPla) - 8 * wysPla

        For num = 1 To pom
            swap(sA(num), sB(num))
            swap(wA(num), wB(num))
            swapByte(kaA(num), kaB(num))
        Next num

        ' These arrays swap a fixed 12 entries whatever pom is.
        For num = 1 To 12
            swap(xA(num), xB(num))
        Next num

        swapBoolean(vedA, vedB)
        swap(ayaA, ayaB)

        ' Harmonic copies exist only for chart types whose name starts with "harmon" or
        ' "okresharmon"; otherwise they stay in place.
        If Microsoft.VisualBasic.Left(horoskop, 6) = "harmon" Or Microsoft.VisualBasic.Left(horoskop, 11) = "okresharmon" Then

            For num = 1 To 18
                swap(sAhar(num), sBhar(num))
            Next num

            For num = 1 To 12
                swap(xAhar(num), xBhar(num))
            Next num

            swapString(bezdomAhar, bezdomBhar)
            swapString(imienazwAhar, imienazwBhar)
            swapString(nazwisAhar, nazwisBhar)
            swapString(osobaA1har, osobaB1har)
            swapString(osobaA2har, osobaB2har)
            swapString(osobaA3har, osobaB3har)
        End If

        ' Every scalar field that describes a slot (date, time, zone, place, coordinates, names,
        ' flags) is swapped one by one, so a field added to a slot must also be added here and in
        ' the two other swap handlers.
        swapShort(yyA, yyB)
        swapByte(mmA, mmB)
        swapByte(ddA, ddB)
        swapByte(ggA, ggB)
        swapByte(ffA, ffB)
        swapByte(skdA, skdB)
        swapString(scA, scB)
        swapString(mtA, mtB)
        swapString(ptwA, ptwB)
        swapByte(l1mA, l1mB)
        swapByte(l2mA, l2mB)
        swapString(dgA, dgB)
        swapByte(b1mA, b1mB)
        swapByte(b2mA, b2mB)
        swapString(sgA, sgB)
        swap(lmA, lmB)
        swap(bmA, bmB)
        swapString(seksusA, seksusB)
        swapString(bezdomA, bezdomB)
        swapString(sdA, sdB)
        swap(jdA, jdB)
        swap(eA, eB)
        swap(lcradA, lcradB)
        swap(lcproA, lcproB)
        swap(jcproA, jcproB)
        swapString(imienazwA, imienazwB)
        swapString(imieA, imieB)
        swapString(nazwisA, nazwisB)
        swapString(nieradixA, nieradixB)
        swapByte(irA, irB)
        swapByte(ipA, ipB)
        swapString(osobaA1, osobaB1)
        swapString(osobaA2, osobaB2)
        swapString(osobaA3, osobaB3)

        ' wyraz1 and wyraz2 act as temporaries for the label swap and are overwritten.
        wyraz1 = txtPamiecA.Text
        wyraz2 = txtPamiecB.Text

        txtPamiecA.Text = wyraz2
        txtPamiecB.Text = wyraz1
        swapByte(kontA, kontB)

    End Sub


    ''' <summary>
    ''' Same exchange as the A/B swap, but between slot B and the third slot, whose fields end in 3
    ''' or C.
    ''' </summary>
    Private Sub cmdZamien23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZamien23.Click
        Dim num As Byte
        Dim pom As Byte

        ' Same entry count rule as in the A/B swap.
        pom = 18 - 4 * (aspdom And Not wysPla) - 8 * wysPla

        For num = 1 To pom
            swap(sB(num), s3(num))
            swap(wB(num), w3(num))
            swapByte(kaB(num), kka3(num))
        Next num

        For num = 1 To 12
            swap(xB(num), xx3(num))
        Next num

        swapBoolean(vedB, vedC)
        swap(ayaB, ayaC)

        ' The harmonic B and C copies move only for harmonic chart types.
        If Microsoft.VisualBasic.Left(horoskop, 6) = "harmon" Or Microsoft.VisualBasic.Left(horoskop, 11) = "okresharmon" Then

            For num = 1 To 18
                swap(sChar(num), sBhar(num))
            Next num

            For num = 1 To 12
                swap(xChar(num), xBhar(num))
            Next num

            swapString(bezdomChar, bezdomBhar)
            swapString(imienazwChar, imienazwBhar)
            swapString(nazwisChar, nazwisBhar)
            swapString(osobaC1har, osobaB1har)
            swapString(osobaC2har, osobaB2har)
            swapString(osobaC3har, osobaB3har)
        End If

        swapShort(yyB, yy3)
        swapByte(mmB, mm3)
        swapByte(ddB, dd3)
        swapByte(ggB, gg3)
        swapByte(ffB, ff3)
        swapByte(skdB, skd3)
        swapString(scB, sc3)
        swapString(mtB, mt3)
        swapString(ptwB, ptw3)
        swapByte(l1mB, l1m3)
        swapByte(l2mB, l2m3)
        swapString(dgB, dg3)
        swapByte(b1mB, b1m3)
        swapByte(b2mB, b2m3)
        swapString(sgB, sg3)
        swap(lmB, lm3)
        swap(bmB, bm3)
        swapString(seksusB, seksusC)
        swapString(bezdomB, bezdom3)
        swapString(sdB, sd3)
        swap(jdB, jd3)
        swap(eB, e3)
        swap(lcradB, lcrad3)
        swap(lcproB, lcpro3)
        swap(jcproB, jcpro3)
        swapString(imienazwB, imienazw3)
        swapString(imieB, imie3)
        swapString(nazwisB, nazwis3)
        swapString(nieradixB, nieradix3)
        swapByte(irB, ir3)
        swapByte(ipB, ip3)
        swapString(osobaB1, osobaC1)
        swapString(osobaB2, osobaC2)
        swapString(osobaB3, osobaC3)

        ' Label texts swap through the shared temporaries, as in the A/B swap.
        wyraz1 = txtPamiecB.Text
        wyraz2 = txtPamiecC.Text

        txtPamiecB.Text = wyraz2
        txtPamiecC.Text = wyraz1
        swapByte(kontB, kontC)

    End Sub


    ''' <summary>
    ''' Same exchange again, between slot A and the third slot.
    ''' </summary>
    Private Sub cmdZamien31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZamien31.Click
        Dim num As Byte
        Dim pom As Byte

        ' Same entry count rule as in the A/B swap.
        pom = 18 - 4 * (aspdom And Not wysPla) - 8 * wysPla

        For num = 1 To pom
            swap(sA(num), s3(num))
            swap(wA(num), w3(num))
            swapByte(kaA(num), kka3(num))
        Next num

        For num = 1 To 12
            swap(xA(num), xx3(num))
        Next num

        swapBoolean(vedA, vedC)
        swap(ayaA, ayaC)

        ' The harmonic A and C copies move only for harmonic chart types.
        If Microsoft.VisualBasic.Left(horoskop, 6) = "harmon" Or Microsoft.VisualBasic.Left(horoskop, 11) = "okresharmon" Then
            For num = 1 To 18
                swap(sAhar(num), sChar(num))
            Next num

            For num = 1 To 12
                swap(xAhar(num), xChar(num))
            Next num

            swapString(bezdomAhar, bezdomChar)
            swapString(imienazwAhar, imienazwChar)
            swapString(nazwisAhar, nazwisChar)
            swapString(osobaA1har, osobaC1har)
            swapString(osobaA2har, osobaC2har)
            swapString(osobaA3har, osobaC3har)
        End If

        swapShort(yyA, yy3)
        swapByte(mmA, mm3)
        swapByte(ddA, dd3)
        swapByte(ggA, gg3)
        swapByte(ffA, ff3)
        swapByte(skdA, skd3)
        swapString(scA, sc3)
        swapString(mtA, mt3)
        swapString(ptwA, ptw3)
        swapByte(l1mA, l1m3)
        swapByte(l2mA, l2m3)
        swapString(dgA, dg3)
        swapByte(b1mA, b1m3)
        swapByte(b2mA, b2m3)
        swapString(sgA, sg3)
        swap(lmA, lm3)
        swap(bmA, bm3)
        swapString(seksusA, seksusC)
        swapString(bezdomA, bezdom3)
        swapString(sdA, sd3)
        swap(jdA, jd3)
        swap(eA, e3)
        swap(lcradA, lcrad3)
        swap(lcproA, lcpro3)
        swap(jcproA, jcpro3)
        swapString(imienazwA, imienazw3)
        swapString(imieA, imie3)
        swapString(nazwisA, nazwis3)
        swapString(nieradixA, nieradix3)
        swapByte(irA, ir3)
        swapByte(ipA, ip3)
        swapString(osobaA1, osobaC1)
        swapString(osobaA2, osobaC2)
        swapString(osobaA3, osobaC3)

        ' Label texts swap through the shared temporaries, as in the A/B swap.
        wyraz1 = txtPamiecA.Text
        wyraz2 = txtPamiecC.Text

        txtPamiecA.Text = wyraz2
        txtPamiecC.Text = wyraz1
        swapByte(kontA, kontC)

    End Sub

#Region "Wczyt spisu miast"


    ''' <summary>
    ''' Refuses any city change for a loaded list entry whose chart is not Radix, and otherwise
    ''' loads the city list at most once.
    ''' </summary>
    Private Sub cboMiasta_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMiasta.DropDown

        If spb = 1 And nieradixc <> "Radix" Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo, za wyjątkiem horoskopów Radix", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If

        spis2 = "miasta"

        ' Adding 4 after the load stops any further reload, e.g. 0 becomes 4 and is no longer
        ' below 4.
        If cityWczyt(1) < 4 Then
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' miastaWczyt is 2 during the load so that the field-filling block in
            ' SelectedIndexChanged, which needs 1, stays idle for events raised while items are
            ' added.
            miastaWczyt = 2
            WczytSpisMiast()
            miastaWczyt = 1
            cityWczyt(1) = cityWczyt(1) + 4
            Cursor = System.Windows.Forms.Cursors.Default
            cboMiasta.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Each key first runs the drop-down handler, so the list is loaded (or the lock message shown)
    ''' before typing is used.
    ''' </summary>
    Private Sub cboMiasta_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Call cboMiasta_DropDown(cboMiasta, New System.EventArgs())
        Select Case KeyAscii
            Case 13
                KeyAscii = 0
                ' Enter applies the current text as a pick and is swallowed; other keys pass
                ' unchanged.
                Call cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
            Case Else
                'nie sprawdzamy wpisywanego tekstu
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen city to the form: reads its record, fills coordinates, and picks a time
    ''' zone from the year and the city's zone table.
    ''' </summary>
    Private Sub cboMiasta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMiasta.SelectedIndexChanged
        ' Any run-time error jumps to the label at the end, which resets nom and shows a message.
        ' Fields already set keep their new values.
        On Error GoTo Err_cboMiasta_Click


        If spb = 1 And nieradixc <> "Radix" Then
            Exit Sub
        End If

        nom = 2
        tetetka = vbNullString 'nieokreślona 
        txtStrefa.ReadOnly = True

        If okinfo = 0 Then
            schowajMiasto()

        End If

        ' The record number is taken from brackets at the end of the text, e.g. "Wrocław [1234]"
        ' gives "[1234]", then "[1234", then "1234"; with "[56]" the loop strips leading
        ' characters until "[" is first.
        num = Mid(Microsoft.VisualBasic.Right(cboMiasta.Text, 6), 1, 5)

        ' The number must have one to four digits; with no "[" in the last six characters num
        ' shrinks to empty and Right with a negative length raises, reaching the error label.
        While Mid(num, 1, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        End While

        CurrentRecord = Microsoft.VisualBasic.Right(num, Len(num) - 1)

        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM

        ' bkod is one less than the record number and is read by odkodujMiasto.
        bkod = CurrentRecord - 1

        odkodujMiasto()

        ' Fields are filled only after the list has finished loading.
        If miastaWczyt = 1 Then 'pobrane z cboMiasta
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

            ' The place country is set to "Polska" and the zone table comes from the city record;
            ' znajdzPoczatekTablicy supplies ypocz, the first year the table covers.
            ptw = "Polska" : tetkamiast = Trim(Miasta.tablica) 'Polska strefa dla miasta
            txtTablica.Text = tetkamiast
            tetka = tetkamiast
            znajdzPoczatekTablicy()

            zmiana = "n"

            ' Years after ypocz use the table; GMT then overrides the displayed zone with "0"
            ' while strefazap keeps the table value.
            If y > ypocz Then
                TabeleStref()

                strefazap = sc

                If chkGMT.Checked Then
                    tetetka = "n"
                    sc = "0"
                Else
                    tetetka = vbNullString
                End If

            ElseIf y >= 1884 Then
                'tu żadna strefa

                result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Określanie strefy czasowej")

                If result = vbYes Then
                    ' Nearest meridian zone: hours east rounded, e.g. 17°02' gives 17.033/15 + 0.5
                    ' = 1.64, so zone 1, and 22°30' gives 1.5 + 0.5 = 2.
                    sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString
                    tetetka = "t"
                    fraKomunikat.Visible = True
                    lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                    fraKomunikat.BringToFront()

                Else
                    sc = "0"
                    tetetka = "n"
                    fraKomunikat.Visible = True
                    lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                    fraKomunikat.BringToFront()
                    gmtek = False
                    chkGMT.Checked = gmtek
                End If

                zmiana = "0"
                strefazap = sc

            Else
                ' Years before 1884 get the marker "m" in both sc and tetetka, and GMT is cleared.
                sc = "m"
                tetetka = "m"
                zmiana = "0"
                gmtek = False
                chkGMT.Checked = gmtek
            End If

            ' Decimal degrees from the two parts, e.g. 17 and 2 give 17.0333.
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            lm = l1m + l2m / 60

            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            bm = b1m + b2m / 60

            txtStrefa.Text = sc

            tetkazap = tetka

            okinfo = 0
        End If

        nom = 0
        cmdWykreslHoroskop.Focus()
        Exit Sub
' Only nom is reset here; fields set before the error keep their new values.
Err_cboMiasta_Click:
        nom = 0
        MsgBox("Nie można odczytać danych miasta: " & Err.Description, MsgBoxStyle.Exclamation, "Spis miast")
    End Sub

#End Region

#Region "Wczyt spisu osób"

    ''' <summary>
    ''' Loads the people list for the current base, when one of the reload conditions holds, and
    ''' checks a Demo base.
    ''' </summary>
    Private Sub cboOsoby_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOsoby.DropDown

        spis2 = "osoby"

        ' The list is reloaded when another base is selected, when nothing has been loaded, when
        ' the text starts with " alfabetyczny", when bazka is 0, or when osobyWczyt is 0 (the
        ' Biorytmy and Projektowany forms zero it as they clear their own lists, and the restore
        ' from Archiwizacja or Backup). It is emptied first, as the loads only add.
        If bazaWczyt(1) <> bazka Or bazaWczyt(1) = 0 Or Microsoft.VisualBasic.Left(cboOsoby.Text, 13) = " alfabetyczny" Or bazka = 0 Or osobyWczyt = 0 Then
            ' osobyWczyt stays 2 during the load and becomes 1 only after the Demo checks pass.
            osobyWczyt = 2
            cboOsoby.Items.Clear()
            matka = "dane"

            ' With chkSort checked WczytSpisOsob is called, otherwise wczytSpisOsobSort.
            If chkSort.Checked Then
                WczytSpisOsob()

            Else
                wczytSpisOsobSort()
            End If

            ' A Demo list must have exactly three entries: the two expected demo persons in either
            ' of the first two places, and the third expected one last.
            If spistemat(0) = "Demo" Then

                If cboOsoby.Items.Count <> 3 Then
                    MsgBox("Nieprawidłowa ilość osób spisie Demo", vbCritical, "Spis danych horoskopowych Demo")
                    ' Each early exit skips OkreślZmianę and leaves osobyWczyt at 2 and
                    ' bazaWczyt(1) unchanged.
                    Exit Sub
                End If

                ' The And means the check fails only when neither of the first two entries starts
                ' with the expected text, so either order is accepted.
                If Mid(cboOsoby.Items.Item(0).ToString, 1, 43) <> "Testowa  Anna  27.09.1982 12:12:00  Wrocław" And _
            Mid(cboOsoby.Items.Item(1).ToString, 1, 43) <> "Testowa  Anna  27.09.1982 12:12:00  Wrocław" Then
                    MsgBox("Nieprawidłowa osoba w spisie Demo", vbCritical, "Spis danych horoskopowych Demo")
                    Exit Sub
                End If

                If Mid(cboOsoby.Items.Item(0).ToString, 1, 48) <> "Demowska  Barbara  12.03.1987 07:23:34  Warszawa" And _
            Mid(cboOsoby.Items.Item(1).ToString, 1, 48) <> "Demowska  Barbara  12.03.1987 07:23:34  Warszawa" Then
                    MsgBox("Nieprawidłowa osoba w spisie Demo", vbCritical, "Spis danych horoskopowych Demo")
                    Exit Sub
                End If

                If Mid(cboOsoby.Items.Item(2).ToString, 1, 41) <> "Próbny  Adam  03.12.1985 03:41:00  Kraków" Then
                    MsgBox("Nieprawidłowa osoba w spisie Demo", vbCritical, "Spis danych horoskopowych Demo")
                    Exit Sub
                End If

            End If

            osobyWczyt = 1

            OkreślZmianę()
            ' Recording the base lets the next drop-down on the same base skip the reload.
            bazaWczyt(1) = bazka
        End If

    End Sub

    ''' <summary>
    ''' Enter applies the current entry and is swallowed; other keys pass unchanged, and unlike the
    ''' city box no load is triggered here.
    ''' </summary>
    Private Sub cboOsoby_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboOsoby.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 13
                KeyAscii = 0
                Call cboOsoby_SelectedIndexChanged(cboOsoby, New System.EventArgs())
            Case Else

        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub


#End Region
#End Region

End Class
