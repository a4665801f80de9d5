' Handles the horoscope data form's coordinate, date and time entry. The date, time and coordinate
' handlers copy control values into shared form fields (lm, bm, y, m, d, g, f, skd), and
' ZnajdzTetke, TabeleStref, następny, poprzedni and sprawdzDate then work on those fields. A
' chosen zone table is held in tetka and tetkamiast, and the zone in sc, tetetka and strefazap.
' Flags such as blokMsgBox, nom, okinfo and mpol decide which checks run and where focus goes.
' KeyPress handlers filter keystrokes, and Leave handlers range-check or act on finished
' coordinates.
Option Strict Off
Option Explicit On
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the typed coordinates into decimal degrees, looks up the zone table with ZnajdzTetke,
    ''' and on success locks every coordinate box and shows the table and zone.
    ''' </summary>
    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        ' Degrees plus minutes over 60, e.g. 21° 30' gives 21.5; a "W" makes it -21.5, and "S"
        ' below negates latitude the same way.
        lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
        If txtWE.Text = "W" Then lm = -lm
        bm = Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60
        If txtNS.Text = "S" Then bm = -bm
        ZnajdzTetke()
        ' Akcept is read right after ZnajdzTetke; when it is False nothing is locked and focus
        ' returns to the longitude degrees box for correction.
        If Akcept Then
            'aby nie wydawało się, że możemy kliknąć jeszcze jeden raz:
            okinfo = 0
            cmdInfo.Visible = False
            'aby nie można było kliknąć wprowadzonej współrzędnej
            txtMiasto.ReadOnly = True
            txtPanstwo.ReadOnly = True
            txtDlugStopien.ReadOnly = True
            txtDlugMinuty.ReadOnly = True
            txtWE.ReadOnly = True
            txtSzerStopien.ReadOnly = True
            txtSzerMinuty.ReadOnly = True
            txtNS.ReadOnly = True
            txtStrefa.ReadOnly = True

            'ponieważ nie jest to miasto wprowadzone przez użytkownika:
            nowemiasto = False
            ' Keeps the table name so chkGMT can restore it into tetka when zone time is switched
            ' back on.
            tetkamiast = tetka

            txtTablica.Text = Trim(tetka)
            ' TabeleStref runs after tetka is shown and before sc is read, so the zone text and
            ' strefazap come from this table.
            TabeleStref()
            txtStrefa.Text = sc
            strefazap = sc
        Else
            txtDlugStopien.Focus()
        End If
    End Sub


    Private Sub chkRadix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRadix.CheckedChanged
        ' A ticked radix box fills the question with a fixed caption and hides its label;
        ' unticking clears the text and shows the label again.
        If chkRadix.Checked = False Then txtPytanie.Text = vbNullString Else txtPytanie.Text = "Horoskop radix"
        lblPytanie.Visible = (chkRadix.Checked = False)
    End Sub

    ''' <summary>
    ''' Runs only for Polish entries (mpol = "p"): either points the user to the first empty
    ''' coordinate box, or, once all are filled and okinfo = 2, finds the zone table and sets the
    ''' zone time.
    ''' </summary>
    Private Sub txtSzerMinuty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Leave
        ' blokMsgBox is set True after each message so that the Leave events caused by the Focus
        ' calls below do not raise the same message again.
        If blokMsgBox = False And mpol = "p" Then
            If txtDlugStopien.Text = vbNullString Or txtDlugMinuty.Text = vbNullString Or txtWE.Text = vbNullString Or txtSzerStopien.Text = vbNullString Or txtSzerMinuty.Text = vbNullString Or txtNS.Text = vbNullString Then
                ' With nom still 0 the user is sent back to the coordinates; once a date or time
                ' has been touched (nom set to 1) focus goes to the city list instead.
                If nom = 0 Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    blokMsgBox = True
                    'kursor na pierwsze puste niewypełnione okienko ze współrzędnymi
                    If txtDlugStopien.Text = vbNullString Then
                        txtDlugStopien.Focus()
                        Exit Sub
                    ElseIf txtDlugMinuty.Text = vbNullString Then
                        txtDlugMinuty.Focus()
                        Exit Sub
                    ElseIf txtWE.Text = vbNullString Then
                        txtWE.Focus()
                        Exit Sub
                    ElseIf txtSzerStopien.Text = vbNullString Then
                        txtSzerStopien.Focus()
                        Exit Sub
                    ElseIf txtSzerMinuty.Text = vbNullString Then
                        txtSzerMinuty.Focus()
                        Exit Sub
                    ElseIf txtNS.Text = vbNullString Then
                        txtNS.Focus()
                        Exit Sub
                    End If
                Else
                    cboMiasta.Focus()
                    Exit Sub
                End If
            Else
                ' The control Values are used unsigned here, so lm and bm stay positive on this
                ' path.
                lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
                bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60

                If okinfo = 2 Then
                    ' The Polish entry skips the country box, whose Leave sets ptw for ZnajdzTetke.
                    ptw = Trim(txtPanstwo.Text)
                    ZnajdzTetke()
                    zmiana = "n"
                    ' A failed lookup leaves okinfo at 2, so the next Leave of this box runs the
                    ' lookup again.
                    If Akcept = False Then
                        blokMsgBox = True
                        txtDlugStopien.Focus()
                        Exit Sub
                    End If

                    txtStrefa.ReadOnly = True
                    'ponieważ nie jest to miasto wprowadzone przez użytkownika:
                    tetkamiast = tetka
                    txtTablica.Text = Trim(tetka)
                    TabeleStref()
                    ' tetetka = "t" marks a table that begins after the year in which zones were
                    ' introduced; the user chooses the nearest-meridian zone or Greenwich ("0").
                    If tetetka = "t" Then
                        result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                        If result = MsgBoxResult.Yes Then
                            ' Rounds lm/15 to the nearest whole zone: 21.5° gives 1.43 + 0.5 =
                            ' 1.93, so zone "1"; for a negative value such as -74 Int floors -4.43
                            ' to "-5".
                            sc = Int(lm / 15 + 0.5).ToString
                            tetetka = "t"
                        Else
                            sc = "0"
                            tetetka = "n"
                        End If
                        zmiana = "0"
                    End If
                    txtStrefa.Text = sc
                    OkreslCzasStrefowy()
                    strefazap = sc
                    ' Clearing okinfo stops this block from running on later Leave events of this
                    ' box.
                    okinfo = 0
                    cmdWykreslHoroskop.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts only W, E and Backspace while the box is editable, upper-casing the letter; Enter is
    ''' swallowed.
    ''' </summary>
    Private Sub txtWE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtWE.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
            Else
                If UCase(Chr(KeyAscii)) <> "W" And UCase(Chr(KeyAscii)) <> "E" And KeyAscii <> 8 Then 'Backspace
                    MsgBox("Można wprowadzić jedynie literę E lub W", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                End If
            End If
            ' Any rejected key has KeyAscii 0 and is dropped by Handled; Backspace passes through
            ' unchanged.
            e.KeyChar = UCase(Chr(KeyAscii))
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtNS.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                ' Enter moves on only once a valid hemisphere letter is already in the box.
                If txtNS.Text = "N" Or txtNS.Text = "S" Then txtStrefa.Focus() 'powoduje uaktualnianie EnterSytuacji
            Else

                If UCase(Chr(KeyAscii)) <> "N" And UCase(Chr(KeyAscii)) <> "S" And KeyAscii <> 8 Then 'Backspace
                    MsgBox("Można wprowadzić jedynie literę N lub S", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                End If
            End If
            e.KeyChar = UCase(Chr(KeyAscii))
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, Enter and Backspace; Enter, or the first digit typed into an empty date,
    ''' marks the date as touched (nom = 1) and jumps to the time box.
    ''' </summary>
    Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")
            KeyAscii = 0
        Else
            If KeyAscii = 13 Or (Data.Text = vbNullString And KeyAscii <> 8) Then
                If KeyAscii = 13 Then KeyAscii = 0
                nom = 1
                znakczas = "key"
                Czas.Focus()
            End If
        End If
        ' A non-digit key has KeyAscii 0 and is suppressed; an allowed digit still goes through to
        ' Data even when focus has already moved.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Copies the final date into y, yp, m and d, the stored values that Data_ValueChanged compares
    ''' against to find which field stepped.
    ''' </summary>
    Private Sub Data_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.Leave
        y = Data.Value.Year
        yp = y
        m = Data.Value.Month
        d = Data.Value.Day
    End Sub

    ''' <summary>
    ''' Same digit filter as the date box; znakczas is set to "key" even for rejected characters.
    ''' </summary>
    Private Sub Czas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Czas.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie czasu w formularzu danych")
            KeyAscii = 0
        End If
        znakczas = "key"
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Stores hour, minute and second for the step detection in Czas_ValueChanged; seconds are kept
    ''' only when liczSekundy is on, otherwise 0.
    ''' </summary>
    Private Sub Czas_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Czas.LostFocus
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets mpol to "p" only for the trimmed text exactly "Polska" and to "z" for any other
    ''' country; an empty country with a city filled in keeps focus here.
    ''' </summary>
    Private Sub txtPanstwo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
        If txtPanstwo.Text <> vbNullString Then
            ptw = Trim(txtPanstwo.Text)
            If ptw = "Polska" Then
                mpol = "p"
            Else
                mpol = "z"
            End If
        Else
            If txtMiasto.Text <> vbNullString Then
                MsgBox("Wprowadż nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych")
                txtPanstwo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Limits the degree digits: CInt(True) is -1 in VB, so 2 - CInt(optZagraniczne.Checked) allows
    ''' 3 digits for foreign places (e.g. 180) and 2 otherwise.
    ''' </summary>
    Private Sub txtDlugStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtDlugStopien.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                If txtDlugStopien.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtDlugStopien.Focus()
                Else
                    txtDlugMinuty.Focus()
                End If
            ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf Len(txtDlugStopien.Text) = 2 - CInt(optZagraniczne.Checked) And KeyAscii <> 8 Then 'Backspace
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtDlugStopien_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDlugStopien.Leave
        ' For Polish entries whole degrees outside 14–27 are rejected; the box is emptied and
        ' refocused, while an empty box passes.
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on a filled minutes box goes straight to latitude degrees when optPolskie is checked,
    ''' skipping the W/E box; otherwise it goes to W/E.
    ''' </summary>
    Private Sub txtDlugMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtDlugMinuty.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                If txtDlugMinuty.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtDlugMinuty.Focus()
                Else
                    If optPolskie.Checked Then txtSzerStopien.Focus() Else txtWE.Focus()
                End If
            ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf Len(txtDlugMinuty.Text) = 2 And KeyAscii <> 8 Then 'Backspace:
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Two-digit limit for latitude degrees, with the same Enter and digit rules as the longitude
    ''' boxes.
    ''' </summary>
    Private Sub txtSzerStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtSzerStopien.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                If txtSzerStopien.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtSzerStopien.Focus()
                Else
                    txtSzerMinuty.Focus()
                End If
            ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf Len(txtSzerStopien.Text) = 2 And KeyAscii <> 8 Then 'Backspace:
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtSzerStopien_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSzerStopien.Leave
        ' For Polish entries whole latitude degrees outside 48–55 are cleared and refocused.
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works out which date field moved by one step by comparing the new value with the stored d
    ''' and m, calls następny or poprzedni with the field ("d"/"m") and direction, then stores the
    ''' new date and rechecks it.
    ''' </summary>
    Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Data.ValueChanged
        If nom = 0 Then nom = 1
        ' Any year other than 2025 is forced back to 2025 with a beep. Day and month are kept;
        ' 29 February, missing in 2025, becomes the 28th.
        If Data.Value.Year <> 2025 Then
            Data.Value = New Date(2025, Data.Value.Month, Math.Min(Data.Value.Day, Date.DaysInMonth(2025, Data.Value.Month)))
            Beep()
        End If
        ' For an empty horoscope ("pusty") with dni = 7, DzienTygodnia shows the date six days
        ' later; otherwise it shows the same date.
        If horoskop = "pusty" And dni = 7 Then
            DzienTygodnia.Value = Data.Value.Date.AddDays(6)
        Else
            DzienTygodnia.Value = Data.Value
        End If
        ' True counts as -1, so the threshold is 27 for February, 29 for months 4, 6, 9 and 11,
        ' and 30 otherwise; e.g. m = 4 with d = 30 makes day 1 read as a step forward.
        If Data.Value.Day = d + 1 Or (Data.Value.Day = 1 And d > 30 + 3 * (m = 2) + ((m = 4) Or (m = 6) Or (m = 9) Or (m = 11))) Then
            dataznak = "d"
            znakczas = "góra"
            następny()
        ElseIf Data.Value.Month = m + 1 Or (Data.Value.Month = 1 And m = 12) Then
            dataznak = "m"
            znakczas = "góra"
            następny()
        ElseIf Data.Value.Day = d - 1 Or (Data.Value.Day > 30 + 3 * (m = 2) + ((m = 4) Or (m = 6) Or (m = 9) Or (m = 11)) And d = 1) Then
            dataznak = "d"
            znakczas = "dół"
            poprzedni()
        ElseIf Data.Value.Month = m - 1 Or (Data.Value.Month = 12 And m = 1) Then
            dataznak = "m"
            znakczas = "dół"
            poprzedni()
        End If
        d = Data.Value.Day
        m = Data.Value.Month
        ' The year is taken from four characters starting at position 18 of copy, not from the
        ' control, and Data is set to that year.
        y = CInt(Mid(copy, 18, 4))
        Data.Value = New Date(y, m, d)
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then skd = Czas.Value.Second Else skd = 0
        yp = y
        zmiana = "n"
        ' sctab holds the zone in force before the check, so sprawdzDate can compare against it.
        If nom = 1 Then
            sctab = sc
            sprawdzDate()
        End If
    End Sub

    ''' <summary>
    ''' Same step detection for hour, minute and second ("g", "f", "s"), including 23↔0 and 59↔0
    ''' wraps, then stores the new time and rechecks date and zone.
    ''' </summary>
    Private Sub Czas_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Czas.ValueChanged
        If nom = 0 Then nom = 1
        ' The first matching test wins: 10:59 → 11:00 matches the hour step first, so dataznak is
        ' "g" and the minute wrap is not reported.
        If Czas.Value.Hour = g + 1 Or (Czas.Value.Hour = 0 And g = 23) Then
            dataznak = "g"
            znakczas = "góra"
            następny()
            zmiana = "t"
        ElseIf Czas.Value.Minute = f + 1 Or (Czas.Value.Minute = 0 And f = 59) Then
            dataznak = "f"
            znakczas = "góra"
            następny()
            zmiana = "t"
        ElseIf liczSekundy And (Czas.Value.Second = skd + 1 Or (Czas.Value.Second = 0 And skd = 59)) Then
            dataznak = "s"
            znakczas = "góra"
            następny()
            zmiana = "t"
        ElseIf Czas.Value.Hour = g - 1 Or (Czas.Value.Hour = 23 And g = 0) Then
            dataznak = "g"
            znakczas = "dół"
            poprzedni()
            zmiana = "t"
        ElseIf Czas.Value.Minute = f - 1 Or (Czas.Value.Minute = 59 And f = 0) Then
            dataznak = "f"
            znakczas = "dół"
            poprzedni()
            zmiana = "t"
        ElseIf liczSekundy And (Czas.Value.Second = skd - 1 Or (Czas.Value.Second = 59 And skd = 0)) Then
            dataznak = "s"
            znakczas = "dół"
            poprzedni()
            zmiana = "t"
        ElseIf Czas.Value.Hour = g Or Czas.Value.Minute = f Or Czas.Value.Second = skd Then
            zmiana = "t"
        Else
            zmiana = "n"
        End If
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
        If nom = 1 Then
            sctab = sc
            sprawdzDate()
            sprawdzZmianeStrefy()
        End If

        ' Focus always leaves the time box for the Polish or foreign city list when the handler
        ' ends.
        If optPolskie.Checked = True Then
            cboMiasta.Focus()
        Else
            cboTowns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Switches between local mean time ("m") and Greenwich or table zone time, asking first when
    ''' the date lies before zone time, and records the result in sc, tetetka, tetkazap and gmtek.
    ''' </summary>
    Private Sub chkGMT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGMT.CheckedChanged
        If blokMsgBox = False And (y <= ypocz Or sc = "m" Or tetetka = "m") Then
            ' Set before any message, so the nested call caused by setting chkGMT.Checked below
            ' takes the blokMsgBox branch instead of asking again.
            blokMsgBox = True
            ' Asks only while nom < 2 and y is not after ypocz; "No" unticks the box and keeps
            ' local mean time, while "Yes" converts with przelicz(0) and uses zone "0".
            If chkGMT.Checked = True And nom < 2 And y <= ypocz Then
                If MsgBox("Czas strefowy nie ma sensu przed wprowadzeniem stref czasowych" & vbCrLf & "Czy na pewno chcesz go użyć Do przeliczenia czasu miejscowego na czas uniwersalny ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Przeliczanie czasu miejscowego na czas uniwersalny") = MsgBoxResult.No Then
                    chkGMT.Checked = False
                    txtStrefa.Text = "m"
                    sc = "m"
                    tetetka = "m"
                Else
                    przelicz(0)
                    txtStrefa.Text = "0"
                    sc = "0"
                    tetetka = "n"
                End If
            ElseIf chkGMT.Checked = False And nom < 2 And y <= ypocz Then
                If MsgBox("Czy chcesz, powracając Do czasu miejscowego, przeliczyć go z czasu uniwersalnego ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Przeliczanie czasu uniwerslanego na czas miejscowy") = MsgBoxResult.Yes Then przelicz(1)
                txtStrefa.Text = "m"
                sc = "m"
                tetetka = "m"
            End If
        ElseIf blokMsgBox = True Then
            chkGMT.Checked = False
        ElseIf chkGMT.Checked = True Then
            tetetka = "n"
            sc = "0"
        Else
            ' Unticking with every place field filled (and nieradix not "Projekt") restores the
            ' city's table and recomputes the zone with zmiana = "u"; otherwise the zone is left
            ' empty.
            If nieradix <> "Projekt" And txtMiasto.Text <> vbNullString And txtPanstwo.Text <> vbNullString And txtDlugStopien.Text <> vbNullString And txtDlugMinuty.Text <> vbNullString And txtWE.Text <> vbNullString And txtSzerStopien.Text <> vbNullString And txtSzerMinuty.Text <> vbNullString And txtNS.Text <> vbNullString Then
                tetka = tetkamiast 'powrót do nazwy tablicy
                tetetka = Nothing
                zmiana = "u"
                TabeleStref()
            Else
                sc = Nothing
                tetetka = Nothing
            End If
        End If
        ' Runs for every branch, including the nested call, so the zone box and gmtek always match
        ' the state at the end of each call.
        tetkazap = tetka
        txtStrefa.Text = sc
        gmtek = chkGMT.Checked
    End Sub


    ''' <summary>
    ''' Clicking a locked, filled degree box puts back the whole-number value held in l1m; the three
    ''' handlers below do the same with l2m, b1m and b2m.
    ''' </summary>
    Private Sub txtDlugStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly And txtDlugStopien.Text <> vbNullString Then txtDlugStopien.Value = New Decimal(CInt(l1m))
    End Sub

    Private Sub txtDlugMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        If txtDlugMinuty.ReadOnly And txtDlugMinuty.Text <> vbNullString Then txtDlugMinuty.Value = New Decimal(CInt(l2m))
    End Sub

    Private Sub txtSzerStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly And txtSzerStopien.Text <> vbNullString Then txtSzerStopien.Value = New Decimal(CInt(b1m))
    End Sub

    Private Sub txtSzerMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown
        If txtSzerMinuty.ReadOnly And txtSzerMinuty.Text <> vbNullString Then txtSzerMinuty.Value = New Decimal(CInt(b2m))
    End Sub

End Class
