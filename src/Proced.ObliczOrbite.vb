' Computes two timing results from shared module state. ObliczDomyProgresji turns the progression
' key in kluczSekTer into a progressed sidereal angle lc, reduces it to hours in lg and writes
' formatted sidereal-time text. ObliczOrbite steps through half-integer cycle numbers, computes a
' corrected day number jd for each one and labels the ones that fall in year yp on a month grid.
' Neither method takes inputs as parameters, so callers must set the module variables first, and
' the results are left in those variables. Both methods format numbers by taking the two
' characters of ng at position 2n+1.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Module Proced

    ''' <summary>
    ''' Leaves lc in degrees in [0,360) and lg in hours. The Naibod and Solar keys apply only when
    ''' aw is 2, 3 or 7; for any other aw with those keys, no branch matches and lc only gets
    ''' range-reduced.
    ''' </summary>
    Public Sub ObliczDomyProgresji()
        Dim str As String = Nothing

        If (aw = "2" Or aw = "3" Or aw = "7") And kluczSekTer = "Naibod" Then
            ' Naibod adds zet times a fixed daily rate to the base angle lcrad.
            lc = lcrad + zet * 0.98564733#
        ElseIf (aw = "2" Or aw = "3" Or aw = "7") And kluczSekTer = "Solar" Then
            ' jd must be set before uni and slonce run, because zet0 below combines their outputs
            ' sA and s.
            jd = jp
            uni()
            v = jd - 2451545.0#
            slonce()
            zet0 = sA(14) + s(1) - sA(1)
            ' Int rounds down, so negative angles wrap too: -30 becomes -30 - 360*(-1) = 330.
            zet0 = zet0 - 360 * Int(zet0 / 360)
            ' Tan is undefined at 90 and 270, so those angles are kept unchanged.
            If zet0 = 90 Or zet0 = 270 Then
                lc = zet0
            Else
                lc = Atan(Tan(zet0 * q) * Cos(eps)) / q
            End If
            ' Atan returns only -90 to 90, so the quadrant is restored. An angle between 90 and
            ' 270 gets 180 added, and a fourth-quadrant angle gets 360 added so that it stays
            ' positive.
            If (zet0 > 90 And zet0 < 270) Then
                lc = lc + 180
            ElseIf (zet0 > 270 And zet0 < 360) Then
                lc = lc + 360
            End If
        ElseIf kluczSekTer = "Time" Then
            ' The Time key adds lm plus g2 scaled by 15 to the current lc.
            lc = lc + lm + 15 * g2
        ElseIf kluczSekTer = "ArcRA" Then
            ' ArcRA saves the incoming lc in lepro, then adds its difference from lcpro and g0
            ' times the daily rate to lcrad.
            lepro = lc
            lc = lcrad + lepro - lcpro + g0 * 0.98564733
        ElseIf kluczSekTer = "RAMC361" Then
            lc = zet * 1.0027379092638518 + lcrad
        End If
        ' Wraps to [0,360) before converting to hours at 15 degrees per hour: 370 becomes 10, so
        ' lg = 0.6667.
        lc = lc - 360 * Int(lc / 360)
        lg = lc / 15
        If sc = "m" Then
            rownanieCzasu(1)
        End If

        ' For partnerProg the method stops here, with lc and lg set but the text, kome1 and lcpam
        ' left untouched.
        If horoskop = "partnerProg" Then
            Exit Sub
        End If
        ' Splits the hours into hours, minutes, seconds and thousandths. Example: lg = 5.5125
        ' gives x1 = 5 and y1 = 30.75; z2 = 45000 then splits into z1 = 45 seconds with z2 = 0.
        zet = lg
        x1 = CInt(Int(Abs(zet)))
        y1 = 60 * (Abs(zet) - x1)
        z2 = CInt(Int(1000 * (60 * (y1 - Int(y1)))))
        y1 = Int(y1)
        z1 = CInt(Int(z2 / 1000))
        z2 = CInt(Int(z2 - 1000 * z1))
        ' Pads the thousandths to three digits, so 7 becomes "007".
        If z2 = 0 Then
            str = "000"
        ElseIf z2 < 10 Then
            str = "00" & z2.ToString
        ElseIf z2 < 100 Then
            str = "0" & z2.ToString
        Else
            str = z2.ToString
        End If

        ' Truncation in the split can leave 60 seconds; this carries into minutes and then hours,
        ' and 24 hours wraps to 0.
        If z1 = 60 Then
            z1 = 0 : y1 = y1 + 1
            If y1 = 60 Then
                y1 = 0 : x1 = x1 + 1
                If x1 = 24 Then x1 = 0
            End If
        End If

        wyraz1 = "czas progresji " & databiez & " UT"
        wyraz2 = "czas gwiazdowy " & Mid(ng, 2 * x1 + 1, 2) & "h" & Mid(ng, CByte(2 * y1 + 1), 2) & "m" & Mid(ng, 2 * z1 + 1, 2) & "s" & str
        str = "cz.gw." & Mid(ng, 2 * x1 + 1, 2) & "h" & Mid(ng, CByte(2 * y1 + 1), 2) & "m" & Mid(ng, 2 * z1 + 1, 2) & "s" & str
        kome1 = kome1 & "  " & str
        ' lcpam receives the angle only on the path that also built the text.
        lcpam = lc
    End Sub

    ''' <summary>
    ''' Each pass advances nu by 0.5, so whole and half values alternate, and each kind uses its own
    ''' correction series.
    ''' </summary>
    Public Sub ObliczOrbite(ByVal graph As Graphics)
        Dim c, d, e, f, tg As Double
        Dim nu As Single

        Dim napo As Byte = Nothing

        ' Derives the first cycle number from year y at 13.2555 cycles per year.
        nu = Int((y - 1999.97#) * 13.2555)
        Do While y <= yp
            ' 1325.55 is 100 times the per-year factor, so tg grows by one for every 100 years'
            ' worth of nu.
            tg = nu / 1325.55
            jde = 2451534.6698 + 27.55454988 * nu - 0.0006886 * tg * tg - 1.098E-06 * tg * tg * tg + 5.2E-09 * tg * tg * tg * tg
            c = 171.9179 + 335.9106046 * nu - 0.010025 * tg * tg - 1.156E-05 * tg * tg * tg + 5.5E-08 * tg * tg * tg * tg
            ' The angles c, e and d are each wrapped to [0,360) before they feed the sine series.
            c = c - 360 * Int(c / 360)
            e = 347.3477 + 27.1577721 * nu - 0.0008323 * tg * tg - 1.0E-06 * tg * tg * tg
            e = e - 360 * Int(e / 360)
            d = 316.6109 + 364.5287911 * nu - 0.0125131 * tg * tg - 1.48E-05 * tg * tg * tg
            d = d - 360 * Int(d / 360)
            ' Whole nu uses the longer first series and half values use the second; the f value
            ' from either is added to jde.
            If nu = Int(nu) Then
                f = -1.6769 * Sin(2 * c * q) +
                    0.4589 * Sin(4 * c * q) -
                    0.1856 * Sin(6 * c * q) +
                    0.0883 * Sin(8 * c * q) +
                    (-0.0773 + 0.00019 * tg) * Sin((2 * c - e) * q) +
                    (0.0502 - 0.00013 * tg) * Sin(e * q) -
                    0.046 * Sin(10 * c * q) +
                    (0.0422 - 0.00011 * tg) * Sin((4 * c - e) * q) -
                    0.0256 * Sin((6 * c - e) * q) +
                    0.0253 * Sin(12 * c * q) +
                    0.0237 * Sin(c * q) +
                    0.0162 * Sin((8 * c - e) * q) -
                    0.0145 * Sin(14 * c * q) +
                    0.0129 * Sin(2 * d * q) -
                    0.0112 * Sin(3 * c * q) -
                    0.0104 * Sin((10 * c - e) * q) +
                    0.0086 * Sin(16 * c * q) +
                    0.0069 * Sin((12 * c - e) * q) +
                    0.0066 * Sin(5 * c * q) -
                    0.0053 * Sin(2 * (c + d) * q) -
                    0.0052 * Sin(18 * c * q) -
                    0.0046 * Sin((14 * c - e) * q) -
                    0.0041 * Sin(7 * c * q) +
                    0.004 * Sin((2 * c + e) * q) +
                    0.0032 * Sin(20 * c * q) -
                    0.0032 * Sin((c + e) * q) +
                    0.0031 * Sin((16 * c - e) * q) -
                    0.0029 * Sin((4 * c + e) * q) +
                    0.0027 * Sin(9 * c * q) +
                    0.0027 * Sin((4 * c + 2 * d) * q)
                f = f - 0.0027 * Sin(2 * (c - e) * q) +
                    0.0024 * Sin((4 * c - 2 * e) * q) -
                    0.0021 * Sin((6 * c - 2 * e) * q) -
                    0.0021 * Sin(22 * c * q) -
                    0.0021 * Sin((18 * c - e) * q) +
                    0.0019 * Sin((6 * c + e) * q) -
                    0.0018 * Sin(11 * c * q) -
                    0.0014 * Sin((8 * c + e) * q) -
                    0.0014 * Sin((4 * c - 2 * d) * q) -
                    0.0014 * Sin((6 * c + 2 * d) * q) +
                    0.0014 * Sin((3 * c + e) * q) -
                    0.0014 * Sin((5 * c + e) * q) +
                    0.0013 * Sin(13 * c * q) +
                    0.0013 * Sin((20 * c - e) * q) +
                    0.0011 * Sin((3 * c + 2 * e) * q) -
                    0.0011 * Sin((4 * c + 2 * d - 2 * e) * q) -
                    0.001 * Sin((c + 2 * e) * q) -
                    0.0009 * Sin((22 * c - e) * q) -
                    0.0008 * Sin(4 * d * q) +
                    0.0008 * Sin((6 * c - 2 * d) * q) +
                    0.0008 * Sin((2 * c - 2 * d + e) * q) +
                    0.0007 * Sin(2 * e * q) +
                    0.0007 * Sin((2 * d - e) * q) +
                    0.0007 * Sin((2 * c + 4 * d) * q) -
                    0.0006 * Sin(2 * (d - e) * q) -
                    0.0006 * Sin(2 * (c - d + e) * q)
                f = f + 0.0006 * Sin(24 * c * q) + 0.0005 * Sin(4 * (c - d) * q) + 0.0005 * Sin(2 * (c + e) * q) - 0.0004 * Sin((c - e) * q)
            Else
                f = 0.4392 * Sin(2 * c * q) +
                    0.0684 * Sin(4 * c * q) +
                    (0.0456 - 0.00011 * tg) * Sin(e * q) +
                    (0.0426 - 0.00011 * tg) * Sin((2 * c - e) * q) +
                    0.0212 * Sin(2 * d * q) -
                    0.0189 * Sin(c * q) +
                    0.0144 * Sin(6 * c * q) +
                    0.0113 * Sin((4 * c - e) * q) +
                    0.0047 * Sin(2 * (c + d) * q) +
                    0.0036 * Sin((c + e) * q) +
                    0.0035 * Sin(8 * c * q) +
                    0.0034 * Sin((6 * c - e) * q) -
                    0.0034 * Sin(2 * (c - d) * q) +
                    0.0022 * Sin(2 * (c - e) * q) -
                    0.0017 * Sin(3 * c * q) +
                    0.0013 * Sin((4 * c + 2 * d) * q) +
                    0.0011 * Sin((8 * c - e) * q) +
                    0.001 * Sin((4 * c - 2 * e) * q) +
                    0.0009 * Sin(10 * c * q) +
                    0.0007 * Sin((3 * c + e) * q) +
                    0.0006 * Sin(2 * e * q) +
                    0.0005 * Sin((2 * c + e) * q) +
                    0.0005 * Sin(2 * (c + e) * q) +
                    0.0004 * Sin((6 * c + 2 * d) * q) +
                    0.0004 * Sin((6 * c - 2 * e) * q) +
                    0.0004 * Sin((10 * c - e) * q) -
                    0.0004 * Sin(5 * c * q) -
                    0.0004 * Sin((4 * c - 2 * d) * q) +
                    0.0003 * Sin((2 * d + e) * q)
                f = f + 0.0003 * Sin(12 * c * q) + 0.0003 * Sin((2 * c + 2 * d - e) * q) - 0.0003 * Sin((c - e) * q)
            End If
            ' jd is the base day number plus the periodic correction f.
            jd = jde + f
            ' dete is applied only when unic is 1.
            If unic = 1 Then
                dete()
            End If

            ' y is not assigned in this loop body, so the loop ends only when a call made inside
            ' it moves y past yp.
            datakal(3)

            ' Only events in the target year yp are drawn.
            If m <= 12 And y = yp Then

                ' The first event in month 7 shifts the drawing origin once per call, and only
                ' when orient is set and drukuj is not. napo blocks a repeat, and bmtx and bmty
                ' record the offset.
                If m = 7 And napo = 0 And orient And (Not drukuj) Then
                    With graph
                        .TranslateTransform(638 * skalaX, -432 * skalaY)
                    End With
                    bmtx = 623 * skalaX
                    bmty = -432 * skalaY
                    napo = 1
                End If
                ' Prints four spaces in colour 16 over the cell before drawing in colour 12.
                ' Columns step 13.09 per month, and the row comes from Deklar.d.
                kredka(16)
                hlocate(12.5 + 13.09 * (m - 1), 1.5 + 2.854 * Deklar.d)
                hprint("    ", graph)
                kredka(12)
                hlocate(11.3 + 13.09 * (m - 1), 1.5 + 2.854 * Deklar.d)
                ' The "Pg" mark is drawn only for whole nu.
                If nu = Int(nu) Then hprint("Pg", graph)
                hlocate(13.4 + 13.09 * (m - 1), 1.5 + 2.854 * Deklar.d)
                hSize(7)
                ' Prints the day value g in size 7, using its two-character entry from ng.
                hprint(Mid(ng, 2 * g + 1, 2), graph)
            End If
            nu = nu + 0.5
        Loop

    End Sub
End Module
