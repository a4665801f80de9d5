' Keeps the date-range controls of the harmonic period form consistent with the chosen
' presentation, cycle and planet options. SprawdzCykl enables only the cycle options allowed by
' horoskop, the ticked planets and har, moves the selection off a disabled option, then clears
' blokdat and calls SprawdzDaty. SprawdzDaty reads a start date from either the spin boxes or the
' calendar pickers and derives the end of the range from the selected cycle. It writes both dates
' back to the controls, sharing them through form-level fields such as dp, mp, yp and dk, mk, yk.
' blokdat guards SprawdzDaty against re-entry, and blokHarmon chooses between starting from
' today's date, a plain read of the controls and the full recalculation. SprawdzChecki switches
' frames and captions and sets the frmAstrolog title from optKoniunkcje and horoskop.
Partial Public Class frmHarmontra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results go to dp, mp, yp (copied from d, m, y) and to dk, mk, yk, then back into whichever
    ''' control set is visible: the spin boxes in fraDataOld or the pickers in fraData. Every path
    ''' except the early return at the guard ends with blokdat False and blokHarmon 2.
    ''' </summary>
    Private Sub SprawdzDaty()
        ' Frame visibility is switched before the re-entry guard, so even a call that returns
        ' early shows the frame that matches chkKalendarz.
        If chkKalendarz.Checked Then
            fraData.Visible = True
            fraDataOld.Visible = False
            fraDataOld.SendToBack()
        Else
            fraDataOld.Visible = True
            fraData.Visible = False
            fraData.SendToBack()
        End If
        ' Re-entry guard: if blokdat is already True, the call only clears it and returns without
        ' recalculating. Otherwise it is set for the duration of the work below.
        If blokdat = True Then
            blokdat = False
            Exit Sub
        End If
        blokdat = True
        fraData.Visible = chkKalendarz.Checked
        fraDataOld.Visible = Not fraData.Visible
        ' grafik is kept at form level, and SprawdzCykl reads it in its final step.
        grafik = optPrezentacjaGraficzna.Checked
        ' A blokHarmon of 0 loads today's date into both start and end fields and then continues
        ' into the full recalculation. A value of 1 only copies the current control values into
        ' the fields and returns. Any other value goes straight to the recalculation.
        If blokHarmon = 0 Then
            Data.Visible = True
            d = DateTime.Now.Day
            m = DateTime.Now.Month
            y = DateTime.Now.Year
            dp = d
            mp = m
            yp = y
            dk = d
            mk = m
            yk = y
        ElseIf blokHarmon = 1 Then
            If chkKalendarz.Checked Then
                If Data.Visible = True Then
                    d = Data.Value.Day
                    m = Data.Value.Month
                    y = Data.Value.Year
                Else
                    d = DataP.Value.Day
                    m = DataP.Value.Month
                    y = DataP.Value.Year
                    dk = DataK.Value.Day
                    mk = DataK.Value.Month
                    yk = DataK.Value.Year
                End If
            Else
                d = CInt(txtDzienP.Value)
                dk = CInt(txtDzienK.Value)
                ' The month lists map index to month in reverse: m = 12 - SelectedIndex, so index
                ' 0 gives 12, index 11 gives 1 and index 3 gives 9. The write-back further down
                ' uses the inverse, 12 - mp.
                m = 12 - txtMiesiacP.SelectedIndex
                mk = 12 - txtMiesiacK.SelectedIndex
                y = CInt(txtRokP.Value)
                yk = CInt(txtRokK.Value)
            End If
            dp = d
            mp = m
            yp = y
            blokHarmon = 2
            blokdat = False
            Exit Sub
        End If
        ' Spin-box path: the day fields are editable only for the graphic daily cycle. The month
        ' fields are editable for the table month mode or for the graphic daily and monthly
        ' cycles. The year is always read from txtRokP and txtRokK.
        If Not chkKalendarz.Checked Then
            txtDzienP.Enabled = (grafik And optDzienny.Checked)
            txtDzienK.Enabled = (grafik And optDzienny.Checked)
            txtMiesiacP.Enabled = (Not grafik And optMiesiąc.Checked) Or (grafik And (optMiesięczny.Checked Or optDzienny.Checked))
            txtMiesiacK.Enabled = (Not grafik And optMiesiąc.Checked) Or (grafik And (optMiesięczny.Checked Or optDzienny.Checked))
            y = CInt(txtRokP.Value)
            yk = CInt(txtRokK.Value)
            If grafik And optDzienny.Checked Then
                d = CInt(txtDzienP.Value)
                m = 12 - txtMiesiacP.SelectedIndex
                dk = CInt(txtDzienK.Value)
                mk = 12 - txtMiesiacK.SelectedIndex
            ElseIf (grafik And optMiesięczny.Checked) Or (Not grafik And optMiesiąc.Checked And optKalendarzowy.Checked) Then
                d = 1
                dk = 1
                m = 12 - txtMiesiacP.SelectedIndex
                verdat()
                mk = m
                dk = wd
                yk = y
            ElseIf (grafik And optRoczny.Checked) Or (Not grafik And optRok.Checked And optKalendarzowy.Checked) Then
                m = 1
                mk = 12
                dk = 31
                yk = y
            End If
            ' The start copy is taken here, before the cycle branches below overwrite m and y
            ' while computing the end.
            dp = d
            mp = m
            yp = y
            ' Table day mode: for a specific or calendar range the end equals the start. For the
            ' free range the end falls one year later, one day before the start.
            If Not grafik And optDzień.Checked Then
                If optOkreslony.Checked Or optKalendarzowy.Checked Then
                    dk = dp
                    mk = mp
                    yk = yp
                ElseIf optDowolny.Checked Then
                    optDowolny.Text = "Roczny"
                    ' Example: a start of 15.03.2024 ends on 14.03.2025. A start on day 1 ends in
                    ' the previous month of the next year, with the day taken from wd, so
                    ' 1.04.2024 ends in March 2025. A start on 1 January ends on 31 December of
                    ' the same year. At start year 10000 the end is pinned to 31.12.10000.
                    If dp > 1 Then
                        If yp < 10000 Then
                            mk = mp
                            yk = yp + 1
                            m = mk
                            y = yk
                            dk = dp - 1
                        Else
                            yk = 10000
                            mk = 12
                            dk = 31
                        End If
                    Else
                        If mp > 1 Then
                            If yp < 10000 Then
                                mk = mp - 1
                                yk = yp + 1
                                ' verdat is called with m and y already set to the end month and
                                ' year, and the wd it leaves becomes the end day.
                                m = mk
                                y = yk
                                verdat()
                                dk = wd
                            Else
                                yk = 10000
                                mk = 12
                                dk = 31
                            End If
                        Else
                            If yp < 10000 Then
                                mk = 12
                                yk = yp
                                dk = 31
                            Else
                                yk = 10000
                                mk = 12
                                dk = 31
                            End If
                        End If
                    End If
                End If
            ElseIf Not grafik And optMiesiąc.Checked Then
                ' Specific month range: a start in February or later ends in the previous month of
                ' the next year. The end day comes from wd, and m is restored to mp afterwards. A
                ' January start spans January to 31 December of the same year.
                If optOkreslony.Checked Then
                    If mp > 1 Then
                        If yp < 10000 Then
                            mk = mp - 1
                            m = mk
                            verdat()
                            dk = wd
                            yk = yp + 1
                            m = mp
                        Else
                            yk = 10000
                            mk = 12
                        End If
                    Else
                        mk = 12
                        dk = 31
                        m = 1
                        mp = m
                        yk = yp
                    End If
                ElseIf optDowolny.Checked Then
                    ' Ten-year range: a start in May 2024 ends in April 2034, with the day from
                    ' wd. A January start ends on 31.12 nine years later, so 2024 gives
                    ' 31.12.2033. The limits 9991 and 9992 keep yk no higher than 10000 (9990 + 10
                    ' and 9991 + 9).
                    optDowolny.Text = "10 - letni"
                    If mp > 1 Then
                        If yp < 9991 Then
                            mk = mp - 1
                            m = mk
                            verdat()
                            dk = wd
                            yk = yp + 10
                            m = mp
                        Else
                            yk = 10000
                            mk = 12
                            dk = 31
                        End If
                    Else
                        m = 1
                        mk = 12
                        dk = 31
                        mp = m
                        If yp < 9992 Then
                            yk = yp + 9
                        Else
                            yk = 10000
                        End If
                    End If
                End If
            ElseIf Not grafik And optRok.Checked Then
                If optDowolny.Checked Then
                    ' Hundred-year range: the end year is yp + 99, so 2024 gives 2123. From 9902
                    ' on the end is capped at 10000 (9901 + 99).
                    optDowolny.Text = "100 - letni"
                    If yp < 9902 Then
                        yk = yp + 99
                    Else
                        yk = 10000
                    End If
                End If
            ElseIf grafik Then
                ' Graphic multi-year cycles add 11, 24 or 99 years to the start year, so 2024
                ' becomes 2035, 2048 or 2123. Each threshold is the largest start year for which
                ' the sum stays within 10000: 9989 + 11, 9976 + 24 and 9901 + 99.
                If opt12letni.Checked Then
                    If yp < 9990 Then
                        yk = yp + 11
                    Else
                        yk = 10000
                    End If
                ElseIf opt25letni.Checked Then
                    If y < 9977 Then
                        yk = yp + 24
                    Else
                        yk = 10000
                    End If
                ElseIf opt100letni.Checked Then
                    If yp < 9902 Then
                        yk = yp + 99
                    Else
                        yk = 10000
                    End If
                End If
            End If
            txtDzienP.Value = dp
            txtDzienK.Value = dk
            ' An mk of 0 would give list index 12 and a Mid start position of -10, so it falls
            ' back to the start month first.
            If mk = 0 Then mk = mp
            ' With no item selected, the month text is set directly. Each month takes an
            ' 11-character slot in miesiac starting at 11*mp-10, so month 3 starts at 23. The
            ' length comes from the two digits at position 2*mp-1 in miesiaclen, which is
            ' positions 5-6 for month 3.
            If txtMiesiacP.SelectedIndex = -1 Then
                txtMiesiacP.Text = Mid(miesiac, 11 * mp - 10, CShort(Mid(miesiaclen, 2 * mp - 1, 2)))
            Else
                txtMiesiacP.SelectedIndex = 12 - mp
            End If
            If txtMiesiacK.SelectedIndex = -1 Then
                txtMiesiacK.Text = Mid(miesiac, 11 * mk - 10, CShort(Mid(miesiaclen, 2 * mk - 1, 2)))
            Else
                txtMiesiacK.SelectedIndex = 12 - mk
            End If
            txtRokP.Value = yp
            txtRokK.Value = yk
        Else
            ' Calendar path: the single picker Data and its labels are shown for graphic day,
            ' month or year cycles and for calendar-type table ranges. Every other mode uses the
            ' DataP/DataK pair instead.
            Data.Visible = (grafik And (optDzienny.Checked Or optMiesięczny.Checked Or optRoczny.Checked)) Or (Not grafik And optKalendarzowy.Checked And (optDzień.Checked Or optMiesiąc.Checked Or optRok.Checked))
            DzienTygodnia.Visible = Data.Visible
            lblData.Visible = Data.Visible
            lblPoczątek.Visible = Data.Visible
            lblDzieńTygodnia.Visible = Data.Visible
            DataP.Visible = Not Data.Visible
            DataK.Visible = Not Data.Visible
            DzienTygodniaP.Visible = Not Data.Visible
            DzienTygodniaK.Visible = Not Data.Visible
            ' The start is read from Data. The monthly case begins on day 1 and takes the end day
            ' from wd after verdat.
            y = Data.Value.Year
            If (grafik And optDzienny.Checked) Or (Not grafik And optDzień.Checked And optKalendarzowy.Checked) Then
                d = Data.Value.Day
                m = Data.Value.Month
                y = Data.Value.Year
            ElseIf (grafik And optMiesięczny.Checked) Or (Not grafik And optMiesiąc.Checked And optKalendarzowy.Checked) Then
                d = 1
                m = Data.Value.Month
                y = Data.Value.Year
                verdat()
                mk = m
                dk = wd
                yk = y
            ElseIf (grafik And optRoczny.Checked) Or (Not grafik And optRok.Checked And optKalendarzowy.Checked) Then
                m = 1
                mk = 12
                dk = 31
                yk = y
            End If
            dp = d
            mp = m
            yp = y
            ' Single-picker modes only reformat Data for the chosen granularity, rebuild its value
            ' from y, m and d, and mirror it into DzienTygodnia.
            If (grafik And optDzienny.Checked) Or (Not grafik And optKalendarzowy.Checked And optDzień.Checked And optKalendarzowy.Checked) Then
                Data.CustomFormat = "    dd.MM.yyyy"
                lblData.Text = "wybrany dzień"
                Data.Value = New DateTime(y, m, d)
                DzienTygodnia.Value = Data.Value
            ElseIf (grafik And optMiesięczny.Checked) Or (Not grafik And optKalendarzowy.Checked And optMiesiąc.Checked And optKalendarzowy.Checked) Then
                lblData.Text = "wybrany mies."
                Data.CustomFormat = "MMMM yyyy"
                Data.Value = New DateTime(y, m, d)
                DzienTygodnia.Value = Data.Value
            ElseIf (grafik And optRoczny.Checked) Or (Not grafik And optKalendarzowy.Checked And optRok.Checked And optKalendarzowy.Checked) Then
                lblData.Text = "wybrany rok"
                Data.CustomFormat = "        yyyy"
                Data.Value = New DateTime(y, m, d)
                DzienTygodnia.Value = Data.Value
            ElseIf Not grafik And optDzień.Checked Then
                d = DataP.Value.Day
                dk = DataK.Value.Day
                m = DataP.Value.Month
                mk = DataK.Value.Month
                y = DataP.Value.Year
                yk = DataK.Value.Year
                dp = d
                mp = m
                yp = y
                If optOkreslony.Checked Then
                    verdat()
                    dk = dp
                    mk = mp
                    yk = yp
                    DataP.Value = New DateTime(yp, mp, dp)
                    DzienTygodniaP.Value = DataP.Value
                    DataK.Value = New DateTime(yk, mk, dk)
                    DzienTygodniaK.Value = DataK.Value
                ElseIf optDowolny.Checked Then
                    ' This is the same annual rule as the spin-box path, so 15.03.2024 still ends
                    ' on 14.03.2025. The cap here is 9998 rather than 10000 (9997 + 1).
                    optDowolny.Text = "Roczny"
                    If dp > 1 Then
                        If yp < 9998 Then
                            mk = mp
                            yk = yp + 1
                            m = mk
                            y = yk
                            dk = dp - 1
                        Else
                            yk = 9998
                            mk = 12
                            dk = 31
                        End If
                    Else
                        If mp > 1 Then
                            If yp < 9998 Then
                                mk = mp - 1
                                yk = yp + 1
                                m = mk
                                y = yk
                                verdat()
                                dk = wd
                            Else
                                yk = 9998
                                mk = 12
                                dk = 31
                            End If
                        Else
                            If yp < 9998 Then
                                mk = 12
                                yk = yp
                                dk = 31
                            Else
                                yk = 9998
                                mk = 12
                                dk = 31
                            End If
                        End If
                    End If
                    DataP.Value = New DateTime(yp, mp, dp)
                    DzienTygodniaP.Value = DataP.Value
                    DataK.Value = New DateTime(yk, mk, dk)
                    DzienTygodniaK.Value = DataK.Value
                End If
            ElseIf Not grafik And optMiesiąc.Checked Then
                ' Month mode always starts on day 1. A specific range ends on day wd of the same
                ' month and year. The ten-year range keeps yk within 9998 (9988 + 10 and 9989 +
                ' 9).
                d = 1
                dk = DataK.Value.Day
                m = DataP.Value.Month
                mk = DataK.Value.Month
                y = DataP.Value.Year
                yk = DataK.Value.Year
                dp = d
                mp = m
                yp = y
                If optOkreslony.Checked Then
                    verdat()
                    dk = wd
                    mk = m
                    yk = yp
                    DataP.Value = New DateTime(yp, mp, dp)
                    DzienTygodniaP.Value = DataP.Value
                    DataK.Value = New DateTime(yk, mk, dk)
                    DzienTygodniaK.Value = DataK.Value
                ElseIf optDowolny.Checked Then
                    optDowolny.Text = "10 - letni"
                    If mp > 1 Then
                        If yp < 9989 Then
                            mk = mp - 1
                            m = mk
                            verdat()
                            dk = wd
                            yk = yp + 10
                            m = mp
                        Else
                            yk = 9998
                            mk = 12
                            dk = 31
                        End If
                    Else
                        m = 1
                        mk = 12
                        dk = 31
                        mp = m
                        If yp < 9990 Then
                            yk = yp + 9
                        Else
                            yk = 9998
                        End If
                    End If
                    DataP.Value = New DateTime(yp, mp, 1)
                    DzienTygodniaP.Value = DataP.Value
                    DataK.Value = New DateTime(yk, mk, dk)
                    DzienTygodniaK.Value = DataK.Value
                End If
            ElseIf Not grafik And optRok.Checked Then
                ' Year mode starts on 1 January, and the end is always 31 December. That is 31
                ' December of the start year, or of yp + 99 for the hundred-year range, capped at
                ' 9998 (9899 + 99).
                d = 1
                m = 1
                y = DataP.Value.Year
                verdat()
                dk = wd
                mk = 12
                yk = y
                dp = d
                mp = m
                yp = y
                If optDowolny.Checked Then
                    optDowolny.Text = "100 - letni"
                    If yp < 9900 Then
                        yk = yp + 99
                    Else
                        yk = 9998
                    End If
                End If
                mk = 12
                dk = 31
                DataP.Value = New DateTime(yp, mp, 1)
                DzienTygodniaP.Value = DataP.Value
                DataK.Value = New DateTime(yk, mk, dk)
                DzienTygodniaK.Value = DataK.Value
            ElseIf grafik Then
                d = DataP.Value.Day
                dk = DataK.Value.Day
                m = DataP.Value.Month
                mk = DataK.Value.Month
                y = DataP.Value.Year
                yk = DataK.Value.Year
                dp = d
                mp = m
                yp = y
                If opt12letni.Checked Then
                    If yp < 9988 Then
                        yk = yp + 11
                    Else
                        yk = 9998
                    End If
                ElseIf opt25letni.Checked Then
                    If yp < 9975 Then
                        yk = yp + 24
                    Else
                        yk = 9998
                    End If
                ElseIf opt100letni.Checked Then
                    If yp < 9900 Then
                        yk = yp + 99
                    Else
                        yk = 9998
                    End If
                End If
                DataP.Value = New DateTime(yp, mp, 1)
                DzienTygodniaP.Value = DataP.Value
                DataK.Value = New DateTime(yk, 12, 31)
                DzienTygodniaK.Value = DataK.Value
            End If
        End If
        ' Clearing blokdat and setting blokHarmon to 2 means the next call runs the full
        ' recalculation.
        blokdat = False
        blokHarmon = 2
    End Sub
    ''' <summary>
    ''' Only conjunction mode shows fraGraficzne and enables fraZakres. Otherwise fraMidpunkty is
    ''' shown, enabled only while optMidpunkty is checked, and checkboxes 12 and 13 are disabled.
    ''' The frmAstrolog title is chosen from horoskop and the selected option.
    ''' </summary>
    Private Sub SprawdzChecki()
        fraGraficzne.Visible = optKoniunkcje.Checked
        fraZakres.Enabled = optKoniunkcje.Checked
        fraMidpunkty.Visible = Not optKoniunkcje.Checked
        fraMidpunkty.Enabled = optMidpunkty.Checked
        chkLinie.Enabled = Not optKoniunkcje.Checked
        If Not optKoniunkcje.Checked Then
            fraGraficzne.Enabled = False
            ' A horoskop of "okresharmontra" selects the transit wording, and any other value gets
            ' the direction wording.
            If horoskop = "okresharmontra" Then
                fraTabelaryczne.Text = "Wybór planet tranzytujących"
            Else
                fraTabelaryczne.Text = "Wybór planet dyrekcyjnych"
            End If
            chkPlaneta12.Enabled = False
            chkPlaneta13.Enabled = False
            ' If neither optPlanety nor optMidpunkty is checked, the frmAstrolog title is left as
            ' it was.
            If optPlanety.Checked Then
                If horoskop = "okresharmontra" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE DO PLANET NATALNYCH"
                Else
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE GRAFICZNE DO PLANET NATALNYCH"
                End If
            ElseIf optMidpunkty.Checked Then
                If horoskop = "okresharmontra" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE DO PLANET I MIDPUNKTÓW NATALNYCH"
                Else
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE GRAFICZNE DO PLANET I MIDPUNKTÓW NATALNYCH"
                End If
            End If
        Else
            If optKoniunkcje.Checked Then
                fraTabelaryczne.Text = "Planety tworzące midpunkty natalne"
                fraGraficzne.Enabled = True
                If horoskop = "okresharmontra" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE KONIUNKCJE TRANZYTOWE DO MIDPUNKTÓW NATALNYCH"
                Else
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE KONIUNKCJE DYREKCYJNE DO MIDPUNKTÓW NATALNYCH"
                End If
            Else
                If horoskop = "okresharmontra" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE"
                ElseIf horoskop = "okresharmondyrpry" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE GRAFICZNE DYREKCJE PRYMARNE"
                ElseIf horoskop = "okresharmondyrsol" Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE GRAFICZNE ŁUKU SOLARNEGO"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' All six cycle options start disabled, and only the branch for the current chart type
    ''' re-enables some of them. A selection can therefore sit on a disabled option until the
    ''' fallback below moves it.
    ''' </summary>
    Private Sub SprawdzCykl()
        opt100letni.Enabled = False
        opt25letni.Enabled = False
        opt12letni.Enabled = False
        optRoczny.Enabled = False
        optMiesięczny.Enabled = False
        optDzienny.Enabled = False
        ' Transit charts outside conjunction mode: if no planet checkbox is ticked, nothing is
        ' enabled and the method returns before SprawdzDaty.
        If Not optKoniunkcje.Checked And horoskop = "okresharmontra" Then
            optDzienny.Enabled = chkPlaneta0.Checked Or chkPlaneta1.Checked Or chkPlaneta2.Checked Or chkPlaneta3.Checked Or chkPlaneta4.Checked Or chkPlaneta5.Checked Or chkPlaneta6.Checked Or chkPlaneta7.Checked Or chkPlaneta8.Checked Or chkPlaneta9.Checked Or chkPlaneta10.Checked Or chkPlaneta11.Checked Or chkPlaneta12.Checked Or chkPlaneta13.Checked Or chkPlaneta14.Checked Or chkPlaneta15.Checked Or chkPlaneta16.Checked
            If optDzienny.Enabled = True Then
                optMiesięczny.Enabled = Not chkPlaneta12.Checked And Not chkPlaneta13.Checked
                optRoczny.Enabled = Not chkPlaneta1.Checked And Not chkPlaneta12.Checked And Not chkPlaneta13.Checked
                ' And binds tighter than Or, so the exclusion reads (planet 4 and har > 8) or
                ' (planet 5 and har > 16). With har = 10, ticking planet 4 disables the 12-year
                ' cycle, while ticking planet 5 alone does not.
                opt12letni.Enabled = Not chkPlaneta0.Checked And Not chkPlaneta1.Checked And Not chkPlaneta2.Checked And Not chkPlaneta3.Checked And Not (chkPlaneta4.Checked And har > 8 Or chkPlaneta5.Checked And har > 16) And Not chkPlaneta12.Checked And Not chkPlaneta13.Checked
                opt25letni.Enabled = Not chkPlaneta0.Checked And Not chkPlaneta1.Checked And Not chkPlaneta2.Checked And Not chkPlaneta3.Checked And Not chkPlaneta4.Checked And Not chkPlaneta5.Checked And Not (chkPlaneta6.Checked And har > 16) And Not chkPlaneta12.Checked And Not chkPlaneta13.Checked
                ' The 100-year cycle is stricter. It is disabled by planet 6 with har above 4, by
                ' planets 7, 15 or 16 with har above 8, or by planet 8 with har above 16.
                opt100letni.Enabled = Not chkPlaneta0.Checked And Not chkPlaneta1.Checked And Not chkPlaneta2.Checked And Not chkPlaneta3.Checked And Not chkPlaneta4.Checked And Not chkPlaneta5.Checked And Not (chkPlaneta6.Checked And har > 4 Or (chkPlaneta7.Checked Or chkPlaneta15.Checked Or chkPlaneta16.Checked) And har > 8 Or chkPlaneta8.Checked And har > 16) And Not chkPlaneta12.Checked And Not chkPlaneta13.Checked
                ' Fallback: planets 12 or 13 force the daily cycle. A multi-year choice is moved
                ' down the chain of 25-year, 12-year, yearly and monthly according to which
                ' options are enabled. A checked but disabled 100-year option moves to 25-year
                ' when that is enabled.
                If chkPlaneta12.Checked Or chkPlaneta13.Checked Then
                    optDzienny.Checked = True
                ElseIf opt100letni.Checked Or opt25letni.Checked Or opt12letni.Checked Then
                    If opt100letni.Enabled = False And opt100letni.Checked = True And opt25letni.Enabled = True Then
                        opt25letni.Checked = True
                    ElseIf opt25letni.Enabled = False And opt12letni.Enabled = True Then
                        opt12letni.Checked = True
                    ElseIf opt12letni.Enabled = False And optRoczny.Enabled = True Then
                        optRoczny.Checked = True
                    ElseIf optRoczny.Enabled = False Then
                        optMiesięczny.Checked = True
                    End If
                ElseIf (optRoczny.Checked = True And optRoczny.Enabled = False) Or (optDzienny.Checked = True And optDzienny.Enabled = False) Then
                    optMiesięczny.Checked = True
                End If
                ' SprawdzLinie runs only on this transit path, after the cycle selection has
                ' settled.
                SprawdzLinie()
            Else
                Exit Sub
            End If
        ElseIf Not optKoniunkcje.Checked And horoskop.Substring(0, 14) = "okresharmondyr" Then
            opt12letni.Enabled = True
            opt25letni.Enabled = True
            opt100letni.Enabled = True
            If opt12letni.Checked = False And opt25letni.Checked = False And opt100letni.Checked = False Then
                opt12letni.Checked = True
            End If
        ElseIf horoskop.Substring(0, 14) = "okresharmondyr" Then
            optRoczny.Enabled = True
            opt12letni.Enabled = True
            opt25letni.Enabled = True
            If optRoczny.Checked = False And opt12letni.Checked = False And opt25letni.Checked = False Then
                optRoczny.Checked = True
            End If
        Else
            ' Remaining case, transit conjunctions: the daily cycle needs one of optPlaneta0 to
            ' optPlaneta5. optPlaneta1 excludes the monthly cycle and forces daily. Otherwise
            ' monthly is selected unless daily is both enabled and checked.
            optDzienny.Enabled = optPlaneta0.Checked Or optPlaneta1.Checked Or optPlaneta2.Checked Or optPlaneta3.Checked Or optPlaneta4.Checked Or optPlaneta5.Checked
            optMiesięczny.Enabled = Not optPlaneta1.Checked
            If optPlaneta1.Checked Then
                optDzienny.Checked = True
            ElseIf (optDzienny.Enabled = False) Or (optDzienny.Checked = False) Then
                optMiesięczny.Checked = True
            End If
        End If
        ' grafik here is the value left by the previous SprawdzDaty call. blokdat is cleared first
        ' so that SprawdzDaty does not stop at its re-entry guard.
        fraOkres.Enabled = optRoczny.Checked Or (optMiesięczny.Checked And grafik)
        blokdat = False
        SprawdzDaty()
    End Sub
End Class
