' Handles date, time and time-zone input and proportional layout for the biorhythm form. When a
' field of the Data or Czas picker is spun past its limit, the ValueChanged handlers carry the
' change into the next or previous hour, day, month or year, keeping the shared globals d, m, y,
' g, f and skd in step with the pickers. A date change made in Czas is pushed into Data, whose
' handler then updates the weekday picker and the zone box. Zone text in txtStrefa is filtered per
' key, range-checked on change and turned into a descriptive label. The form Resize handler sets
' skalaX and skalaY from the parent window, and each panel's Resize handler multiplies its
' children's base values from the karta arrays by those scales.
Partial Public Class frmBiorytmy
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' strefazap keeps the last non-empty zone text. skalaFormy records the lupka value the layout
    ''' was last applied for, so Resize can tell whether scaling changed. wejscie is set by
    ''' VisibleChanged and stops Resize from restoring the background image. blokuj starts True, and
    ''' while it is True no control is rescaled.
    ''' </summary>
    Dim strefazap As String, kal As Boolean, blokuj As Boolean = True, skalaFormy As Boolean, wejscie As Boolean
    ''' <summary>
    ''' Base left, width, top, height and font size per control, multiplied by the current scale.
    ''' Index ranges used here: 0-16 form children, 17-29 fraDaneOsob, 30-34 panData, 35-37
    ''' panPamiec, 38-39 fraBiorytmy, 40-41 panOkres, 42-43 panPrezentacja.
    ''' </summary>
    Dim kartaL(265) As Integer, kartaW(265) As Integer, kartaT(265) As Integer, kartaH(265) As Integer, kartaF(265) As Single

    Private Sub optRok_Click(sender As Object, e As EventArgs) Handles optRok.Click
        If optRok.Checked Then
            cmdDataZegarowa.Text = "rok bieżący"
            ' The year-only format and the narrow 100-unit width are applied only when kal is
            ' True. The month-and-year branch below sets its format regardless of kal.
            If kal = True Then
                DataAktualna.CustomFormat = "   yyyy"
                DataAktualna.Width = 100 * skalaX
            End If
            lblMR.Text = "rok"
            optTabela.Enabled = True
            ' The chart option is available only for individual biorhythms. When it is disabled,
            ' the table option is forced on so that a valid presentation stays selected.
            optWykres.Enabled = optIndywidualne.Checked
            If optWykres.Enabled = False Then
                optWykres.BackColor = SystemColors.Control
                optTabela.Checked = True
                ' When kolform is above zero, the selected option gets the wybraneDane highlight;
                ' otherwise it gets the plain system colour.
                If kolform > 0 Then
                    optTabela.BackColor = wybraneDane
                Else
                    optTabela.BackColor = SystemColors.Control
                End If
            End If
            ybior = DataAktualna.Value.Year
            If kolform > 0 Then
                optRok.BackColor = wybraneDane
            Else
                optRok.BackColor = SystemColors.Control
            End If
            optMiesiac.BackColor = SystemColors.Control
        Else
            cmdDataZegarowa.Text = "miesiąc i rok bieżący"
            DataAktualna.CustomFormat = "  MMMM  yyyy"
            DataAktualna.Width = 200 * skalaX
            lblMR.Text = "miesiąc i rok"
        End If
    End Sub

    Private Sub Kalendarz_DateSelected(sender As Object, e As DateRangeEventArgs) Handles Kalendarz.DateSelected
        ' For a multi-day selection, the last day of the range becomes the current date.
        DataAktualna.Value = Kalendarz.SelectionRange.End
    End Sub

    Private Sub optOsoba1_CheckedChanged(sender As Object, e As EventArgs) Handles optOsoba1.CheckedChanged

    End Sub

    Private Sub optOsoba1_Click(sender As Object, e As EventArgs) Handles optOsoba1.Click
        cmdWprowadzDane.Text = "Wprowadź dane A"
    End Sub

    Private Sub optOsoba2_CheckedChanged(sender As Object, e As EventArgs) Handles optOsoba2.CheckedChanged
        cmdWprowadzDane.Text = "Wprowadź dane B"
    End Sub

    Private Sub txtStrefa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStrefa.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        ' Enter is swallowed. Focus stays in the box while it is empty, so a zone must be given
        ' before moving on.
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtStrefa.Text = Nothing Then
                txtStrefa.Focus()
            Else
                DataAktualna.Focus()
            End If
        Else
            Select Case KeyAscii
                ' Accepted: backspace (8), minus (45), period (46) and digits 0-9. A comma (44) is
                ' rewritten to a period, so typing "1,4" yields "1.4".
                Case 8 To 8, 45 To 46, 48 To 57
                Case 44
                    KeyAscii = 46
                Case Else
                    KeyAscii = 0
                    MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            End Select
        End If
        ' Any rejected key has been zeroed above and is marked handled, so it never reaches the
        ' text.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtStrefa_Leave(sender As Object, e As EventArgs) Handles txtStrefa.Leave
        ' Leaving an empty box pulls focus back, so strefazap always holds the last non-empty
        ' entry.
        If txtStrefa.Text = Nothing Then
            txtStrefa.Focus()
        Else
            strefazap = txtStrefa.Text
        End If
    End Sub

    Private Sub txtStrefa_TextChanged(sender As Object, e As EventArgs) Handles txtStrefa.TextChanged
        ' Val reads the leading number, so "-13" or "13.5" is rejected and the text cleared.
        ' Clearing fires this handler again with an empty string, which falls to the final Else.
        If Math.Abs(Val(txtStrefa.Text)) > 12 Then
            MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            txtStrefa.Text = Nothing
            txtStrefa.Focus()
        Else
            sc = txtStrefa.Text
            stref = Val(txtStrefa.Text)
            ' "m" cannot be typed because the key filter blocks letters, so it can only arrive
            ' when the text is set in code, as in Data_ValueChanged.
            If sc = "m" Then
                txtCzasStrefowy.Text = "czas miejscowy"
            ElseIf stref >= 0 And stref <= 12 And stref = Int(stref) And sc <> Nothing Then
                If txtCzasStrefowy.Width < 220 Then
                    txtCzasStrefowy.Text = "czas " & Trim(Mid(cz, 15 * stref + 1, 15))
                Else
                    txtCzasStrefowy.Text = "czas " & Trim(Mid(czs, 19 * stref + 1, 19))
                End If
            ElseIf stref < 0 And stref >= -11 And stref = Int(stref) And sc <> Nothing Then
                If txtCzasStrefowy.Width < 220 Then
                    txtCzasStrefowy.Text = "czas " & Trim(Mid(czd, 15 * Math.Abs(stref) - 14, 15))
                Else
                    txtCzasStrefowy.Text = "czas " & Trim(Mid(czsd, 19 * Math.Abs(stref) - 18, 19))
                End If
            ElseIf sc = "1.4" Then
                txtCzasStrefowy.Text = "czas warszawski"
            ElseIf sc = "1.59" Then
                txtCzasStrefowy.Text = "czas kowieński"
            ElseIf sc = "2.02" Then
                txtCzasStrefowy.Text = "czas petersburski"
            ElseIf sc = "2.03" Then
                txtCzasStrefowy.Text = "czas kijowski"
            ElseIf sc = "3.02" Then
                txtCzasStrefowy.Text = "czas petersburski letni"
            ElseIf sc = "3.03" Then
                txtCzasStrefowy.Text = "czas kijowski letni"
            ElseIf sc = "4.02" Then
                txtCzasStrefowy.Text = "czas petersburski letni podwójny"
            ElseIf sc = "4.03" Then
                txtCzasStrefowy.Text = "czas kijowski letni podwójny"
            Else
                txtCzasStrefowy.Text = Nothing
            End If
            If txtStrefa.Text <> Nothing Then strefazap = sc
        End If
    End Sub

    Private Sub Data_ValueChanged(sender As Object, e As EventArgs) Handles Data.ValueChanged
        verdat()
        ' If the stored day equals wd and the picker now shows day 1, the day field was spun
        ' forward past the month's end, so the date moves to the 1st of the next month. Example:
        ' 31 Jan spun up shows 1 Jan and becomes 1 Feb.
        If d = wd And Data.Value.Day = 1 Then
            If m < 12 Then
                Data.Value = New Date(y, m + 1, 1)
            ElseIf y < 9998 Then
                Data.Value = New Date(y + 1, 1, 1)
            Else
                ' Exit Sub leaves d, m, y and DzienTygodnia at the old date.
                Beep()
                Exit Sub
            End If
        ElseIf d = 1 And Data.Value.Day > 27 Then
            If m > 1 Then
                verdat()
                Data.Value = New Date(y, m - 1, Date.DaysInMonth(y, m - 1))
            ElseIf y > 1753 Then
                Data.Value = New Date(y - 1, 12, 31)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf m = 12 And Data.Value.Month = 1 Then
            If y < 9998 Then
                Data.Value = New Date(y + 1, 1, d)
            End If
        ElseIf m = 1 And Data.Value.Month = 12 Then
            If y > 1753 Then
                Data.Value = New Date(y - 1, 12, d)
            End If
        End If
        ' Assigning Data.Value above re-enters this handler. The nested call syncs the weekday and
        ' globals for the final date.
        DzienTygodnia.Value = Data.Value
        d = Data.Value.Day
        m = Data.Value.Month
        y = Data.Value.Year
        ' After SprawdzStrefe(1), its sc is written to txtStrefa, which fires
        ' txtStrefa_TextChanged and refreshes the zone label.
        If forma = "Biorytmy" Then
            SprawdzStrefe(1)
            txtStrefa.Text = sc
        End If
    End Sub

    Private Sub Czas_ValueChanged(sender As Object, e As EventArgs) Handles Czas.ValueChanged
        ' The date globals are reloaded from Data before verdat, so each carry below starts from
        ' the date currently shown.
        y = Data.Value.Year
        m = Data.Value.Month
        d = Data.Value.Day
        verdat()
        ' Minute field wrapped 59 to 0 (spun up): carry one hour, rolling day, month and year as
        ' needed. Example: 23:59 on 31 Dec 2020 becomes 00:00 on 1 Jan 2021.
        If f = 59 And Czas.Value.Minute = 0 Then
            If g < 23 Then
                Czas.Value = New Date(y, m, d, g + 1, 0, skd)
            ElseIf d < wd Then
                d = d + 1
                Czas.Value = New Date(y, m, d, 0, 0, skd)
            ElseIf m < 12 Then
                m = m + 1
                d = 1
                Czas.Value = New Date(y, m, d, 0, 0, skd)
            ElseIf y < 9998 Then
                y = y + 1
                m = 1
                d = 1
                Czas.Value = New Date(y, m, d, 0, 0, skd)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf kal = True And liczSekundy = True And skd = 59 And Czas.Value.Second = 0 Then
            If f < 59 Then
                Czas.Value = New Date(y, m, d, g, f + 1, 0)
            ElseIf g < 23 Then
                Czas.Value = New Date(y, m, d, g + 1, 0, 0)
            ElseIf d < wd Then
                d = d + 1
                Czas.Value = New Date(y, m, d, 0, 0, 0)
            ElseIf m < 12 Then
                m = m + 1
                d = 1
                Czas.Value = New Date(y, m, d, 0, 0, 0)
            ElseIf y < 9998 Then
                y = y + 1
                m = 1
                d = 1
                Czas.Value = New Date(y, m, d, 0, 0, 0)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf f = 0 And Czas.Value.Minute = 59 Then
            If g > 0 Then
                Czas.Value = New Date(y, m, d, g - 1, 59, skd)
            ElseIf d > 1 Then
                d = d - 1
                Czas.Value = New Date(y, m, d, 23, 59, skd)
            ElseIf m > 1 Then
                m = m - 1
                verdat()
                d = wd
                Czas.Value = New Date(y, m, d, 23, 59, skd)
            ElseIf y > 1753 Then
                y = y - 1
                m = 12
                d = 31
                Czas.Value = New Date(y, m, d, 23, 59, skd)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf kal = True And liczSekundy = True And skd = 0 And Czas.Value.Second = 59 Then
            ' skd is set to 59 before building the new values, although each assignment below
            ' passes 59 explicitly.
            skd = 59
            If f > 0 Then
                Czas.Value = New Date(y, m, d, g, f - 1, 59)
            ElseIf g > 0 Then
                Czas.Value = New Date(y, m, d, g - 1, 59, 59)
            ElseIf d > 1 Then
                d = d - 1
                Czas.Value = New Date(y, m, d, 23, 59, 59)
            ElseIf m > 1 Then
                m = m - 1
                verdat()
                d = wd
                Czas.Value = New Date(y, m, d, 23, 59, 59)
            ElseIf y > 1753 Then
                y = y - 1
                m = 12
                d = 31
                Czas.Value = New Date(y, m, d, 23, 59, 59)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf g = 23 And Czas.Value.Hour = 0 Then
            If g < 23 Then
                Czas.Value = New Date(y, m, d, g + 1, f, skd)
            ElseIf d < wd Then
                d = d + 1
                Czas.Value = New Date(y, m, d, 0, f, skd)
            ElseIf m < 12 Then
                d = 1
                m = m + 1
                Czas.Value = New Date(y, m, d, 0, f, skd)
            ElseIf y < 9998 Then
                d = 1
                m = 1
                y = y + 1
                Czas.Value = New Date(y, m, d, 0, f, skd)
            Else
                Beep()
                Exit Sub
            End If
        ElseIf g = 0 And Czas.Value.Hour = 23 Then
            If d > 1 Then
                d = d - 1
                Czas.Value = New Date(y, m, d, 23, f, skd)
            ElseIf m > 1 Then
                m = m - 1
                verdat()
                d = wd
                Czas.Value = New Date(y, m, d, 23, f, skd)
            ElseIf y > 1753 Then
                d = 31
                m = 12
                y = y - 1
                Czas.Value = New Date(y, m, d, 23, f, skd)
            Else
                Beep()
                Exit Sub
            End If
        End If
        ' Only a carried date is written back. That assignment fires Data_ValueChanged, which
        ' resyncs the weekday and the zone.
        If d <> Data.Value.Day Or m <> Data.Value.Month Or y <> Data.Value.Year Then Data.Value = New Date(y, m, d)
        ' Each Czas.Value assignment above re-enters this handler. These reads then hold the final
        ' time, and skd stays 0 when seconds are not counted.
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy = True Then skd = Czas.Value.Second Else skd = 0
        If forma = "Biorytmy" Then
            SprawdzStrefe(1)
            txtStrefa.Text = sc
        End If
    End Sub

    Private Sub frmBiorytmy_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim ctrl(16) As Control

        ctrl(0) = txtOsoba1
        ctrl(1) = txtOsoba2
        ctrl(2) = panPamiec
        ctrl(3) = fraDaneOsob
        ctrl(4) = lblSpis
        ctrl(5) = cboSpisy
        ctrl(6) = cmdNowaOsoba
        ctrl(7) = cmdWykreslBiorytmy
        ctrl(8) = panData
        ctrl(9) = fraBiorytmy
        ctrl(10) = panOkres
        ctrl(11) = panPrezentacja
        ctrl(12) = lblCyklWłasny
        ctrl(13) = txtWłasny
        ctrl(14) = lblDni
        ctrl(15) = txtDni
        ctrl(16) = cmdWyjscie

        Dim i As Int16 = 0
        forma = "Biorytmy"
        Left = 0
        Top = 0
        ' The form fills the parent window minus 20 by 43 units.
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43
        If lupka = True Then
            ' Scale is the ratio to a 990 by 667 base, and skalaF takes the smaller of the two.
            ' Example: 1980 by 1000 gives skalaX 2, skalaY about 1.5 and skalaF about 1.5.
            skalaX = Width / 990
            skalaY = Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1
            skalaY = 1
            skalaF = 1
        End If
        ' While blokuj is True and lupka is on, the form is attached as an MDI child, the parent's
        ' opacity is set to 0 and its Timer1 is started before wczytajBiorytmyLocal runs.
        If blokuj = True And lupka = True Then
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajBiorytmyLocal()
        End If
        ' A change is flagged when lupka differs from the value recorded at the last layout.
        zmianaRozmiaru = Not (lupka = skalaFormy)
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            BackgroundImage = Nothing
        ElseIf (skalaX = 0 Or skalaY = 0) Or (skalaFormy = lupka And zmianaRozmiaru = False) Then
        Else
            ' The dark grey 64,64,64 theme never gets the image. Other themes drop it during a
            ' scale change and restore it below.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then BackgroundImage = Nothing
            If blokuj = False Then
                For i = 0 To 16
                    ctrl(i).Left = kartaL(i) * skalaX
                    ctrl(i).Top = kartaT(i) * skalaY
                    ctrl(i).Width = kartaW(i) * skalaX
                    ctrl(i).Height = kartaH(i) * skalaY
                    ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i) * skalaY,
                                                ctrl(i).Font.Style, ctrl(i).Font.Unit)
                Next
                ' CShort(True) is -1, so the time picker is (88+30)*skalaX = 118*skalaX wide with
                ' seconds and 88*skalaX without.
                Czas.Width = (88 - 30 * CShort(liczSekundy)) * skalaX
                ' The calendar stretches to the panel's right edge, minus a 10-unit margin.
                Kalendarz.Width = panData.Width - Kalendarz.Left - 10
            End If
            If wybraneTlo <> Color.FromArgb(64, 64, 64) AndAlso
                    ((skalaX = 1 AndAlso skalaY = 1) OrElse
                    (skalaX > 1 AndAlso skalaY > 1)) AndAlso wejscie = False _
                        Then BackgroundImage = My.Resources.niebo3
            ' The scale is recorded as applied only at exactly 1 or when both axes are above 1. A
            ' shrunken layout stays flagged, so the next Resize rescales again.
            If (skalaX = 1 AndAlso skalaY = 1) OrElse (skalaX > 1 AndAlso skalaY > 1) Then
                zmianaRozmiaru = False
                skalaFormy = lupka
            End If
        End If
    End Sub

    Private Sub fraDaneOsob_Resize(sender As Object, e As EventArgs) Handles fraDaneOsob.Resize
        Dim ctrl(12) As Control

        ctrl(0) = cboOsoby
        ctrl(1) = lblImie
        ctrl(2) = txtImie
        ctrl(3) = lblNazwisko
        ctrl(4) = txtNazwisko
        ctrl(5) = lblData
        ctrl(6) = Data
        ctrl(7) = DzienTygodnia
        ctrl(8) = lblCzas
        ctrl(9) = Czas
        ctrl(10) = lblStrefa
        ctrl(11) = txtStrefa
        ctrl(12) = txtCzasStrefowy

        ' Children of this panel use karta slots 17-29. Font size follows skalaY, not skalaF.
        If blokuj = False Then
            For i As Int16 = 0 To 12
                ctrl(i).Left = kartaL(i + 17) * skalaX
                ctrl(i).Top = kartaT(i + 17) * skalaY
                ctrl(i).Width = kartaW(i + 17) * skalaX
                ctrl(i).Height = kartaH(i + 17) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 17) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub panData_Resize(sender As Object, e As EventArgs) Handles panData.Resize
        Dim ctrl(4) As Control

        ctrl(0) = lblMR
        ctrl(1) = DataAktualna
        ctrl(2) = chkKalendarz
        ctrl(3) = cmdDataZegarowa
        ctrl(4) = Kalendarz

        ' Uses karta slots 30-34.
        If blokuj = False Then
            For i As Int16 = 0 To 4
                ctrl(i).Left = kartaL(i + 30) * skalaX
                ctrl(i).Top = kartaT(i + 30) * skalaY
                ctrl(i).Width = kartaW(i + 30) * skalaX
                ctrl(i).Height = kartaH(i + 30) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 30) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub panPamiec_Resize(sender As Object, e As EventArgs) Handles panPamiec.Resize
        Dim ctrl(2) As Control

        ctrl(0) = optOsoba1
        ctrl(1) = optOsoba2
        ctrl(2) = cmdWprowadzDane

        ' Uses karta slots 35-37.
        If blokuj = False Then
            For i As Int16 = 0 To 2
                ctrl(i).Left = kartaL(i + 35) * skalaX
                ctrl(i).Top = kartaT(i + 35) * skalaY
                ctrl(i).Width = kartaW(i + 35) * skalaX
                ctrl(i).Height = kartaH(i + 35) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 35) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub fraBiorytmy_Resize(sender As Object, e As EventArgs) Handles fraBiorytmy.Resize
        Dim ctrl(1) As Control

        ctrl(0) = optIndywidualne
        ctrl(1) = optPartnerskie

        ' Uses karta slots 38-39.
        If blokuj = False Then
            For i As Int16 = 0 To 1
                ctrl(i).Left = kartaL(i + 38) * skalaX
                ctrl(i).Top = kartaT(i + 38) * skalaY
                ctrl(i).Width = kartaW(i + 38) * skalaX
                ctrl(i).Height = kartaH(i + 38) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 38) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub panOkres_Resize(sender As Object, e As EventArgs) Handles panOkres.Resize
        Dim ctrl(1) As Control

        ctrl(0) = optMiesiac
        ctrl(1) = optRok

        ' Uses karta slots 40-41.
        If blokuj = False Then
            For i As Int16 = 0 To 1
                ctrl(i).Left = kartaL(i + 40) * skalaX
                ctrl(i).Top = kartaT(i + 40) * skalaY
                ctrl(i).Width = kartaW(i + 40) * skalaX
                ctrl(i).Height = kartaH(i + 40) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 40) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub panPrezentacja_Resize(sender As Object, e As EventArgs) Handles panPrezentacja.Resize
        Dim ctrl(1) As Control

        ctrl(0) = optTabela
        ctrl(1) = optWykres

        ' Uses karta slots 42-43.
        If blokuj = False Then
            For i As Int16 = 0 To 1
                ctrl(i).Left = kartaL(i + 42) * skalaX
                ctrl(i).Top = kartaT(i + 42) * skalaY
                ctrl(i).Width = kartaW(i + 42) * skalaX
                ctrl(i).Height = kartaH(i + 42) * skalaY
                ctrl(i).Font = New Font(ctrl(i).Font.Name, kartaF(i + 42) * skalaY,
                                        ctrl(i).Font.Style, ctrl(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub frmBiorytmy_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The background image is shown only while this form is the active one and the dark grey
        ' theme is off. Setting wejscie to False lets Resize restore the image later.
        If Visible = True And forma = "Biorytmy" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            BackgroundImage = My.Resources.niebo3
            wejscie = False
        ElseIf (lupka = True AndAlso forma <> "Biorytmy" AndAlso Visible = False) OrElse
                    wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub frmBiorytmy_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Recording lupka on deactivation makes the next Resize see no change and skip the
        ' relayout, unless lupka changes in between.
        skalaFormy = lupka
    End Sub
End Class
