' Keeps two date-range editors in step with each other and with the mode options: a spinner editor
' for the start and end (day, month list, year) and a calendar picker. Each change handler sets
' blokdat, normalizes the edited value by rolling days and months into neighbouring months and
' years and beeping at the year limits, then derives the other end of the range from cykl, grafik
' and the option buttons. Results go both to the controls and to the shared variables mp, mk, yp,
' yk, dp, dk, d, m and y. verdat is always called after m and y are set, and wd is read afterwards
' as the day limit. The handlers write to each other's controls, so blokdat must be True during
' those writes and cleared at the end, or each write would re-enter a handler.
Partial Public Class frmHarmontra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-entry guard: while True, the value-change handlers below return at once, so writes made
    ''' inside one handler don't trigger the others.
    ''' </summary>
    Dim blokdat As Boolean
    Dim miesiacKold As String
    ''' <summary>
    ''' Hold the month texts of the start and end lists, recorded at the end of each month handler.
    ''' </summary>
    Dim miesiacPold As String

    ''' <summary>
    ''' Shows the range frame and its orb labels in gold while enabled, and in the wybraneTlo_tekst
    ''' colour while disabled.
    ''' </summary>
    Private Sub fraZakres_EnabledChanged(sender As Object, e As EventArgs) Handles fraZakres.EnabledChanged
        If fraZakres.Enabled Then
            fraZakres.ForeColor = Color.Gold
            lblOrb.ForeColor = Color.Gold
            lblSepOrbStopien.ForeColor = Color.Gold
            lblSepOrbMinuty.ForeColor = Color.Gold
        Else
            fraZakres.ForeColor = wybraneTlo_tekst
            lblOrb.ForeColor = wybraneTlo_tekst
            lblSepOrbStopien.ForeColor = wybraneTlo_tekst
            lblSepOrbMinuty.ForeColor = wybraneTlo_tekst
        End If

    End Sub

    ''' <summary>
    ''' Switches between the calendar frame and the spinner frame. Both branches clear blokdat
    ''' before calling SprawdzDaty, so this also releases the guard when a handler below unchecks
    ''' the box mid-run.
    ''' </summary>
    Private Sub chkKalendarz_CheckedChanged(sender As Object, e As EventArgs) Handles chkKalendarz.CheckedChanged
        If chkKalendarz.Checked Then
            fraData.Visible = True
            fraDataOld.Visible = False
            fraData.BringToFront()
            blokdat = False
            SprawdzDaty()
        Else
            fraDataOld.Visible = True
            fraData.Visible = False
            fraDataOld.BringToFront()
            blokdat = False
            SprawdzDaty()
        End If
    End Sub

    Private Sub txtDzienP_ValueChanged(sender As Object, e As EventArgs) Handles txtDzienP.ValueChanged
        If blokdat Then Exit Sub
        ' In VB, comparing a String to Nothing is True for empty text too, so a blank or disabled
        ' spinner stops the handler here.
        If (txtDzienP.Enabled = False) Or (txtDzienP.Text = Nothing) Then Exit Sub
        If (txtDzienK.Enabled = False) Or (txtDzienK.Text = Nothing) Then Exit Sub
        blokdat = True
        ' And binds tighter than Or, so this reads (day > 28 in month 2) or (day > 30). For
        ' example, day 31 in month 4 enters the branch, and if wd ends up below 31 the day becomes
        ' 1 and the month advances to 5.
        If ((txtDzienP.Value > 28) And (mp = 2) Or (txtDzienP.Value > 30)) Then
            m = mp : y = yp
            verdat()
            If (wd < txtDzienP.Value) Then
                If mp < 12 Then
                    txtDzienP.Value = 1
                    mp = mp + 1
                    ' Month lists are in reverse order: index = 12 - month, so month 5 is index 7
                    ' and month 1 is index 11.
                    txtMiesiacP.SelectedIndex = 12 - mp
                Else
                    ' Year 10000 is the upper limit; at that year the day is held at wd with a
                    ' beep instead of rolling into the next year.
                    If (yp < 10000) Then
                        txtDzienP.Value = 1
                        mp = 1
                        txtMiesiacP.SelectedIndex = 11
                        yp = yp + 1
                        txtRokP.Value = yp
                    Else
                        Beep()
                        txtDzienP.Value = wd
                    End If
                End If
            End If
        ElseIf txtDzienP.Value = 0 Then
            If (mp > 1) Then
                m = mp - 1
                mp = m
                y = yp
                txtMiesiacP.SelectedIndex = 12 - mp
                verdat()
                txtDzienP.Value = wd
            Else
                If (y > -9998) Then
                    mp = 12
                    yp = yp - 1
                    txtRokP.Value = yp
                    txtMiesiacP.SelectedIndex = 0
                    txtDzienP.Value = 31
                End If
            End If
        End If
        ' The end date is made equal to the start date, and all shared day, month and year
        ' variables are refreshed from the start values.
        txtDzienK.Value = txtDzienP.Value
        txtMiesiacK.SelectedIndex = txtMiesiacP.SelectedIndex
        txtRokK.Value = txtRokP.Value
        d = txtDzienP.Value : dp = d : dk = txtDzienK.Value
        m = mp : y = yp : mk = mp : yk = yp
        blokdat = False
    End Sub

    Private Sub txtDzienK_ValueChanged(sender As Object, e As EventArgs) Handles txtDzienK.ValueChanged
        If blokdat Or Not Visible Then Exit Sub
        If (txtDzienP.Enabled = False) Or (txtDzienP.Text = Nothing) Then Exit Sub
        If (txtDzienK.Enabled = False) Or (txtDzienK.Text = Nothing) Then Exit Sub
        blokdat = True
        ' When the end month is 10 and the end year is 1582, days 5 to 14 are stepped over: if the
        ' previous day d was 4 the value jumps to 15, and if it was 15 it jumps to 4. With d at
        ' any other value the spinner value is left unchanged.
        If (txtDzienK.Value > 4) And (txtDzienK.Value < 15) And (mk = 10) And (yk = 1582) Then
            If d = 4 Then
                txtDzienK.Value = 15
            ElseIf d = 15 Then
                txtDzienK.Value = 4
            End If
        ElseIf (txtDzienK.Value > 28) And (mk = 2) Or (txtDzienK.Value > 30) Then
            m = mk : y = yk
            verdat()
            If (wd < txtDzienK.Value) Then
                If mk < 12 Then
                    txtDzienK.Value = 1
                    mk = mk + 1
                    txtMiesiacK.SelectedIndex = 12 - mk
                Else
                    If (yk < 10000) Then
                        txtDzienK.Value = 1
                        mk = 1
                        txtMiesiacK.SelectedIndex = 11
                        yk = yk + 1
                        txtRokK.Value = yk
                    Else
                        Beep()
                        txtDzienK.Value = wd
                    End If
                End If
            End If
        ElseIf txtDzienK.Value = 0 Then
            If (mk > 1) Then
                m = mk - 1
                mk = m
                txtMiesiacK.SelectedIndex = 12 - mk
                verdat()
                dk = wd
                txtDzienK.Value = wd
            Else
                If (y > -9998) Then
                    mk = 12
                    yk = yk - 1
                    txtRokK.Value = yk
                    txtMiesiacK.SelectedIndex = 0
                    txtDzienK.Value = 31
                End If
            End If
        End If
        ' Mirror of the start handler: the start date is copied from the end date.
        txtDzienP.Value = txtDzienK.Value
        txtMiesiacP.SelectedIndex = txtMiesiacK.SelectedIndex
        txtRokP.Value = txtRokK.Value
        d = txtDzienP.Value : dp = d : dk = txtDzienK.Value
        mp = mk : yp = yk : m = mp : y = yp
        blokdat = False
    End Sub

    Private Sub txtMiesiacP_MouseDown(sender As Object, e As MouseEventArgs) Handles txtMiesiacP.MouseDown
        ' Runs the selection logic on every click, so it also runs when the selected item does not
        ' change.
        txtMiesiacP_SelectedItemChanged(sender, e)
    End Sub

    Private Sub txtMiesiacP_SelectedItemChanged(sender As Object, e As EventArgs) Handles txtMiesiacP.SelectedItemChanged
        If blokdat Then Exit Sub
        If (txtMiesiacP.Enabled = False) Or (txtMiesiacP.Text = Nothing) Then Exit Sub
        If (txtMiesiacK.Enabled = False) Or (txtMiesiacK.Text = Nothing) Then Exit Sub
        blokdat = True
        If (txtMiesiacP.SelectedIndex > -1) Then
            ' Moving from "grudzień" (mp = 12) to "styczeń" means the list wrapped forward, so the
            ' year spinner advances by one. Its ValueChanged handler exits because blokdat is
            ' True. At the year limit the selection is put back and the guard is cleared before
            ' returning.
            If (mp = 12) And (txtMiesiacP.Text = "styczeń") Then
                If (yp < 10000) Then
                    txtRokP.Value = txtRokP.Value + 1
                Else
                    txtMiesiacP.Text = "grudzień"
                    Beep()
                    blokdat = False
                    Exit Sub
                End If
            ElseIf (mp = 1) And (txtMiesiacP.Text = "grudzień") Then
                If (y > -9998) Then
                    txtRokP.Value = txtRokP.Value - 1
                Else
                    txtMiesiacP.Text = "styczeń"
                    Beep()
                    blokdat = False
                    Exit Sub
                End If
            End If
            mp = 12 - txtMiesiacP.SelectedIndex
            yp = txtRokP.Value
        Else
            ' With no item selected, wpiszMiesiacP runs and the selection is restored from mp.
            wpiszMiesiacP()
            txtMiesiacP.SelectedIndex = 12 - mp
        End If
        If (txtMiesiacK.SelectedIndex > -1) Then
            mk = 12 - txtMiesiacK.SelectedIndex
        Else
            wpiszMiesiacK()
            txtMiesiacK.SelectedIndex = 12 - mk
        End If
        ' cykl 4 copies day, month and year to the end; cykl 5 copies month and year; cykl 6
        ' copies only the year. Any other value leaves the end alone.
        If (cykl = 4) Then
            txtDzienK.Value = txtDzienP.Value
            dk = dp
            txtMiesiacK.Text = txtMiesiacP.Text
            mk = mp
            txtRokK.Value = txtRokP.Value
            yk = yp
        ElseIf (cykl = 5) Then
            txtMiesiacK.Text = txtMiesiacP.Text
            mk = mp
            txtRokK.Value = txtRokP.Value
            yk = yp
        ElseIf (cykl = 6) Then
            txtRokK.Value = txtRokP.Value
            yk = yp
        End If
        ' In these option combinations the end month and year always follow the start. Otherwise
        ' they follow only when the start lies after the end: a later year, or a later month in
        ' the same year in the month mode.
        If (grafik And (optDzienny.Checked Or optMiesięczny.Checked)) Or (Not grafik And optMiesiąc.Checked And optKalendarzowy.Checked) Then
            txtMiesiacK.Text = txtMiesiacP.Text
            txtRokK.Value = txtRokP.Value
        ElseIf (Not grafik And optMiesiąc.Checked And Not optKalendarzowy.Checked And (mp > mk) And (yk = yp)) Or (yp > yk) Then
            txtMiesiacK.Text = txtMiesiacP.Text
            txtRokK.Value = txtRokP.Value
        End If
        miesiacPold = txtMiesiacP.Text
        miesiacKold = txtMiesiacK.Text
        ' Month numbers are read back from the list indexes, because the Text assignments above
        ' may have changed the selection.
        mp = 12 - txtMiesiacP.SelectedIndex
        mk = 12 - txtMiesiacK.SelectedIndex
        yk = txtRokK.Value
        yp = txtRokP.Value
        ' verdat runs for the end month so that wd can become the end day. m and y are then reset
        ' to the start month for later code.
        m = mk : y = yk : verdat() : m = mp : y = yp
        ' Outside daily mode the range covers whole months: the start day becomes 1 and the end
        ' day becomes wd. For example, start month 3 and end month 4 yield day 1 of month 3
        ' through wd of month 4. In daily mode the start day is only clamped to wd of its own
        ' month.
        If Not (grafik And optDzienny.Checked) Then
            dp = 1
            dk = wd
        Else
            verdat()
            If dp > wd Then dp = wd
        End If
        txtDzienP.Value = dp : txtDzienK.Value = dk
        blokdat = False

    End Sub

    Private Sub txtMiesiacK_MouseDown(sender As Object, e As MouseEventArgs) Handles txtMiesiacK.MouseDown
        txtMiesiacK_SelectedItemChanged(sender, e)
    End Sub

    Private Sub txtMiesiacK_SelectedItemChanged(sender As Object, e As EventArgs) Handles txtMiesiacK.SelectedItemChanged
        If blokdat Then Exit Sub
        If (txtMiesiacP.Enabled = False) Or (txtMiesiacP.Text = Nothing) Then Exit Sub
        If (txtMiesiacK.Enabled = False) Or (txtMiesiacK.Text = Nothing) Then Exit Sub
        blokdat = True
        If (txtMiesiacK.SelectedIndex > -1) Then
            ' Same wrap detection as for the start list, applied to the end list and the end year.
            If (mk = 12) And (txtMiesiacK.Text = "styczeń") Then
                If (yk < 10000) Then
                    txtRokK.Value = txtRokK.Value + 1
                Else
                    txtMiesiacK.Text = "grudzień"
                    Beep()
                    blokdat = False
                    Exit Sub
                End If
            ElseIf (mk = 1) And (txtMiesiacK.Text = "grudzień") Then
                If (yk > -9998) Then
                    txtRokK.Value = txtRokK.Value - 1
                Else
                    txtMiesiacK.Text = "styczeń"
                    Beep()
                    blokdat = False
                    Exit Sub
                End If
            End If
            mk = 12 - txtMiesiacK.SelectedIndex
            yk = txtRokK.Value
        Else
            wpiszMiesiacK()
            txtMiesiacK.SelectedIndex = 12 - mk
        End If
        If (txtMiesiacP.SelectedIndex > -1) Then
            mp = 12 - txtMiesiacP.SelectedIndex
        Else
            wpiszMiesiacP()
            txtMiesiacP.SelectedIndex = 12 - mp
        End If
        ' Mirror of the start logic: cykl copies the end values back to the start.
        If (cykl = 4) Then
            txtDzienP.Value = txtDzienK.Value
            dp = dk
            txtMiesiacP.Text = txtMiesiacK.Text
            mp = mk
            txtRokP.Value = txtRokK.Value
            yp = yk
        ElseIf (cykl = 5) Then
            txtMiesiacP.Text = txtMiesiacK.Text
            mp = mk
            txtRokP.Value = txtRokK.Value
            yp = yk
        ElseIf (cykl = 6) Then
            txtRokP.Value = txtRokK.Value
            yp = yk
        End If
        If (grafik And (optDzienny.Checked Or optMiesięczny.Checked)) Or (Not grafik And optMiesiąc.Checked And optKalendarzowy.Checked) Then
            txtMiesiacP.Text = txtMiesiacK.Text
            txtRokP.Value = txtRokK.Value
        ElseIf (Not grafik And optMiesiąc.Checked And Not optKalendarzowy.Checked And (mp > mk) And (yk = yp)) Or (yp > yk) Then
            txtMiesiacP.Text = txtMiesiacK.Text
            txtRokP.Value = txtRokK.Value
        End If
        miesiacPold = txtMiesiacP.Text
        miesiacKold = txtMiesiacK.Text
        mp = 12 - txtMiesiacP.SelectedIndex
        mk = 12 - txtMiesiacK.SelectedIndex
        yk = txtRokK.Value
        yp = txtRokP.Value
        ' dk is set from wd of the end month before the mode check. The daily-mode branch then
        ' clamps only dp.
        m = mk : y = yk : verdat()
        dk = wd
        m = mp : y = yp
        If Not (grafik And optDzienny.Checked) Then
            dp = 1
            dk = wd
        Else
            verdat()
            If dp > wd Then dp = wd
        End If
        txtDzienP.Value = dp : txtDzienK.Value = dk
        blokdat = False
    End Sub

    Private Sub txtRokP_ValueChanged(sender As Object, e As EventArgs) Handles txtRokP.ValueChanged
        If blokdat Then Exit Sub
        blokdat = True
        yp = txtRokP.Value
        yk = txtRokK.Value
        ' The year span depends on the mode: equal years, or an end year 9, 11, 24 or 99 years
        ' later. The thresholds keep the end at or below 10000; for example, yp = 9991 gives yk =
        ' 10000, while yp = 9992 instead pulls yp back to yk - 9.
        If (grafik And (optDzienny.Checked Or optMiesięczny.Checked Or optRoczny.Checked)) Or (Not grafik And optKalendarzowy.Checked And (optMiesiąc.Checked Or optRok.Checked)) Then
            yk = yp
        ElseIf Not grafik And optDowolny.Checked And optMiesiąc.Checked Then
            If yp < 9992 Then
                yk = yp + 9
            Else
                yp = yk - 9
            End If
        ElseIf grafik And opt12letni.Checked Then
            If yp < 9990 Then
                yk = yp + 11
            Else
                yp = yk - 11
            End If
        ElseIf grafik And opt25letni.Checked Then
            If yp < 9977 Then
                yk = yp + 24
            Else
                yp = yk - 24
            End If
        ElseIf (grafik And opt100letni.Checked) Or (Not grafik And optDowolny.Checked And optRok.Checked) Then
            If yp < 9902 Then
                yk = yp + 99
            Else
                yp = yk - 99
            End If
        Else
            ' In any other mode the end year is only pushed forward so that it never precedes the
            ' start.
            If yk < yp Then yk = yp
        End If
        ' In daily mode with start month 2, a year change may leave dp above wd for the new year,
        ' so it is clamped.
        If mp = 2 And grafik And optDzienny.Checked Then
            m = mp : y = yp : verdat()
            If dp > wd Then
                dp = wd
                d = dp
                txtDzienP.Value = dp
            End If
        End If
        ' With end month 2, the end day is set to wd, or in daily mode only clamped to it.
        If mk = 2 Then
            m = mk : y = yk : verdat()
            If Not (grafik And optDzienny.Checked) Then
                dk = wd
            ElseIf dk > wd Then
                dk = wd
            End If
            txtDzienK.Value = dk
        End If
        ' The years are written back because the span rules may have moved yp or yk. blokdat stops
        ' these writes from re-entering the year handlers.
        m = mp : y = yp : txtRokP.Value = yp : txtRokK.Value = yk
        blokdat = False
    End Sub

    Private Sub txtRokK_ValueChanged(sender As Object, e As EventArgs) Handles txtRokK.ValueChanged
        If blokdat Then Exit Sub
        blokdat = True
        yp = txtRokP.Value
        yk = txtRokK.Value
        ' Mirror of the start-year rules, working backwards from the end. The thresholds keep the
        ' start at or above -9999; for example, yk = -9990 gives yp = -9999.
        If (grafik And (optDzienny.Checked Or optMiesięczny.Checked Or optRoczny.Checked)) Or (Not grafik And optKalendarzowy.Checked And (optMiesiąc.Checked Or optRok.Checked)) Then
            yp = yk
        ElseIf Not grafik And optDowolny.Checked And optMiesiąc.Checked Then
            If yk > -9991 Then
                yp = yk - 9
            Else
                yk = yp + 9
            End If
        ElseIf grafik And opt12letni.Checked Then
            If yk > -9989 Then
                yp = yk - 11
            Else
                yk = yp + 11
            End If
        ElseIf grafik And opt25letni.Checked Then
            If yk > -9976 Then
                yp = yk - 24
            Else
                yk = yp + 24
            End If
        ElseIf (grafik And opt100letni.Checked) Or (Not grafik And optDowolny.Checked And optRok.Checked) Then
            If yk > -9901 Then
                yp = yk - 99
            Else
                yk = yp + 99
            End If
        Else
            If yk < yp Then yp = yk
        End If
        ' The end month is checked first here, then m and y are set to the start for the start-day
        ' clamp.
        If mk = 2 Then
            m = mk : y = yk : verdat()
            If Not (grafik And optDzienny.Checked) Then
                dk = wd
            ElseIf dk > wd Then
                dk = wd
            End If
            txtDzienK.Value = dk
        End If
        m = mp : y = yp
        If mp = 2 And grafik And optDzienny.Checked Then
            verdat()
            If dp > wd Then
                dp = wd
                d = dp
                txtDzienP.Value = dp
            End If
        End If
        txtRokK.Value = yk : txtRokP.Value = yp
        blokdat = False
    End Sub

    Private Sub Data_ValueChanged(sender As Object, e As EventArgs) Handles Data.ValueChanged
        ' Does nothing while m is still 0.
        If m = 0 Then Exit Sub
        If blokdat Then Exit Sub
        blokdat = True
        ' In day mode a change of day is checked for wrap-around. Going from d = wd to day 1 means
        ' the user stepped past the month end, so the picker moves to day 1 of the next month.
        ' Going from day 1 to wd means the user stepped back, so it moves to day wd of the
        ' previous month. Each Data.Value write re-raises this event, which exits on blokdat.
        If ((grafik And optDzienny.Checked) Or (Not grafik And optDzień.Checked)) And Not (d = Data.Value.Day) Then
            verdat()
            If (d = wd) And (Data.Value.Day = 1) Then
                If m < 12 Then
                    Data.Value = New Date(y, m + 1, 1)
                Else
                    ' Years are kept between 1753 and 9998 here; at either limit the picker is
                    ' reset to y, m, d.
                    If y < 9998 Then
                        Data.Value = New Date(y + 1, 1, 1)
                    Else
                        Data.Value = New Date(y, m, d)
                    End If
                End If
            ElseIf (d = 1) And (Data.Value.Day = wd) Then
                If m > 1 Then
                    m = m - 1
                    verdat()
                    Data.Value = New Date(y, m, wd)
                Else
                    If y > 1753 Then
                        Data.Value = New Date(y - 1, 12, 31)
                    Else
                        Data.Value = New Date(y, m, d)
                    End If
                End If
            End If
            d = Data.Value.Day
        ElseIf (m = 12) And (Data.Value.Month = 1) Then
            If (y < 9998) Then
                Data.Value = New Date(y + 1, 1, 1)
            Else
                txtMiesiacP.SelectedIndex = 11 : txtRokP.Value = 9999
                m = 12 - txtMiesiacP.SelectedIndex
                y = txtRokP.Value
                ' Unchecking runs chkKalendarz_CheckedChanged, which clears blokdat and calls
                ' SprawdzDaty before this handler continues.
                chkKalendarz.Checked = False
            End If
        ElseIf (m = 1) And (Data.Value.Month = 12) Then
            If y > 1753 Then
                Data.Value = New Date(y - 1, 12, 1)
            Else
                txtMiesiacP.SelectedIndex = 0 : txtRokP.Value = 1752
                m = 12 - txtMiesiacP.SelectedIndex
                yp = txtRokP.Value
                chkKalendarz.Checked = False
            End If
        Else
            m = Data.Value.Month
            y = Data.Value.Year
        End If
        ' This raises DzienTygodnia_ValueChanged, whose write back to Data.Value is ignored
        ' because blokdat is still True.
        DzienTygodnia.Value = Data.Value
        blokdat = False
        ' The end of the period (the year's or month's last day) follows the new date.
        SprawdzDaty()

    End Sub

    ''' <summary>
    ''' Not guarded by blokdat. It snaps the value to its own date in day mode, to the first of the
    ''' month in month mode and to 1 January otherwise. It then copies the result into Data, which
    ''' raises Data_ValueChanged.
    ''' </summary>
    Private Sub DzienTygodnia_ValueChanged(sender As Object, e As EventArgs) Handles DzienTygodnia.ValueChanged
        If optDzień.Checked Or optDzienny.Checked Then
            d = DzienTygodnia.Value.Day
            m = DzienTygodnia.Value.Month
            y = DzienTygodnia.Value.Year
        ElseIf optMiesiąc.Checked Or optMiesięczny.Checked Then
            m = DzienTygodnia.Value.Month
            y = DzienTygodnia.Value.Year
            DzienTygodnia.Value = New Date(y, m, 1)
        Else
            y = DzienTygodnia.Value.Year
            DzienTygodnia.Value = New Date(y, 1, 1)
        End If
        Data.Value = DzienTygodnia.Value
    End Sub

End Class
