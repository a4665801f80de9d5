' Form code that builds a table of arcs between pairs of the 20 chart points, where one point (the
' promisor) may be moved by a multiple of 30° before the arc to another point (the significator)
' is measured. fieldPlane drives the run: it copies the saved radix positions into the working
' arrays with wpiszDaneRadix, has ObliczPunktFortuny place point 20, fills the result arrays up to
' the shared counter lp and passes them to tabela. All work goes through shared fields (s, sA,
' rek, ygrek, va, Arc, z1, ZD and others), so the order of calls matters, and fieldPlane restores
' the state it changes. nagłówek copies the shared settings into the header labels and option
' controls, and wczytajProgresjeLocal records the starting layout of the controls once.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProgresje
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Result arrays, used from index 1 to lp: promisor and sygnifikator hold point numbers 1..20,
    ''' aspekt the multiple j (-5..6) of 30°, luk the signed arc and łuk its absolute value.
    ''' </summary>
    Private sort(2000) As Short
    Private luk(2000), łuk(2000) As Double
    Private aspekt(2000) As Short
    Private sygnifikator(2000), promisor(2000) As Byte

    Friend WithEvents colAspekt3 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Radix"
    ''' <summary>
    ''' Angles are in degrees: they are multiplied by q before each trig call and trig results are
    ''' divided by q.
    ''' </summary>
    Sub fieldPlane()
        Dim pewuA(20) As Boolean, saA(20) As Double
        Dim i As Short, j As Short
        Dim bz1 As Double, bz As Double
        ' Cleared so that the latitude warning in the k = 19 branch is shown at most once per run.
        komunikat = False
        Cursor = Cursors.WaitCursor
        dgvTabela.Rows.Clear()
        wpiszDaneRadix()
        ' Keeps copies of pewu and sA, because sA(i) is rewritten while shifting a promisor; both
        ' are copied back after the loops.
        For i = 1 To 20
            pewuA(i) = pewu(i)
            saA(i) = sA(i)
        Next

        Dim k As Short

        lp = 0
        For i = 1 To 20
            If pewuA(i) Then
                ' Point 20 is computed only when it is selected, before any of its aspects are
                ' used.
                If i = 20 Then ObliczPunktFortuny()
                For j = -5 To 6
                    ' Aspect filter: aspProg(0) to aspProg(5) keep only |j| = 0..5, aspProg(6)
                    ' keeps j = 6 alone (±180° is one position), and aspProg(9) adds no filter, so
                    ' all 12 values of j pass.
                    If aspProg(0) And j <> 0 Then GoTo nx
                    If aspProg(1) And Math.Abs(j) <> 1 Then GoTo nx
                    If aspProg(2) And Math.Abs(j) <> 2 Then GoTo nx
                    If aspProg(3) And Math.Abs(j) <> 3 Then GoTo nx
                    If aspProg(4) And Math.Abs(j) <> 4 Then GoTo nx
                    If aspProg(5) And Math.Abs(j) <> 5 Then GoTo nx
                    If aspProg(6) And j <> 6 Then GoTo nx
                    ' aspProg(7) (optNegatywny in nagłówek) keeps |j| of 3, 5 or 6. aspProg(8)
                    ' (optPozytywny) keeps |j| of 1, 2 or 4.
                    If aspProg(7) And Not (Math.Abs(j) = 3 Or Math.Abs(j) = 5 Or Math.Abs(j) = 6) Then
                        GoTo nx
                    End If
                    If aspProg(8) And Not (Math.Abs(j) = 1 Or Math.Abs(j) = 2 Or Math.Abs(j) = 4) Then
                        GoTo nx
                    End If
                    ' For point ik the unshifted conjunction is skipped.
                    If i = ik And j = 0 Then GoTo nx
                    ' A shifted promisor is recomputed: the fields set here are set ahead of
                    ' konplan and pozycje2 and are limited to point i (kszu = lszu = i). The
                    ' shifted longitude is visible only during those two calls. Example: saA =
                    ' 350, j = 2 gives 410, which reduces to 50.
                    If j <> 0 Then
                        ekon = 1
                        ebad = Math.Sign(j)
                        jd = jdrad 'licze progresje od daty radix
                        kszu = i
                        lszu = i
                        ld = 1
                        sA(i) = saA(i) + 30 * j
                        sA(i) = sA(i) - 360 * Int(sA(i) / 360)
                        konplan("konplahor")
                        pozycje2(i, 0)
                        sA(i) = saA(i)
                    Else
                        s(i) = sA(i)
                        rek(i) = rekA(i)
                        va(i) = vaA(i)
                        ygrek(i) = ygrekA(i)
                    End If
                    ' Points above 12, except 17, are taken with zero latitude.
                    If i > 12 And i <> 17 Then va(i) = 0
                    ' For these points, declination x1 and right ascension y1 are derived from
                    ' longitude s and latitude va using obliquity erad. The other points use ygrek
                    ' and rek directly.
                    If i < 3 Or (i > 12 And i <> 17) Then
                        x1 = Math.Sin(va(i) * q) * Math.Cos(erad * q) + Math.Sin(erad * q) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q)
                        x1 = Math.Asin(x1) / q
                        x1 = Math.Asin(Math.Sin(va(i) * q) * Math.Cos(erad * q) + Math.Sin(erad * q) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q)) / q
                        zet = Math.Sqrt(Math.Tan(s(i) * q) * Math.Tan(s(i) * q) + Math.Cos(erad * q) * Math.Cos(erad * q))
                        ' Atan only returns -90..90, so the quadrant is fixed from the longitude
                        ' below. Example: s = 200 gives tan 20°, so zet is near 21 and y1 is about
                        ' 201.
                        zet = Math.Atan(Math.Tan(s(i) * q) / Math.Cos(erad * q)) - Math.Sign(Math.Cos(s(i) * q)) * Math.Asin(Math.Tan(x1 * q) * Math.Sin(erad * q) / zet)
                        zet = zet / q
                        If s(i) < 90 Then
                            y1 = zet
                        ElseIf s(i) < 270 Then
                            y1 = zet + 180
                        Else
                            y1 = zet + 360
                        End If
                    Else
                        x1 = ygrek(i)
                        y1 = rek(i)
                    End If
                    For k = 1 To 20
                        ' z1 is reduced into [0,360) with Int, which floors negatives. Example:
                        ' rekA = 10 and lcrad = 200 give -280, which becomes 80.
                        z1 = rekA(k) - lcrad - 90
                        z1 = z1 - 360 * Int(z1 / 360)
                        ' Point 16 is never a significator. Points 6, 12, 17, 19 and 20 depend on
                        ' their display flags. Points 6, 11, 12 and 17 are dropped when yyA is
                        ' outside -1..2500.
                        If k = 16 Or (k = 6 And Not wysCer) Or (k = 12 And Not wysEri) Or (k = 17 And Not wysChi) Or ((k = 6 Or k = 11 Or k = 12 Or k = 17) And (yyA < -1 Or yyA > 2500)) Or (k = 19 And Not wysVtx) Or (k = 20 And Not wysPkt) Then GoTo nk
                        If i = k And j = 0 Then GoTo nk
                        ' Point 14 measures the arc from lcrad. Point 13 measures it from lcrad +
                        ' 90, corrected by asin(tan x1 · tan bm).
                        If k = 14 Then
                            Arc = y1 - lcrad
                        ElseIf k = 13 Then
                            bz1 = Math.Asin(Math.Tan(x1 * q) * Math.Tan(bm * q)) / q
                            bz = lcrad + 90
                            bz = bz - 360 * Int(bz / 360)
                            Arc = y1 - bz1 - bz
                        ElseIf k = 19 Then
                            ' The asin exists only while |tan x1 / tan bm| ≤ 1. Otherwise Arc is
                            ' set to 0 and Exit For leaves the k loop, so the remaining
                            ' significators for this promisor and aspect are skipped.
                            If Math.Abs(Math.Tan(x1 * q) / Math.Tan(bm * q)) <= 1 Then
                                bz1 = Math.Asin(Math.Tan(x1 * q) / Math.Tan(bm * q)) / q
                            Else
                                If i < 18 And Not komunikat Then
                                    ' planetyy holds 7-character slots. Point i is read from
                                    ' characters 7i−6 to 7i; for i = 3 that is 15..21.
                                    MsgBox(Trim(Mid(planetyy, 7 * i - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", MsgBoxStyle.Exclamation, "Progresje prymarne")
                                    komunikat = True
                                    Arc = 0
                                    Exit For
                                ElseIf Not komunikat Then
                                    MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", MsgBoxStyle.Exclamation, "Progresje prymarne")
                                    komunikat = True
                                    Arc = 0
                                    Exit For
                                Else
                                    Arc = 0
                                    Exit For
                                End If
                            End If
                            bz = lcrad - 90
                            bz = bz - 360 * Int(bz / 360)
                            Arc = y1 - bz1 - bz
                        Else
                            ' In this case the arc is taken from the shared Arc after
                            ' obliczZodFie(i, k).
                            h = i
                            obliczZodFie(i, k)
                        End If
                        ' A single wrap moves the arc into -360..360. Example: -400 becomes -40.
                        If Arc < -360 Then
                            Arc = Arc + 360
                        ElseIf Arc > 360 Then
                            Arc = Arc - 360
                        End If
                        ' This test reads Deklar.i and Deklar.j, the module's fields, not the
                        ' local loop counters i and j.
                        If sA(Deklar.j) - sA(Deklar.i) > 180 And Arc > 180 And łukMinus Then Arc = Arc - 360
                        ' In VB True converts to -1, so the limit is 107° when kluczPrym is
                        ' "Solar" and 101° otherwise. Arcs are kept only in an enabled direction,
                        ' so an arc of exactly 0 is never stored.
                        If (Math.Abs(Arc) <= (107 + 6 * (kluczPrym <> "Solar"))) And ((łukPlus And Arc > 0) Or (łukMinus And Arc < 0)) Then
                            lp = lp + 1
                            promisor(lp) = i
                            sygnifikator(lp) = k
                            aspekt(lp) = j
                            luk(lp) = Arc
                            łuk(lp) = Math.Abs(Arc)
                        End If
nk:
                    Next k
nx:
                Next j
            End If
        Next i

        ' Restores the selection and radix longitudes before tabela reads the results.
        For i = 1 To 20
            pewu(i) = pewuA(i)
            sA(i) = saA(i)
        Next i
        tabela()
    End Sub
#End Region
#Region "Odczyt"
    ''' <summary>
    ''' Array slots chk(12) and chk(13) stay empty. The loop skips points 13 and 14, so chkPlanetaN
    ''' shows pewu(N+1) for N up to 11 and pewu(N+1) for 14..16 as well.
    ''' </summary>
    Private Sub nagłówek()
        Dim i As Short, j As Short
        Dim chk(16) As CheckBox
        Dim optAsp(9) As RadioButton
        chk(0) = chkPlaneta0 : chk(1) = chkPlaneta1 : chk(2) = chkPlaneta2 : chk(3) = chkPlaneta3 : chk(4) = chkPlaneta4 : chk(5) = chkPlaneta5 : chk(6) = chkPlaneta6 : chk(7) = chkPlaneta7
        chk(8) = chkPlaneta8 : chk(9) = chkPlaneta9 : chk(10) = chkPlaneta10 : chk(11) = chkPlaneta11 : chk(14) = chkPlaneta14 : chk(15) = chkPlaneta15 : chk(16) = chkPlaneta16
        optAsp(0) = optKoniunkcja : optAsp(1) = optPolsekstyl : optAsp(2) = optSekstyl : optAsp(3) = optKwadratura : optAsp(4) = optTrygon : optAsp(5) = optKwinkunks : optAsp(6) = optOpozycja : optAsp(7) = optNegatywny
        optAsp(8) = optPozytywny : optAsp(9) = optDowolny
        ' The date range always covers 100 years starting at yyA.
        yp = yyA : yk = yp + 99
        txtDataP.Value = yp : txtDataK.Value = yk
        If aw = "4" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE MUNDANE"
        ElseIf aw = "5" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE ZODIAKALNE"
        ElseIf aw = "6" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE FIELD PLANE"
        End If
        lblOsoba.Text = osoba1 & "  " & osoba2 & "   " & osoba3
        lblDomy.Text = "System domów " & sd
        lblData.Text = "Zakres dat " & yp.ToString & " - " & yk.ToString
        For i = 1 To 17
            If i <> 13 And i <> 14 Then chk(i - 1).Checked = pewu(i)
        Next i
        ' optAsp(j) mirrors aspProg(j) for j = 0..9, the same indices that fieldPlane filters on.
        For j = 0 To 9
            optAsp(j).Checked = aspProg(j)
        Next j
        chkKierunekPlus.Checked = łukPlus
        chkKierunekMinus.Checked = łukMinus
        kopiuj = False
    End Sub
#End Region
#Region "Wyliczanie punktu Fortuny"
    ''' <summary>
    ''' Sets s(20) from an arc between points 1 and 2. When horoskop is "progrPryRze" the arc is
    ''' measured in the coordinates of the house system sd. Otherwise it is their longitude
    ''' difference. If sd is none of the three systems handled below, s(20) is left unchanged.
    ''' </summary>
    Sub ObliczPunktFortuny()
        Dim DlaZachód As Double, DlaWschód As Double
        Dim bz1 As Double, dz As Double, ra As Double, kąt As Double
        Dim ZD1 As Double, b As Double, c As Double, r As Double, t As Double
        Dim decl As Double, decz As Double, h As Double, ra1 As Double
        Dim dekl As Double, x1 As Double, x2 As Double, y2 As Double

        If horoskop = "progrPryRze" Then
            ' ZD is read right after each obliczZD call, so each call must stay next to its read.
            If sd = "Campanus" Then
                obliczZD(2)
                r = ZD
                obliczZD(1)
                t = ZD
                kąt = sA(1) - xA(1)
                kąt = kąt - 360 * Int(kąt / 360)
                ' The sign of the arc flips when sA(1) − xA(1), reduced to [0,360), is below 180
                ' and dn is 45. The result is then reduced into [0,360).
                If kąt < 180 And dn = 45 Then
                    Arc = t - r
                Else
                    Arc = r - t
                End If
                Arc = Arc - 360 * Int(Arc / 360)
            ElseIf sd = "Regiomontanus" Then
                ' z1 is not set in this branch; it holds whatever value earlier code left in the
                ' shared field.
                obliczZD(1)
                c = Math.Asin(Math.Sin(bm * q) * Math.Sin(ZD * q)) / q
                decz = Math.Asin(Math.Tan(ygrek(1) * q) * Math.Tan(c * q)) / q
                obliczZD(2)
                c = Math.Asin(Math.Sin(bm * q) * Math.Sin(ZD * q)) / q
                decl = Math.Asin(Math.Tan(ygrek(2) * q) * Math.Tan(c * q)) / q
                If z1 <= 90 Or z1 > 270 Then
                    ra = rek(2) - decl
                    dz = rek(1) - decz
                Else
                    ra = rek(2) + decl
                    dz = rek(1) + decz
                End If
                kąt = sA(1) - xA(1)
                kąt = kąt - 360 * Int(kąt / 360)
                If kąt < 180 And dn = 45 Then
                    Arc = dz - ra
                Else
                    Arc = ra - dz
                End If
                Arc = Arc - 360 * Int(Arc / 360)
            ElseIf sd = "Placidus" Then
                ' Placidus: for each of points 1 and 2, ZD1 is the right ascension distance from
                ' the nearer of lcrad and its opposite. b = 90 − bz1 scales that distance into a
                ' 90° quadrant chosen by z1.
                bz1 = Math.Asin(Math.Tan(ygrek(1) * q) * Math.Tan(bm * q)) / q
                ' Folds the distance into 0..180 and then into 0..90. Example: lcrad = 10 and rek
                ' = 300 give 290, which becomes 70, so ZD1 = 70.
                ra1 = Math.Abs(lcrad - rek(1))
                If ra1 > 180 Then ra1 = 360 - ra1
                If 180 - ra1 < ra1 Then
                    ZD1 = 180 - ra1
                Else
                    ZD1 = ra1
                End If
                b = 90 - bz1
                'zachód the Part of Fortune
                z1 = rekA(1) - lcrad - 90
                z1 = z1 - 360 * Int(z1 / 360)
                ' Example: ZD1 = 30, b = 100 and z1 in (90,180] give 90 + 27 = 117.
                If z1 <= 90 Then
                    dlaZachód = 90 - 90 * ZD1 / b
                ElseIf z1 <= 180 Then
                    dlaZachód = 90 + 90 * ZD1 / b
                ElseIf z1 <= 270 Then
                    dlaZachód = 270 - 90 * ZD1 / b
                ElseIf z1 <= 360 Then
                    dlaZachód = 270 + 90 * ZD1 / b
                End If

                bz1 = Math.Asin(Math.Tan(ygrek(2) * q) * Math.Tan(bm * q)) / q
                ra1 = Math.Abs(lcrad - rek(2))
                If ra1 > 180 Then ra1 = 360 - ra1
                If 180 - ra1 < ra1 Then
                    ZD1 = 180 - ra1
                Else
                    ZD1 = ra1
                End If
                c = 90 - bz1
                'Wschód the Part of Fortune
                z1 = rekA(2) - lcrad - 90
                z1 = z1 - 360 * Int(z1 / 360)
                If z1 <= 90 Then
                    dlaWschód = 90 - 90 * ZD1 / c
                ElseIf z1 <= 180 Then
                    dlaWschód = 90 + 90 * ZD1 / c
                ElseIf z1 <= 270 Then
                    dlaWschód = 270 - 90 * ZD1 / c
                ElseIf z1 <= 360 Then
                    dlaWschód = 270 + 90 * ZD1 / c
                End If
                kąt = sA(1) - xA(1)
                kąt = kąt - 360 * Int(kąt / 360)
                If kąt < 180 And dn = 45 Then
                    Arc = dlaZachód - dlaWschód
                Else
                    Arc = dlaWschód - dlaZachód
                End If
                Arc = Arc - 360 * Int(Arc / 360)
            End If
        Else
            ' Outside "progrPryRze" the arc is the plain difference of the two longitudes, with
            ' the same day/night sign rule.
            kąt = sA(1) - xA(1)
            kąt = kąt - 360 * Int(kąt / 360)
            If kąt < 180 And dn = 45 Then
                Arc = sA(1) - sA(2)
            Else
                Arc = sA(2) - sA(1)
            End If
            Arc = Arc - 360 * Int(Arc / 360)
        End If

        ' An arc that is an exact multiple of 90 maps straight onto sA(13) or sA(14), or their
        ' opposite. Any other arc is folded to its angle within the quadrant. Example: 200 gives
        ' zet = 20.
        If sd = "Campanus" Or sd = "Regiomontanus" Then
            If Arc = 0 Then
                s(20) = sA(13) : Exit Sub
            ElseIf Arc = 90 Then
                s(20) = sA(14) + 180 : Exit Sub
            ElseIf Arc = 180 Then
                s(20) = sA(13) + 180 : Exit Sub
            ElseIf Arc = 270 Then
                s(20) = sA(14) : Exit Sub
            ElseIf Arc < 90 Then
                zet = Arc
            ElseIf Arc > 90 And Arc < 180 Then
                zet = 180 - Arc
            ElseIf Arc > 180 And Arc < 270 Then
                zet = Arc - 180
            ElseIf Arc > 270 And Arc < 360 Then
                zet = 360 - Arc
            End If
            'end of Arc position part 1
            If sd = "Campanus" Then
                ' Campanus and Regiomontanus are converted in opposite directions between the same
                ' two angles, using the latitude bm.
                ra = zet
                dz = Math.Atan(Math.Tan(ra * q) / Math.Cos(bm * q)) / q 'dz - arc measured from South, i.e. the part between South and prime vertical
            ElseIf sd = "Regiomontanus" Then
                dz = zet
                ra = Math.Atan(Math.Tan(dz * q) * Math.Cos(bm * q)) / q
            End If
            decl = Math.Asin(Math.Cos(ra * q) * Math.Sin(bm * q)) / q
            'end of the declination and declination circle
            If Arc <= 90 Then
                ' In VB, (bm < 0) is -1 when true, so southern latitudes add 180° to the circle
                ' position.
                dekl = lcrad + 90 + dz - 180 * (bm < 0) 'Fortuna kwadrant SE
            ElseIf Arc > 90 And Arc <= 180 Then
                dekl = lcrad - 90 - dz - 180 * (bm < 0) 'Fortuna kwadrant SW
            ElseIf Arc > 180 And Arc <= 270 Then
                dekl = lcrad - 90 + dz - 180 * (bm < 0) 'Fortuna kwadrant NW
            ElseIf Arc > 270 And Arc <= 360 Then
                dekl = lcrad + 90 - dz - 180 * (bm < 0) 'Fortuna kwadrant NE
            End If
            dekl = dekl - 360 * Int(dekl / 360)
            'end of circle of declination output
            If dekl = 90 Then
                kąt = Math.Atan(Math.Sin(erad * q) * Math.Tan(decl * q)) / q
                If Arc <= 90 Or Arc > 270 Then
                    s(20) = 90 + kąt
                ElseIf Arc > 90 Or Arc <= 270 Then
                    s(20) = 90 - kąt
                End If
            ElseIf dekl = 270 Then
                kąt = Math.Atan(Math.Sin(erad * q) * Math.Tan(decl * q)) / q
                If Arc <= 90 Or Arc > 270 Then
                    s(20) = 270 + kąt
                ElseIf Arc > 90 Or Arc <= 270 Then
                    s(20) = 270 - kąt
                End If
            End If
            ' r and h feed the longitude below. The quadrant of dekl decides whether kąt is used
            ' as it is or mirrored from 180 or 360.
            r = Math.Atan(Math.Abs(Math.Tan(decl * q) / Math.Cos(dekl * q))) / q
            If (Arc <= 90 Or Arc > 270) And (dekl <= 90 Or dekl > 270) Or (Arc > 90 Or Arc <= 270) And (dekl > 90 Or dekl <= 270) Then
                h = r + erad
            Else
                h = r - erad
            End If
            h = h - 360 * Int(h / 360)
            If h = 90 Then
                If dekl <= 180 Then
                    s(20) = 90
                ElseIf dekl > 180 Then
                    s(20) = 270
                End If
            End If
            kąt = Math.Atan(Math.Abs(Math.Cos(r * q) * Math.Tan(dekl * q) / Math.Cos(h * q))) / q
            If dekl <= 90 Then
                s(20) = kąt
            ElseIf dekl > 90 And dekl <= 180 Then
                s(20) = 180 - kąt
            ElseIf dekl > 180 And dekl <= 270 Then
                s(20) = 180 + kąt
            ElseIf dekl > 270 And dekl <= 360 Then
                s(20) = 360 - kąt
            End If
            ' When h passes 90 the result is reflected: s becomes 180 − s below dekl 180, or 540 −
            ' s above it.
            If h > 90 Then
                If dekl < 180 Then
                    s(20) = 90 - s(20) + 90
                ElseIf dekl > 180 Then
                    s(20) = 270 - s(20) + 270
                End If
            End If
            'end of Fortuna position
            s(20) = s(20) - 180 * (bm < 0)
            ' Adds 180° for southern latitudes and reduces the longitude into [0,360).
            s(20) = s(20) - 360 * Int(s(20) / 360)
        ElseIf sd = "Placidus" Then
            ' Placidus: the starting guess for rek(20) comes from the arc. The first half of the
            ' circle is measured from lcrad + 180, the second from lcrad, and y2 sets the sign
            ' inside the Acos.
            If Arc <= 180 Then
                x1 = lcrad + 180
                x2 = (Arc - 90) / 90
                y2 = 1
                rek(20) = lcrad + 180 + Arc - 90
            ElseIf Arc > 180 Then
                x1 = lcrad
                x2 = (Arc - 270) / 90
                y2 = -1
                rek(20) = lcrad + Arc - 270
            End If
            ' One step of the equation that the loop below repeats with its own result.
            rek(20) = x1 + x2 * Math.Acos(y2 * Math.Sin(rek(20) * q) * Math.Tan(erad * q) * Math.Tan(bm * q)) / q
            rek(20) = rek(20) - 360 * Int(rek(20) / 360)
            'end of declination circle and hour angle
            r = 0
            ' Fixed-point iteration. It ends when two successive values differ by at most
            ' 0.0001, or when the value is not a number.
            Do Until Math.Abs(rek(20) - r) <= 0.0001 Or Double.IsNaN(rek(20))
                r = rek(20)
                rek(20) = x1 + x2 * Math.Acos(y2 * Math.Sin(rek(20) * q) * Math.Tan(erad * q) * Math.Tan(bm * q)) / q
            Loop
            'end of true right ascension and declination

            If rek(20) = 90 Or rek(20) = 270 Then
                ' Right ascensions of exactly 90 and 270 equal their longitude, so the tan
                ' conversion below is bypassed.
                s(20) = rek(20) : Exit Sub
            End If
            'end of the declination circle and hour circle computing
            zet = Math.Atan(Math.Tan(rek(20) * q) / Math.Cos(erad * q)) / q
            zet = zet - 360 * Int(zet / 360)
            If rek(20) <= 90 Then
                s(20) = zet
            ElseIf rek(20) > 90 And rek(20) <= 270 Then
                s(20) = zet + 180
            ElseIf rek(20) > 270 And rek(20) <= 360 Then
                s(20) = zet + 360
            End If
            'end of longitude
            s(20) = s(20) - 360 * Int(s(20) / 360)
        End If
    End Sub

#End Region
#Region "Wczytanie progresji"
    ''' <summary>
    ''' The code only records layout. When blokuj is set, the position, size and font size of 50
    ''' controls are stored in the karta arrays at indices 0–12, 13–16, 17–28 and 29–49.
    ''' </summary>
    Private Sub wczytajProgresjeLocal()
        Dim ctr(12) As Control, txt(3) As Control, optAsp(11) As Control, chkP(20) As Control
        Dim i As Short
        ctr(0) = picLogo : ctr(1) = lblProgresje : ctr(2) = lblPlanety : ctr(3) = lblDomy : ctr(4) = lblData : ctr(5) = lblCzas : ctr(6) = lblOsoba : ctr(7) = fraZakres : ctr(8) = fraAspekty : ctr(9) = fraPlanety : ctr(10) = cmdOk : ctr(11) = lblCopy : ctr(12) = dgvTabela
        txt(0) = lblOd : txt(1) = txtDataP : txt(2) = lblDo : txt(3) = txtDataK
        optAsp(0) = optKoniunkcja : optAsp(1) = optPolsekstyl : optAsp(2) = optSekstyl : optAsp(3) = optKwadratura : optAsp(4) = optTrygon : optAsp(5) = optKwinkunks : optAsp(6) = optOpozycja : optAsp(7) = chkKierunekPlus : optAsp(8) = chkKierunekMinus
        optAsp(9) = optDowolny : optAsp(10) = optNegatywny : optAsp(11) = optPozytywny
        chkP(0) = chkPlaneta0 : chkP(1) = chkPlaneta1 : chkP(2) = chkPlaneta2 : chkP(3) = chkPlaneta3 : chkP(4) = chkPlaneta4 : chkP(5) = chkPlaneta5 : chkP(6) = chkPlaneta6 : chkP(7) = chkPlaneta7
        chkP(8) = chkPlaneta8 : chkP(9) = chkPlaneta9 : chkP(10) = chkPlaneta10 : chkP(11) = chkPlaneta11 : chkP(12) = chkPlaneta14 : chkP(13) = chkPlaneta15 : chkP(14) = chkPlaneta16
        chkP(15) = chkPlaneta18 : chkP(16) = chkPlaneta19 : chkP(17) = cmdLekkie : chkP(18) = cmdCiezkie : chkP(19) = cmdOdznacz : chkP(20) = cmdZaznacz
        If blokuj Then
            For i = 0 To 12
                kartaL(i) = ctr(i).Left
                kartaT(i) = ctr(i).Top
                kartaW(i) = ctr(i).Width
                kartaH(i) = ctr(i).Height
                kartaF(i) = ctr(i).Font.Size
            Next i
            For i = 0 To 3
                kartaL(i + 13) = txt(i).Left
                kartaT(i + 13) = txt(i).Top
                kartaW(i + 13) = txt(i).Width
                kartaH(i + 13) = txt(i).Height
                kartaF(i + 13) = txt(i).Font.Size
            Next i
            For i = 0 To 11
                kartaL(i + 17) = optAsp(i).Left
                kartaT(i + 17) = optAsp(i).Top
                kartaW(i + 17) = optAsp(i).Width
                kartaH(i + 17) = optAsp(i).Height
                kartaF(i + 17) = optAsp(i).Font.Size
            Next i
            For i = 0 To 20
                kartaL(i + 29) = chkP(i).Left
                kartaT(i + 29) = chkP(i).Top
                kartaW(i + 29) = chkP(i).Width
                kartaH(i + 29) = chkP(i).Height
                kartaF(i + 29) = chkP(i).Font.Size
            Next i
            ' Cleared so that the layout is captured only once until blokuj is set again.
            blokuj = False
        End If
    End Sub
#End Region
#Region "Wpisywanie daty radix do tablicy s()"
    ''' <summary>
    ''' fieldPlane calls this first, so each run starts from the radix values held in the A-suffixed
    ''' arrays for points 1..20.
    ''' </summary>
    Sub wpiszDaneRadix()
        Dim i As Short
        'odtwarzam pozycje planet w radix
        For i = 1 To 20
            s(i) = sA(i)
            rek(i) = rekA(i)
            ygrek(i) = ygrekA(i)
            va(i) = vaA(i)
        Next i
    End Sub
#End Region
End Class
