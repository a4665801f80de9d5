' Draws a harmonic chart wheel and an optional square grid, picks the orb for a pair of points,
' places chart comment lines, and shuts the program down. kolkoharm reads module-level state
' (horoskop, kontharm, typ, har, lw and the s, sA, sB arrays) and draws through the module's
' drawing helpers. It places the outer ring on a first pass and, when typ > 1, an inner ring on a
' second pass. kolkozak leaves its result in the module field ikzak rather than returning it.
' koniec may save settings, closes file numbers before deleting their temporary files, then
' restarts or exits.
Imports System.Data.SqlTypes
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.Runtime.Remoting

Partial Module Proced

    'HARMONOGRAM
    Sub kolkoharm(ByVal graph As Graphics)
        ' nakladanie(ps) is the stacking level of point ps's glyph; each level pulls the glyph
        ' inward by psx pixels so that nearby glyphs don't overlap.
        Dim nakladanie(18) As Integer
        Dim k As Integer
        Dim psx As Integer
        Dim i As Integer
        Dim j As Short
        Dim ps As Integer
        Dim yw As Double
        Dim K10 As Single
        Dim B11 As Single
        ' pl holds each point's harmonic angle in 0..360 for the current pass, or 1000 when the
        ' point is absent, which makes the overlap scan skip it.
        Dim pl(18) As Double
        Dim p1 As Integer
        Dim devr3 As Integer

        hSize(8.5)                                                          '9,5
        ' st scales every radius; o1 to o3 are the outer ring radii, m0 and n0 the wheel centre,
        ' and ls the ring pass (0 outer, 1 inner).
        st = 0.7869416
        o1 = 268 * st
        o2 = 259 * st
        o3 = 250 * st
        ls = 0
        m0 = 360
        n0 = 240
        hName("Astrolog1")
        podzial(graph)
        yw = 90
        If horoskop = "harmon" Then
            For i = 1 To 18
                s1(i) = sAhar(i)
            Next
            GoTo hh
        End If
        ' And binds tighter than Or, so this reads as two whole conditions.
        If kontharm = "n" And horoskop <> "harmon" Or kontharm = "t" And horoskop <> "harmonpor" Then
            For i = 1 To 18
                s1(i) = sAhar(i)
                s2(i) = sBhar(i)
            Next
        ElseIf kontharm = "t" And horoskop = "harmonpor" Then
            For i = 1 To 18
                Call swap(sA(i), sB(i))
                s1(i) = sBhar(i)
                s2(i) = sAhar(i)
            Next
        End If
hh:
        ' True is -1 in VB, so psx is 28 for one ring and 35 when typ > 1.
        psx = 28 - 7 * (typ > 1)
Start:

        For ps = 1 To 18
            ' A single chart draws s1 on the first pass; other charts draw s2 on the first pass
            ' and s1 on the second. A value of 1000 or more means absent.
            If (ls = 0 And horoskop = "harmon" Or ls = 1 And horoskop <> "harmon") And s1(ps) < 1000 Or (ls = 0 And horoskop <> "harmon") And s2(ps) < 1000 Then
                If ls = 0 And horoskop = "harmon" Or ls = 1 And horoskop <> "harmon" Then
                    pl(ps) = s1(ps)
                Else
                    pl(ps) = s2(ps)
                End If
                ' Multiplies by the harmonic, mirrors the result, then folds it into 0..360 with
                ' Int (floor): s = 100 and har = 5 give 360 - 500 = -140, and -140 - 360*(-1) =
                ' 220.
                pl(ps) = 360 - pl(ps) * har
                pl(ps) = pl(ps) - 360 * Int(pl(ps) / 360)
                ' A 1-pixel dot marks the exact position at radius 254*st on the outer ring or
                ' 136*st on the inner.
                mx = m0 + fnx((254 - ls * 118) * st, yw + pl(ps))
                ny = n0 + fny((254 - ls * 118) * st, yw + pl(ps))
                Call barwa2(ps)
                okrag(mx, ny, 1, atrament, graph)
                K10 = (231 - ls * 118) * st
                B11 = (234 - ls * 118) * st
                mx = m0 + fnx(K10, yw + pl(ps))
                ny = B11 + fny(B11, yw + pl(ps))
                nakladanie(ps) = 0
