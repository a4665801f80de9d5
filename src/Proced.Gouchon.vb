' Gouchon advances a directing arc, jepro, from the stored time difference under one of three
' keys, adds it to lcrad, and rebuilds or prints the cusps. It then moves up to 18 bodies through
' the cusp frame. For each body shown, it finds the house of sA(i) among the cusps xA and
' interpolates a per-house value from the ds table by the body's place in that house. It passes
' that value in bm through szul(), astwer() and wer() to get s(i). All work runs on module-level
' state: bm is overwritten per body and restored from bmpam at the end, and jd is borrowed and
' restored in the Solar branch.
Partial Module Proced

    Sub Gouchon(ByVal graph As Graphics)

        Dim bmpam As Double
        Dim spb(20), ds(12), spr(20) As Double
        Dim isp(20) As Integer
        Dim j As Byte
        ' The current date and time fields are copied into the pro variables before datajul(),
        ' gdwa() and uni() run.
        ypro = y : mpro = m : dpro = d
        gpro = g : fpro = f
        ' Seconds carry over only when liczSekundy is set; otherwise skdpro is zero.
        If liczSekundy Then skdpro = skd Else skdpro = 0
        scpro = sc : sc = "0"
        datajul()
        gdwa()
        uni()
        If kluczPrym = "Naibod" Then
            ' Naibod scales elapsed years by 0.9855555, so jd - jcpro = 365.2422 days gives jepro
            ' = 0.9855555; Ptolemeusz below gives exactly 1 per year.
            jepro = 0.9855555 * (jd - jcpro) / 365.2422
        ElseIf kluczPrym = "Ptolemeusz" Then
            jepro = (jd - jcpro) / 365.2422
        ElseIf kluczPrym = "Solar" Then
            jepro = (jd - jcpro) / 365.2422
            ' jd is borrowed as one day past jdrad per elapsed year (10 years gives jdrad + 10),
            ' and the original is restored from jdpam once slonce() has been used.
            jdpam = jd : jd = jdrad + jepro
            v = jd - 2451545 : slonce()
            ' Standard ecliptic-to-equatorial conversion of va(1) and s(1) with obliquity eps:
            ' ygrek(1) comes from the arcsine, rek(1) from x1 and y1.
            ygrek(1) = Math.Sin(va(1) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(1) * q) * Math.Sin(s(1) * q)
            ygrek(1) = Math.Asin(ygrek(1)) / q
            x1 = Math.Cos(eps) * Math.Cos(va(1) * q) * Math.Sin(s(1) * q) - Math.Sin(eps) * Math.Sin(va(1) * q)
            y1 = Math.Cos(va(1) * q) * Math.Cos(s(1) * q)
            rek(1) = Math.Atan(x1 / y1)
            ' A True comparison counts as -1, so these lines add pi when y1 < 0 and pi2 when x1 <
            ' 0 and y1 > 0, moving Atan's result into the right quadrant before dividing by q.
            rek(1) -= pi * (y1 < 0)
            rek(1) -= pi2 * (x1 < 0 And y1 > 0)
            rek(1) /= q
            jepro = rek(1) - rekA(1)
            ' Int floors, so this wraps into [0, 360): -10 becomes -10 + 360 = 350.
            jepro -= 360 * Int(jepro / 360)
            jd = jdpam
        End If
        ' The arc is added to lcrad and wrapped the same way.
        lc = lcrad + jepro
        lc -= 360 * Int(lc / 360)

        ' bm is b1mA plus b2mA/60, negated for "S"; bmpam keeps the signed value for later.
        bm = b1mA + b2mA / 60 : If sgA = "S" Then bm = -bm
        bmpam = bm : ekl = erad : eps = ekl * q
        If okresowe = "n" Then
            domy("")
            ' And binds tighter than Or, so printing is skipped when wkd is off with horoskop
            ' "doradixu", or when odkryj is "ciagly" or "zestaw".
            If Not (Not wkd And horoskop = "doradixu" Or odkryj = "ciagly" Or odkryj = "zestaw") Then
                wiersz = 25 : drukujDomy(1, graph)
            End If
        Else : ObliczAscendent()
        End If

        ' The table is evaluated on the absolute value; the sign is put back per entry at the end
        ' of the loop.
        If bm < 0 Then bm = Math.Abs(bm)
        For i As Byte = 1 To 12
            If i = 1 Or i = 7 Then
                ' Cusps 1 and 7 take bm itself and 4 and 10 take zero, so only the other eight
                ' depend on sd.
                ds(i) = bm
            ElseIf i = 4 Or i = 10 Then
                ds(i) = 0
            ElseIf sd = "Placidus" Then
                ' Each system uses one quadratic per band of bm (to 20, 40, 48, 55, then below 90
                ' - ekl), with one pair for 3, 5, 9, 11 and another for 2, 6, 8, 12, and the
                ' result is divided by 60. Placidus at bm = 10 gives (197.5 + 5.5) / 60 = 3.3833
                ' and (395.5 + 7.5) / 60 = 6.7167. At bm of 90 - ekl or more, or for any other sd,
                ' these entries stay at their starting zero.
                If bm <= 20 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 19.75 * bm + 0.055 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 39.55 * bm + 0.075 * bm * bm
                    End If
                ElseIf bm <= 40 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 98 + 10.45 * bm + 0.275 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 90 + 31.05 * bm + 0.275 * bm * bm
                    End If
                ElseIf bm <= 48 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 561 - 13.875 * bm + 0.59375 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 312 + 19 * bm + 0.4375 * bm * bm
                    End If
                ElseIf bm <= 55 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 1839 - 66.857143 * bm + 1.142857 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 936.979592 - 6.326531 * bm + 0.693878 * bm * bm
                    End If
                ElseIf bm < 90 - ekl Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 12960 - 459.2 * bm + 4.6 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 6472 - 200.8 * bm + 2.4 * bm * bm
                    End If
                End If : ds(i) /= 60
            ElseIf sd = "Regiomontanus" Then
                If bm <= 20 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 29.45 * bm + 0.075 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 51.7 * bm + 0.04 * bm * bm
                    End If
                ElseIf bm <= 40 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 81 + 21.7 * bm + 0.26 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 19 + 49.65 * bm + 0.095 * bm * bm
                    End If
                ElseIf bm <= 48 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 380 + 5.875 * bm + 0.46875 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = -103 + 54 * bm + 0.0625 * bm * bm
                    End If
                ElseIf bm <= 55 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 791.79592 - 11.55102 * bm + 0.65306 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 14.55102 + 48.673469 * bm + 0.122449 * bm * bm
                    End If
                ElseIf bm < 90 - ekl Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 1494 - 36.8 * bm + 0.88 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = -29 + 49.6 * bm + 0.12 * bm * bm
                    End If
                End If : ds(i) /= 60
            ElseIf sd = "Campanus" Then
                If bm <= 20 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = 30.25 * bm - 0.035 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 52.1 * bm - 0.02 * bm * bm
                    End If
                ElseIf bm <= 40 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = -23 + 32.7 * bm - 0.1 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = -23 + 54.35 * bm - 0.075 * bm * bm
                    End If
                ElseIf bm <= 48 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = -35 + 34 * bm - 0.125 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = 51 + 52 * bm - 0.0625 * bm * bm
                    End If
                ElseIf bm <= 55 Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = -196.63265 + 41.16327 * bm - 0.20408 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = -355.530612 + 69.22449 * bm - 0.244898 * bm * bm
                    End If
                ElseIf bm < 90 - ekl Then
                    If i = 3 Or i = 5 Or i = 9 Or i = 11 Then
                        ds(i) = -255 + 43.1 * bm - 0.22 * bm * bm
                    ElseIf i = 2 Or i = 6 Or i = 8 Or i = 12 Then
                        ds(i) = -589 + 77.6 * bm - 0.32 * bm * bm
                    End If
                End If : ds(i) /= 60
            End If
            ' A negative original bm flips every entry, including ds(1) and ds(7).
            If bmpam < 0 Then ds(i) = -ds(i)
        Next
        bm = bmpam
        ' Bodies 13 and 14 get no house here. Neither does any body switched off by its flag, nor
        ' bodies 6, 11, 12 and 17 outside years -1 to 2499.
        For i As Byte = 1 To 18 : ka(i) = 0
            If i = 13 Or i = 14 Then
            ElseIf (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= 2500) Then
            ElseIf i = 6 And Not wysCer Then
            ElseIf i = 12 And Not wysEri Then
            ElseIf i = 16 And Not wysCzK Then
            ElseIf i = 17 And Not wysChi Then
            Else : spr(i) = sA(i) - xA(1) - 360 * Int((sA(i) - xA(1)) / 360)
                ' spr(i) and each cusp are measured from xA(1) and wrapped to [0, 360), and the
                ' first cusp past spr(i) ends the search. With cusps every 30 degrees, spr = 45
                ' stops at j = 3, giving isp = 2. j = 1 never stops it, and a body past cusp 12
                ' leaves j = 13, so isp runs 1 to 12.
                For j = 1 To 12
                    If spr(i) < xA(j) - xA(1) - 360 * Int((xA(j) - xA(1)) / 360) Then Exit For
                Next : isp(i) = j - 1
            End If
        Next
        For i As Byte = 1 To 18
            If i = 13 Then
                s(i) = x(1)
            ElseIf i = 14 Then
                s(i) = x(10)
            ElseIf (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= 2500) Then
            ElseIf i = 6 And Not wysCer Then
            ElseIf i = 12 And Not wysEri Then
            ElseIf i = 16 And Not wysCzK Then
            ElseIf i = 17 And Not wysChi Then
            Else : x1 = Math.Abs(ds(isp(i)) - ds(isp(i) + 1 + 12 * (isp(i) = 12)))
                ' The next cusp index is isp + 1, wrapping 12 to 1 through the -1 of True. x1 is
                ' the ds change across the house, y1 the body's distance past its cusp, and z1 the
                ' house width.
                y1 = sA(i) - xA(isp(i))
                y1 -= 360 * Int(y1 / 360)
                z1 = xA(isp(i) + 1 + 12 * (isp(i) = 12)) - xA(isp(i))
                z1 -= 360 * Int(z1 / 360)
                ' This is a linear share: with x1 = 3.2833, y1 = 15 and z1 = 30, spb = 1.6417.
                spb(i) = x1 * y1 / z1
                ' Houses 4-6 and 10-12 add the share to ds(isp) and houses 1-3 and 7-9 subtract
                ' it, so ds(1) = 10 gives 8.3583.
                spb(i) = ds(isp(i)) - spb(i) * (isp(i) > 9 Or isp(i) > 3 And isp(i) < 7) + spb(i) * (isp(i) < 4 Or isp(i) > 6 And isp(i) < 10)
                ' For houses 4 to 9 the longitude is turned by 180 degrees, and the same half-turn
                ' is added back to s(i) at the end.
                xad = sA(i) - 180 * (isp(i) > 3 And isp(i) < 10)
                xad -= 360 * Int(xad / 360)
                ' bm now carries the interpolated value into szul(); it is reset from bmpam after
                ' the loop.
                bm = spb(i) : szul()
                ' Using the z1 and y1 then held, zet takes z1 when xad lies less than 180 degrees
                ' ahead of z1 or more than 180 behind it; otherwise it takes y1. The arc jepro is
                ' added either way.
                If z1 < xad And xad - z1 < 180 Or z1 > xad And z1 - xad > 180 Then zet = z1 + jepro Else zet = y1 + jepro
                zet -= 360 * Int(zet / 360) : x1 = zet : astwer()
                z1 = Math.Tan(bm * q) * Math.Tan(ekl * q) + Math.Sin(zet * q)
                ' A zero denominator goes to the Else branch, which sets 90 with the sign of
                ' -cos(zet) and avoids dividing by zero; otherwise the same -1 trick sets Atan's
                ' quadrant.
                If z1 Then
                    x1 = Math.Atan(-Math.Cos(zet * q) / z1)
                    x1 -= pi * (z1 < 0)
                    x1 -= pi2 * (Math.Cos(zet * q) > 0 And z1 > 0)
                    x1 /= q
                Else : x1 = 90 * Math.Sign(-(Math.Cos(zet * q)))
                End If
                z1 = y1 : wer()
                ' The y1 left by wer() is turned back by 180 degrees for houses 4 to 9 and wrapped
                ' to [0, 360).
                s(i) = y1 - 180 * (isp(i) > 3 And isp(i) < 10)
                s(i) -= 360 * Int(s(i) / 360)
            End If
        Next
        ' This restores the signed value that the loop replaced body by body.
        bm = bmpam
    End Sub

End Module
