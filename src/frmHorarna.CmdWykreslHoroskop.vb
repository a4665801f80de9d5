' Lets the user enter a horary question with its date, time, place and time zone, and draws the
' chart for that moment. The draw handler reads the fields into variables and checks the required
' boxes. It then settles the zone table and whether zone or local time applied in that year, and
' word-wraps the question into three header lines. Finally it runs czasgw, domy and pozycje before
' showing frm1. Picking a city reads its record from the cities file by the number in brackets,
' and the clock-time button refills the form from current settings, while the key handlers limit
' length and filter characters. nom is raised to 2 while fields are filled in code and reset to 0
' afterwards.
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trimmed question text, stored when the chart is drawn.
    ''' </summary>
    Private pytanie As String
    ''' <summary>
    ''' Set when entering the zone box finds coordinates missing or rejected, and cleared whenever
    ''' the country box gets focus.
    ''' </summary>
    Private blokMsgBox As Boolean

    Private Sub cmdWykreslHoroskop_Click(sender As Object, e As EventArgs) Handles cmdWykreslHoroskop.Click
        ' Any runtime error below, such as a value CByte cannot hold, jumps to msg and is reported
        ' through błąd.
        On Error GoTo msg
        d = Data.Value.Day : m = Data.Value.Month : y = Data.Value.Year : g = Czas.Value.Hour : f = Czas.Value.Minute
        ' Seconds are kept only when liczSekundy is set; otherwise the time counts to the whole
        ' minute.
        If liczSekundy = True Then skd = Czas.Value.Second Else skd = 0
        ' An empty house-system box falls back to sysd.
        If cboDomy.Text = "" Then sd = sysd Else sd = cboDomy.Text
        sc = Trim(txtStrefa.Text) : mt = Trim(txtMiasto.Text) : ptw = Trim(txtPanstwo.Text)
        If ptw = "Polska" Then mpol = "p" Else mpol = "z"
        l1m = CByte(txtDlugStopien.Value) : l2m = CByte(txtDlugMinuty.Value) : b1m = CByte(txtSzerStopien.Value) : b2m = CByte(txtSzerMinuty.Value)
        dg = txtWE.Text : sg = txtNS.Text
        ' Degrees plus minutes/60, negated for west: 17°02' W gives -(17 + 2/60) = -17.0333;
        ' latitude is negated for south the same way.
        lm = l1m + l2m / 60 : If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60 : If sg = "S" Then bm = -bm
        ' The check runs after the reads above. On a gap it warns and focuses the first empty box
        ' in the order question, city, country, longitude, E/W, latitude, N/S, zone. If only the
        ' date, time or house box is empty, it just returns.
        If txtPytanie.Text = "" Or Data.Text = "" Or Czas.Text = "" Or cboDomy.Text = "" Or txtStrefa.Text = "" Or _
           txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or _
           txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or _
           txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
            MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", 48, "Wprowadzanie danych horarnych z formularza danych")
            If txtPytanie.Text = "" Then txtPytanie.Focus() : Exit Sub
            If txtMiasto.Text = "" Then txtMiasto.Focus() : Exit Sub
            If txtPanstwo.Text = "" Then txtPanstwo.Focus() : Exit Sub
            If txtDlugStopien.Text = "" Then txtDlugStopien.Focus() : Exit Sub
            If txtDlugMinuty.Text = "" Then txtDlugMinuty.Focus() : Exit Sub
            If txtWE.Text = "" Then txtWE.Focus() : Exit Sub
            If txtSzerStopien.Text = "" Then txtSzerStopien.Focus() : Exit Sub
            If txtSzerMinuty.Text = "" Then txtSzerMinuty.Focus() : Exit Sub
            If txtNS.Text = "" Then txtNS.Focus() : Exit Sub
            If txtStrefa.Text = "" Then txtStrefa.Focus() : Exit Sub
            Exit Sub
        End If

        ptw = Trim(txtPanstwo.Text)
        If ptw = "Polska" Then mpol = "p" Else mpol = "z"
        ' With no table entered, the table is looked up for the current place with Akcept set and
        ' nowemiasto cleared, and the result is shown in txtTablica.
        If txtTablica.Text = Nothing Then
            Akcept = True
            nowemiasto = False
            znajdzTetkeMiasta()
            txtTablica.Text = Trim(tetka)
        End If
        '----------------------------ZNAJDOWANIE ODPOWIEDNIEJ TETKI--------------
        If Val(tetka) = 0 Then nowemiasto = True : Akcept = True : ZnajdzTetke()
        '-------------przypisanie wartości tabeli miasta do zmiennej tabela
        tetkamiast = tetka : tetetka = Nothing
        '----------------------ZNAJDOWANIE POCZATKU STREFY CZASOWEJ------------------------
        znajdzPoczatekTablicy()
        '----------------------ZNAJDOWANIE STREF ----------------------
        If chkGMT.Checked = True Then
            ' GMT is honoured only when y is after ypocz; for ypocz or earlier the zone is forced
            ' to local time "m" and written back to txtStrefa.
            If y > ypocz Then gmtek = True : tetetka = "n" : sc = "0" Else MsgBox("Dla wprowadzonego roku obowiązywał czas miejscowy.", vbInformation, "STREFA CZASOWA") : sc = "m" : txtStrefa.Text = sc : tetetka = "m"
        Else
            ' Without GMT, a stored "m" for a year after ypocz is replaced from the zone tables,
            ' and a non-"m" zone for an earlier year is forced to "m". An empty zone is filled
            ' from the tables.
            If txtStrefa.Text = "m" And y > ypocz Then
                TabeleStref()
                If sc <> Nothing Then MsgBox("Dla wprowadzonego roku obowiązywał już czas strefowy.", vbInformation, "STREFA CZASOWA")
                tetetka = Nothing
            ElseIf y <= ypocz And txtStrefa.Text <> "m" Then
                MsgBox("Dla wprowadzonego roku obowiązywał czas miejscowy.", vbInformation, "STREFA CZASOWA")
                sc = "m" : txtStrefa.Text = sc : tetetka = "m"
            ElseIf txtStrefa.Text = Nothing Then
                TabeleStref() : txtStrefa.Text = sc
            End If
        End If
        '----------------------
        juld = False
        ' zmiana is "h" during this preparation and set to "n" once the chart data is ready.
        zmiana = "h"
        imienazw = "pytanie zadano:"
        wyraz = "" : kome1 = "" : kome2 = "" : kome3 = ""
        hName("Arial") : hSize(8)
        '----------------------
        pytanie = Trim(txtPytanie.Text)
        ' Characters gather in wyraz until a space. The word and its space then go into the first
        ' of kome1, kome2, kome3 whose limit (35, 33, 32) it fits while the later lines are still
        ' empty. For example, "Czy dostanę tę pracę?" is 21 characters and stays in kome1.
        For i As Byte = 1 To Len(txtPytanie.Text)
            If Mid(txtPytanie.Text, i, 1) <> " " Then
                wyraz = wyraz & Mid(txtPytanie.Text, i, 1)
            ElseIf Len(kome1 & wyraz & " ") <= 35 And kome2 = "" Then
                kome1 = kome1 & wyraz & " " : wyraz = ""
            ElseIf Len(kome2 & wyraz & " ") <= 33 And kome3 = "" Then
                kome2 = kome2 & wyraz & " " : wyraz = ""
            ElseIf Len(kome3 & wyraz & " ") <= 32 Then
                kome3 = kome3 & wyraz & " " : wyraz = ""
            End If
        Next
        ' The last word has no trailing space, so it is placed after the loop; if it fits neither
        ' kome1 nor kome2 it is appended to kome3 with no length check.
        If wyraz <> "" Then
            If Len(kome1 & wyraz) <= 35 And kome2 = "" Then
                kome1 = kome1 & wyraz
            ElseIf Len(kome2 & wyraz & " ") <= 33 And kome3 = "" Then
                kome2 = kome2 & wyraz
            Else
                kome3 = kome3 & wyraz
            End If
            wyraz = ""
        End If
        wyraz = ""
        lw = "r"
        aw = "h"
        bw = ""
        bezdom = "n"
        horoskop = "horarna"
        nieradix = "Horarna"
        wspolrzgeogr()
        datybiez()
        ' Header lines for the chart: the label, the date text databiez left by datybiez, and the
        ' city.
        osoba1 = "Pytanie zadano:"
        osoba2 = databiez
        wyraz = databiezPDF
        osoba3 = mt
        typ = 1
        zmiana = "n"
        ' The chart of the moment asked: houses and positions, as the data forms compute them.
        czasgw() : domy("") : pozycje("")
        ' Both forms are hidden while frm1 is shown and titled, and frmAstrolog is shown again
        ' last.
        Hide()
        frmAstrolog.Hide()
        wloz = True
        frm1.Show()
        wpiszTytuł()
        frmAstrolog.Show()
        Exit Sub
        '-----------------------
msg:
        błąd()
    End Sub

    '------------------------------------------------------------------
    ' SPRAWDZANIE ZNAKÓW WPISYWANYCH W TXTPYTANIE
    '------------------------------------------------------------------
    Private Sub txtPytanie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPytanie.KeyPress
        Dim tmp As Integer
        tmp = Asc(e.KeyChar)
        ' And binds tighter than Or, so Enter is always swallowed, and once the text reaches 100
        ' characters every other key but backspace is refused with a warning.
        If tmp = 13 Or Len(txtPytanie.Text) = 100 And Not tmp = 8 Then
            If Not tmp = 13 Then MsgBox("Pytanie nie może składać się z więcej jak 100 liter.", vbExclamation, "Długość wprowadzanego pytania")
            tmp = 0
            txtPytanie.Focus()
        End If
        e.KeyChar = Chr(tmp)
        ' Chr(0) together with Handled drops the key from the box.
        If tmp = 0 Then e.Handled = True
    End Sub

    '------------------------------------------------------------------
    ' CZAS ZEGAROWY
    '------------------------------------------------------------------
    Private Sub cmdCzasZegarowy_Click(sender As Object, e As EventArgs) Handles cmdCzasZegarowy.Click
        chkGMT.Checked = False
        ' nom stays 2 while the boxes are filled in code and returns to 0 at the end.
        nom = 2
        dw = "z"
        unic = 1
        sd = sysd
        zegczas()
        cboDomy.Text = sysd
        If mpol = "p" Then optPolskie.Checked = True Else optZagraniczne.Checked = True
        zegczas()
        Data.Value = New Date(2025, Now.Month, Math.Min(Now.Day, Date.DaysInMonth(2025, Now.Month)))
        Czas.Value = Now
        txtMiasto.Text = mt : txtPanstwo.Text = ptw
        ' ng is read as consecutive two-character slots: value n takes characters 2n+1 and 2n+2,
        ' so minutes 5 read characters 11-12. Degrees of 100 or more are written with Str instead.
        If l1m < 100 Then txtDlugStopien.Text = Mid$(ng, 2 * l1m + 1, 2) Else txtDlugStopien.Text = Trim(Str((l1m)))
        txtDlugMinuty.Text = Mid$(ng, 2 * l2m + 1, 2)
        txtWE.Text = dg : txtSzerStopien.Text = Mid$(ng, 2 * b1m + 1, 2) : txtSzerMinuty.Text = Mid$(ng, 2 * b2m + 1, 2)
        txtNS.Text = sg : zmiana = "n"
        txtTablica.Text = Trim(tetka)
        txtStrefa.Text = sc
        nom = 0
        tetkamiast = tetka
    End Sub

    Private Sub cboMiasta_DropDown(sender As Object, e As EventArgs) Handles cboMiasta.DropDown
        spis2 = "miasta"
        ' The city list loads only while cityWczyt(0) is below 4, and adding 4 afterwards lifts
        ' any value from 0 to 3 past the check, so later drop-downs and keypresses skip the
        ' reload. While it loads, miastaWczyt is 2, so any selection change raised meanwhile skips
        ' the block that fills the boxes.
        If cityWczyt(0) < 4 Then Me.Cursor = Cursors.WaitCursor : miastaWczyt = 2 : WczytSpisMiast() : miastaWczyt = 1 : cityWczyt(0) = cityWczyt(0) + 4 : Me.Cursor = Cursors.Default : cboMiasta.Focus()
    End Sub

    '------------------------------------------------------------------
    ' SPRAWDZANIE ZNAKÓW WPISYWANYCH W CBOMIASTA
    '------------------------------------------------------------------
    Private Sub cboMiasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim tmp As Integer
        tmp = Asc(e.KeyChar)
        ' Each keypress makes sure the list is loaded; Enter is swallowed and handled as a
        ' selection.
        cboMiasta_DropDown(cboMiasta, New System.EventArgs())
        If tmp = 13 Then
            tmp = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
        End If
        e.KeyChar = Chr(tmp)
        If tmp = 0 Then e.Handled = True
    End Sub

    Private Sub cboMiasta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiasta.SelectedIndexChanged
        On Error GoTo Err_cboMiasta_Click
        nom = 2
        If okinfo = 0 Then schowajMiasto()
        ' The record number comes from the trailing brackets: the last six characters minus the
        ' final one, then leading characters dropped up to "[". An entry ending "w [12]" gives "w
        ' [12", then "[12", and record 12. With no "[" the text empties and the handler returns.
        num = Mid(Strings.Right(cboMiasta.Text, 6), 1, 5)
        Do While num <> "" And Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        If num = "" Then nom = 0 : Exit Sub
        CurrentRecord = Strings.Right(num, Len(num) - 1)
        txtPanstwo.Text = "Polska"

        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM
        bkod = CurrentRecord - 1
        odkodujMiasto()

        If miastaWczyt = 1 Then
            ' With okinfo nonzero the city name is left as it is and cmdInfo is shown instead.
            If okinfo = 0 Then txtMiasto.Text = Trim(Miasta.miasto) Else cmdInfo.Visible = True : cmdInfo.BringToFront()
            txtDlugStopien.Text = Trim(Miasta.stopnieDlug) : txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
            txtSzerStopien.Text = Trim(Miasta.stopnieSzer) : txtSzerMinuty.Text = Trim(Miasta.minutySzer)
            txtTablica.Text = Trim(Miasta.tablica) : ptw = "Polska"
            tetkamiast = Trim(Miasta.tablica)
            txtTablica.Text = tetkamiast : tetka = tetkamiast

            '------------------------- OKREŚLENIE STREFY ------------------------------------------------
            znajdzPoczatekTablicy() : zmiana = "n"
            ' After ypocz the zone comes from the tables and is kept in strefazap, and a checked
            ' GMT box overrides it with "0". From 1884 up to ypocz the user chooses between the
            ' nearest meridian and Greenwich. Before 1884 local time "m" is used and GMT is
            ' unchecked.
            If y > ypocz Then
                TabeleStref() : strefazap = sc
                '-------------------------------------------------------------------
                If chkGMT.Checked = True Then tetetka = "n" : sc = "0" Else tetetka = Nothing
            ElseIf y >= 1884 Then
                result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf _
            & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", vbYesNo + vbQuestion, "Określanie strefy czasowej")
                ' The nearest-meridian zone is the longitude divided by 15, rounded half up:
                ' 21°00' gives Int(1.4 + 0.5) = 1, and 23°00' gives Int(1.533 + 0.5) = 2.
                If result = vbYes Then sc = Int(CDbl((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15) + 0.5).ToString : tetetka = "t" : fraKomunikat.Visible = True : lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka" : fraKomunikat.BringToFront() Else sc = "0" : _
                tetetka = "n" : fraKomunikat.Visible = True : lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)" : fraKomunikat.BringToFront() : gmtek = False : chkGMT.Checked = gmtek

                zmiana = "0" : strefazap = sc
            Else : sc = "m" : tetetka = "m" : zmiana = "0" : gmtek = False : chkGMT.Checked = gmtek
            End If
            ' Coordinates are re-read from the filled boxes so lm and bm follow the chosen city.
            l1m = CByte(txtDlugStopien.Value) : l2m = CByte(txtDlugMinuty.Value) : lm = l1m + l2m / 60
            b1m = CByte(txtSzerStopien.Value) : b2m = CByte(txtSzerMinuty.Value) : bm = b1m + b2m / 60
            txtStrefa.Text = sc : tetkazap = tetka
            okinfo = 0
        End If
        nom = 0
        ' Focus goes to the question while it is empty, otherwise to the draw button.
        If txtPytanie.Text = Nothing Then txtPytanie.Focus() : Exit Sub
        cmdWykreslHoroskop.Focus()
' Errors jump here and the handler ends with no message.
Err_cboMiasta_Click:
    End Sub
    '------------------------------------------------------------------
    ' SPRAWDZANIE ZNAKÓW WPISYWANYCH W TXTPANSTWO
    '------------------------------------------------------------------
    Private Sub txtPanstwo_Enter(sender As Object, e As EventArgs) Handles txtPanstwo.Enter
        blokMsgBox = False
    End Sub

    Private Sub txtPanstwo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPanstwo.KeyPress
        Dim tmp As Integer
        tmp = Asc(e.KeyChar)
        ' Enter moves on to the longitude; once the text is 25 characters long every key but
        ' backspace is refused.
        If tmp = 13 Then
            tmp = 0 : txtDlugStopien.Focus()
        ElseIf Len(txtPanstwo.Text) = 25 And Not tmp = 8 Then
            MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", vbExclamation, "Długość wprowadzanego państwa") : tmp = 0 : txtPanstwo.Focus()
        End If
        ' nom is set to 1 after every key.
        e.KeyChar = Chr(tmp) : nom = 1
        If tmp = 0 Then e.Handled = True
    End Sub

    Private Sub txtStrefa_Enter(sender As Object, e As EventArgs) Handles txtStrefa.Enter
        ' This runs only for a new city with no zone yet, Akcept cleared and okinfo 2. With all
        ' six coordinate boxes filled, the zone is derived from them; otherwise focus goes to the
        ' first empty one.
        If nowemiasto = True And sc = Nothing And Akcept = False And okinfo = 2 Then
            If txtDlugStopien.Text <> Nothing And txtDlugMinuty.Text <> Nothing And txtWE.Text <> Nothing And _
               txtSzerStopien.Text <> Nothing And txtSzerMinuty.Text <> Nothing And txtNS.Text <> Nothing Then
                bm = Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60
                lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
                If txtWE.Text = "W" Then lm = -lm
                If txtNS.Text = "S" Then bm = -bm
                ' If ZnajdzTetke leaves Akcept cleared, focus returns to the longitude degrees
                ' with blokMsgBox set.
                ZnajdzTetke() : If Akcept = False Then blokMsgBox = True : txtDlugStopien.Focus() : Exit Sub
                TabeleStref() : txtStrefa.Text = sc : OkreslCzasStrefowy()
                ' Focus moves to the draw button only when tetka has a positive numeric value.
                If Val(tetka) > 0 Then txtTablica.Text = Trim(tetka) : cmdWykreslHoroskop.Focus() : Exit Sub
            Else
                blokMsgBox = True
                If txtDlugStopien.Text = Nothing Then txtDlugStopien.Focus() : Exit Sub
                If txtDlugMinuty.Text = Nothing Then txtDlugMinuty.Focus() : Exit Sub
                If txtWE.Text = Nothing Then txtWE.Focus() : Exit Sub
                If txtSzerStopien.Text = Nothing Then txtSzerStopien.Focus() : Exit Sub
                If txtSzerMinuty.Text = Nothing Then txtSzerMinuty.Focus() : Exit Sub
                If txtNS.Text = Nothing Then txtNS.Focus() : Exit Sub
            End If
        End If
    End Sub

    Private Sub txtStrefa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStrefa.KeyPress
        Dim tmp As Integer
        ' Any key typed here sets tetetka to "t".
        tmp = Asc(e.KeyChar) : tetetka = "t"
        If tmp = 13 Then
            tmp = 0
            If txtStrefa.Text = Nothing Then txtStrefa.Focus() Else cmdWykreslHoroskop.Focus()
        ElseIf Not tmp = 8 And Not tmp = 45 And Not tmp = 46 And Not tmp = 44 And (tmp < 48 Or tmp > 57) Then
            tmp = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", vbExclamation, "Wprowadzanie strefy czasowej")
        ElseIf tmp = 44 Then
            tmp = 46
        End If
        e.KeyChar = Chr(tmp)
        If tmp = 0 Then e.Handled = True
    End Sub

End Class
