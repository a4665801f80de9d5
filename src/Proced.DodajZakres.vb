Partial Module Proced
    ''' <summary>
    ''' Widens the zasp table in its second and third indices from 1–18 up to as far as 27 by
    ''' copying existing entries: 13 feeds 19 and 20, 14 feeds 21–24, and 17 feeds 25–27. The first
    ''' index (0–4) chooses which targets are filled, and the last index (1–18) is carried through
    ''' unchanged. Every copied value traces back to cells whose middle indices are at most 18, so a
    ''' repeat call leaves the array as it was.
    ''' </summary>
    Sub dodajZakres()
        ' Byte counters are enough because no loop goes past 27.
        Dim kk As Byte, pp As Byte, jj As Byte, gg As Byte
        For kk = 0 To 4
            For pp = 1 To 18
                If kk = 0 Then
                    'domy RYSOWANIE !!!
                    For jj = 1 To 18
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 21, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 22, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 23, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 24, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 25, jj, pp) = zasp(kk, 17, jj, pp)
                        zasp(kk, 26, jj, pp) = zasp(kk, 17, jj, pp)
                        zasp(kk, 27, jj, pp) = zasp(kk, 17, jj, pp)
                    Next jj
                    ' Mirrors the row copy above onto the third index, so row 13 now also holds
                    ' columns 19–27, which the steps below read.
                    For jj = 1 To 18
                        zasp(kk, jj, 20, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 21, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 22, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 23, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 24, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 25, pp) = zasp(kk, jj, 17, pp)
                        zasp(kk, jj, 26, pp) = zasp(kk, jj, 17, pp)
                        zasp(kk, jj, 27, pp) = zasp(kk, jj, 17, pp)
                        'ASC i MC
                    Next jj
                    ' Where rows and columns 19 and 20 cross, the two off-diagonal cells take the
                    ' value at (13, 14).
                    zasp(kk, 19, 20, pp) = zasp(kk, 13, 14, pp)
                    zasp(kk, 20, 19, pp) = zasp(kk, 13, 14, pp)
                    ' Reads row 13, columns 21–27, which the column copy above has just filled.
                    ' For example, (20, 25) gets (13, 25), which already equals (13, 17). Running
                    ' this loop before that copy would pick up different values.
                    For jj = 21 To 27
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                    Next jj
                    For jj = 21 To 27
                        zasp(kk, jj, 20, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, jj, 13, pp)
                    Next jj
                    ' Fills the 24–27 corner square, which no earlier step writes, with the single
                    ' cell (6, 12).
                    For jj = 24 To 27
                        For gg = 24 To 27
                            zasp(kk, jj, gg, pp) = zasp(kk, 6, 12, pp)
                        Next gg
                    Next jj
                ElseIf kk = 1 Then
                    ' For kk 1 only 19 and 20 are added, all copied from 13, with the two diagonal
                    ' cells taken from (13, 13).
                    zasp(kk, 20, 20, pp) = zasp(kk, 13, 13, pp)
                    zasp(kk, 19, 19, pp) = zasp(kk, 13, 13, pp)
                    For jj = 1 To 18
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                    Next jj
                    For jj = 1 To 18
                        zasp(kk, jj, 20, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, jj, 13, pp)
                    Next jj
                ElseIf kk = 2 Then
                    ' kk 2 follows the kk 0 pattern but stops at 24, so entries from 17 are never
                    ' copied here.
                    For jj = 1 To 18
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 21, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 22, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 23, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 24, jj, pp) = zasp(kk, 14, jj, pp)
                    Next jj
                    For jj = 1 To 18
                        zasp(kk, jj, 20, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 21, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 22, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 23, pp) = zasp(kk, jj, 14, pp)
                        zasp(kk, jj, 24, pp) = zasp(kk, jj, 14, pp)
                    Next jj
                    zasp(kk, 19, 20, pp) = zasp(kk, 13, 14, pp)
                    zasp(kk, 20, 19, pp) = zasp(kk, 13, 14, pp)
                    For jj = 21 To 24
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                    Next jj
                    For jj = 21 To 24
                        zasp(kk, jj, 20, pp) = zasp(kk, jj, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, jj, 13, pp)
                    Next jj
                Else
                    For jj = 1 To 18
                        zasp(kk, 20, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 19, jj, pp) = zasp(kk, 13, jj, pp)
                        zasp(kk, 21, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 22, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 23, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 24, jj, pp) = zasp(kk, 14, jj, pp)
                        zasp(kk, 25, jj, pp) = zasp(kk, 17, jj, pp)
                        zasp(kk, 26, jj, pp) = zasp(kk, 17, jj, pp)
                        zasp(kk, 27, jj, pp) = zasp(kk, 17, jj, pp)
                    Next jj
                    ' Unlike the other branches, columns 19 and 20 get the one value at (13, 13)
                    ' for every row 1–27 rather than a per-row copy.
                    For jj = 1 To 27
                        zasp(kk, jj, 20, pp) = zasp(kk, 13, 13, pp)
                        zasp(kk, jj, 19, pp) = zasp(kk, 13, 13, pp)
                    Next jj
                End If
            Next pp
        Next kk
    End Sub
    ''' <summary>
    ''' Refines the shared y1 by fixed-point iteration: each pass builds x1 from y1 and the shared
    ''' b3, b4, lc, fd, ekl, bm and q, then replaces y1 until two successive values agree within
    ''' 0.0001.
    ''' </summary>
    Sub doliczPlacidusa()
        Do
            x1 = b4 * Math.Sin(y1 * q) * Math.Tan(ekl * q) * Math.Tan(bm * q)
            ' Atan(x / Sqrt(1 − x²)) is the arcsine of x1, so x1 must lie strictly between −1 and
            ' 1 for a finite result.
            Dim x2 As Double = 90 - Math.Atan(x1 / Math.Sqrt(1 - (x1 * x1))) / q
            x1 = lc + b3 - (b4 * x2 / fd)
            ' Wraps into 0 up to 360 because Int floors: −30 gives Int(−0.083) = −1, so −30 + 360
            ' = 330, and 370 gives 10.
            x1 = x1 - 360 * Int(x1 / 360)
            If Math.Abs(y1 - x1) < 0.0001 Then
                ' astwer runs first, while the shared state is as it stands at convergence. The
                ' value stored in x(i) is then the earlier estimate y1, not the newest x1.
                Call astwer()
                x(i) = y1
                Exit Do
            Else
                ' This is the only other path, so the loop repeats until the tolerance is met.
                y1 = x1
            End If

        Loop
    End Sub

End Module