pppp:
                ' An earlier point on the same level closer than p1 degrees (across 0° via devr3)
                ' raises this point's level and restarts the scan from i = 1. The final level
                ' therefore clashes with no earlier point.
                For i = 1 To ps - 1
                    If pl(i) < 1000 Then
                        ' With True as -1, p1 is 6 on the outer ring and 12 on the inner. It is
                        ' one less for points above 14, one less again for those on the inner
                        ' ring, and grows by the current level: ls = 1, ps = 16, level 0 gives 10.
                        p1 = 6 - 6 * (ls = 1) + nakladanie(ps) + (ps > 14) + (ps > 14 And ls = 1)
                        devr3 = 360 - p1
                        If Math.Abs(pl(ps) - pl(i)) < p1 And nakladanie(ps) = nakladanie(i) Or Math.Abs(pl(ps) - pl(i)) > devr3 And nakladanie(ps) = nakladanie(i) Then
                            nakladanie(ps) += 1
                            GoTo pppp
                        End If
                    End If
                Next
                ' Glyph radius shrunk by psx pixels per stacking level.
                mx = m0 + fnx(K10 - psx * nakladanie(ps), yw + pl(ps))
                ny = n0 + fny(B11 - psx * nakladanie(ps), yw + pl(ps))
                ' Glyph size is 18, or 16 when two rings are drawn.
                hSize(18 + 2 * (typ > 1))
                rysujPlanety(ps, graph)
            Else
                pl(ps) = 1000
            End If

        Next ps
        ' Second pass for the inner ring; ls stays 1 afterwards, so the loop runs at most twice.
        If typ > 1 And ls = 0 Then
            ls = 1
            GoTo Start
        End If
        hSize(7.5)
        ' The outermost circle is skipped for lw = "e".
        kredka(16) : If lw <> "e" Then okrag(m0, n0, o1, atrament, graph)
        okrag(m0, n0, o2, atrament, graph)
        okrag(m0, n0, o3, atrament, graph)
        If typ > 1 Then
            o1 = 150 * st
            o2 = 141 * st
            o3 = 132 * st
            ' podzial is called again once o1 to o3 hold the inner ring radii.
            podzial(graph)
            okrag(m0, n0, o1, atrament, graph)
            okrag(m0, n0, o2, atrament, graph)
            okrag(m0, n0, o3, atrament, graph)
        End If
        tabele = 1
        stopka(graph)
        If ved = True Then Call wykreslAyanamse(graph)
        AktForm = 1

        If horoskop = "harmonpor" Then
            okrag(m0 + 210, n0 + 190, 40, atrament, graph)
            okrag(m0 + 210, n0 + 190, 20, atrament, graph)
            ' The pixel centre is divided by 5.5 and 7 to give hlocate's arguments; A goes one
            ' unit above it and B six.
            Call hlocate((n0 + 190) / 5.5 - 1, (m0 + 210) / 7)

            hSize(12)

            hprint("A", graph)
            Call hlocate((n0 + 190) / 5.5 - 6, (m0 + 210) / 7)

            hprint("B", graph)
            hSize(7.5)
        End If

        ''KWADRAT
        If lw = "e" Then
            ' Square layout: compass letters along one row, 21.8 columns apart, with N at both
            ' ends.
            Call hlocate(82.5, 1.3)
            hprint("N", graph)
            Call hlocate(82.5, 23.3)
            hprint("E", graph)
            Call hlocate(82.5, 23.3 + 21.8)
            hprint("S", graph)
            Call hlocate(82.5, 67)
            hprint("W", graph)
            Call hlocate(82.5, 23.3 + 3 * 21.8)
            hprint("N", graph)
            AktForm = 2
            kredka(16)

            hName("Arial")
            hSize(7.5)
            ' Dotted horizontal lines every 24 pixels from 0 to 432, with a dot every 2 pixels.
            For i = 5 To 617 Step 2
                For k = 0 To 432 Step 24
                    Call hpset(i, k, graph)
                Next
            Next
            For j = 0 To 36
                For k = 0 To 432 Step 4
                    Call hpset(5 + 17 * j, k, graph)
                Next
                If j - 3 * Int((j) / (3)) = 0 Then
                    Call hlocate(80.1, 0.5 + 2.42 * j)
                    hSize(7.5)
                    hprint(Mid(nd, 2 * j + 1, 2), graph)
                    If j > 0 Then hprint("0", graph)

                    hSize(9.5)
                    hprint("°", graph)
                    For k = 0 To 432 Step 2
                        Call hpset(5 + 17 * j, k, graph)
                    Next
                End If
            Next
            ' Vertical scale from +90 down to -90 at row 39 - 4.3j; j = 9 goes one row less, and
            ' negatives shift 0.2 columns. Str puts a space before non-negative numbers, so Right
            ' of 30 gives "30" and of 0 gives " 0".
            For j = -9 To 9
                hSize(7.5)
                Call hlocate(39 - 4.3 * j + (j = 9), 89.7 - 0.2 * (j < 0))
                If j < 0 Then
                    hprint("-", graph)
                ElseIf j > 0 Then
                    hprint("+", graph)
                End If
                hprint(Microsoft.VisualBasic.Right(Str(Math.Abs(10 * j)), 2), graph)
                hSize(9.5)
                hprint("°", graph)
            Next
            ' Frame lines at y = 0, 216 and 432; verticals are 153 pixels apart, one every nine
            ' grid columns.
            hline(0 + 5, 0, 617, 0, graph)
            hline(0 + 5, 216, 617, 216, graph)
            hline(0 + 5, 432, 617, 432, graph)
            hline(0 + 5, 0, 5, 432, graph)
            hline(158, 0, 158, 432, graph)
            hline(311, 0, 311, 432, graph)
            hline(464, 0, 464, 432, graph)
            hline(617, 0, 617, 432, graph)
            hSize(6.5)

            hlocate(83, 1)
            hprint(copy, graph)
            hName("Astrolog1")

            Call hSize(16)
            kredka(16)
        End If

    End Sub
    ''' <summary>
    ''' Chooses the orb for the pair (i, j) and stores it in ikzak; k and l here are module-level
    ''' fields, not kolkoharm's locals.
    ''' </summary>
    Sub kolkozak(ByVal i As Short, ByVal j As Short)
        If lw = "q" Or lw = "g" Then
            ikzak = 1
        ElseIf Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" Then
            If typ = 2 And l = 1 Then
                ikzak = zasp(wh, 6, 12, k)
            Else
                If i = 1 Then
                    ikzak = zasp(wh, 6, j, k)
                ElseIf i = 6 Then
                    ikzak = zasp(wh, 12, j, k)
                Else
                    ikzak = zasp(wh, 17, j, k)
                End If
            End If
        ElseIf horoskop = "horefemer" And bw = "optimum" And zakRad = False Then
            ikzak = tabzakAsp(i, j, k)
        Else
            ikzak = zasp(wh, i, j, k)
        End If
        ' Adding 0.0001 before the Single conversion puts an orb of exactly n slightly above n.
        ikzak = CSng(ikzak + 0.0001)
    End Sub
    Sub kome123(ByVal graph As Graphics)
        ' Font size is 9 for the two named comment values and 8 otherwise (True is -1).
        hSize(8 - ((kome1 = "horoskop zrektyfikowany") Or (kome1 = "horoskop zrelokowany")))
        If horoskop = "wedyjska" Then
            Call hlocate(3.5, 1)
            hprint(kome1 & " " & kome2 & " " & kome3, graph)
        ElseIf horoskop = "horarna" Then
            Call hlocate(5.4 - 1 * ((kome1 <> "") And (kome2 <> "") And (kome3 = "")) - 2 * ((kome1 <> "") And (kome2 = "") And (kome3 = "")), 1)
            hprint(kome1, graph)
            Call hlocate(7.3 - 1 * ((kome1 <> "") And (kome2 <> "") And (kome3 = "")) - 2 * ((kome1 <> "") And (kome2 = "") And (kome3 = "")), 1)
            hprint(kome2, graph)
            Call hlocate(9.2, 1)
            hprint(kome3, graph)
            Call hlocate(11.2, 1)
        Else
            ' When kome3 is empty the lines move down to close the gap. With kome1 and kome2 set
            ' they move to rows 4.75 and 7.25; with only kome1 set it moves to row 6.
            Call hlocate(3.5 - 1.25 * ((kome1 <> "") And (kome2 <> "") And (kome3 = "")) - 2.5 * ((kome1 <> "") And (kome2 = "") And (kome3 = "")), 1)
            hprint(kome1, graph)
            Call hlocate(6 - 1.25 * ((kome1 <> "") And (kome2 <> "") And (kome3 = "")) - 2.5 * ((kome1 <> "") And (kome2 = "") And (kome3 = "")), 1)
            hprint(kome2, graph)
            Call hlocate(8.5, 1)
            hprint(kome3, graph)
            ' Leaves the cursor below the comments for whatever is printed next.
            Call hlocate(11, 1)
        End If
    End Sub
    Sub koniec()
        Dim inum As Integer

        On Error GoTo err_
        ' Settings are saved only when plik.dat exists, is exactly 500 bytes, fal is 0, and both
        ' load counters are below 3.
        If System.IO.File.Exists(Application.StartupPath() & "\" & "plik.dat") = True Then
            If fal = 0 Then
                If miastaWczyt < 3 Then
                    If townsWczyt < 3 Then
                        If FileLen(Application.StartupPath() & "\" & "plik.dat") = 500 Then
                            Call ZapiszUstawienia()
                        End If
                    End If
                End If
            End If
        End If
        bitmapa = Nothing 'ZWOLNIENIE BITMAPY bitmapa
        FileClose(druknum1)
        ' Deletes the print files druk0.prn through druk{kopia}.prn.
        For inum = 0 To kopia
            If System.IO.File.Exists(Application.StartupPath() & "\" & "druk" & inum.ToString & ".prn") = True Then

                Kill(Application.StartupPath() & "\" & "druk" & inum.ToString & ".prn")
            End If
        Next inum

        FileClose(FileNum)

        ' Each file number is closed before its file is deleted, since Kill fails on a file that
        ' is still open.
        If System.IO.File.Exists(Application.StartupPath() & "\" & "Opis.tra") = True Then
            FileClose(FileNum1)
            Kill(Application.StartupPath() & "\" & "Opis.tra")
        End If
        If System.IO.File.Exists(Application.StartupPath() & "\" & "Opis1.tra") = True Then
            FileClose(FileNum3)
            Kill(Application.StartupPath() & "\" & "Opis1.tra")
        End If
        If System.IO.File.Exists(Application.StartupPath() & "\" & "Opis2.tra") = True Then
            FileClose(FileNum1)
            Kill(Application.StartupPath() & "\" & "Opis2.tra")
        End If
        If System.IO.File.Exists(Application.StartupPath() & "\" & "Opis3.tra") = True Then
            FileClose(FileNum2)
            Kill(Application.StartupPath() & "\" & "Opis3.tra")
        End If

        If System.IO.File.Exists(Application.StartupPath() & "\" & "Biezacy.dat") = True Then
            FileClose(BiezNum)
            Kill(Application.StartupPath() & "\" & "Biezacy.dat")
        End If
        ' These wyrazOpa values restart the application instead of exiting it.
        If wyrazOpa = "formularz" Or wyrazOpa = "stylXP" Or wyrazOpa = "korekta" Or wyrazOpa = "błąd" Then
            Application.Restart()
        Else
            Application.Exit()
        End If
Exit Sub
' Any error jumps here and skips the remaining deletions and the restart or exit.
err_:
         MsgBox("Usuwanie plików tymczasowych" & vbCrLf & ErrorToString())
    End Sub
End Module
