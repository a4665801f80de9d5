' Converts ten longitudes in swed into sign numbers 1 to 12 for the divisional chart chosen by
' par, writing them to dwed. It also moves the angle x1 to the first of it and its opposite point
' from z1, and computes the node angle omd from tn. Finally it turns the letter in ayan into a
' display name. All of these work through module-level variables, so callers must set swed, x1 and
' z1, tn and q, or ayan before calling.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module Proced
    Public Sub wedDevisional(ByVal par As Byte)

        Dim i As Short
        For i = 0 To 9
            ' For swed values in 0 to 359.99 this gives the sign, e.g. 45 gives 2, and every
            ' branch below starts from it; par values of 1 or less keep it unchanged.
            dwed(i) = Int(swed(i) / 30) + 1
            'Parasari 2-hora
            If par = 2 Then
                ' And binds tighter than Or, so an odd sign's first 15 degrees or an even sign's
                ' last 15 give 5, otherwise 4; 45 degrees (sign 2, offset 15) gives 4.
                If swed(i) - 30 * (dwed(i) - 1) <= 15 And dwed(i) Mod 2 = 1 Or swed(i) - 30 * (dwed(i) - 1) > 15 And dwed(i) Mod 2 = 0 Then dwed(i) = 5 Else dwed(i) = 4
                'Parasari 3-drecskana
            ElseIf par = 3 Then
                x1 = swed(i) - 30 * (dwed(i) - 1)
                dwed(i) = dwed(i) + 4 * Int(x1 / 10)
                ' Subtracts 12 once for results 13 to 25, e.g. 355 gives 12+8=20, then 8.
                dwed(i) = dwed(i) - 12 * Int(dwed(i) / 13)
                ''Parasari 4-caturthamsa-7.5 stopnia
            ElseIf par = 4 Then
                x1 = swed(i) - 30 * (dwed(i) - 1)
                ' Adds 3 per 7.5-degree quarter, at most 12+9=21, wrapped below.
                dwed(i) = dwed(i) + 3 * Int(x1 / 7.5)
                dwed(i) = dwed(i) - 12 * Int(dwed(i) / 13)
                ''Parasari 5-panchamamsa
            ElseIf par = 5 Then
                x1 = swed(i) - 30 * (dwed(i) - 1)
                ' An even sign index means an odd sign, and each kind has its own fixed five-part
                ' table.
                If Int(swed(i) / 30) Mod 2 = 0 Then
                    If x1 <= 6 Then
                        dwed(i) = 1
                    ElseIf x1 <= 12 Then
                        dwed(i) = 11
                    ElseIf x1 <= 18 Then
                        dwed(i) = 9
                    ElseIf x1 <= 24 Then
                        dwed(i) = 3
                    Else
                        dwed(i) = 7
                    End If
                Else
                    If x1 <= 6 Then
                        dwed(i) = 2
                    ElseIf x1 <= 12 Then
                        dwed(i) = 6
                    ElseIf x1 <= 18 Then
                        dwed(i) = 12
                    ElseIf x1 <= 24 Then
                        dwed(i) = 10
                    Else
                        dwed(i) = 8
                    End If
                End If
                'Parasari 10-dasamsa
            ElseIf par = 10 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                ' True is -1 in VB, so this adds 8 for even signs; 45 gives 6+8+1=15, then 3 after
                ' Mod.
                dwed(i) = Int(x1 / 3) + 1 - 8 * (Int(swed(i) / 30) Mod 2 = 1) + Int(swed(i) / 30)
                dwed(i) = dwed(i) Mod 12
                ' Turns a Mod result of 0 into 12; the same idiom follows each Mod 12 below.
                dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                'Parasari 11-rudramsa
            ElseIf par = 11 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                x1 = Int(11 * x1 / 30) + 1
                dwed(i) = 13 - Int(swed(i) / 30)
                dwed(i) = dwed(i) + x1 - 1
                ' 45 gives part 6, start 12, 12+5=17, then 5.
                dwed(i) = dwed(i) - 12 * Int(dwed(i) / 13)
                'Parasari 27-nakshatramsa
            ElseIf par = 27 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                ' Start shifts by 0, 3, 6 or 9 with the sign index mod 4; 100 gives 10+9=19, then
                ' 7.
                dwed(i) = Int(27 * x1 / 30) + 1 - 3 * (Int(swed(i) / 30) Mod 4 = 1) - 6 * (Int(swed(i) / 30) Mod 4 = 2) - 9 * (Int(swed(i) / 30) Mod 4 = 3)
                dwed(i) = dwed(i) Mod 12
                dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                'Parasari 30-trisansamsa
            ElseIf par = 30 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                ' Like the five-part table but with unequal boundaries of 5, 10 or 12, 18 or 20,
                ' and 25 degrees.
                If Int(swed(i) / 30) Mod 2 = 0 Then
                    If x1 <= 5 Then
                        dwed(i) = 1
                    ElseIf x1 <= 10 Then
                        dwed(i) = 11
                    ElseIf x1 <= 18 Then
                        dwed(i) = 9
                    ElseIf x1 <= 25 Then
                        dwed(i) = 3
                    Else
                        dwed(i) = 7
                    End If
                Else
                    If x1 <= 5 Then
                        dwed(i) = 2
                    ElseIf x1 <= 12 Then
                        dwed(i) = 6
                    ElseIf x1 <= 20 Then
                        dwed(i) = 12
                    ElseIf x1 <= 25 Then
                        dwed(i) = 10
                    Else
                        dwed(i) = 8
                    End If
                End If
                'Parasari 40-khavedamsa
            ElseIf par = 40 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                ' Even signs start six signs later.
                dwed(i) = Int(40 * x1 / 30) + 1 - 6 * (Int(swed(i) / 30) Mod 2 = 1)
                dwed(i) = dwed(i) Mod 12
                dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                'Parasari 45-akshavedamsa
            ElseIf par = 45 Then
                x1 = swed(i) - 30 * Int(swed(i) / 30)
                ' Start shifts by 0, 4 or 8 with the sign index mod 3.
                dwed(i) = Int(45 * x1 / 30) + 1 - 4 * (Int(swed(i) / 30) Mod 3 = 1) - 8 * (Int(swed(i) / 30) Mod 3 = 2)
                dwed(i) = dwed(i) Mod 12
                dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                ''Parasari 9,12,16,20,24,60
            ElseIf par > 1 Then
                x1 = 30 / par
                x1 = swed(i) - x1 * Int(swed(i) / x1)
                x1 = par * (swed(i) - x1) / 30
                ' x1 is the count of whole parts from zero; for par 9, 45 gives 13, then sign 2.
                dwed(i) = x1 Mod 12 + 1
                If par = 12 Or par = 60 Then
                    ' For 12 and 60 the count restarts from the sign itself; par 12 at 45 gives
                    ' 7+1=8.
                    dwed(i) = dwed(i) + Int(swed(i) / 30)
                    dwed(i) = dwed(i) Mod 12
                    dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                ElseIf par = 24 Then
                    ' Odd signs shift by 4 and even signs by 3 on the continuous count.
                    dwed(i) = dwed(i) - 3 * (Int(swed(i) / 30) Mod 2 = 1) - 4 * (Int(swed(i) / 30) Mod 2 = 0)
                    dwed(i) = dwed(i) Mod 12
                    dwed(i) = dwed(i) - 12 * (dwed(i) = 0)
                End If
            End If
        Next

    End Sub
    Public Sub wer()
        x1 = x1 - 360 * Int(x1 / 360)
        ' y1 is the opposite point, reduced to 0 to 360.
        y1 = x1 + 180 - 360 * Int((x1 + 180) / 360)
        If x1 < z1 Then x1 = x1 + 360
        If y1 < z1 Then y1 = y1 + 360
        ' Keeps whichever of the two comes first going forward from z1; x1=10, z1=100 gives 190.
        If y1 < x1 Then x1 = y1
        x1 = x1 - 360 * Int(x1 / 360)
        astwer()
    End Sub
    Public Sub wezel()
        'Długość średniego węzła Księżyca
        omd = 125.0445479 - 1934.1362891 * tn + 0.0020754 * tn ^ 2 + tn ^ 3 / 467441 - tn ^ 4 / 60616000
        ' The polynomial grows large with tn, so it is reduced to 0 to 360.
        omd = omd - 360 * Int(omd / 360)
        If iDruk(15) = 1 Then
            Dim ml, ls, V As Double
            Dim d As Double
            ls = 297.8501921 + 445267.1114034 * tn - 0.0018819 * tn ^ 2 + tn ^ 3 / 545868 - tn ^ 4 / 113065000 'średnia elongacja Księżyca
            ls = ls - 360 * Int(ls / 360)
            V = 357.5291092 + 35999.0502909 * tn - 0.0001535 * tn ^ 2 + tn ^ 3 / 24490000 'średnia anomalia Słońca
            V = V - 360 * Int(V / 360)
            ml = 134.9633964 + 477198.8675055 * tn + 0.0087414 * tn ^ 2 + tn ^ 3 / 69699 - tn ^ 4 / 14712000 'średnia anomalia Księżyca
            ml = ml - 360 * Int(ml / 360)
            d = 93.272095 + 483202.0175233 * tn - 0.0036539 * tn ^ 2 - tn ^ 3 / 3526000 + tn ^ 4 / 863310000 'średni argument szerokości
            d = d - 360 * Int(d / 360)
            'Poprawka do prawdziwego węzła
            omdp = omd - 1.4979 * Sin(2 * (ls - d) * q) _
                - 0.15 * Sin(V * q) _
                - 0.1226 * Sin(2 * ls * q) _
                + 0.1176 * Sin(2 * d * q) _
                - 0.0801 * Sin((2 * (ml - d)) * q)
            ' The corrected value replaces omd, so callers read omd in both cases, while omdp
            ' stays unreduced.
            omd = omdp - 360 * Int(omdp / 360)
        End If
    End Sub
    Public Sub wpiszAyan()
        ' The comparison is exact, so any other value leaves wyrazAyan as it was.
        If ayan = "L" Then
            wyrazAyan = "Lahiri"
        ElseIf ayan = "K" Then
            wyrazAyan = "Krishnamurti"
        ElseIf ayan = "R" Then
            wyrazAyan = "B.V.Raman"
        ElseIf ayan = "F" Then
            wyrazAyan = "Fagan-Bradley"
        ElseIf ayan = "G" Then
            wyrazAyan = "Galactic Eq. 5°Sag"
        End If

    End Sub
End Module
