' Handles keyboard, focus and value events for the place, coordinate, date, time and zone fields
' of the form. Key handlers filter characters, cap digit counts and move focus through a fixed
' field order. Leave and Enter handlers turn degrees and minutes into lm and bm, then fill
' txtStrefa and txtTablica through ZnajdzTetke and TabeleStref. Shared form state ties the
' handlers together: nom decides whether a date change reaches sprawdzDate, and blokMsgBox
' silences prompts while focus is moved by code. y, m and d keep the last date so that a new date
' can be classed as a step forward or back, and cmdCzasZegarowy_Click reloads the current clock
' time and the stored place values.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared at the end of cmdCzasZegarowy_Click.
    ''' </summary>
    Private blokwerdatjul As Boolean

    Private Sub cmdCzasZegarowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click
        chkGMT.Checked = False
        ' nom is held at 2 for the whole handler. When Data.Value = Now fires Data_ValueChanged,
        ' that handler then neither changes nom (it only replaces 0) nor calls sprawdzDate (it
        ' needs 1).
        nom = 2
        dw = "z"
        ' zegczas runs three times: before tetka is copied to tetkamiast, again after the copy,
        ' and once more after optPolskie is checked. Each call sees the state set by the step
        ' before it.
        zegczas()
        tetkamiast = tetka
        zegczas()
        optPolskie.Checked = True
        zegczas()
        Data.Value = Now
        ' And binds tighter than Or, so this reads (lw = "t" And cykl = 6) Or horoskop = "pusty"
        ' Or horoskop = "tattwydzienne". In those cases the time is zeroed instead of taken from
        ' the clock.
        If lw = "t" And cykl = 6 Or horoskop = "pusty" Or horoskop = "tattwydzienne" Then
            Czas.Text = "00:00:00"
            g = 0
            f = 0
            skd = 0
        Else
            ' liczSekundy picks whether Czas shows and keeps seconds. Data_ValueChanged and
            ' Czas_Leave use the same flag to fill or zero skd.
            If liczSekundy Then
                Czas.CustomFormat = " HH:mm:ss"
                Czas.Value = Now
            Else
                Czas.CustomFormat = " HH:mm"
                Czas.Value = Now
            End If
        End If
        zmiana = "n"
        txtMiasto.Text = mt
        txtPanstwo.Text = ptw
        txtDlugStopien.Text = Trim(l1m.ToString)
        txtDlugMinuty.Text = Trim(l2m.ToString)
        txtWE.Text = dg
        txtSzerStopien.Text = Trim(b1m.ToString)
        txtSzerMinuty.Text = Trim(b2m.ToString)
        txtNS.Text = sg
        txtStrefa.Text = sc
        ' txtTablica is written three times. The last write wins and strips leading zeros through
        ' Val, so a tetka of "07" is shown as "7".
        txtTablica.Text = Trim(Val(tetka).ToString)
        zmiana = "n"
        ' strefazap and tetkazap keep copies of the values just loaded.
        strefazap = sc
        tetkazap = tetka
        txtTablica.Text = Trim(tetka)
        txtTablica.Text = Trim(Val(tetka).ToString)
        txtStrefa.Text = sc
        blokwerdatjul = False
        ' nom goes back to 0 so later date edits by the user follow the normal path in
        ' Data_ValueChanged.
        nom = 0
        tetkamiast = tetka
        dw = ""
    End Sub


    Private Sub txtStrefa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefa.Enter
        ' Runs only for a new place whose zone is still empty, when Akcept is not set and okinfo
        ' is 2. okinfo is set to 2 in txtSzerMinuty_Leave after the user is asked to pick a nearby
        ' place.
        If nowemiasto And sc = vbNullString And Not Akcept And okinfo = 2 Then
            If txtDlugStopien.Text <> vbNullString And txtDlugMinuty.Text <> vbNullString And txtWE.Text <> vbNullString And txtSzerStopien.Text <> vbNullString And txtSzerMinuty.Text <> vbNullString And txtNS.Text <> vbNullString Then
                ' Degrees plus minutes/60 gives decimal degrees, and W or S makes the value
                ' negative. Example: 52° 30' S becomes -(52 + 30/60) = -52.5.
                bm = Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60
                lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
                If txtWE.Text = "W" Then lm = -lm
                If txtNS.Text = "S" Then bm = -bm
                ZnajdzTetke()
                ' If ZnajdzTetke leaves Akcept false, focus goes back to the first coordinate
                ' field. blokMsgBox stops txtSzerMinuty_Leave from prompting on the way.
                If Not Akcept Then
                    blokMsgBox = True
                    txtDlugStopien.Focus()
                    Exit Sub
                End If
                TabeleStref()
                txtStrefa.Text = sc
                OkreslCzasStrefowy()
                If Val(tetka) > 0 Then
                    txtTablica.Text = Trim(tetka)
                    cmdOK.Focus()
                End If
            Else
                ' A coordinate field is empty. blokMsgBox is set and focus moves to the first
                ' empty field, in the same order the fields are entered.
                blokMsgBox = True
                If txtDlugStopien.Text = vbNullString Then
                    txtDlugStopien.Focus()
                ElseIf txtDlugMinuty.Text = vbNullString Then
                    txtDlugMinuty.Focus()
                ElseIf txtWE.Text = vbNullString Then
                    txtWE.Focus()
                ElseIf txtSzerStopien.Text = vbNullString Then
                    txtSzerStopien.Focus()
                ElseIf txtSzerMinuty.Text = vbNullString Then
                    txtSzerMinuty.Focus()
                ElseIf txtNS.Text = vbNullString Then
                    txtNS.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtStrefa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefa.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Any key typed into the zone marks tetetka as "t". txtSzerMinuty_Leave then does not
        ' replace the zone with "m" or "0".
        tetetka = "t"
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtStrefa.Text = vbNullString Then txtStrefa.Focus() Else cmdOK.Focus()
        ElseIf KeyAscii <> 8 And KeyAscii <> 45 And KeyAscii <> 46 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If
        ' Setting KeyAscii to 0 marks a key as consumed. Handled = True then keeps it out of the
        ' control.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Only digits, Enter and Backspace get through. Other keys bring up a warning and are
        ' swallowed.
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")
            KeyAscii = 0
        ElseIf KeyAscii = 13 Or Data.Text = "" And KeyAscii <> 8 Then
            If KeyAscii = 13 Then
                KeyAscii = 0
            End If
            nom = 1
            znakczas = "key"
            Czas.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        ' Stores the leaving date in y, m and d. Data_ValueChanged compares the next value against
        ' these to tell a step forward from a step back.
        y = Data.Value.Year
        yp = y
        m = Data.Value.Month
        d = Data.Value.Day
    End Sub

    Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
        ' blokujdate lets other code set the date without any of this running.
        If blokujdate = False Then
            If nom = 0 Then nom = 1
            If Data.Value.Year <> 2025 Then Beep()
            ' Pins the year to 2025 and limits the day to that month's length, so 29 February
            ' becomes 28. If this assignment changes the value, ValueChanged fires again and runs
            ' on the corrected date.
            Data.Value = New Date(2025, Data.Value.Month, Math.Min(Data.Value.Day, Date.DaysInMonth(2025, Data.Value.Month)))
            ' When horoskop is "pusty" and dni is 7, DzienTygodnia shows the date six days later.
            ' DzienTygodnia_ValueChanged takes those six days off again, so the two pickers stay
            ' in step.
            If horoskop = "pusty" And dni = 7 Then
                DzienTygodnia.Value = Data.Value.Date.AddDays(6)
            Else
                DzienTygodnia.Value = Data.Value
            End If
            Kalendarz.SetDate(Data.Value)

            ' In VB True is -1, so 30 + 3*(m=2) + (30-day month) gives 27 for February, 29 for
            ' April, June, September and November, and 30 otherwise. d above that limit means the
            ' old day was the last day of its month. Example: m = 4 and d = 30 gives 30 > 29, so a
            ' new day of 1 counts as a step forward.
            If Data.Value.Day = d + 1 Or (Data.Value.Day = 1 And d > 30 + 3 * (m = 2) + (m = 4 Or m = 6 Or m = 9 Or m = 11)) Then
                dataznak = "d"
                znakczas = "góra"
                następny()
            ElseIf Data.Value.Month = m + 1 Or (Data.Value.Month = 1 And m = 12) Then
                dataznak = "m"
                znakczas = "góra"
                następny()
            ElseIf Data.Value.Day = d - 1 Or (Data.Value.Day > 30 + 3 * (m = 2) + (m = 4 Or m = 6 Or m = 9 Or m = 11) And d = 1) Then
                dataznak = "d"
                znakczas = "dół"
                poprzedni()
            ElseIf Data.Value.Month = m - 1 Or (Data.Value.Month = 12 And m = 1) Then
                dataznak = "m"
                znakczas = "dół"
                poprzedni()
            End If
            ' d and m are refreshed only after the step is classified. The next change is then
            ' compared against this date.
            d = Data.Value.Day
            m = Data.Value.Month
            If Data.Value.Year <> 2025 Then
                ' If the year still differs from 2025, a year is built from two two-character
                ' slices of ng and the date is set again with it.
                y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
                Beep()
                Data.Value = New Date(y, m, d)
            End If
            ' The current time in Czas is copied into g, f and skd, and skd is 0 when seconds are
            ' off.
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then skd = Czas.Value.Second Else skd = 0
            yp = y
            zmiana = "n"
            ' Only a date change made by the user (nom = 1) copies sc into sctab and runs
            ' sprawdzDate.
            If nom = 1 Then
                sctab = sc
                sprawdzDate()
            End If
        End If
    End Sub

    Private Sub DzienTygodnia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DzienTygodnia.ValueChanged
        ' Reverses the six-day offset set in Data_ValueChanged. Kalendarz is only synced here in
        ' the unshifted case.
        If horoskop = "pusty" And dni = 7 Then
            Data.Value = DzienTygodnia.Value.Date.AddDays(-6)
        Else
            Data.Value = DzienTygodnia.Value
            Kalendarz.SetDate(Data.Value)
        End If
    End Sub

    Private Sub txtDlugStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Read-only fields ignore every key, including Enter.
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
            ElseIf Len(txtDlugStopien.Text) = 2 - optZagraniczne.Checked And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDlugMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtDlugMinuty.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                If txtDlugMinuty.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtDlugMinuty.Focus()
                ElseIf optPolskie.Checked Then
                    txtSzerStopien.Focus()
                Else
                    txtWE.Focus()
                End If
            ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf Len(txtDlugMinuty.Text) = 2 And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDlugMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        ' Clicking a read-only field with text resets its Value to l2m, so the stored minutes stay
        ' in place. The three other coordinate MouseDown handlers do the same with l1m, b1m and
        ' b2m.
        If txtDlugMinuty.ReadOnly = True And txtDlugMinuty.Text <> vbNullString Then
            txtDlugMinuty.Value = l2m
        End If
    End Sub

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
            ElseIf Len(txtSzerStopien.Text) = 2 And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub txtSzerStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerStopien.Leave
        ' With mpol = "p", latitude degrees outside 48–55 are cleared and focus is sent back. An
        ' empty field is not checked.
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    Private Sub txtSzerStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly = True And txtSzerStopien.Text <> vbNullString Then
            txtSzerStopien.Value = b1m
        End If
    End Sub

    Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
        ' Entering this field clears blokMsgBox. The next Leave can then show the
        ' missing-coordinates prompt again.
        blokMsgBox = False
    End Sub

    Private Sub txtSzerMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtSzerMinuty.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                If txtSzerMinuty.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtSzerMinuty.Focus()
                ElseIf mpol = "p" Then
                    txtStrefa.Focus()
                Else
                    txtNS.Focus()
                End If
            ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf Len(txtSzerMinuty.Text) = 2 And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtSzerMinuty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Leave
        ' Does nothing while blokMsgBox is set, which keeps prompts from looping as focus is moved
        ' by code. All the work below runs only when mpol is "p".
        If Not blokMsgBox Then
            If mpol = "p" Then
                If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                    ' An empty field brings the prompt only when nom is 0. Otherwise focus moves
                    ' to cboMiasta without a message.
                    If nom = 0 Then
                        MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                        blokMsgBox = True
                        If txtDlugStopien.Text = "" Then
                            txtDlugStopien.Focus()
                        ElseIf txtDlugMinuty.Text = "" Then
                            txtDlugMinuty.Focus()
                        ElseIf txtWE.Text = "" Then
                            txtWE.Focus()
                        ElseIf txtSzerStopien.Text = "" Then
                            txtSzerStopien.Focus()
                        ElseIf txtSzerMinuty.Text = "" Then
                            txtSzerMinuty.Focus()
                        ElseIf txtNS.Text = "" Then
                            txtNS.Focus()
                        End If
                    Else
                        cboMiasta.Focus()
                        Exit Sub
                    End If
                Else
                    ' Here lm and bm are taken from the controls' Value without a sign.
                    ' txtStrefa_Enter, by contrast, negates them for W and S.
                    lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
                    bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60
                    ' tetetka "m" or "n" forces the zone to "m" or "0". A key typed into txtStrefa
                    ' sets it to "t", which leaves the zone as it is.
                    If tetetka = "m" Then
                        sc = "m"
                        txtStrefa.Text = sc
                    ElseIf tetetka = "n" Then
                        sc = "0"
                        txtStrefa.Text = sc
                    End If
                    ' ZnajdzTetke runs only while tetka is the string "0", and the zone it leaves
                    ' is saved in strefazap.
                    If tetka = "0" Then
                        ZnajdzTetke()
                        strefazap = sc
                    End If
                    ' A positive tetka fills the zone tables and moves on to OK. Otherwise, unless
                    ' the zone was forced, the user is asked to pick a nearby place, and okinfo =
                    ' 2 lets txtStrefa_Enter finish the lookup later.
                    If Val(tetka) > 0 Then
                        zmiana = "n"
                        TabeleStref()
                        txtStrefa.Text = sc
                        cmdOK.Focus()
                    ElseIf tetetka <> "m" And tetetka <> "n" Then
                        MsgBox("Celem określenia strefy czasowej wskaż ze spisu najbliższą miejscowość.", MsgBoxStyle.Information, "Wprowadzanie stref czasowych nowej miejscowości")
                        blokMsgBox = True
                        okinfo = 2
                        cboMiasta.Focus()
                    End If
                    txtTablica.Text = Trim(Val(tetka).ToString)
                End If
            End If
        End If
    End Sub

    Private Sub txtSzerMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown
        If txtSzerMinuty.ReadOnly = True And txtSzerMinuty.Text <> vbNullString Then
            txtSzerMinuty.Value = b2m
        End If
    End Sub

    Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtNS.ReadOnly = False Then
            If KeyAscii = 13 Then
                KeyAscii = 0
                ' Enter moves on to the zone only when the field already holds N or S.
                If txtNS.Text = "N" Or txtNS.Text = "S" Then txtStrefa.Focus()
            ElseIf UCase(Chr(KeyAscii)) <> "N" And UCase(Chr(KeyAscii)) <> "S" And KeyAscii <> 8 Then
                MsgBox("Można wprowadzić jedynie literę N lub S", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            ElseIf txtMiasto.ReadOnly Then
                MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk " & Chr(34) & "Nowa miejscowość" & Chr(34), MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
                cmdNoweMiasto.Focus()
            End If
            ' The accepted letter is uppercased, so "n" is stored as "N".
            e.KeyChar = UCase(Chr(KeyAscii))
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDlugStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDlugStopien.Leave
        ' With mpol = "p", longitude degrees outside 14–27 are cleared and focus is sent back.
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    Private Sub txtDlugStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly = True And txtDlugStopien.Text <> vbNullString Then
            txtDlugStopien.Value = l1m
        End If
    End Sub

    Private Sub txtWE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtWE.ReadOnly = False Then
            If KeyAscii = 13 Then
                ' Enter is swallowed here without moving focus.
                KeyAscii = 0
            ElseIf UCase(Chr(KeyAscii)) <> "W" And UCase(Chr(KeyAscii)) <> "E" And KeyAscii <> 8 Then
                MsgBox("Można wprowadzić jedynie literę E lub W", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            End If
            e.KeyChar = UCase(Chr(KeyAscii))
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Czas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Czas.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie czasu w formularzu danych")
            KeyAscii = 0
        End If
        ' znakczas is set to "key" on every key press, even one that is rejected.
        znakczas = "key"
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub Czas_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Czas.Leave
        ' Leaving the time field copies hour, minute and, when liczSekundy is set, second into g,
        ' f and skd.
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then skd = Czas.Value.Second Else skd = 0
    End Sub

End Class
