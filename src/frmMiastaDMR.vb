' Handles a form where a place is picked from a Polish list or from foreign lists, its coordinates
' are entered, and a date and time are edited together with a time zone. The date and time live in
' shared variables (d, m, g, f, skd, y). The stepping routines copy them back and forth between
' the Data and Czas pickers, pin the year to 2025, and refuse to move past either end of that
' year. Zone handling starts from the place's zone table (tetkamiast): sprawdzDate picks sc,
' OkreslCzasStrefowy turns it into a label, and przelicz or sprawdzZmianeStrefy shift the clock by
' it. schowajMiasto resets the place fields whenever okreslStan finds that a list is no longer
' loaded.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    Public WithEvents cboTown As System.Windows.Forms.ComboBox
    Public WithEvents txtPanstwo As System.Windows.Forms.TextBox
    Public WithEvents txtMiasto As System.Windows.Forms.TextBox
    Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton
    Public WithEvents optPolskie As System.Windows.Forms.RadioButton
    Friend WithEvents Czas As System.Windows.Forms.DateTimePicker
    Public WithEvents txtCzasStrefowy As System.Windows.Forms.Label
    Public WithEvents txtStrefa As System.Windows.Forms.TextBox
    Public WithEvents chkGMT As System.Windows.Forms.CheckBox
    Friend WithEvents Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents txtNS As System.Windows.Forms.TextBox
    Public WithEvents cboTowns As System.Windows.Forms.ComboBox
    Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents txtWE As System.Windows.Forms.TextBox
    Public WithEvents txtTablica As System.Windows.Forms.TextBox
    Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
    Public WithEvents cmdInfo As System.Windows.Forms.Button
    Friend WithEvents fraKomunikat As System.Windows.Forms.GroupBox
    Public WithEvents lblKomunikat As System.Windows.Forms.Label
    Public WithEvents cboPanstwo As System.Windows.Forms.ComboBox

    Private okinfo As Byte
    ''' <summary>
    ''' strefazap keeps the zone accepted by sprawdzDate. tetkamiast keeps the current place's
    ''' zone-table code; it is set to "0" after a reset so that sprawdzDate skips table work. sctab
    ''' is the zone last applied to the time picker; sprawdzZmianeStrefy compares it with sc, and
    ''' przelicz uses it when par is 1.
    ''' </summary>
    Private strefazap, tetkamiast, sctab As String
    ''' <summary>
    ''' A value of 2 makes the place fields read-only in schowajMiasto; sprawdzDate sets it back to
    ''' 0 at its end.
    ''' </summary>
    Private nom As Byte
    ''' <summary>
    ''' When gmtek is true, sprawdzDate skips the zone table and only forces local time before 1884.
    ''' kal must be true, together with liczSekundy, for the second-level steps in następny and
    ''' poprzedni to run.
    ''' </summary>
    Private gmtek, kal As Boolean
    Private result As Integer
    ''' <summary>
    ''' Year checked against ypocz when choosing a zone; every stepping branch that sets it sets it
    ''' to 2025.
    ''' </summary>
    Private yp As Integer

    ''' <summary>
    ''' Moves the date and time forward when the unit named by dataznak ("m", "d", "g", "f", "s")
    ''' has reached its last value, carrying into the next larger unit. dataznak is cleared so that
    ''' each rollover is handled once. Nothing wraps into a new year: at the end of December the
    ''' values are clamped and Beep signals the limit.
    ''' </summary>
    Private Sub następny()
        Dim yyyy, mm, dd, ggg, fff As Integer
        ' December cannot advance, so the picker is rewritten with the same month and the beep
        ' marks the end of the range.
        If dataznak = "m" And m = 12 Then
            dataznak = ""
            yp = 2025
            m = 12
            mm = m
            Data.Value = New DateTime(yp, mm, d)
            Beep()

        ElseIf dataznak = "d" Then
            dataznak = ""
            yp = 2025
            m = Data.Value.Month
            y = yp
            ' verdat is called after m and y are set, and wd is then treated as the number of days
            ' in month m.
            verdat()
            ' Example: 30 April with wd = 30 becomes 1 May; in December m stays 12 and d is set
            ' back to 31.
            If d >= wd Then
                d = 1
                If m < 12 Then
                    m += 1
                Else
                    d = 31
                    Beep()
                End If
                dd = d
                mm = m
                Data.Value = New DateTime(yp, mm, dd)
            ElseIf d = wd - 1 And m = 12 Then
                d = 31
                m = 12
            End If

        ElseIf dataznak = "g" And g = 23 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            yp = 2025
            y = yp
            verdat()
            ' Hour 23 rolls over to 0 on the next day; only on the last day of December is the
            ' hour held at 23.
            g = 0
            If d < wd Then
                d += 1
            Else
                If m < 12 Then
                    d = 1
                    m += 1
                Else
                    g = 23
                    Beep()
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            wyraz = sc
            Data.Value = New DateTime(yyyy, mm, dd)
            ' Czas is given the same date as Data so that both pickers agree.
            Czas.Value = New DateTime(yyyy, mm, dd, g, f, skd)
        ElseIf dataznak = "f" And f = 59 Then
            dataznak = ""
            g = Czas.Value.Hour
            d = Data.Value.Day
            m = Data.Value.Month
            yp = 2025
            f = 0
            ' Example: 14:59 becomes 15:00; 23:59 on the last day of a month other than December
            ' becomes 00:00 on day 1 of the next month.
            If g < 23 Then
                g = g + 1
            Else
                g = 0
                y = yp
                verdat()
                If d < wd Then
                    d += 1
                Else
                    If m < 12 Then
                        d = 1
                        m += 1
                    Else
                        g = 23
                        f = 59
                        Beep()
                    End If
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            ggg = g
            Data.Value = New DateTime(yyyy, mm, dd)
            Czas.Value = New DateTime(yyyy, mm, dd, ggg, f, skd)
        ElseIf dataznak = "s" And skd = 59 And kal And liczSekundy Then
            dataznak = ""
            f = Czas.Value.Minute
            g = Czas.Value.Hour
            d = Data.Value.Day
            m = Data.Value.Month
            ' Unlike the other branches, y is built by joining two two-character slices of ng
            ' before verdat runs.
            y = Mid$(ng, 41, 2) & Mid$(ng, 51, 2)
            skd = 0
            If f < 59 Then
                f = f + 1
            Else
                If g < 23 Then
                    f = 0
                    g = g + 1
                Else
                    f = 0
                    g = 0
                    verdat()
                    If d < wd Then
                        d += 1
                    Else
                        If m < 12 Then
                            d = 1
                            m += 1
                        Else
                            ' At the last second of December the time is clamped to 23:59:59
                            ' rather than wrapping.
                            g = 23
                            f = 59
                            skd = 59
                            Beep()
                        End If
                    End If
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            ggg = g
            fff = f
            Data.Value = New DateTime(yyyy, mm, dd)
            Czas.Value = New DateTime(yyyy, mm, dd, ggg, fff, skd)
        End If
    End Sub

    ''' <summary>
    ''' datajul sets jd, which is reduced modulo 7 after adding 1.5. Example: jd = 2451544.5 gives
    ''' 2451546 − 7·350220 = 6; for non-negative jd the result lies in [0, 7). The zone is then
    ''' refreshed only outside "Projekt" mode and only when all eight place fields are filled.
    ''' </summary>
    Private Sub obliczDzieńTygodnia()
        datajul()
        dt = jd + 1.5 - 7 * Int((jd + 1.5) / 7)

        If nieradix <> "Projekt" And txtMiasto.Text <> "" And txtPanstwo.Text <> "" And _
        txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" And txtWE.Text <> "" And txtSzerStopien.Text <> "" And _
        txtSzerMinuty.Text <> "" And txtNS.Text <> "" Then
            SprawdzStrefe(1)

            ' The zone found by SprawdzStrefe is shown, and tetka is remembered so that
            ' sprawdzDate can later select the same table again.
            txtStrefa.Text = sc
            tetkamiast = tetka
        End If

    End Sub

    ''' <summary>
    ''' cityWczyt(6) holds flags: 4 for the Polish list, 1 for cboTown, 2 for cboTowns. For each set
    ''' flag, the flag is cleared if the combo still shows its " alfabet…" placeholder; otherwise
    ''' the matching *Wczyt becomes 1. For each unset flag, a combo that shows a selection is
    ''' emptied, its placeholder restored, and the fields cleared.
    ''' </summary>
    Private Sub okreslStan()
        ojciec = "miastaDMR"
        miastaWczyt = 0
        townWczyt = 0
        townsWczyt = 0
        ' The 4 flag is tested first with > 3, so that after subtracting 4 the later tests see
        ' only the low flags; the values 5 and 7 cover the case where 4 stays set. Example: 7 with
        ' cboMiasta showing its placeholder becomes 3, after which both foreign flags are checked.
        If cityWczyt(6) > 3 Then
            ' The first eight characters match the placeholder text assigned below, which begins
            ' with a space.
            If Microsoft.VisualBasic.Left(cboMiasta.Text, 8) = " alfabet" Then
                cityWczyt(6) = cityWczyt(6) - 4
            Else
                miastaWczyt = 1
            End If
        ElseIf Microsoft.VisualBasic.Left(cboMiasta.Text, 8) <> " alfabet" Then
            cboMiasta.Items.Clear()
            cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
            schowajMiasto()
        End If

        If cityWczyt(6) = 1 Or cityWczyt(6) = 3 Or cityWczyt(6) = 5 Or cityWczyt(6) = 7 Then
            If Microsoft.VisualBasic.Left(cboTown.Text, 8) = " alfabet" Then
                cityWczyt(6) = cityWczyt(6) - 1
            Else
                townWczyt = 1
            End If
        ElseIf Microsoft.VisualBasic.Left(cboTown.Text, 8) <> " alfabet" Then
            cboTown.Items.Clear()
            cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
            schowajMiasto()
        End If

        If cityWczyt(6) = 2 Or cityWczyt(6) = 3 Or cityWczyt(6) = 6 Or cityWczyt(6) = 7 Then
            If Microsoft.VisualBasic.Left(cboTowns.Text, 8) = " alfabet" Then
                cityWczyt(6) = cityWczyt(6) - 2
            Else
                townsWczyt = 1
            End If
        ElseIf Microsoft.VisualBasic.Left(cboTowns.Text, 8) <> " alfabet" Then
            cboTowns.Items.Clear()
            cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
            schowajMiasto()
        End If
    End Sub

    ''' <summary>
    ''' Integer zones 0 to 12 take a 19-character slice of czs starting at 19·n+1. Negative zones −1
    ''' to −12 take one from czsd starting at 19·|n|−18, so zones 0 and −1 both start at position 1
    ''' of their strings. Example: stref = 2 reads characters 39–57 of czs.
    ''' </summary>
    Private Sub OkreslCzasStrefowy()
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
        ElseIf (stref >= 0) And (stref <= 12) And (stref = Int(stref)) And (sc <> Nothing) Then
            txtCzasStrefowy.Text = "czas " & Mid$(czs, 19 * CByte(stref) + 1, 19)
        ElseIf (stref < 0) And (stref >= -12) And (stref = Int(stref)) And (sc <> Nothing) Then
            txtCzasStrefowy.Text = "czas " & Mid$(czsd, 19 * CByte(Math.Abs(stref)) - 18, 19)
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
        ElseIf Val(sc) = 3.5 Then
            txtCzasStrefowy.Text = "czas irański"
        ElseIf Val(sc) = 4.5 Then
            txtCzasStrefowy.Text = "czas afgański"
        ElseIf Val(sc) = 5.5 Then
            txtCzasStrefowy.Text = "czas indyjski"
        ElseIf Val(sc) = 9.5 Then
            txtCzasStrefowy.Text = "czas australijski"
        ElseIf sc = "4.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni podwójny"
        ElseIf sc = "4.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni podwójny"
        ElseIf Val(sc) = -3.5 Then
            txtCzasStrefowy.Text = "czas nowofunlandzki"
        ElseIf Val(sc) = -4.5 Then
            txtCzasStrefowy.Text = "czas wenezuelski"
        Else
            txtCzasStrefowy.Text = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Mirrors następny going backward, clamped at 1 January 00:00:00 with a Beep. Unlike the
    ''' forward routine, the "m" branch runs whenever dataznak is "m" and steps the month back
    ''' itself.
    ''' </summary>
    Private Sub poprzedni()
        Dim yyyy, mm, dd, ggg, fff As Integer

        If dataznak = "m" Then
            dataznak = ""
            d = Data.Value.Day
            yp = 2025
            If m > 1 Then
                m = m - 1
                y = yp
                verdat()
                ' The day is clamped to the length of the earlier month, e.g. 31 May becomes 30
                ' April when wd is 30.
                If d > wd Then d = wd
            Else
                m = 1
                Beep()
            End If
            dd = d
            mm = m
            Data.Value = New DateTime(yp, mm, dd)

        ElseIf dataznak = "d" And d = 1 Then
            dataznak = ""
            m = Data.Value.Month
            yp = 2025
            If m > 1 Then
                m = m - 1
                y = yp
                verdat()
                d = wd
            Else
                d = 1
                Beep()
            End If
            mm = m
            yyyy = 2025
            Data.Value = New DateTime(yyyy, mm, d)

        ElseIf dataznak = "g" And g = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            yp = 2025
            g = 23
            If d > 1 Then
                d = d - 1
            Else
                If m > 1 Then
                    m = m - 1
                    y = yp
                    verdat()
                    d = wd
                Else
                    g = 0
                    Beep()
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            Data.Value = New DateTime(yyyy, mm, dd)
            Czas.Value = New DateTime(yyyy, mm, dd, g, f, skd)

        ElseIf dataznak = "f" And f = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            yp = 2025
            g = Czas.Value.Hour
            If g > 0 Then
                g = g - 1
                f = 59
                skd = 0
            Else
                g = 23
                f = 59
                skd = 0
                If d > 1 Then
                    g = 23
                    d = d - 1
                Else
                    If m > 1 Then
                        g = 23
                        m = m - 1
                        y = yp
                        verdat()
                        d = wd
                    Else
                        g = 0
                        f = 0
                        skd = 0
                        Beep()
                    End If
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            ggg = g
            Data.Value = New DateTime(yyyy, mm, dd)
            ' Seconds are kept only when liczSekundy is set; otherwise they are written as 0.
            If liczSekundy Then
                Czas.Value = New DateTime(yyyy, mm, dd, ggg, f, skd)
            Else
                Czas.Value = New DateTime(yyyy, mm, dd, ggg, f, 0)
            End If

        ElseIf dataznak = "s" And skd = 0 And kal And liczSekundy Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            ' As in następny, y is built from ng rather than from yp in the second-level branch.
            y = Mid$(ng, 41, 2) & Mid$(ng, 51, 2)
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If f > 0 Then
                f = f - 1
                skd = 59
            Else
                If g > 0 Then
                    g = g - 1
                    f = 59
                    skd = 59
                Else
                    g = 23
                    f = 59
                    skd = 59
                    If d > 1 Then
                        g = 23
                        d = d - 1
                    Else
                        If m > 1 Then
                            g = 23
                            m = m - 1
                            verdat()
                            d = wd

                        Else
                            g = 0
                            f = 0
                            skd = 0
                            Beep()
                        End If
                    End If
                End If
            End If
            dd = d
            mm = m
            yyyy = 2025
            ggg = g
            fff = f
            Data.Value = New DateTime(yyyy, mm, dd)
            Czas.Value = New DateTime(yyyy, mm, dd, ggg, fff, skd)

        End If
    End Sub

    ''' <summary>
    ''' Computes an offset zet in minutes: 4 minutes per degree of longitude minus 60 minutes per
    ''' zone hour. par 0 takes the zone from sc and par 1 from sctab. The offset is added to the
    ''' picker time, and the result is normalised and written back.
    ''' </summary>
    Private Sub przelicz(par As Short)
        lm1 = Convert.ToDouble(txtDlugStopien.Value)
        lm2 = Convert.ToDouble(txtDlugMinuty.Value)
        lm = lm1 + lm2 / 60
        ' And binds tighter than Or, so this reads (E and par 1) or (W and par 0); either case
        ' gives the positive form.
        If txtWE.Text = "E" And par = 1 Or txtWE.Text = "W" And par = 0 Then
            If par = 0 Then
                ' Example: 21°10′ E, par 1, sctab "1" gives lm = 21.1667 and zet = 84.667 − 60 =
                ' 24.667.
                zet = 4 * lm - 60 * Val(sc)
            Else
                zet = 4 * lm - 60 * Val(sctab)
            End If
        Else
            If par = 0 Then
                zet = -4 * lm + 60 * Val(sc)
            Else
                zet = -4 * lm + 60 * Val(sctab)
            End If
        End If
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
        f = Czas.Value.Minute
        g = Czas.Value.Hour
        d = Data.Value.Day
        m = Data.Value.Month
        ' Here the year comes from the picker and is not pinned to 2025.
        y = Data.Value.Year
        If liczSekundy Then
            f = f + Int(zet)
            ' With seconds on, the whole minutes go to f and the fraction to skd: 24.667 adds 24
            ' to f and about 40 to skd.
            skd = skd + 60 * (zet - Int(zet))
        Else
            f = f + zet
        End If
        ' The minute, hour and day corrections run in that order, so a carry from one unit reaches
        ' the next before the pickers are written; DateTime throws ArgumentOutOfRangeException for
        ' any part out of range.
        badf() : badg() : badd()
        Data.Value = New DateTime(y, m, d)
        Czas.Value = New DateTime(y, m, d, g, f, skd)
    End Sub

    ''' <summary>
    ''' Empties the place and zone fields and hides the info button and the message frame. The
    ''' country is cleared only in foreign mode (mpol "z"); that check happens before Polish mode
    ''' can set mpol to "p".
    ''' </summary>
    Private Sub schowajMiasto()
        txtMiasto.Text = Nothing
        If mpol = "z" Then txtPanstwo.Text = Nothing

        txtDlugStopien.Text = Nothing
        txtDlugMinuty.Text = Nothing
        txtSzerStopien.Text = Nothing
        txtSzerMinuty.Text = Nothing
        txtStrefa.Text = Nothing
        txtCzasStrefowy.Text = Nothing
        txtTablica.Text = Nothing
        cmdInfo.Visible = False

        txtPanstwo.BringToFront()
        fraKomunikat.Visible = False

        ' Polish places get fixed E, N and Polska values that are skipped by Tab, and the Polish
        ' option is highlighted.
        If optPolskie.Checked Then
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False

            txtWE.Text = "E"
            txtNS.Text = "N"
            txtPanstwo.Text = "Polska"
            txtWE.TabStop = False
            txtNS.TabStop = False
            txtPanstwo.TabStop = False
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = SystemColors.Control

            mpol = "p"
        End If

        ' tetkamiast "0" makes sprawdzDate skip the zone table until a new place sets it.
        tetkamiast = "0"
        tetetka = Nothing
        okinfo = 0

        ' nom = 2 locks all place fields; in Polish mode the country and hemisphere letters are
        ' locked as well.
        txtMiasto.ReadOnly = (nom = 2)
        txtPanstwo.ReadOnly = ((nom = 2) Or (mpol = "p"))
        txtDlugStopien.ReadOnly = (nom = 2)
        txtDlugMinuty.ReadOnly = (nom = 2)
        txtWE.ReadOnly = ((nom = 2) Or (mpol = "p"))
        txtSzerStopien.ReadOnly = (nom = 2)
        txtSzerMinuty.ReadOnly = (nom = 2)
        txtNS.ReadOnly = ((nom = 2) Or (mpol = "p"))

        txtStrefa.ReadOnly = True
        txtStrefa.TabStop = False
    End Sub

    ''' <summary>
    ''' Chooses the zone sc for year yp when a place with a zone table is filled in. With gmtek off,
    ''' znajdzPoczatekTablicy supplies ypocz. From ypocz onward the table is used through
    ''' SprawdzStrefe(1); from 1884 until ypocz the user is asked; before 1884 local time "m" is
    ''' used.
    ''' </summary>
    Private Sub sprawdzDate()
        If nieradix <> "Projekt" And txtMiasto.Text <> "" And txtPanstwo.Text <> "" And _
        txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" And txtWE.Text <> "" And txtSzerStopien.Text <> "" And _
        txtSzerMinuty.Text <> "" And txtNS.Text <> "" Then
            If Val(tetkamiast) > 0 Then
                znajdzPoczatekTablicy()
                If Not gmtek Then
                    If yp >= ypocz Then
                        tetka = tetkamiast
                        SprawdzStrefe(1)
                        strefazap = sc
                        fraKomunikat.Visible = False
                        tetetka = Nothing
                    ElseIf yp < ypocz Then
                        If yp >= 1884 Then
                            ' tetetka "t" records that the question was answered, so later calls
                            ' keep the sc chosen then and do not ask again.
                            If tetetka <> "t" Then
                                result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & CStr(ypocz) & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?",
                                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                                If result = MsgBoxResult.Yes Then
                                    ' Nearest meridian: longitude divided by 15, rounded half up.
                                    ' Example: 21°0′ gives 1.4 + 0.5 = 1.9, hence 1; 22°30′ gives
                                    ' exactly 2. A W longitude negates the result.
                                    sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString
                                    If txtWE.Text = "W" Then sc = (-CInt(sc)).ToString
                                    tetetka = "t"

                                    fraKomunikat.Visible = True
                                    lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                                    txtCzasStrefowy.BringToFront()

                                Else
                                    sc = "0"
                                    tetetka = "t"
                                    fraKomunikat.Visible = True
                                    lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                                    txtCzasStrefowy.BringToFront()
                                End If
                            End If
                        Else
                            sc = "m"
                            tetetka = "m"
                            fraKomunikat.Visible = False
                        End If

                        zmiana = "0"
                        strefazap = sc
                    End If

                    txtStrefa.Text = sc
                    If spis2 = "town" Or spis2 = "towns" Then
                        ' The table name comes from citytb for the foreign lists or from miastotb
                        ' for the Polish one, indexed by CurrentRecord.
                        txtTablica.Text = Trim(citytb(CurrentRecord))
                    ElseIf spis2 = "miasta" Then
                        txtTablica.Text = Trim(miastotb(CurrentRecord))
                    End If
                Else
                    ' With gmtek on, the table is skipped; only years before 1884 force local time
                    ' and clear the GMT check box.
                    If yp < 1884 Then
                        sc = "m"
                        txtStrefa.Text = sc
                        tetetka = "m"
                        chkGMT.Checked = False
                    End If
                End If
            End If
        End If
        ' nom is reset on every call, whether or not the fields were filled.
        nom = 0
    End Sub

    ''' <summary>
    ''' When sc differs from sctab, writes the shared d, m, g, f, skd into the pickers with year
    ''' 2025. Setting sctab = sc afterwards stops repeated calls from writing again until the zone
    ''' changes.
    ''' </summary>
    Private Sub sprawdzZmianeStrefy()
        If txtMiasto.Text <> Nothing And txtPanstwo.Text <> Nothing And
            txtDlugStopien.Text <> Nothing And txtDlugMinuty.Text <> Nothing And txtWE.Text <> Nothing And txtSzerStopien.Text <> Nothing And
            txtSzerMinuty.Text <> Nothing And txtNS.Text <> Nothing Then

            If sctab <> sc Then
                ' Data is rewritten only when the day differs from the picker's current day.
                If d <> Data.Value.Day Then
                    Data.Value = New Date(2025, m, d)
                End If
                Czas.Value = New Date(2025, m, d, g, f, skd)
                sctab = sc
            End If
        End If
    End Sub

End Class
