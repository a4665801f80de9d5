' Computes primary-direction arcs for each selected pair of promissor index n and significator
' index ns, at twelve offsets of 30*s degrees, and keeps those within range. The one method reads
' its inputs from shared Deklar members: positions in rek, rekA, sA, ygrek and ygrekA, the values
' lcrad, bm and erad, and option flags. It writes intermediate values such as z1, Arc, zet, zet0
' and ZD back into Deklar. The formula is chosen by the string in Deklar.sd and by whether s is
' zero. Accepted entries go into the form arrays promisor, sygnifikator, aspekt, luk and łuk,
' indexed by Deklar.lp, and tabela runs after all pairs.
Partial Public Class frmProgresje
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the results from scratch on each call: the grid is cleared and Deklar.lp is reset
    ''' before the loops, and tabela runs only after every combination has been tried. Inside a
    ''' branch, a failure either jumps to l1, which drops one offset, or uses Exit For, which drops
    ''' the remaining offsets of the current significator.
    ''' </summary>
    Sub prymarne()

        ' z1 and znak are Short sign factors of +1 or -1 used by the Placidus formulas; this local
        ' z1 is separate from Deklar.z1, which holds the significator's quadrant angle.
        Dim n As Short, z1, znak As Short
        Dim r, d, el, D1, Zet, ld, rektra, rek1, deklin As Double
        Dim g, fdw, fdw1, fdw2, fdw3, rek2, Zet0g As Double
        Dim ZDA As Double, tan As Double, rektraA As Double, rek1A As Double
        Dim rŜerA As Double
        Dim vtxp As Double
        Dim Zet0, Zet0p, Xp As Double, pokojp As Double, rekp As Double, rekv As Double

        Cursor = Cursors.WaitCursor
        dgvTabela.Rows.Clear()
        ' Called before the loops, so any Deklar values it sets are in place when the first
        ' formula reads them.
        wpiszDaneRadix()
        ' Each accepted entry increments Deklar.lp before it is written, so the result arrays fill
        ' from index 1 and index 0 is never used.
        Deklar.lp = 0
        ' n runs over promissor indices 1 to 20; only indices flagged True in Deklar.pewu produce
        ' rows.
        For n = 1 To 20
            If Deklar.pewu(n) = True Then
                ' ObliczPunktFortuny is called only when index 20 is reached and selected, so it
                ' runs after indices 1 to 19 and just before promissor 20's values are read.
                If n = 20 Then ObliczPunktFortuny()
                For ns As Short = 1 To 20
                    ' Significators excluded here never reach the offset loop. Index 16 is always
                    ' excluded. Indices 6, 12, 17, 19 and 20 are excluded when their wys flag is
                    ' False. Indices 6, 11, 12 and 17 are also excluded whenever Deklar.yyA is
                    ' below -1 or above 2500. VB's And binds tighter than Or, so each
                    ' unparenthesised And pairs only with the index test next to it.
                    If ns = 16 Or (ns = 6 And Deklar.wysCer = False) Or (ns = 12 And Deklar.wysEri = False) Or
                    (ns = 17 And Deklar.wysChi = False) Or (ns = 6 Or ns = 11 Or ns = 12 Or ns = 17) And (Deklar.yyA < -1 Or Deklar.yyA > 2500) Or ns = 19 And Deklar.wysVtx = False Or ns = 20 And Deklar.wysPkt = False Then Continue For
                    ' Deklar.z1 is the significator's rekA measured from lcrad + 90. The branches
                    ' below test it against 90, 180 and 270 to pick the quadrant, and values up to
                    ' 90 or above 270 form one half. Example: rekA 250 and lcrad 100 give 60, the
                    ' first quadrant.
                    Deklar.z1 = Deklar.rekA(ns) - Deklar.lcrad - 90
                    ' Reduction with Int, which floors, maps any value into [0, 360): -30 becomes
                    ' -30 - 360 * (-1) = 330, and 400 becomes 40. The same pattern recurs
                    ' throughout the method.
                    Deklar.z1 = Deklar.z1 - 360 * Int(Deklar.z1 / 360)
                    ' s selects an offset of 30*s degrees, from -150 to +180. The filter below
                    ' lets s through only if it matches every aspProg flag that is True. Flag 0
                    ' allows only s = 0, and flags 1 to 5 allow only that absolute value. Flag 6
                    ' allows only s = 6, flag 7 allows an absolute value of 3 or 5 or s = 6, and
                    ' flag 8 allows an absolute value of 1, 2 or 4. With no flag set every s
                    ' passes. The pair ns = n with s = 0 is always skipped.
                    For s As Short = -5 To 6
                        'Obliczanie aspektów prymarnych 
                        If (Not (Deklar.aspProg(0) = True And s <> 0) AndAlso Not (Deklar.aspProg(1) = True And Math.Abs(s) <> 1) AndAlso
                   Not (Deklar.aspProg(2) = True And Math.Abs(s) <> 2) AndAlso Not (Deklar.aspProg(3) = True And Math.Abs(s) <> 3) AndAlso
                   Not (Deklar.aspProg(4) = True And Math.Abs(s) <> 4) AndAlso Not (Deklar.aspProg(5) = True And Math.Abs(s) <> 5) AndAlso
                   Not (Deklar.aspProg(6) = True And s <> 6) AndAlso Not (Deklar.aspProg(7) = True And (Math.Abs(s) <> 3 And
                   Math.Abs(s) <> 5 And s <> 6)) AndAlso Not (Deklar.aspProg(8) = True And (Math.Abs(s) <> 1 And
                   Math.Abs(s) <> 2 And Math.Abs(s) <> 4)) AndAlso Not (ns = n And s = 0)) Then
                            ' This block handles offset zero for every system except Porfiriusz
                            ' and names starting with Równe. Those two systems, and all non-zero
                            ' offsets, fall to the ElseIf chain further down, which for those two
                            ' systems also covers s = 0.
                            If s = 0 And Deklar.sd <> "Porfiriusz" And Strings.Left(Deklar.sd, 5) <> "Równe" Then
                                ' Significator 14 needs no trigonometry: the arc is the
                                ' promissor's rek minus lcrad.
                                If ns = 14 Then
                                    Deklar.Arc = Deklar.rek(n) - Deklar.lcrad
                                ElseIf ns = 13 Then
                                    ' Significator 13 is referred to lcrad + 90, and the
                                    ' promissor's own correction g is subtracted along with it.
                                    ZDA = Deklar.lcrad + 90
                                    ' Asin is only defined for arguments within [-1, 1], so the
                                    ' product is checked first. The same check comes before every
                                    ' Asin of a tan product in this method, except the one for
                                    ' significator 19.
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                        g = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                    Else
                                        ' Once komunikat is True, no further box is shown; this
                                        ' method sets it but never clears it. For n below 18, the
                                        ' name is cut from Deklar.planetyy in fixed 7-character
                                        ' slots: n = 3 takes characters 15 to 21, trimmed.
                                        If n < 18 And komunikat = False Then
                                            MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobićniektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne Mundane")
                                            komunikat = True
                                        ElseIf komunikat = False Then
                                            MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        Else
                                            Deklar.Arc = 0
                                            Exit For
                                        End If
                                        ' The first message branch has no Exit For of its own and
                                        ' reaches these lines. Every path of the If above
                                        ' therefore clears Arc and leaves the offset loop for this
                                        ' significator.
                                        Deklar.Arc = 0
                                        Exit For
                                    End If
                                    ' The arc is rek(n) - g - (lcrad + 90).
                                    Deklar.Arc = Deklar.rek(n) - g - ZDA

                                ElseIf ns = 19 Then
                                    ' Significator 19 is referred to lcrad - 90. Here g uses tan
                                    ' of ygrekA(n) times cos over sin of bm, rather than tan of
                                    ' bm. The arc is rek(n) - g - (lcrad - 90).
                                    D1 = Deklar.lcrad - 90
                                    g = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Cos(Deklar.bm * Deklar.q) / Math.Sin(Deklar.bm * Deklar.q)) / Deklar.q
                                    rek2 = Deklar.rek(n) - g
                                    Deklar.Arc = rek2 - D1
                                ElseIf Deklar.sd = "Regiomontanus" Or Deklar.sd = "Campanus" Then
                                    ' obliczZD(ns) runs first because the next line reads
                                    ' Deklar.ZD. el then feeds both Asin corrections, so the
                                    ' significator and the promissor are taken at the same el.
                                    obliczZD(ns)
                                    el = Math.Asin(Math.Sin(Deklar.bm * Deklar.q) * Math.Sin(Deklar.ZD * Deklar.q)) / Deklar.q
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(el * Deklar.q)) <= 1 Then
                                        rek1A = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(el * Deklar.q)) / Deklar.q
                                    Else
                                        ' A failed significator check drops only this offset by
                                        ' jumping to l1, with no message, unlike a failed
                                        ' promissor check below.
                                        GoTo l1
                                    End If
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(el * Deklar.q)) <= 1 Then
                                        rek1 = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(el * Deklar.q)) / Deklar.q
                                    Else
                                        If n < 18 And komunikat = False Then
                                            MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne Mundane")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        ElseIf komunikat = False Then
                                            MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        Else
                                            Deklar.Arc = 0
                                            Exit For
                                        End If
                                    End If

                                    ' The significator's quadrant sets the sign: with Deklar.z1 up
                                    ' to 90 or above 270 both corrections are subtracted,
                                    ' otherwise both are added.
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                        d = Deklar.rek(n) - rek1
                                        rek1A = Deklar.rekA(ns) - rek1A
                                    Else
                                        d = Deklar.rek(n) + rek1
                                        rek1A = Deklar.rekA(ns) + rek1A
                                    End If

                                    ' Example: rek(n) 150, rek1 5, rekA(ns) 140 and rek1A 3 in the
                                    ' first quadrant give (150 - 5) - (140 - 3) = 8.
                                    Deklar.Arc = d - rek1A

                                ElseIf Deklar.sd = "Koch" Then
                                    ' At offset zero, Koch takes g for the promissor and fdw for
                                    ' the significator, both directly from bm. Each is applied
                                    ' with the sign chosen by the significator's quadrant.
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                        g = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                    Else
                                        If n < 18 And komunikat = False Then
                                            MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobićniektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne Mundane")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        ElseIf komunikat = False Then
                                            MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        Else
                                            Deklar.Arc = 0
                                            Exit For
                                        End If

                                    End If
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                        fdw = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                    Else
                                        GoTo l1
                                    End If
                                    ' Example: with Deklar.z1 = 60 the arc is (rek(n) - g) -
                                    ' (rekA(ns) - fdw); with Deklar.z1 = 150 both signs become
                                    ' plus.
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                        rek1 = Deklar.rek(n) - g
                                        ZDA = Deklar.rekA(ns) - fdw
                                    Else
                                        rek1 = Deklar.rek(n) + g
                                        ZDA = Deklar.rekA(ns) + fdw
                                    End If
                                    Deklar.Arc = rek1 - ZDA
                                ElseIf Deklar.sd = "Placidus" Then
                                    ' At offset zero, Placidus scales a semi-arc of 90 plus or
                                    ' minus g by the ratio vtxp over fdw1 worked out below.
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                        g = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                    Else
                                        If komunikat = False And n < 18 Then
                                            MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        ElseIf komunikat = False Then
                                            MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                            komunikat = True
                                            Deklar.Arc = 0
                                            Exit For
                                        Else
                                            Deklar.Arc = 0
                                            Exit For
                                        End If

                                    End If
                                    If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                        fdw = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                    Else
                                        GoTo l1
                                    End If

                                    ' z1 is +1 in the first and third quadrants and -1 in the
                                    ' second and fourth, so the proportional term is added in
                                    ' quadrants 1 and 3 and subtracted in 2 and 4.
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 180 And Deklar.z1 < 270 Then
                                        z1 = 1
                                    ElseIf Deklar.z1 > 90 And Deklar.z1 <= 180 Or Deklar.z1 > 270 And Deklar.z1 <= 360 Then
                                        z1 = -1
                                    End If
                                    ' For Deklar.z1 up to 180, the reference point is lcrad + 180
                                    ' and g enters the semi-arc with a minus sign. Otherwise the
                                    ' reference is lcrad and g is added.
                                    If Deklar.z1 <= 180 Then
                                        znak = -1
                                        Deklar.zet = Deklar.lcrad + 180
                                    Else
                                        znak = 1
                                        Deklar.zet = Deklar.lcrad
                                    End If

                                    Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                    ' fdw2 folds the separation between lcrad and the
                                    ' significator's rekA into 0 to 180. vtxp keeps the smaller of
                                    ' fdw2 and its supplement, so vtxp lies in 0 to 90. Example:
                                    ' lcrad 10 and rekA 250 give 240, folded to 120, supplement
                                    ' 60, so vtxp is 60.
                                    fdw2 = Math.Abs(Deklar.lcrad - Deklar.rekA(ns))
                                    If fdw2 > 180 Then fdw2 = 360 - fdw2
                                    fdw3 = 180 - fdw2

                                    If fdw3 < fdw2 Then
                                        vtxp = fdw3
                                    Else
                                        vtxp = fdw2
                                    End If

                                    ' fdw1 is the divisor of vtxp: 90 minus fdw up to 180, 90 plus
                                    ' fdw beyond, and exactly 90 when Deklar.z1 is 0.
                                    If Deklar.z1 = 0 Then 'szczegółowe przypadki podane na str. 260 z*
                                        fdw1 = 90
                                    ElseIf Deklar.z1 <= 90 Then
                                        fdw1 = 90 - fdw
                                    ElseIf Deklar.z1 <= 180 Then
                                        fdw1 = 90 - fdw
                                    ElseIf Deklar.z1 <= 270 Then
                                        fdw1 = 90 + fdw
                                    ElseIf Deklar.z1 <= 360 Then
                                        fdw1 = 90 + fdw
                                    End If
                                    ' Example: rek(n) 200, zet 280, z1 = +1, znak = -1, g 10, vtxp
                                    ' 40 and fdw1 80 give 200 - 280 + 80 * 40 / 80 = -40.
                                    Deklar.Arc = Deklar.rek(n) - Deklar.zet + z1 * (90 + znak * g) * vtxp / fdw1

                                ElseIf Strings.Left(Deklar.sd, 5) = "Równe" Then
                                    If ns = 19 Then GoTo l1
                                    If Deklar.sA(ns) = 90 Or Deklar.sA(ns) = 270 Then
                                        Deklar.zet = Deklar.sA(ns)
                                    Else
                                        Deklar.zet = Math.Sqrt(Math.Tan(Deklar.sA(ns) * Deklar.q) * Math.Tan(Deklar.sA(ns) * Deklar.q) + Math.Cos(Deklar.erad * Deklar.q) * Math.Cos(Deklar.erad * Deklar.q))
                                        Deklar.zet = Math.Atan(Math.Tan(Deklar.sA(ns) * Deklar.q) / Math.Cos(Deklar.erad * Deklar.q)) - Math.Sign(Math.Cos(Deklar.sA(ns) * Deklar.q)) * Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Sin(Deklar.erad * Deklar.q) / Deklar.zet)
                                        Deklar.zet = Deklar.zet / Deklar.q
                                        If Deklar.sA(ns) < 90 Then
                                            Deklar.zet = Deklar.zet
                                        ElseIf Deklar.sA(ns) < 270 Then
                                            Deklar.zet = Deklar.zet + 180
                                        Else
                                            Deklar.zet = Deklar.zet + 360
                                        End If
                                    End If
                                    Deklar.Arc = Deklar.rek(n) - Deklar.zet

                                End If
                            ElseIf Deklar.sd = "Regiomontanus" Then
                                ' For Regiomontanus with an offset, the significator's corrected
                                ' position Zet is rekA minus or plus r, by quadrant. Shifting Zet
                                ' by 30*s degrees gives ld, the point the arc is measured to.
                                obliczZD(ns)
                                el = Math.Asin(Math.Sin(Deklar.bm * Deklar.q) * Math.Sin(Deklar.ZD * Deklar.q)) / Deklar.q
                                If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(el * Deklar.q)) <= 1 Then
                                    r = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(el * Deklar.q)) / Deklar.q
                                Else
                                    GoTo l1
                                End If
                                If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                    Zet = Deklar.rekA(ns) - r
                                Else
                                    Zet = Deklar.rekA(ns) + r
                                End If
                                ' ld is not reduced: Zet 100 with s = -2 gives 40, and Zet 350
                                ' with s = 2 gives 410.
                                ld = Zet + 30 * s
                                ' zet0 and zet measure ld's distance, folded to at most 180, from
                                ' lcrad and from lcrad + 180. Whichever is nearer becomes the
                                ' reference held in zet0. Example: lcrad 100 and ld 130 give 30
                                ' and 150, so the reference is lcrad.
                                Deklar.zet0 = Deklar.lcrad - ld
                                Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                If Deklar.zet0 > 180 Then Deklar.zet0 = 360 - Deklar.zet0
                                Deklar.zet = Deklar.lcrad + 180 - ld
                                Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                If Deklar.zet > 180 Then Deklar.zet = 360 - Deklar.zet
                                If Deklar.zet0 < Deklar.zet Then
                                    Deklar.zet0 = Deklar.lcrad
                                Else
                                    Deklar.zet0 = Deklar.lcrad + 180
                                End If
                                ' pokojp is the unreduced distance from that reference. fdw is
                                ' derived from pokojp and bm and replaces el as the factor for the
                                ' promissor's correction.
                                pokojp = Math.Abs(ld - Deklar.zet0)
                                fdw2 = Math.Abs(Deklar.lcrad - Deklar.rekA(ns) + 30 * s)
                                fdw = Math.Atan(Math.Tan(Deklar.bm * Deklar.q) * Math.Sin(pokojp * Deklar.q)) / Deklar.q

                                ' Here, as in the Campanus, Koch and Równe offset branches, the
                                ' promissor's value is read from Deklar.ygrek(n), not ygrekA(n).
                                If Math.Abs(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(fdw * Deklar.q)) <= 1 Then
                                    rek1 = Math.Asin(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(fdw * Deklar.q)) / Deklar.q
                                Else
                                    If komunikat = False And n < 18 Then
                                        MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkichh progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    ElseIf komunikat = False Then
                                        MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    Else
                                        Deklar.Arc = 0
                                        Exit For
                                    End If
                                End If
                                ' The sign of the promissor correction follows the significator's
                                ' quadrant in Deklar.z1, not the shifted point ld.
                                If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                    d = Deklar.rek(n) - rek1
                                Else
                                    d = Deklar.rek(n) + rek1
                                End If
                                Deklar.Arc = d - ld
                            ElseIf Deklar.sd = "Campanus" Then
                                ' For Campanus with an offset, obliczZD(ns) supplies Deklar.ZD,
                                ' which is turned into a place on a 0 to 360 scale before the 30*s
                                ' shift.
                                obliczZD(ns)
                                fdw2 = Math.Abs(Deklar.lcrad - Deklar.rekA(ns))
                                If fdw2 > 180 Then fdw2 = 360 - fdw2
                                fdw3 = 180 - fdw2
                                If fdw3 < fdw2 Then
                                    vtxp = fdw3
                                Else
                                    vtxp = fdw2
                                End If
                                ' If fdw2 is the smaller separation, the significator is nearer
                                ' lcrad and ZD is placed around 270; otherwise ZD is placed around
                                ' 90. At a separation of exactly 90 both tests match and the first
                                ' wins. Deklar.ZD is overwritten in place.
                                If vtxp = fdw2 Then
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                        Deklar.ZD = 270 + Deklar.ZD
                                    Else
                                        Deklar.ZD = 270 - Deklar.ZD
                                    End If
                                ElseIf vtxp = fdw3 Then
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                        Deklar.ZD = 90 - Deklar.ZD
                                    Else
                                        Deklar.ZD = 90 + Deklar.ZD
                                    End If
                                End If
                                ' Zet0 is ZD reduced to [0, 360), plus 30*s, then reduced again.
                                ' Example: ZD 300 with s = 3 gives 390, then 30.
                                Zet0 = Deklar.ZD - 360 * Int(Deklar.ZD / 360) + s * 30
                                Zet0 = Zet0 - 360 * Int(Zet0 / 360)
                                fdw2 = Math.Abs(Zet0 - 90)
                                ' fdw1 is the Asin of sin bm times sin |Zet0 - 90|, then forced to
                                ' the sign of bm. A bm of zero falls into the negative case.
                                fdw1 = Math.Asin(Math.Sin(Deklar.bm * Deklar.q) * Math.Sin(fdw2 * Deklar.q)) / Deklar.q
                                If Deklar.bm > 0 Then
                                    fdw1 = Math.Abs(fdw1)
                                Else
                                    fdw1 = -Math.Abs(fdw1)
                                End If
                                ' fdw and x1 are further angles from bm and Zet0. fdw2 is reused
                                ' for the Asin of tan fdw times tan fdw1, and a failure of that
                                ' step drops only this offset.
                                fdw = -Math.Asin(Math.Sin(Deklar.bm * Deklar.q) * Math.Sin(Zet0 * Deklar.q)) / Deklar.q
                                If Math.Abs(Math.Tan(fdw * Deklar.q) * Math.Tan(fdw1 * Deklar.q)) <= 1 Then
                                    fdw2 = Math.Asin(Math.Tan(fdw * Deklar.q) * Math.Tan(fdw1 * Deklar.q)) / Deklar.q
                                Else
                                    GoTo l1
                                End If
                                Deklar.x1 = Math.Atan(Math.Cos(Deklar.bm * Deklar.q) * Math.Tan(Zet0 * Deklar.q)) / Deklar.q
                                ' ld is lcrad + 90 + x1 - fdw2 when Zet0 lies in (0, 90] or (270,
                                ' 360], and lcrad - 90 + x1 + fdw2 when it lies in (90, 270].
                                If Zet0 > 0 And Zet0 <= 90 Or Zet0 > 270 And Zet0 <= 360 Then
                                    ld = Deklar.lcrad + 90 + Deklar.x1 - fdw2
                                ElseIf Zet0 > 90 And Zet0 <= 270 Then
                                    ld = Deklar.lcrad - 90 + Deklar.x1 + fdw2
                                Else
                                End If

                                If Math.Abs(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(fdw1 * Deklar.q)) <= 1 Then
                                    rek1 = Math.Asin(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(fdw1 * Deklar.q)) / Deklar.q
                                Else
                                    If komunikat = False And n < 18 Then
                                        MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    ElseIf komunikat = False Then
                                        MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    Else
                                        Deklar.Arc = 0
                                        Exit For
                                    End If
                                End If
                                ' Unlike Regiomontanus, the sign of the promissor correction here
                                ' follows Zet0, the shifted place, rather than Deklar.z1.
                                If Zet0 > 0 And Zet0 <= 90 Or (Zet0 > 270 And Zet0 <= 360) Then
                                    d = Deklar.rek(n) - rek1
                                ElseIf (Zet0 > 90 And Zet0 <= 270) Then
                                    d = Deklar.rek(n) + rek1
                                End If
                                Deklar.Arc = d - ld

                            ElseIf Deklar.sd = "Koch" Then
                                ' Koch with an offset needs two checks: one for index 14's ygrekA,
                                ' which sets the quadrant boundaries, and one for the
                                ' significator. Either failure silently drops this offset.
                                If Math.Abs(Math.Tan(Deklar.ygrekA(14) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) > 1 Then
                                    GoTo l1
                                End If
                                If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) > 1 Then
                                    GoTo l1
                                End If
                                ' rekp, rektraA, rekv and rektra are four boundaries, each reduced
                                ' to [0, 360), that split the circle into quadrants. The same
                                ' width tan, 90 plus the index-14 Asin term, scales all four
                                ' quadrants.
                                rekp = Deklar.lcrad + 90
                                rekp = rekp - 360 * Int(rekp / 360)
                                rekv = Deklar.lcrad - 90
                                rekv = rekv - 360 * Int(rekv / 360)
                                rektra = Deklar.lcrad - Math.Asin(Math.Tan(Deklar.ygrekA(14) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                rektra = rektra - 360 * Int(rektra / 360)
                                rektraA = rektra + 180
                                rektraA = rektraA - 360 * Int(rektraA / 360)
                                rektra = Deklar.lcrad - Math.Asin(Math.Tan(Deklar.ygrekA(14) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                rektra = rektra - 360 * Int(rektra / 360)
                                fdw = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q 'deklinacja siedzenia panującego wschodu
                                tan = 90 + Math.Asin(Math.Tan(Deklar.ygrekA(14) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q 'deklinacja siedzenia panującego zachodu
                                ' In the eastern half the significator's corrected value goes to
                                ' ZDA, and in the western half to Xp. At Deklar.z1 = 0, ZDA is set
                                ' to 90 + lcrad directly.
                                If Deklar.z1 = 0 Then
                                    ZDA = 90 + Deklar.lcrad
                                Else
                                    If Deklar.z1 <= 90 Or Deklar.z1 > 270 Then
                                        ZDA = Deklar.rekA(ns) - fdw
                                        ZDA = ZDA - 360 * Int(ZDA / 360)
                                    Else
                                        Xp = Deklar.rekA(ns) + fdw
                                        Xp = Xp - 360 * Int(Xp / 360)
                                    End If
                                End If 'tan = Deklinacja siedzenia panującego zachodu, fdw = deklinacja siedzenia panującego wschodu 
                                ' Zet0 places the significator on a 0 to 360 scale: the quadrant's
                                ' start (0, 90, 180 or 270), plus 90 times its distance from that
                                ' quadrant's boundary, divided by tan. Deklar.z1 = 270 maps to 270
                                ' directly. Example: ZDA - rekp = 30 with tan 60 gives Zet0 = 45.
                                If Deklar.z1 = 270 Then
                                    Zet0 = 270
                                Else
                                    If Deklar.z1 <= 90 Then
                                        Zet0 = 90 * (ZDA - rekp) / tan
                                    ElseIf Deklar.z1 <= 180 Then
                                        Zet0 = 90 + 90 * (Xp - rektraA) / tan
                                    ElseIf Deklar.z1 < 270 Then
                                        Zet0 = 180 + 90 * (Xp - rekv) / tan
                                    ElseIf Deklar.z1 <= 360 Then
                                        Zet0 = 270 + 90 * (ZDA - rektra) / tan
                                    End If
                                End If
                                Zet0 = Zet0 - 360 * Int(Zet0 / 360)
                                ' The 30*s shift is applied on the 0 to 360 scale. The steps below
                                ' map Zet0p back to Zet0g: the quadrant's boundary plus tan times
                                ' the fraction of the quadrant. Example: Zet0p 120 gives rektraA +
                                ' tan * 30 / 90.
                                Zet0p = Zet0 + 30 * s
                                Zet0p = Zet0p - 360 * Int(Zet0p / 360)
                                If Zet0p <= 90 Then
                                    Zet0g = rekp + tan * Zet0p / 90
                                ElseIf Zet0p > 90 And Zet0p <= 180 Then
                                    Zet0g = rektraA + tan * (Zet0p - 90) / 90
                                ElseIf Zet0p > 180 And Zet0p <= 270 Then
                                    Zet0g = rekv + tan * (Zet0p - 180) / 90
                                ElseIf Zet0p > 270 And Zet0p <= 360 Then
                                    Zet0g = rektra + tan * (Zet0p - 270) / 90
                                End If
                                Zet0g = Zet0g - 360 * Int(Zet0g / 360)
                                ' g for the promissor is taken with bm. Unlike the two checks
                                ' above, its failure shows the message and leaves the offset loop.
                                If Math.Abs(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                    g = Math.Asin(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                Else
                                    If komunikat = False And n < 18 Then
                                        MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    ElseIf komunikat = False Then
                                        MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    Else
                                        Deklar.Arc = 0
                                        Exit For
                                    End If
                                End If
                                ' Both corrected promissor values are prepared. The half in which
                                ' Zet0p lies picks one: up to 90 or above 270 takes rek(n) - g.
                                rek1 = Deklar.rek(n) - g
                                rek2 = Deklar.rek(n) + g
                                Deklar.zet = Math.Atan(Math.Tan(Zet0p * Deklar.q) * Math.Cos(Deklar.erad * Deklar.q)) / Deklar.q
                                Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                If Zet0p <= 90 Or Zet0p > 270 Then
                                    Deklar.Arc = rek1 - Zet0g
                                Else
                                    Deklar.Arc = rek2 - Zet0g
                                End If

                            ElseIf Deklar.sd = "Placidus" Then
                                ' Placidus with an offset maps the significator's place to a 0 to
                                ' 360 scale in fdw2 and shifts it by 30*s. It then turns the
                                ' result into zet0, the fraction of the promissor's semi-arc.
                                If Math.Abs(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                    g = Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                Else
                                    If n < 18 And komunikat = False Then
                                        MsgBox(Trim(Mid(Deklar.planetyy, 7 * n - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", vbExclamation, "Progresje prymarne Mundane")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    ElseIf komunikat = False Then
                                        MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", vbExclamation, "Progresje prymarne")
                                        komunikat = True
                                        Deklar.Arc = 0
                                        Exit For
                                    Else
                                        Deklar.Arc = 0
                                        Exit For
                                    End If
                                End If
                                If Math.Abs(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) <= 1 Then
                                    fdw = Math.Asin(Math.Tan(Deklar.ygrekA(ns) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q
                                Else
                                    GoTo l1
                                End If

                                fdw2 = Math.Abs(Deklar.lcrad - Deklar.rekA(ns))
                                If fdw2 > 180 Then fdw2 = 360 - fdw2
                                fdw3 = 180 - fdw2
                                If fdw3 < fdw2 Then
                                    vtxp = fdw3
                                Else
                                    vtxp = fdw2
                                End If
                                ' fdw2 is the quadrant start plus or minus 90 times vtxp over
                                ' fdw1. Example: Deklar.z1 = 60, fdw 10 and vtxp 40 give fdw1 80
                                ' and fdw2 = 90 - 45 = 45. At Deklar.z1 of exactly 0 or 180, fdw2
                                ' is set to 0.
                                If Deklar.z1 = 0 Or Deklar.z1 = 180 Then
                                    fdw1 = vtxp
                                    fdw2 = 0
                                ElseIf Deklar.z1 <= 90 Then
                                    fdw1 = 90 - fdw
                                    fdw2 = 90 - 90 * vtxp / fdw1
                                ElseIf Deklar.z1 < 180 Then
                                    fdw1 = 90 - fdw
                                    fdw2 = 90 + 90 * vtxp / fdw1
                                ElseIf Deklar.z1 <= 270 Then
                                    fdw1 = 90 + fdw
                                    fdw2 = 270 - 90 * vtxp / fdw1
                                ElseIf Deklar.z1 <= 360 Then
                                    fdw1 = 90 + fdw
                                    fdw2 = 270 + 90 * vtxp / fdw1
                                End If

                                ' fdw3 is the shifted place, reduced to [0, 360); fdw2 45 with s =
                                ' 3 gives 135.
                                fdw3 = fdw2 + 30 * s
                                fdw3 = fdw3 - 360 * Int(fdw3 / 360)
                                ' zet0 runs linearly from 1 at 0, 180 and 360 down to 0 at 90 and
                                ' 270; fdw3 = 45 and fdw3 = 135 both give 0.5.
                                If fdw3 >= 0 And fdw3 <= 90 Then
                                    Deklar.zet0 = 1 - fdw3 / 90
                                ElseIf fdw3 > 90 And fdw3 <= 180 Then
                                    Deklar.zet0 = fdw3 / 90 - 1
                                ElseIf fdw3 > 180 And fdw3 <= 270 Then
                                    Deklar.zet0 = 3 - fdw3 / 90
                                ElseIf fdw3 > 270 And fdw3 <= 360 Then
                                    Deklar.zet0 = fdw3 / 90 - 3
                                End If

                                ' z1, znak and the reference zet follow the same quadrant and half
                                ' rules as at offset zero, but the shifted fdw3 decides them, not
                                ' Deklar.z1.
                                If fdw3 <= 90 Or (fdw3 > 180 And fdw3 <= 270) Then
                                    z1 = 1
                                ElseIf (fdw3 > 90 And fdw3 <= 180 Or fdw3 > 270 And fdw3 <= 360) Then
                                    z1 = -1
                                End If

                                If fdw3 <= 180 Then
                                    znak = -1
                                    Deklar.zet = Deklar.lcrad + 180
                                Else
                                    znak = 1
                                    Deklar.zet = Deklar.lcrad
                                End If

                                Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                ' Example: fdw3 45 and g 10 give z1 = +1 and znak = -1, so Arc =
                                ' rek(n) - zet + 80 * 0.5, that is rek(n) - zet + 40.
                                Deklar.Arc = Deklar.rek(n) - Deklar.zet + z1 * (90 + znak * g) * Deklar.zet0

                            ElseIf Deklar.sd = "Porfiriusz" Then
                                ' For Porfiriusz with any offset, sA(13) and sA(14) split the
                                ' circle into four arcs. The tests on the distances of sA(ns) from
                                ' each of them pick the arc that holds the significator.
                                Deklar.zet0 = Deklar.sA(ns) - Deklar.sA(13)
                                Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                Deklar.zet = Deklar.sA(ns) - Deklar.sA(14)
                                Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                If Deklar.zet <= 180 And Deklar.zet0 <= 180 Then
                                    Deklar.zet0 = Deklar.sA(ns) - Deklar.sA(13)
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet = Deklar.sA(14) + 180 - Deklar.sA(13)
                                    Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                    ' Xp is the arc's start on the 0 to 360 scale plus 90 times
                                    ' the significator's distance into that arc over the arc's
                                    ' length. Example: a distance of 20 into a first arc of 60
                                    ' gives Xp = 30.
                                    Xp = 90 * Deklar.zet0 / Deklar.zet
                                ElseIf Deklar.zet0 <= 180 And Deklar.zet > 180 Then
                                    Deklar.zet0 = Deklar.sA(ns) - Deklar.sA(14) - 180
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet = Deklar.sA(13) - Deklar.sA(14)
                                    Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                    Xp = 90 + 90 * Deklar.zet0 / Deklar.zet
                                ElseIf Deklar.zet0 > 180 And Deklar.zet > 180 Then
                                    Deklar.zet0 = Deklar.sA(ns) - Deklar.sA(13) - 180
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet = Deklar.sA(14) - Deklar.sA(13) - 180
                                    Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                    Xp = 180 + 90 * Deklar.zet0 / Deklar.zet
                                ElseIf Deklar.zet0 > 180 And Deklar.zet <= 180 Then
                                    Deklar.zet0 = Deklar.sA(ns) - Deklar.sA(14)
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet = Deklar.sA(13) - Deklar.sA(14)
                                    Deklar.zet = Deklar.zet - 360 * Int(Deklar.zet / 360)
                                    Xp = 270 + 90 * Deklar.zet0 / Deklar.zet
                                End If
                                Xp = Xp - 360 * Int(Xp / 360)
                                Zet0p = Xp + 30 * s
                                Zet0p = Zet0p - 360 * Int(Zet0p / 360)
                                ' Zet0p selects an arc, and zet0 becomes that arc's starting value
                                ' from sA(13) or sA(14) plus the same fraction of its length.
                                ' Example: Zet0p 45 with a first arc of 60 gives sA(13) + 30.
                                If Zet0p <= 90 Then
                                    Deklar.zet0 = Deklar.sA(14) + 180 - Deklar.sA(13)
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet0 = Deklar.sA(13) + Zet0p * Deklar.zet0 / 90
                                ElseIf Zet0p > 90 And Zet0p <= 180 Then
                                    Deklar.zet0 = Deklar.sA(13) - Deklar.sA(14)
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet0 = Deklar.sA(14) + 180 + (Zet0p - 90) * Deklar.zet0 / 90
                                ElseIf Zet0p > 180 And Zet0p <= 270 Then
                                    Deklar.zet0 = Deklar.sA(14) - Deklar.sA(13) - 180
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet0 = Deklar.sA(13) + 180 + (Zet0p - 180) * Deklar.zet0 / 90
                                ElseIf Zet0p > 270 And Zet0p <= 360 Then
                                    Deklar.zet0 = Deklar.sA(13) - Deklar.sA(14)
                                    Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                    Deklar.zet0 = Deklar.sA(14) + (Zet0p - 270) * Deklar.zet0 / 90
                                End If
                                Deklar.zet0 = Deklar.zet0 - 360 * Int(Deklar.zet0 / 360)
                                ' Values of exactly 90 or 270 are copied unchanged. Other values
                                ' go through the Atan and Asin formula with erad and ygrekA(n).
                                If Deklar.zet0 = 90 Or Deklar.zet0 = 270 Then
                                    Deklar.zet = Deklar.zet0
                                Else
                                    Deklar.zet = Math.Sqrt(Math.Tan(Deklar.zet0 * Deklar.q) * Math.Tan(Deklar.zet0 * Deklar.q) + Math.Cos(Deklar.erad * Deklar.q) * Math.Cos(Deklar.erad * Deklar.q))
                                    Deklar.zet = Math.Atan(Math.Tan(Deklar.zet0 * Deklar.q) / Math.Cos(Deklar.erad * Deklar.q)) - Math.Sign(Math.Cos(Deklar.zet0 * Deklar.q)) * Math.Asin(Math.Tan(Deklar.ygrekA(n) * Deklar.q) * Math.Sin(Deklar.erad * Deklar.q) / Deklar.zet)
                                    Deklar.zet = Deklar.zet / Deklar.q
                                    ' The Atan result is lifted by 180 for zet0 from 90 up to 270,
                                    ' and by 360 for zet0 from 270 on, according to the range zet0
                                    ' lies in.
                                    If Deklar.zet0 < 90 Then
                                        Deklar.zet = Deklar.zet
                                    ElseIf Deklar.zet0 < 270 Then
                                        Deklar.zet = Deklar.zet + 180
                                    Else
                                        Deklar.zet = Deklar.zet + 360
                                    End If
                                End If
                                ' Here and under Alcabitius the arc starts from rekA(n) rather
                                ' than rek(n).
                                Deklar.Arc = Deklar.rekA(n) - Deklar.zet

                            ElseIf Deklar.sd = "Alcabitius" Then
                                ' For Alcabitius with any offset, deklin and rŜerA are two widths
                                ' from index 13's ygrekA and bm; by construction they always sum
                                ' to 180.
                                deklin = 90 - Math.Asin(Math.Tan(Deklar.ygrekA(13) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q       'część niedzienna półłuku przedpołudnia
                                rŜerA = 90 + Math.Asin(Math.Tan(Deklar.ygrekA(13) * Deklar.q) * Math.Tan(Deklar.bm * Deklar.q)) / Deklar.q       'część dzienna półłuku przedpołudnia
                                ' Each test compares distances reduced to [0, 360) to place
                                ' rekA(ns) among rekA(13), rekA(14) + 180, rekA(13) + 180 and
                                ' rekA(14). Zet is the quadrant's start plus 90 times the distance
                                ' over the width, deklin or rŜerA. Example: 30 past rekA(13) with
                                ' deklin 60 gives Zet 45.
                                If Deklar.rekA(ns) - Deklar.rekA(13) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13)) / 360) < Deklar.rekA(14) + 180 - Deklar.rekA(13) - 360 * Int((Deklar.rekA(14) + 180 - Deklar.rekA(13)) / 360) Then
                                    Zet = 90 * (Deklar.rekA(ns) - Deklar.rekA(13) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13)) / 360)) / deklin
                                ElseIf Deklar.rekA(ns) - Deklar.rekA(14) + 180 - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(14) + 180) / 360) < Deklar.rekA(ns) - Deklar.rekA(13) + 180 - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13) + 180) / 360) Then
                                    Zet = 90 + 90 * (Deklar.rekA(ns) - Deklar.rekA(14) + 180 - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(14) + 180) / 360)) / rŜerA
                                ElseIf Deklar.rekA(ns) - Deklar.rekA(13) + 180 - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13) + 180) / 360) < Deklar.rekA(ns) - Deklar.rekA(14) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(14)) / 360) Then
                                    Zet = 180 + 90 * (Deklar.rekA(ns) - Deklar.rekA(13) + 180 - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13) + 180) / 360)) / deklin
                                ElseIf Deklar.rekA(ns) - Deklar.rekA(14) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(14)) / 360) < Deklar.rekA(ns) - Deklar.rekA(13) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(13)) / 360) Then
                                    Zet = 270 + 90 * (Deklar.rekA(ns) - Deklar.rekA(14) - 360 * Int((Deklar.rekA(ns) - Deklar.rekA(14)) / 360)) / rŜerA
                                End If
                                ' After the 30*s shift, zet is rebuilt from the quadrant boundary
                                ' plus the fraction of its width; zet is left unreduced before the
                                ' subtraction.
                                Zet0 = Zet + 30 * s
                                Zet0 = Zet0 - 360 * Int(Zet0 / 360)
                                If Zet0 <= 90 Then
                                    ' Example: Zet0 45 with deklin 60 gives rekA(13) + 30, the
                                    ' reverse of the mapping above.
                                    Deklar.zet = Deklar.rekA(13) + Zet0 * deklin / 90
                                ElseIf Zet0 <= 180 Then
                                    Deklar.zet = Deklar.rekA(14) + 180 + (Zet0 - 90) * rŜerA / 90
                                ElseIf Zet0 <= 270 Then
                                    Deklar.zet = Deklar.rekA(13) + 180 + (Zet0 - 180) * deklin / 90
                                Else
                                    Deklar.zet = Deklar.rekA(14) + (Zet0 - 270) * rŜerA / 90
                                End If
                                Deklar.Arc = Deklar.rekA(n) - Deklar.zet

                            ElseIf Strings.Left(Deklar.sd, 5) = "Równe" Then
                                ' For Równe with any offset, the target is the significator's sA
                                ' shifted by 30*s, converted with erad and ygrek(n) as under
                                ' Porfiriusz.
                                Deklar.zet0 = Deklar.sA(ns) + 30 * s

                                ' Significator 14 ignores the offset and uses rek(n) - lcrad for
                                ' every s that passes the filter.
                                If ns = 14 Then
                                    Deklar.Arc = Deklar.rek(n) - Deklar.lcrad
                                Else
                                    ' Significator 19 leaves the offset loop before any entry is
                                    ' stored, so it yields no rows under Równe.
                                    If ns = 19 Then Exit For
                                    If Deklar.zet0 = 90 Or Deklar.zet0 = 270 Then
                                        Deklar.zet = (Deklar.zet0)
                                        Deklar.Arc = Deklar.rek(n) - Deklar.zet
                                    Else
                                        Deklar.zet = Math.Sqrt(Math.Tan(Deklar.zet0 * Deklar.q) * Math.Tan(Deklar.zet0 * Deklar.q) + Math.Cos(Deklar.erad * Deklar.q) * Math.Cos(Deklar.erad * Deklar.q))
                                        Deklar.zet = Math.Atan(Math.Tan(Deklar.zet0 * Deklar.q) / Math.Cos(Deklar.erad * Deklar.q)) - Math.Sign(Math.Cos(Deklar.zet0 * Deklar.q)) * Math.Asin(Math.Tan(Deklar.ygrek(n) * Deklar.q) * Math.Sin(Deklar.erad * Deklar.q) / Deklar.zet)
                                        Deklar.zet = Deklar.zet / Deklar.q
                                        If Deklar.zet0 < 90 Then
                                            Deklar.zet = Deklar.zet
                                        ElseIf Deklar.zet0 < 270 Then
                                            Deklar.zet = Deklar.zet + 180
                                        Else
                                            Deklar.zet = Deklar.zet + 360
                                        End If
                                        Deklar.Arc = Deklar.rek(n) - Deklar.zet
                                    End If
                                End If

                            End If

                            ' One step of 360 is removed or added, so values between -720 and 720
                            ' end up in [-360, 360]. Example: 400 becomes 40, and -370 becomes
                            ' -10.
                            If Deklar.Arc < -360 Then
                                Deklar.Arc = Deklar.Arc + 360
                            ElseIf Deklar.Arc > 360 Then
                                Deklar.Arc = Deklar.Arc - 360
                            End If
                            ' When łukMinus is set and the promissor's sA exceeds the
                            ' significator's by more than 180, an arc above 180 is taken the other
                            ' way round: 200 becomes -160.
                            If Deklar.sA(n) - Deklar.sA(ns) > 180 And Deklar.Arc > 180 And Deklar.łukMinus = True Then
                                Deklar.Arc = Deklar.Arc - 360
                            End If
                            ' VB converts True to -1, so the limit is 107 when Deklar.kluczPrym is
                            ' Solar and 101 otherwise. The arc must also match a wanted direction:
                            ' a positive arc needs łukPlus and a negative arc needs łukMinus, so
                            ' an arc of exactly 0 is never stored.
                            If Math.Abs(Deklar.Arc) <= 107 + 6 * (Deklar.kluczPrym <> "Solar") And ((Deklar.łukPlus = True And Deklar.Arc > 0) Or (Deklar.łukMinus = True And Deklar.Arc < 0)) Then
                                ' Each accepted entry takes the next index and records the
                                ' promissor n, the significator ns, the offset step s, the signed
                                ' arc in luk and its absolute value in łuk.
                                Deklar.lp = Deklar.lp + 1
                                promisor(Deklar.lp) = n
                                sygnifikator(Deklar.lp) = ns
                                aspekt(Deklar.lp) = s
                                luk(Deklar.lp) = Deklar.Arc
                                łuk(Deklar.lp) = Math.Abs(Deklar.Arc)
                            End If
                        End If
' l1 sits at the end of the offset loop body, so GoTo l1 skips storing and moves on to the next s,
' with no message and no change to komunikat.
l1:
                    Next
                Next
            End If
        Next
        ' tabela is called once, after all loops, when Deklar.lp holds the number of filled
        ' entries.
        tabela()

    End Sub

End Class
