' Keeps a start date picker (DataP) and an end date picker (DataK) consistent with the selected
' cycle or period option, and rescales the form and its grouped controls whenever their size
' changes. Each date handler compares the picker's new value with the previous day, month and year
' held in Deklar (dp/mp/yp for the start, dk/mk/yk for the end) to tell which field was stepped.
' It then reverts, snaps or wraps that picker and moves the other picker so the range fits the
' mode. Where a month-dependent day is needed, the handlers set Deklar.m and Deklar.y, call
' verdat, and read the day from Deklar.wd. A shared blokdat flag makes the nested ValueChanged
' events raised by these assignments do nothing. The resize handlers multiply the stored base
' geometry in kartaL/T/W/H/F by Deklar.skalaX and skalaY.
Partial Public Class frmHarmontra
    Inherits Form

    ''' <summary>
    ''' Exactly one branch runs per outer call. Each branch is picked by the active mode
    ''' (Deklar.grafik plus option buttons) and by which stored component differs from the picker.
    ''' Afterwards the final values of both pickers are written back to Deklar, so the next change
    ''' is compared against them.
    ''' </summary>
    Private Sub DataP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataP.ValueChanged
        ' Every assignment to DataP.Value or DataK.Value below raises ValueChanged again. The flag
        ' turns those nested calls into no-ops, so only this outermost call adjusts dates and
        ' stores them.
        If blokdat = False Then
            blokdat = True
            ' In modes without day-level choice, a change of the day alone (month and year equal
            ' to the stored ones) is undone. For example, with stored 15 March 2020, stepping the
            ' day to 16 puts DataP back to 15 March 2020.
            If Not ((Deklar.grafik = True And optDzienny.Checked = True) Or (Deklar.grafik = False And (optDzień.Checked = True Or optOkreslony.Checked = True))) And Deklar.dp <> DataP.Value.Day And _
               Deklar.mp = DataP.Value.Month And Deklar.yp = DataP.Value.Year Then
                DataP.Value = New DateTime(Deklar.yp, Deklar.mp, Deklar.dp)
            ElseIf Not ((Deklar.grafik = True And optMiesięczny.Checked = True) Or (Deklar.grafik = False And (optMiesiąc.Checked = True Or optOkreslony.Checked = True))) And Deklar.mp <> DataP.Value.Month Then
                DataP.Value = New DateTime(Deklar.yp, Deklar.mp, Deklar.dp)
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And Deklar.dp <> DataP.Value.Day Then
                Deklar.m = Deklar.mp
                Deklar.y = Deklar.yp
                verdat()
                If (Deklar.mp <> DataP.Value.Month Or Deklar.yp <> DataP.Value.Year) And Deklar.dp = DataP.Value.Day Then
                    DataP.Value = New DateTime(Deklar.yp, Deklar.mp, Deklar.dp)
                ElseIf Deklar.dp <> DataP.Value.Day Then
                    ' When the previous day was strictly between 1 and the stored month's wd day,
                    ' the step stayed inside the month and no wrap is assumed.
                    If Deklar.dp > 1 And Deklar.dp < Deklar.wd Then
                        DataP.Value = New DateTime(DataP.Value.Year, DataP.Value.Month, DataP.Value.Day)
                        Deklar.dp = DataK.Value.Day
                    ElseIf Deklar.dp = Deklar.wd And DataP.Value.Day = 1 Then
                        If Deklar.mp < 12 Then
                            DataP.Value = New DateTime(DataP.Value.Year, DataP.Value.Month + 1, 1)
                        Else
                            DataP.Value = New DateTime(DataP.Value.Year + 1, 1, 1)
                        End If
                    ElseIf Deklar.dp = 1 And DataP.Value.Day > 27 Then
                        If Deklar.mp > 1 Then
                            Deklar.m = Deklar.mp - 1
                            Deklar.y = DataP.Value.Year
                            verdat()
                            DataP.Value = New DateTime(DataP.Value.Year, Deklar.mp - 1, Deklar.wd)
                        End If
                    End If
                ElseIf Deklar.mp <> DataP.Value.Month Then
                    ' Month wrap from December to January inside the picker keeps the year, so the
                    ' year is raised by one and the stored day is kept.
                    If Deklar.mp = 12 And DataP.Value.Month = 1 Then
                        DataP.Value = New DateTime(DataP.Value.Year + 1, 1, Deklar.dp)
                    ElseIf Deklar.mp = 1 And DataK.Value.Month = 12 Then
                        DataP.Value = New DateTime(DataP.Value.Year - 1, 1, Deklar.dp)
                    End If
                ElseIf Deklar.yp <> DataP.Value.Year Then
                    If Deklar.mp = 2 Then
                        Deklar.m = Deklar.mp
                        Deklar.y = DataP.Value.Year
                        verdat()
                        DataP.Value = New DateTime(DataP.Value.Year - 1, Deklar.mp, Deklar.wd)
                    Else
                        DataP.Value = New DateTime(DataP.Value.Year - 1, Deklar.mp, Deklar.dp)
                    End If
                End If
                ' After the start moves, the end is pushed forward so it never precedes the start.
                ' This applies to the same month with a later start day, or to a later start month
                ' or year. For example, DataP 20 May with DataK 10 May sets DataK to 20 May.
                If DataP.Value.Year = DataK.Value.Year And DataP.Value.Month = DataK.Value.Month And DataP.Value.Day > DataK.Value.Day Then
                    DataK.Value = New DateTime(DataP.Value.Year, DataP.Value.Month, DataP.Value.Day)
                ElseIf DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    DataK.Value = New DateTime(DataP.Value.Year, DataP.Value.Month, DataP.Value.Day)
                End If
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And Deklar.mp <> DataP.Value.Month Then
                If Deklar.mp = 12 And DataP.Value.Month = 1 Then
                    DataP.Value = New DateTime(DataP.Value.Year + 1, 1, 1)
                ElseIf Deklar.mp = 1 And DataP.Value.Month = 12 Then
                    DataP.Value = New DateTime(DataP.Value.Year - 1, 12, 1)
                End If
                If DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    DataK.Value = New DateTime(DataP.Value.Year, DataP.Value.Month, DataP.Value.Day)
                ElseIf DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    Deklar.m = DataP.Value.Month
                    Deklar.y = DataP.Value.Year
                    verdat()
                    DataK.Value = New DateTime(DataP.Value.Year, DataP.Value.Month, Deklar.wd)
                End If
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And Deklar.yp <> DataP.Value.Year Then
                If Deklar.mp <> DataP.Value.Month Then
                    DataP.Value = New DateTime(Deklar.yp, 1, 1)
                End If
                If DataP.Value.Year > DataK.Value.Year Then
                    DataK.Value = New DateTime(DataP.Value.Year, 12, 31)
                End If
            ElseIf Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "Roczny" Then
                If Deklar.yp <> DataP.Value.Year Then
                    ' The 9990 ceiling keeps the computed end year within the DateTime limit of
                    ' year 9999. At or above it, the start falls back to the 1st of the stored
                    ' month and year.
                    If DataP.Value.Year < 9990 Then
                        ' For a February end month, verdat is run for the end year so dk matches
                        ' that year. Deklar.m and Deklar.y are then set back to the start's month
                        ' and year.
                        If Deklar.mk = 2 Then
                            Deklar.m = Deklar.mk
                            Deklar.y = DataP.Value.Year + 1 + CShort(DataP.Value.Month = 1)
                            verdat()
                            Deklar.dk = Deklar.wd
                            Deklar.m = DataP.Value.Month
                            Deklar.y = DataP.Value.Year
                        End If
                        ' CShort(True) is -1 in VB, so the end year is start year + 1, or the
                        ' start year itself when the start month is January. Start March 2020
                        ' gives an end in 2021, while start January 2020 gives an end in 2020.
                        DataK.Value = New DateTime(DataP.Value.Year + 1 + CShort(DataP.Value.Month = 1), Deklar.mk, Deklar.dk)
                    Else
                        DataP.Value = New DateTime(Deklar.yp, Deklar.mp, 1)
                    End If
                ElseIf Deklar.mp <> DataP.Value.Month Then
                    ' For a new start month from 2 to 11, or December not reached from January,
                    ' the end becomes the wd day of the month before the start month, in DataK's
                    ' year. Moving the start to May runs verdat for April and sets DataK to
                    ' April's wd day.
                    If (DataP.Value.Month > 1 And DataP.Value.Month < 12) Or (DataP.Value.Month = 12 And Deklar.mp <> 1) Then
                        ' Stepping from January to February moves the end to 31 January of the
                        ' following year, and yk is refreshed at once.
                        If Deklar.mp = 1 And DataP.Value.Month = 2 Then
                            DataK.Value = New DateTime(DataK.Value.Year + 1, 1, 31)
                            Deklar.yk = DataK.Value.Year
                        Else
                            Deklar.m = DataP.Value.Month - 1
                            Deklar.y = DataK.Value.Year
                            verdat()
                            DataK.Value = New DateTime(DataK.Value.Year, Deklar.m, Deklar.wd)
                        End If
                    ElseIf DataP.Value.Month = 1 And Deklar.mp = 2 And DataP.Value.Year < 10000 Then
                        DataK.Value = New DateTime(DataK.Value.Year - 1, 12, 31)
                    ElseIf DataP.Value.Month = 12 And Deklar.mp = 1 And DataP.Value.Year < 10000 Then
                        DataP.Value = New DateTime(Deklar.yp - 1, 12, 1)
                        DataK.Value = New DateTime(DataK.Value.Year, 11, 30)
                    ElseIf DataP.Value.Month = 1 And DataP.Value.Year < 10000 Then
                        DataP.Value = New DateTime(Deklar.yp + 1, 1, 1)
                        Deklar.yp = DataP.Value.Year
                        DataK.Value = New DateTime(Deklar.yp, 12, 31)
                    Else
                        DataP.Value = New DateTime(Deklar.yp, Deklar.mp, 1)
                    End If
                End If
            ElseIf Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "10 - letni" Then
                If Deklar.yp <> DataP.Value.Year Then
                    If DataP.Value.Year < 9990 Then
                        If Deklar.mk = 2 Then
                            Deklar.m = Deklar.mk
                            Deklar.y = DataP.Value.Year + 10
                            verdat()
                            Deklar.dk = Deklar.wd
                            Deklar.m = DataP.Value.Month
                            Deklar.y = DataP.Value.Year
                        End If
                        DataK.Value = New DateTime(DataP.Value.Year + 10 + CShort(DataP.Value.Month = 1), Deklar.mk, Deklar.dk)
                    Else
                        DataP.Value = New DateTime(Deklar.yp, Deklar.mp, 1)
                    End If
                ElseIf Deklar.mp <> DataP.Value.Month Then
                    If (DataP.Value.Month > 1 And DataP.Value.Month < 12) Or (DataP.Value.Month = 12 And Deklar.mp <> 1) Then
                        If Deklar.mp = 1 And DataP.Value.Month = 2 Then
                            DataK.Value = New DateTime(DataK.Value.Year + 1, 1, 31)
                            Deklar.yk = DataK.Value.Year
                        Else
                            Deklar.m = DataP.Value.Month - 1
                            Deklar.y = DataK.Value.Year
                            verdat()
                            DataK.Value = New DateTime(DataK.Value.Year, Deklar.m, Deklar.wd)
                        End If
                    ElseIf DataP.Value.Month = 1 And Deklar.mp = 2 And DataP.Value.Year < 9991 Then
                        DataK.Value = New DateTime(DataK.Value.Year - 1, 12, 31)
                    ElseIf DataP.Value.Month = 12 And Deklar.mp = 1 And DataP.Value.Year < 9991 Then
                        DataP.Value = New DateTime(Deklar.yp - 1, 12, 1)
                        DataK.Value = New DateTime(DataK.Value.Year, 11, 30)
                    ElseIf DataP.Value.Month = 1 And DataP.Value.Year < 9990 Then
                        DataP.Value = New DateTime(Deklar.yp + 1, 1, 1)
                        Deklar.yp = DataP.Value.Year
                        ' Arriving at January starts a new span from 1 January to 31 December nine
                        ' years later.
                        DataK.Value = New DateTime(Deklar.yp + 9, 12, 31)
                    Else
                        DataP.Value = New DateTime(Deklar.yp, Deklar.mp, 1)
                    End If
                End If
            ElseIf Deklar.grafik = True And opt12letni.Checked = True Then
                If DataP.Value.Year < 9988 Then
                    DataK.Value = New DateTime(DataP.Value.Year + 11, 12, 31)
                Else
                    DataP.Value = New DateTime(DataK.Value.Year - 11, 1, 1)
                End If
            ElseIf Deklar.grafik = True And opt25letni.Checked = True Then
                If DataP.Value.Year < 9975 Then
                    DataK.Value = New DateTime(DataP.Value.Year + 24, 12, 31)
                Else
                    DataP.Value = New DateTime(DataK.Value.Year - 24, 1, 1)
                End If
            ElseIf (Deklar.grafik = True And opt100letni.Checked = True) Or (Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "100 - letni") Then
                If Deklar.mp <> DataP.Value.Month Then
                    DataP.Value = New DateTime(Deklar.yp, 1, 1)
                Else
                    If DataP.Value.Year < 9900 Then
                        DataK.Value = New DateTime(DataP.Value.Year + 99, 12, 31)
                    Else
                        DataP.Value = New DateTime(DataK.Value.Year - 99, 1, 1)
                    End If
                End If
            End If
            ' Both pickers are stored, whatever branch ran, so later comparisons see the settled
            ' values. The weekday pickers then mirror the two dates.
            Deklar.dp = DataP.Value.Day
            Deklar.dk = DataK.Value.Day
            Deklar.mp = DataP.Value.Month
            Deklar.mk = DataK.Value.Month
            Deklar.yp = DataP.Value.Year
            Deklar.yk = DataK.Value.Year
            DzienTygodniaP.Value = DataP.Value
            DzienTygodniaK.Value = DataK.Value
            blokdat = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors DataP_ValueChanged for the end picker. It compares against the stored dk/mk/yk,
    ''' snaps or wraps the end, and pulls DataP back whenever the end would fall before the start.
    ''' </summary>
    Private Sub DataK_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataK.ValueChanged
        If blokdat = False Then
            blokdat = True
            ' A day-only change of the end is undone in modes without day-level choice. For
            ' example, stored 30 April stepped to 29 April returns to 30 April.
            If Not ((Deklar.grafik = True And optDzienny.Checked = True) Or (Deklar.grafik = False And (optDzień.Checked = True Or optOkreslony.Checked = True))) And Deklar.dk <> DataK.Value.Day And _
               Deklar.mk = DataK.Value.Month And Deklar.yk = DataK.Value.Year Then
                DataK.Value = New DateTime(Deklar.yk, Deklar.mk, Deklar.dk)
            ElseIf Not ((Deklar.grafik = True And optMiesięczny.Checked = True) Or (Deklar.grafik = False And (optMiesiąc.Checked = True Or optOkreslony.Checked = True))) And Deklar.mk <> DataK.Value.Month Then
                DataK.Value = New DateTime(Deklar.yk, Deklar.mk, Deklar.dk)
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And Deklar.dk <> DataK.Value.Day Then
                Deklar.m = Deklar.mk
                Deklar.y = Deklar.yk
                verdat()
                If (Deklar.mk <> DataK.Value.Month Or Deklar.yk <> DataK.Value.Year) And Deklar.dk = DataK.Value.Day Then
                    DataK.Value = New DateTime(Deklar.yk, Deklar.mk, Deklar.dk)
                ElseIf Deklar.dk <> DataK.Value.Day Then
                    If Deklar.dk > 1 And Deklar.dk < Deklar.wd Then
                        DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, DataK.Value.Day)
                        Deklar.dk = DataK.Value.Day
                    ElseIf Deklar.dk = Deklar.wd And DataK.Value.Day = 1 Then
                        If Deklar.mk < 12 Then
                            DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month + 1, 1)
                        Else
                            DataK.Value = New DateTime(DataK.Value.Year + 1, 1, 1)
                        End If
                    ElseIf Deklar.dk = 1 And DataK.Value.Day > 27 Then
                        If Deklar.mk > 1 Then
                            Deklar.m = Deklar.mk - 1
                            Deklar.y = DataK.Value.Year
                            verdat()
                            DataK.Value = New DateTime(DataK.Value.Year, Deklar.mk - 1, Deklar.wd)
                        End If
                    End If
                ElseIf Deklar.mk <> DataK.Value.Month Then
                    If Deklar.mk = 12 And DataK.Value.Month = 1 Then
                        DataK.Value = New DateTime(DataK.Value.Year + 1, 1, Deklar.dk)
                    ElseIf Deklar.mk = 1 And DataK.Value.Month = 12 Then
                        DataK.Value = New DateTime(DataK.Value.Year - 1, 1, Deklar.dk)
                    End If
                ElseIf Deklar.yk <> DataK.Value.Year Then
                    If Deklar.mk = 2 Then
                        Deklar.m = Deklar.mk
                        Deklar.y = DataK.Value.Year
                        verdat()
                        DataK.Value = New DateTime(DataK.Value.Year - 1, Deklar.mk, Deklar.wd)
                    Else
                        DataK.Value = New DateTime(DataK.Value.Year - 1, Deklar.mk, Deklar.dk)
                    End If
                End If
                ' When the end now precedes the start, the start is set equal to the end.
                If DataP.Value.Year = DataK.Value.Year And DataP.Value.Month = DataK.Value.Month And DataP.Value.Day > DataK.Value.Day Then
                    DataP.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, DataK.Value.Day)
                ElseIf DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    DataP.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, DataK.Value.Day)
                End If
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And Deklar.mk <> DataK.Value.Month Then
                If Deklar.mk = 12 And DataK.Value.Month = 1 Then
                    DataK.Value = New DateTime(DataK.Value.Year + 1, 1, 31)
                ElseIf Deklar.mk = 1 And DataK.Value.Month = 12 Then
                    DataK.Value = New DateTime(DataK.Value.Year - 1, 12, 31)
                Else
                    Deklar.m = DataK.Value.Month
                    Deklar.y = DataK.Value.Year
                    verdat()
                    DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, Deklar.wd)
                End If
                If DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    DataP.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, DataK.Value.Day)
                ElseIf DataP.Value.Year > DataK.Value.Year Or (DataP.Value.Year = DataK.Value.Year And DataP.Value.Month > DataK.Value.Month) Then
                    DataP.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, 1)
                End If
            ElseIf Deklar.grafik = False And optOkreslony.Checked = True And optRok.Checked = True Then
                If Deklar.mk <> DataK.Value.Month Then
                    DataK.Value = New DateTime(Deklar.yk, 12, 31)
                End If
                If DataP.Value.Year > DataK.Value.Year Then
                    DataP.Value = New DateTime(DataK.Value.Year, 1, 1)
                End If
            ElseIf Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "Roczny" Then
                ' For a year change of a February end, dk is recomputed for the new year. Years up
                ' to 1752 are refused, and the stored end is restored.
                If Deklar.yk <> DataK.Value.Year Then
                    If DataK.Value.Month = 2 Then
                        Deklar.m = DataK.Value.Month
                        Deklar.y = DataK.Value.Year
                        verdat()
                        Deklar.dk = Deklar.wd
                    End If
                    If DataK.Value.Year > 1752 Then
                        DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, Deklar.dk)
                        ' The start is kept one year before the end, on day 1 of the start's own
                        ' month.
                        DataP.Value = New DateTime(DataK.Value.Year - 1, DataP.Value.Month, 1)
                    Else
                        DataK.Value = New DateTime(Deklar.yk, Deklar.mk, Deklar.dk)
                    End If
                ElseIf Deklar.mk <> DataK.Value.Month Then
                    ' verdat runs for the new end month, so Deklar.wd gives its closing day.
                    Deklar.m = DataK.Value.Month
                    Deklar.y = DataK.Value.Year
                    verdat()
                    ' For end months 2 to 11, the start moves to the 1st of the month after the
                    ' end month, in the start's year. The end gets the wd day. For example, end
                    ' moved to June gives a start of 1 July.
                    If DataK.Value.Month < 12 And DataK.Value.Month > 1 Then
                        DataP.Value = New DateTime(DataP.Value.Year, DataK.Value.Month + 1, 1)
                        DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, Deklar.wd)
                    ElseIf DataK.Value.Year > 1752 Then
                        If DataK.Value.Month = 1 Then
                            DataK.Value = New DateTime(Deklar.yk + 1, 1, 31)
                            Deklar.yk = Data.Value.Year
                            DataP.Value = New DateTime(Deklar.yp, 2, 1)
                        ElseIf DataK.Value.Month = 12 Then
                            DataP.Value = New DateTime(DataK.Value.Year, 1, 1)
                        End If
                    Else
                        ' For end years up to 1752, the end becomes 31 December of the start's
                        ' year.
                        DataK.Value = New DateTime(DataP.Value.Year, 12, 31)
                    End If
                End If
            ElseIf Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "10 - letni" Then
                ' Decade mode for the end: after a valid year change, the start moves to nine
                ' years before the end, in the stored start month, on day 1. Years up to 1761 are
                ' refused.
                If Deklar.yk <> DataK.Value.Year Then
                    If DataK.Value.Month = 2 Then
                        Deklar.m = DataK.Value.Month
                        Deklar.y = DataK.Value.Year
                        verdat()
                        Deklar.dk = Deklar.wd
                    End If
                    If DataK.Value.Year > 1761 Then
                        DataP.Value = New DateTime(DataK.Value.Year - 9, Deklar.mp, 1)
                        DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, Deklar.dk)
                    Else
                        DataK.Value = New DateTime(Deklar.yk, Deklar.mk, Deklar.dk)
                    End If
                ElseIf Deklar.mk <> DataK.Value.Month Then
                    Deklar.m = DataK.Value.Month
                    Deklar.y = DataK.Value.Year
                    verdat()
                    If DataK.Value.Month < 12 And DataK.Value.Month > 1 Then
                        DataP.Value = New DateTime(DataP.Value.Year, DataK.Value.Month + 1, 1)
                        DataK.Value = New DateTime(DataK.Value.Year, DataK.Value.Month, Deklar.wd)
                    ElseIf DataK.Value.Year > 1761 Then
                        If DataK.Value.Month = 1 Then
                            DataK.Value = New DateTime(Deklar.yk + 1, 1, 31)
                            Deklar.yk = Data.Value.Year
                            DataP.Value = New DateTime(Deklar.yp, 2, 1)
                        ElseIf DataK.Value.Month = 12 Then
                            DataP.Value = New DateTime(DataK.Value.Year - 9, 1, 1)
                        End If
                    Else
                        DataK.Value = New DateTime(DataP.Value.Year + 9, 12, 31)
                    End If
                End If
            ElseIf Deklar.grafik = True And opt12letni.Checked = True Then
                ' The 12-year chart derives the start as 1 January, eleven years before the end,
                ' when the end year is above 1763. End 2011 gives a start of 1 Jan 2000.
                If DataK.Value.Year > 1763 Then
                    DataP.Value = New DateTime(DataK.Value.Year - 11, 1, 1)
                Else
                    DataK.Value = New DateTime(DataP.Value.Year + 11, 12, 31)
                End If
            ElseIf Deklar.grafik = True And opt25letni.Checked = True Then
                ' The 25-year chart uses 24 years and the bound 1776.
                If DataK.Value.Year > 1776 Then
                    DataP.Value = New DateTime(DataK.Value.Year - 24, 1, 1)
                Else
                    DataK.Value = New DateTime(DataP.Value.Year + 24, 12, 31)
                End If
            ElseIf (Deklar.grafik = True And opt100letni.Checked = True) Or (Deklar.grafik = False And optDowolny.Checked = True And optDowolny.Text = "100 - letni") Then
                ' In the 100-year mode, a month change of the end resets it to 31 December of the
                ' stored year. Otherwise the start is set 99 years before the end, when the end
                ' year is above 1851.
                If Deklar.mk <> DataK.Value.Month Then
                    DataK.Value = New DateTime(Deklar.yk, 12, 31)
                Else
                    If DataK.Value.Year > 1851 Then
                        DataP.Value = New DateTime(DataK.Value.Year - 99, 1, 1)
                    Else
                        DataK.Value = New DateTime(DataP.Value.Year + 99, 12, 31)
                    End If
                End If
            End If
            ' Stores the settled values of both pickers and mirrors them to the weekday pickers,
            ' then releases the guard.
            Deklar.dp = DataP.Value.Day
            Deklar.dk = DataK.Value.Day
            Deklar.mp = DataP.Value.Month
            Deklar.mk = DataK.Value.Month
            Deklar.yp = DataP.Value.Year
            Deklar.yk = DataK.Value.Year
            DzienTygodniaP.Value = DataP.Value
            DzienTygodniaK.Value = DataK.Value
            blokdat = False
        End If
    End Sub

    ''' <summary>
    ''' The fifteen controls are placed in a fixed order, so index m lines up with entries 0 to 14
    ''' of the kartaL/T/W/H/F base arrays. The form is sized from frmAstrolog on every resize.
    ''' </summary>
    Private Sub frmHarmontra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim tabkontrolki(14) As Control
        tabkontrolki(0) = fraPrezentacja
        tabkontrolki(1) = fraPrezentacjaTabelaryczna
        tabkontrolki(2) = fraPrezentacjaGraficzna
        tabkontrolki(3) = fraTabelaryczne
        tabkontrolki(4) = fraMidpunkty
        tabkontrolki(5) = fraGraficzne
        tabkontrolki(6) = fraCykl
        tabkontrolki(7) = fraZakres
        tabkontrolki(8) = fraCyklOkres
        tabkontrolki(9) = fraOkresCzasu
        tabkontrolki(10) = fraData
        tabkontrolki(11) = fraOkres
        tabkontrolki(12) = cmdAnuluj
        tabkontrolki(13) = chkKalendarz
        tabkontrolki(14) = cmdOk
        Deklar.forma = "Harmontra"
        txtHarmon1.Value = Deklar.har
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' Scale factors are the current form size over a 990 by 667 base. For example, a width of
        ' 1980 gives skalaX 2. skalaF takes the smaller of the two. Without lupka both scales are
        ' forced to 1, and skalaF is left as it was.
        If Deklar.lupka = True Then
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 667
            If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If
        ' This runs only when both blokuj and lupka are True. It makes the form an MDI child of
        ' frmAstrolog, hides that parent by setting its opacity to 0, starts its timer, and calls
        ' wczytajHarmonTraLocal.
        If blokuj = True And Deklar.lupka = True Then
            MdiParent = frmAstrolog
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajHarmonTraLocal()
        End If
        ' Deklar.zmianaRozmiaru is True when lupka differs from the value skalaFormy held after
        ' the last completed rescale.
        Deklar.zmianaRozmiaru = Deklar.lupka <> skalaFormy
        ' At scale 1 after a lupka toggle, only the background image is cleared, and no control is
        ' repositioned.
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka = True And Deklar.zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
        ElseIf Not (Deklar.skalaX = 0 Or Deklar.skalaY = 0 Or (skalaFormy = Deklar.lupka And Deklar.zmianaRozmiaru = False)) Then
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
            If blokuj = False Then
                Dim m As Short = 0
                ' Each control is rebuilt from its base geometry. The font size scales with skalaY
                ' only, so a base size of 8 at skalaY 1.5 becomes 12.
                Do Until m > 14
                    tabkontrolki(m).Left = kartaL(m) * Deklar.skalaX
                    tabkontrolki(m).Top = kartaT(m) * Deklar.skalaY
                    tabkontrolki(m).Width = kartaW(m) * Deklar.skalaX
                    tabkontrolki(m).Height = kartaH(m) * Deklar.skalaY
                    tabkontrolki(m).Font = New Font(tabkontrolki(m).Font.Name, kartaF(m) * Deklar.skalaY, tabkontrolki(m).Font.Style, tabkontrolki(m).Font.Unit)
                    m += 1
                Loop
            End If
            ' The background image is restored only at unit scale or when both scales exceed 1. It
            ' also requires wejscie to be False and the chosen background to differ from the 64,
            ' 64, 64 grey.
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And ((Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo3
            ' Completion is recorded only for unit scale or both scales above 1. With any scale
            ' below 1, zmianaRozmiaru stays set, so the next resize rescales again.
            If (Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1) Then
                Deklar.zmianaRozmiaru = False
                skalaFormy = Deklar.lupka
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting the frame's size in the form loop raises this handler. The handler then places the
    ''' six cycle option buttons from base entries 25 to 30.
    ''' </summary>
    Private Sub fraCykl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraCykl.Resize
        Dim tabkontrolki(5) As Control
        tabkontrolki(0) = optDzienny
        tabkontrolki(1) = optMiesięczny
        tabkontrolki(2) = optRoczny
        tabkontrolki(3) = opt12letni
        tabkontrolki(4) = opt25letni
        tabkontrolki(5) = opt100letni
        If blokuj = False Then
            Dim n As Short = 0
            Do Until n > 5
                tabkontrolki(n).Left = kartaL(n + 25) * Deklar.skalaX
                tabkontrolki(n).Top = kartaT(n + 25) * Deklar.skalaY
                tabkontrolki(n).Width = kartaW(n + 25) * Deklar.skalaX
                tabkontrolki(n).Height = kartaH(n + 25) * Deklar.skalaY
                tabkontrolki(n).Font = New Font(tabkontrolki(n).Font.Name, kartaF(n + 25) * Deklar.skalaY, tabkontrolki(n).Font.Style, tabkontrolki(n).Font.Unit)
                n += 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Places the three period option buttons from base entries 94 to 96. It applies the same
    ''' scaling as the form and leaves them alone while blokuj is True.
    ''' </summary>
    Private Sub fraCyklOkres_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraCyklOkres.Resize
        Dim tabkontrolki(2) As Control
        tabkontrolki(0) = optDzień
        tabkontrolki(1) = optMiesiąc
        tabkontrolki(2) = optRok
        If blokuj = False Then
            Dim n As Short = 0
            Do Until n > 2
                tabkontrolki(n).Left = kartaL(n + 94) * Deklar.skalaX
                tabkontrolki(n).Top = kartaT(n + 94) * Deklar.skalaY
                tabkontrolki(n).Width = kartaW(n + 94) * Deklar.skalaX
                tabkontrolki(n).Height = kartaH(n + 94) * Deklar.skalaY
                tabkontrolki(n).Font = New Font(tabkontrolki(n).Font.Name, kartaF(n + 94) * Deklar.skalaY, tabkontrolki(n).Font.Style, tabkontrolki(n).Font.Unit)
                n += 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Places the nine date labels and pickers from base entries 100 to 108. It scales position and
    ''' size by skalaX and skalaY, and font size by skalaY alone.
    ''' </summary>
    Private Sub fraData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraData.Resize
        Dim tabkontrolki(8) As Control
        tabkontrolki(0) = lblData
        tabkontrolki(1) = lblPoczątek
        tabkontrolki(2) = lblDzieńTygodnia
        tabkontrolki(3) = Data
        tabkontrolki(4) = DataP
        tabkontrolki(5) = DataK
        tabkontrolki(6) = DzienTygodnia
        tabkontrolki(7) = DzienTygodniaP
        tabkontrolki(8) = DzienTygodniaK
        If blokuj = False Then
            Dim n As Short = 0
            Do Until n > 8
                tabkontrolki(n).Left = kartaL(n + 100) * Deklar.skalaX
                tabkontrolki(n).Top = kartaT(n + 100) * Deklar.skalaY
                tabkontrolki(n).Width = kartaW(n + 100) * Deklar.skalaX
                tabkontrolki(n).Height = kartaH(n + 100) * Deklar.skalaY
                tabkontrolki(n).Font = New Font(tabkontrolki(n).Font.Name, kartaF(n + 100) * Deklar.skalaY, tabkontrolki(n).Font.Style, tabkontrolki(n).Font.Unit)
                n += 1
            Loop
        End If
    End Sub

End Class
