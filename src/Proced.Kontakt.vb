' Steps a search toward the moment a signed value rsol crosses zero, and builds a combined chart
' from two or three sets of positions. konpznak compares rsol with its previous value r1, records
' sign changes in enp, advances the phase counter r2 and sets rspl and epas. konpskok chooses the
' next step det from r2, epas and rsol; at r2 = 4 it refines jd by linear interpolation and sets
' r2 = 5. kontakt averages each body's paired positions into s, turns results that land on the far
' side of the circle by 180, and derives ekl, lc and the house settings before calling domy and
' drawing.
Partial Module Proced
    Public Sub konpskok()
        Dim odb, skok, spskok As Integer
        ' spskok keeps the incoming step so the fallback at the end can still reverse its
        ' direction after det is overwritten.
        spskok = det
        If r2 = 0 Then
            If epas = 1 Then
                If Math.Abs(rsol) < pb(k) Then
                    det = ebad
                Else
                    ' odb estimates the steps left to the crossing by straight-line interpolation;
                    ' with st = 60, rsol = 2, r1 = 5 and det > 0 it is CInt(120 / -3) = -40.
                    odb = CInt(st * rsol / (rsol - r1) * Math.Sign(det))
                    skok = CInt(st * sf * Math.Abs(rsol) * Math.Sign(det) * 0.5)
                    ' The smaller magnitude wins; with sf = 1 the example's skok is 60, so det
                    ' becomes -40, then the step is clamped to ±st*sf.
                    If Math.Abs(odb) < Math.Abs(skok) Then det = odb Else det = skok
                    If Math.Abs(det) > st * sf Then det = CInt(st * sf * Math.Sign(det))
                End If
            Else
                det = CInt(st * sf * Math.Abs(rsol) * Math.Sign(det))
                If Math.Abs(det) > st * sf Then det = CInt(st * sf * Math.Sign(det))
            End If
            ' A step whose sign differs from ebad keeps its size but takes ebad's sign, and one
            ' under 2 is replaced by ebad itself.
            If Math.Sign(det) <> ebad Then
                If Math.Abs(det) < 2 Then det = ebad Else det = Math.Abs(det) * ebad
            End If
        ElseIf r2 = 1 Then
            ' der holds the step recorded at the first sign change, so this moves one unit back
            ' against it.
            det = -1 * Math.Sign(der)
        ElseIf r2 = 2 Then
            ' An interpolated correction scaled by 1440; moving r2 to 3 means it is applied only
            ' once.
            det = CInt(-1 * Math.Sign(det) * 1440 * rsol / (rsol - r1))
            r2 = 3
        ElseIf r2 = 3 Then
            det = CInt(-1 * Math.Sign(det) * rspl)
        ElseIf r2 = 4 Then
            If (bw = "anelek" Or horoskop = "horarna") And aw = "4" And nr = 0 Then janek = Math.Sign(det) * Math.Sign(rsol)
            r2 = 5
            ' The final refinement moves jd back by the fraction rsol / (rsol - r1) of one step,
            ' divided by the same 1440, and r2 = 5 stops further stepping.
            jd = jd - Math.Sign(det) * rsol / (rsol - r1) / 1440
        End If
        ' A zero step would stall the search, so while r2 < 5 it becomes one unit opposite the
        ' entry step, turned by rspl.
        If det = 0 And r2 < 5 And rspl <> 0 Then det = CInt(-1 * Math.Sign(spskok) * rspl)
    End Sub

    Public Sub konpznak()
        If Math.Sign(rsol) <> enp Then
            enp = CShort(Math.Sign(rsol))
            ' A jump of 180 or more between r1 and rsol counts as wrapping round, not a crossing,
            ' and nothing advances while zm is non-zero.
            If Math.Abs(rsol - r1) < 180 And zm = 0 Then
                If r2 = 0 Then
                    der = det : r2 = 1
                    ' A crossing made with a unit step goes straight to r2 = 2.
                    If Math.Abs(det) = 1 Then r2 = 2
                ElseIf r2 = 1 And Math.Abs(det) = 1 Then
                    r2 = 2
                ElseIf r2 = 3 And Math.Abs(det) = 1 Then
                    r2 = 4
                End If
            End If
        End If
        ' rspl is 1 when |rsol| grows or the sign flips, -1 when it shrinks, and 0 when it is
        ' unchanged.
        If Math.Abs(rsol) > Math.Abs(r1) And Math.Sign(rsol) = Math.Sign(r1) Then
            rspl = 1
        ElseIf Math.Abs(rsol) < Math.Abs(r1) And Math.Sign(rsol) = Math.Sign(r1) Then
            rspl = -1
        ElseIf Math.Sign(rsol) <> Math.Sign(r1) Then
            rspl = 1
        Else
            rspl = 0
        End If
        ' And binds tighter than Or, so the pb(k) test applies only for k below 3; this k is not
        ' kontakt's local k.
        If Math.Abs(rsol) < a(k) Or k < 3 And Math.Abs(rsol) < pb(k) Then
            epas = 1
        Else
            ' Leaving the near zone with no sign change resets esol and r2.
            If epas = 1 And Math.Sign(rsol) = Math.Sign(r1) Then esol = 0 : r2 = 0
            epas = 0
        End If
    End Sub

    Public Sub kontakt(ByVal graph As Drawing.Graphics)
        Dim k, j As Integer : Dim d, d0 As Double
        ' A VB True is -1, so the column is 20 for a "Tra" chart and 30 otherwise.
        hlocate(30 + 10 * (Right(horoskop, 3) = "Tra"), 1)
        k = 1
        Do
            j = 0
            If Not horoskopbiezacy Or spb <> 1 Then ka(k) = 0
            If Not ((k = 6 And Not wysCer) Or (k = 12 And Not wysEri) _
               Or (k = 16 And Not wysCzK) Or (k = 17 And Not wysChi)) Then

                ' For these four bodies, if either chart's year lies outside -1 to 2499, s(k)
                ' becomes 1000 and w(k) is not updated.
                If (k = 6 Or k = 11 Or k = 12 Or k = 17) _
                            And (yyA < -1 OrElse yyA >= 2500 OrElse yyB < -1 OrElse yyB >= 2500) Then
                    s(k) = 1000
                Else
                    If Not (horoskopbiezacy And spb = 1) Then
                        If horoskop = "wektor" Or horoskop = "kontaktzegar" Then
                            d = Math.Abs(sA(k) - s(k))
                            s(k) = (sA(k) + s(k)) / 2
                        ElseIf horoskop = "kontaktTrzy" Then
                            s(k) = (sA(k) + sB(k) + s3(k)) / 3
                        Else
                            d = Math.Abs(sA(k) - sB(k))
                            s(k) = (sA(k) + sB(k)) / 2
                        End If
                    End If
                    If Not (horoskopbiezacy And spb = 1 And (bw = "1" Or bw = "4")) Then
                        ' An arc between 150 and 210 sets ka(k) to 3, except for k = 13 and 14.
                        If (bw = "1" Or bw = "4" Or bw = "5") And (d > 150 And d < 210 And (k < 13 Or k > 14)) Then
                            ka(k) = 3
                        ElseIf bw = "2" And ((jdA < jdB And sB(k) < sA(k)) Or (jdB < jdA And sA(k) < sB(k))) Then
                            j = 1
                        ElseIf bw = "3" And ((jdA < jdB And sB(k) > sA(k)) Or (jdB < jdA And sA(k) > sB(k))) Then
                            j = 1
                        ElseIf bw = "0" Then
                            j = 0
                        End If
                    End If
                    If Not (horoskopbiezacy And spb = 1) Then
                        ' This reads as (bw test And d > 180) Or j = 1; 350 and 10 average to 180
                        ' with d = 340, so the result turns to 0, kept in [0, 360) because Int
                        ' floors.
                        If (bw = "1" Or bw = "4" Or bw = "5") And d > 180 Or j = 1 Then
                            s(k) = s(k) + 180 - 360 * Int((s(k) + 180) / 360)
                        End If
                    End If
                    w(k) = s(k)
                End If
            End If
            k = k + 1
        Loop While k <= 17

        ' pomiary pomocnicze
        If bw = "0" Then        ' sedno
            ' With bw = "0", an s(3) more than 28 from s(1) either way round moves to whichever of
            ' s(3) ± 120 lies within 28, otherwise it turns by 180.
            If Math.Abs(s(3) - s(1)) > 28 And Math.Abs(s(3) - s(1)) < 332 Then
                zet0 = s(3) - 120 - 360 * Int((s(3) - 120) / 360)
                zet = s(3) + 120 - 360 * Int((s(3) + 120) / 360)
                If Math.Abs(zet0 - s(1)) < 28 Or Math.Abs(zet0 - s(1)) > 332 Then            ' trygon
                    s(3) = zet0
                ElseIf Math.Abs(zet - s(1)) < 28 Or Math.Abs(zet - s(1)) > 332 Then
                    s(3) = zet
                Else
                    s(3) = s(3) + 180 - 360 * Int((s(3) + 180) / 360)
                End If
            End If
            ' The same test for s(4), with a limit of 47.
            If Math.Abs(s(4) - s(1)) > 47 And Math.Abs(s(4) - s(1)) < 313 Then
                zet0 = s(4) - 120 - 360 * Int((s(4) - 120) / 360)
                zet = s(4) + 120 - 360 * Int((s(4) + 120) / 360)
                If Math.Abs(zet0 - s(1)) < 47 Or Math.Abs(zet0 - s(1)) > 313 Then            ' seskwadrat
                    s(4) = zet0
                ElseIf Math.Abs(zet - s(1)) < 47 Or Math.Abs(zet - s(1)) > 313 Then
                    s(4) = zet
                Else
                    s(4) = s(4) + 180 - 360 * Int((s(4) + 180) / 360)
                End If
            End If
        Else
            If Math.Abs(s(3) - s(1)) > 28 And Math.Abs(s(3) - s(1)) < 332 Then
                s(3) = s(3) + 180 - 360 * Int((s(3) + 180) / 360)
            End If
            If Math.Abs(s(4) - s(1)) > 47 And Math.Abs(s(4) - s(1)) < 313 Then
                s(4) = s(4) + 180 - 360 * Int((s(4) + 180) / 360)
            End If
        End If
        s(18) = s(15) + 180 - 360 * Int((s(15) + 180) / 360)
        If Not (horoskopbiezacy And spb = 1) Then
            If horoskop = "wektor" Or horoskop = "kontaktzegar" Then
                ekl = (eA + ekl) / 2
            ElseIf bw = "0" Then
                ' Here the three-way average is keyed by bw = "0", not by horoskop.
                ekl = (eA + eB + e3) / 3
            Else
                ekl = (eA + eB) / 2
            End If
        End If

        'wschodz miejscowy
        d = s(14)
        ' Exact multiples of 90 are kept, since the tangent is undefined at 90 and 270.
        If d = 90 * Int(d / 90) Then
            d0 = d
        Else
            d0 = (Math.Atan(Math.Tan(d * q) _
                      * Math.Cos(ekl * q))) / q
            ' Math.Atan returns only -90 to 90, so d in [90, 270) gets 180 added; d = 120 gives a
            ' negative angle, which then lands between 90 and 180.
            If Int(d / 90) = 1 Or Int(d / 90) = 2 Then
                d0 = d0 + 180
            End If
            d0 = d0 - 360 * Int(d0 / 360)
        End If
        lc = d0

        If sysd <> sdA And sdA = sdB Then sd = sdA
        ' A "t" in either chart wins; otherwise a shared value is kept, and a disagreement gives
        ' "n".
        If bezdomA = "t" Or bezdomB = "t" Then
            bezdom = "t"
        ElseIf bezdomA <> "t" And bezdomB <> "t" And bezdomA = bezdomB Then
            bezdom = bezdomA
        Else
            bezdom = "n"
        End If

        domy("")
        If Not lupa AndAlso Right(horoskop, 3) <> "Tra" Then
            drukujDomy(1, graph)
        End If

        ' An s(13) more than 90 from x(1) is turned by 180 together with s(19).
        If Math.Abs(s(13) - x(1)) > 90 And Math.Abs(s(13) - x(1)) < 270 Then
            s(13) = s(13) + 180 - 360 * Int((s(13) + 180) / 360)
            s(19) = s(19) + 180 - 360 * Int((s(19) + 180) / 360)
        End If
        s(14) = x(10)

        If wysPkt Then
            s(20) = s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360)
            ' When dn = 45, an s(1) lying within 180 after s(13) selects s(13) + s(1) - s(2)
            ' instead of s(13) + s(2) - s(1).
            If dn = 45 And s(20) > 0 And s(20) < 180 Then
                s(20) = s(13) + s(1) - s(2)
            Else
                s(20) = s(13) + s(2) - s(1)
            End If
            s(20) = s(20) - 360 * Int(s(20) / 360)
        End If

        If Right(horoskop, 3) = "Tra" Then
            My.Forms.frmAstrolog.mnuInterpretuj.Visible = False      ' trasa
            ' x, s, w and ka are copied into the second arrays before czasgw, domy and pozycje run
            ' with lw = "t" and typ = 2.
            For k = 1 To 12 : xx2(k) = x(k) : Next k
            For k = 1 To 20
                s2(k) = s(k)
                w2(k) = w(k)
                kka2(k) = ka(k)
            Next k
            lw = "t" : typ = 2
            czasgw()
            domy("")
            pozycje("")
            ' The houses are listed on frm1's chart only, as above: a lupa chart (a set's) draws its own.
            If Not lupa Then drukujDomy(1, graph)
        End If
    End Sub

End Module
