' Computes a primary-direction arc for the point indexed by par2 in rekA and ygrekA and stores it
' in the shared field Arc, choosing the formula by the house-system name in sd. Angles are in
' degrees, multiplied by q before each trig call and divided by q after each inverse call. Each
' arcsine argument is checked against -1..1; on failure Arc becomes 0, and a warning box appears
' only while komunikat is still False. The Campanus branch needs obliczZD to set ZD first, and the
' Placidus and Topocentryczne branches also overwrite the shared field zet.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmProgresje
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set after the first out-of-range warning, so later failures only zero Arc; nothing in this
    ''' method resets it.
    ''' </summary>
    Private komunikat As Boolean

    ''' <summary>
    ''' par1 only chooses the warning text: below 18 it names an entry of planetyy, otherwise a
    ''' latitude-only message is shown. The result is left in Arc, not returned.
    ''' </summary>
    Sub obliczZodFie(ByVal par1 As Short, ByVal par2 As Short)
        Dim arc1, arc2 As Double
        Dim rekad, rekra, deklin As Double
        Dim ret, azymut, asc1 As Double
        Dim je, jiz As Short
        Dim Licznik, Mianownik As Double
        ' ZD must be computed for par2 before use; deklin = asin(sin bm · sin ZD) then feeds both
        ' ascensional differences below.
        If sd = "Campanus" Or sd = "Regiomontanus" Then
            obliczZD(par2)
            deklin = Math.Asin(Math.Sin(bm * q) * Math.Sin(ZD * q)) / q
            ' Math.Asin returns NaN outside -1..1, so the product is tested first.
            If Math.Abs(Math.Tan(x1 * q) * Math.Tan(deklin * q)) <= 1 Then
                rekad = Math.Asin(Math.Tan(x1 * q) * Math.Tan(deklin * q)) / q
            Else
                If Not komunikat And par1 < 18 Then
                    ' The name is a fixed 7-character field of planetyy; par1 = 3 reads characters
                    ' 15 to 21, trimmed.
                    MsgBox(Trim(VB.Mid(planetyy, 7 * par1 - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", MsgBoxStyle.Exclamation, "Progresje prymarne")
                    komunikat = True
                    Arc = 0
                    Exit Sub
                ElseIf Not komunikat Then
                    MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", MsgBoxStyle.Exclamation, "Progresje prymarne")
                    komunikat = True
                    Arc = 0
                    Exit Sub
                Else
                    Arc = 0
                    Exit Sub
                End If
            End If
            ' Forces rekad to take the sign of x1.
            rekad = Math.Sign(x1) * Math.Abs(rekad)
            ' For z1 up to 90 or past 270 the difference is subtracted, otherwise added; the same
            ' split is used for asc1 below.
            If z1 <= 90 Or z1 > 270 Then
                ret = y1 - rekad
            Else
                ret = y1 + rekad
            End If

            If Math.Abs(Math.Tan(ygrekA(par2) * q) * Math.Tan(deklin * q)) <= 1 Then
                azymut = Math.Asin(Math.Tan(ygrekA(par2) * q) * Math.Tan(deklin * q)) / q
                If z1 <= 90 Or z1 > 270 Then
                    asc1 = rekA(par2) - azymut
                Else
                    asc1 = rekA(par2) + azymut
                End If
                Arc = ret - asc1
            Else
                ' A silent zero that leaves komunikat unchanged.
                Arc = 0
            End If

        ElseIf sd = "Koch" Or sd = "Placidus" Then
            If Math.Abs(Math.Tan(x1 * q) * Math.Tan(bm * q)) <= 1 Then
                arc1 = Math.Asin(Math.Tan(x1 * q) * Math.Tan(bm * q)) / q
            Else
                If Not komunikat And par1 < 18 Then
                    MsgBox(Trim(VB.Mid(planetyy, 7 * par1 - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych progresji prymarnych dla tej planety", MsgBoxStyle.Exclamation, "Progresje prymarne")
                    komunikat = True
                    Arc = 0
                    Exit Sub
                ElseIf Not komunikat Then
                    MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych progresji prymarnych dla tej szerokości geograficznej", MsgBoxStyle.Exclamation, "Progresje prymarne")
                    komunikat = True
                    Arc = 0
                    Exit Sub
                Else
                    Arc = 0
                    Exit Sub
                End If
            End If

            If Math.Abs(Math.Tan(ygrekA(par2) * q) * Math.Tan(bm * q)) <= 1 Then
                arc2 = Math.Asin(Math.Tan(ygrekA(par2) * q) * Math.Tan(bm * q)) / q
                If sd = "Koch" Then
                    If z1 <= 90 Or z1 > 270 Then
                        Licznik = y1 - arc1
                        Mianownik = rekA(par2) - arc2
                    Else
                        Licznik = y1 + arc1
                        Mianownik = rekA(par2) + arc2
                    End If

                    ' Folds both values into 0..360 before subtracting: for Mianownik = -30,
                    ' Int(-30/360) = -1, giving 330. Arc can still be negative, e.g. 10 - 350 =
                    ' -340.
                    Mianownik = Mianownik - 360 * Int(Mianownik / 360)
                    Licznik = Licznik - 360 * Int(Licznik / 360)
                    Arc = Licznik - Mianownik

                ElseIf sd = "Placidus" Then
                    ' je is +1 in the first and third quarters of z1 and -1 in the second and
                    ' fourth.
                    If z1 <= 90 Or (z1 > 180 And z1 <= 270) Then
                        je = 1
                    ElseIf (z1 > 90 And z1 <= 180) Or (z1 > 270 And z1 <= 360) Then
                        je = -1
                    End If
                    ' For z1 below 180 the reference is lcrad plus 180 and jiz makes arc1 reduce
                    ' the proportional term.
                    If z1 < 180 Then
                        jiz = -1
                        zet = lcrad + 180
                    Else
                        jiz = 1
                        zet = lcrad
                    End If
                    zet = zet - 360 * Int(zet / 360)

                    Dim aa, bb As Double

                    ' Shortest distance between lcrad and the point, then xx keeps the smaller of
                    ' it and its supplement, so xx stays in 0..90; lcrad 350 and rekA 20 give aa
                    ' 30, bb 150, xx 30.
                    aa = Math.Abs(lcrad - rekA(par2))
                    If aa > 180 Then aa = 360 - aa

                    bb = 180 - aa
                    Dim xx As Double
                    If bb < aa Then
                        xx = bb
                    Else
                        xx = aa
                    End If
                    Dim yy As Double

                    ' yy is 90 reduced by arc2 for z1 in (0,180] and increased by it for
                    ' (180,360].
                    If z1 = 0 Then
                        yy = 90
                    ElseIf z1 <= 90 Then
                        yy = 90 - arc2
                    ElseIf z1 <= 180 Then
                        yy = 90 - arc2
                    ElseIf z1 <= 270 Then
                        yy = 90 + arc2
                    ElseIf z1 <= 360 Then
                        yy = 90 + arc2
                    End If
                    ' Example: y1 100, zet 190, je -1, jiz -1, arc1 10, xx 30, yy 60 gives 100 -
                    ' 190 - 80 × 0.5 = -130.
                    Arc = y1 - zet + je * (90 + jiz * arc1) * xx / yy

                End If

            Else
                Arc = 0
            End If

        ElseIf sd = "Topocentryczne" Then

            Dim aa, bb As Double
            aa = Math.Abs(lcrad - rekA(par2))
            If aa > 180 Then aa = 360 - aa
            bb = 180 - aa
            Dim xx As Double
            If bb < aa Then
                xx = bb
            Else
                xx = aa
            End If

            If Math.Abs(Math.Tan(ygrekA(par2) * q) * Math.Tan(bm * q)) <= 1 Then
                arc2 = Math.Asin(Math.Tan(ygrekA(par2) * q) * Math.Tan(bm * q)) / q
                Dim yy As Double
                If z1 = 0 Then
                    yy = 90
                ElseIf z1 <= 90 Then
                    yy = 90 - arc2
                ElseIf z1 <= 180 Then
                    yy = 90 - arc2
                ElseIf z1 <= 270 Then
                    yy = 90 + arc2
                ElseIf z1 <= 360 Then
                    yy = 90 + arc2
                End If

                ' Here zet holds only the ratio xx/yy, not an angle.
                zet = xx / yy
                ' Scales tan bm by that ratio, so deklin is 0 when xx is 0 and equals bm when xx
                ' equals yy.
                deklin = Math.Atan(Math.Tan(bm * q) * xx / yy) / q

                ' A failure here zeroes Arc silently, while a failure of the next check warns.
                If Math.Abs(Math.Tan(ygrekA(par2) * q) * Math.Tan(deklin * q)) <= 1 Then
                    Dim azym As Double
                    azym = Math.Asin(Math.Tan(ygrekA(par2) * q) * Math.Tan(deklin * q)) / q

                    If Math.Abs(Math.Tan(x1 * q) * Math.Tan(deklin * q)) <= 1 Then
                        rekad = Math.Asin(Math.Tan(x1 * q) * Math.Tan(deklin * q)) / q
                    Else
                        If Not komunikat And par1 < 18 Then
                            MsgBox(Trim(VB.Mid(planetyy, 7 * par1 - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych progresji prymarnych dla tej planety", MsgBoxStyle.Exclamation, "Progresje prymarne")
                            komunikat = True
                            Arc = 0
                            Exit Sub
                        ElseIf Not komunikat Then
                            MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych progresji prymarnych dla tej szerokości geograficznej", MsgBoxStyle.Exclamation, "Progresje prymarne")
                            komunikat = True
                            Arc = 0
                            Exit Sub
                        Else
                            Arc = 0
                            Exit Sub
                        End If
                    End If

                    If z1 <= 90 Or z1 > 270 Then
                        asc1 = rekA(par2) - azym
                        ret = y1 - rekad
                    Else
                        asc1 = rekA(par2) + azym
                        ret = y1 + rekad
                    End If

                    ' Same final difference as the Campanus branch, using the scaled deklin.
                    Arc = ret - asc1
                Else
                    Arc = 0
                End If
            Else
                Arc = 0
            End If
        End If


    End Sub


End Class
