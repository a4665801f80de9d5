' Scores one sign pair toward the form's harmony total by looking up a reference angle and testing
' a second angle against it. The pair comes from eldprim and elcprim at index jk. The row lj, the
' flag n0 and the checkboxes optPojedyncze and optTradycyjne then pick a reference angle ssol from
' a hard-coded nested table. The Sub compares ssl with ssol: when ssl lies less than half a turn
' ahead, it replaces ssl with a distance, adds a point score to g and sets jest to 1, and
' otherwise sets jest to 0. A few pairs leave early with jest 0, and all of these values are
' class-level fields that the caller must fill before each call, with g growing across calls.
Partial Public Class frmElekcja
    Inherits Form

    ' 'Harmonia Władców 2: wg znaku i tradycyjnos
    Private Sub HarmoniaWładców2()

        ' Picks the reference angle ssol from the sign pair eldprim(jk) and elcprim(jk), the row
        ' lj, n0 and the two option boxes, then scores ssl against it. Only pairs whose second
        ' number is greater than the first are listed. Any other pair, eldprim 12, an lj outside a
        ' block, or a row barred by the options sets nothing. In those cases ssol keeps whatever
        ' value it held before the call, and the test below still runs on it. Angles run from 30
        ' to 360, with 360 written in place of 0.
        If eldprim(jk) = 1 Then
            If elcprim(jk) = 2 Then '-----------------------------------------------------------Ba Be
                ' n0 is only ever compared with 1. A value of 1 takes the first angle, and 0, 2 or
                ' any other value takes the second. lj is matched only by equality, so a row is
                ' reached only by its exact number.
                If lj = 1 Then
                    ' In every row the n0 = 1 value is 30 degrees above the other value. 360 + 30
                    ' is written as 30, as in the rows that read 30 Else 360.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 2 Then
                    ' Row 1 with n0 1 and row 2 with any other n0 both give 120, so different
                    ' inputs can reach one reference angle, and nothing later records which row
                    ' was used.
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                End If


            ElseIf elcprim(jk) = 3 Then '---------------------------------------------Ba Ri
                If lj = 1 Then
                    ' Worked: lj 1 and n0 0 give ssol 60. An ssl of 90 is then 30 ahead, so the
                    ' final test holds and g gains Int(330 / 15) = 22.
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 3 Then
                    ' Rows 2 and 3 of Ba Ri carry the same angles, so lj 2 and lj 3 score alike in
                    ' this block.
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 4 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If

            ElseIf elcprim(jk) = 4 Then '---------------------------------------------Ba Cn
                ' A checked optPojedyncze skips rows 1 and 2 here, and the last two rows of this
                ' block take lj 1 and 2 instead.
                If lj = 1 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                    ' The row test above is lj = 3 + 2 * optPojedyncze.Checked. In VB arithmetic
                    ' True counts as -1 and False as 0, so the target is 1 with the box checked
                    ' and 3 without. Rows 1 and 2 refuse a checked box, so with the box checked lj
                    ' 1 falls through to here.
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                    ' 4 + 2 * Checked likewise gives 2 or 4. Worked: with the box checked, lj 2
                    ' and n0 0 give 180 here. With the box unchecked, the same lj and n0 stop at
                    ' row 2 and give 120.
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                End If

            ElseIf elcprim(jk) = 5 Then '---------------------------------------------Ba Leo
                If lj = 1 Then
                    ' With ssol 360 the wrap clause does the work. For ssl 30, 30 < 360 and 360 -
                    ' 30 = 330 > 180, so the test holds, ssl becomes 330 and g gains 22, the same
                    ' as 30 degrees past any other reference.
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 3 Then
                    ' Rows 2 and 3 repeat 150 and 120 here as well.
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 4 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 6 Then '-----------------------------------------------Ba Vi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 2 Then
                    ' Worked: lj 2 and n0 1 give 180. An ssl of 330 is 150 ahead, so the test
                    ' holds, ssl becomes 150 and then 210, and g gains 14.
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If

            ElseIf elcprim(jk) = 7 Then '-----------------------------------------------Ba Li
                If lj = 1 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Rows 3 and 4 need optTradycyjne checked and, unlike the rows gated by
                    ' optPojedyncze, are not moved to lower lj numbers. With the box unchecked, lj
                    ' 3 and 4 match nothing in Ba Li.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    ' Row 4 gives the same 150 and 120 as row 1 of this block.
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                End If

            ElseIf elcprim(jk) = 8 Then '--------------------------------------------------Ba So
                If lj = 1 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 2 Then
                    ' Worked: lj 2 and n0 0 give 270. An ssl of 300 is 30 ahead and earns 22,
                    ' while an ssl of 90 lies exactly 180 away and earns nothing.
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                End If

            ElseIf elcprim(jk) = 9 Then
                ' This pair is never scored. jest is cleared and the Sub leaves before the test,
                ' so g and ssl stay unchanged.
                jest = 0
                Exit Sub

            ElseIf elcprim(jk) = 10 Then '---------------------------------------------Ba Ca
                If lj = 1 Then
                    ' Worked: ssl 330 against this 360 is 30 behind. It fails the first clause
                    ' because 360 - 330 = 30 is not over 180, and it fails the second because it
                    ' is smaller, so jest becomes 0.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                End If

            ElseIf elcprim(jk) = 11 Then '---------------------------------------------Ba Ag
                If lj = 1 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 12 Then '--------------------------------------------Ba Pi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 150 Else ssol = 120
                End If
            End If

        ElseIf eldprim(jk) = 2 Then
            If elcprim(jk) = 3 Then '-----------------------------------------------------------Ta Ri

                If lj = 1 Then
                    ' Ta Ri matches Ba Ri except that rows 2 and 3 give 120 and 90 instead of 150
                    ' and 120.
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 3 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 4 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If

            ElseIf elcprim(jk) = 4 Then '---------------------------------------------Ta Cn
                If lj = 1 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                    ' The renumbering works as in Ba Cn: a checked optPojedyncze sends lj 1 here
                    ' and lj 2 to the next row. The angles differ from Ba Cn only in rows 2 and 3,
                    ' which give 120 and 90.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                End If

            ElseIf elcprim(jk) = 5 Then '---------------------------------------------Ta Leo

                If lj = 1 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Ta Leo gates rows 3 and 4 by optTradycyjne, while Ba Leo leaves the same
                    ' rows open. Both blocks give 240 and 210 in row 4.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If


            ElseIf elcprim(jk) = 6 Then '-----------------------------------------------Ta Vi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If

            ElseIf elcprim(jk) = 7 Then '-----------------------------------------------Ta Li

                If lj = 1 Then
                    ' Ta Li matches Ba Li in rows 2 and 3. Its rows 1 and 4 give 120 and 90
                    ' instead of 150 and 120.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                End If


            ElseIf elcprim(jk) = 8 And optTradycyjne.Checked = False Then '-------------------Ta So
                ' Outside the traditional setting this pair is not scored. The Sub leaves before
                ' the test with g and ssl untouched.
                jest = 0
                Exit Sub
            ElseIf elcprim(jk) = 8 And optTradycyjne.Checked = True Or elcprim(jk) = 9 Then
                ' The condition above reads as (elcprim 8 And optTradycyjne checked) Or elcprim 9,
                ' because And binds tighter than Or in VB. The previous branch has already taken 8
                ' without the traditional setting, so this row table serves 8 under the
                ' traditional setting and 9 under either setting.
                If lj = 1 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 2 Then
                    ' Worked: elcprim 9 with lj 2 and n0 1 gives 120, the same as elcprim 8 with
                    ' the traditional setting.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                End If


            ElseIf elcprim(jk) = 10 Then '------------------------------------------Ta Ca

                If lj = 1 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                End If

            ElseIf elcprim(jk) = 11 Then '----------------------------------------------Ta Ag
                If lj = 1 Then
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 12 Then '------------------------------------------------Ta Pi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 Then
                    ' Ta Pi matches Ba Pi in row 1, and its row 2 is 30 degrees lower at 120 and
                    ' 90.
                    If n0 = 1 Then ssol = 120 Else ssol = 90
                End If
            End If

        ElseIf eldprim(jk) = 3 Then
            If elcprim(jk) = 4 Then '-----------------------------------------------------------Ri Cn
                ' Rows 1 to 4, 7 and 8 need optPojedyncze unchecked. With it checked, only the
                ' rows at lj 5 and 6 can match, under the numbers 1 and 2.
                If lj = 1 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 3 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 4 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 5 + 4 * optPojedyncze.Checked Then
                    ' 5 + 4 * optPojedyncze.Checked gives 1 when the box is checked and 5 when
                    ' not. Worked: checked, lj 1 and n0 1 give 90 here, while unchecked, the same
                    ' lj and n0 give 60 from row 1.
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 6 + 4 * optPojedyncze.Checked Then
                    ' 6 + 4 * Checked gives 2 or 6, so with the box checked, lj 2 and n0 0 give
                    ' 180 here.
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 7 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 8 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                End If

            ElseIf elcprim(jk) = 5 Then '-------------------------------------------------Ri Leo
                If lj = 1 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 3 And optPojedyncze.Checked = False Then
                    ' Two options gate this block, with no renumbering. Rows 3 and 4 need
                    ' optPojedyncze unchecked, and rows 5 to 8 need optTradycyjne checked. With
                    ' both boxes checked, lj 3 and 4 match nothing, while lj 5 to 8 still set
                    ' ssol.
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 4 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 5 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 6 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    ' Rows 6 and 8 hold the same 240 and 210.
                    If n0 = 1 Then ssol = 240 Else ssol = 210

                End If

            ElseIf elcprim(jk) = 6 Then '-------------------------------------------------Ri Vi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If


            ElseIf elcprim(jk) = 7 Then '--------------------------------------------------Ri Li
                If lj = 1 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Rows 3 and 4 need optTradycyjne, so without it Ri Li has only lj 1 and 2.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                End If


            ElseIf elcprim(jk) = 8 Then '---------------------------------------------------Ri So
                If lj = 1 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                    ' With optPojedyncze checked, rows 3 and 4 move to lj 1 and 2, while rows 5 to
                    ' 8 keep their numbers under optTradycyjne. A checked box together with the
                    ' traditional setting therefore leaves lj 3 and 4 matching nothing.
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 5 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 6 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    ' Rows 6 and 7 give the same 330 and 300.
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                End If


            ElseIf elcprim(jk) = 9 Then
                If lj = 1 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf (lj = 2 And optPojedyncze.Checked = False) Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                    ' The same -1 renumbering applies here. Worked: with optPojedyncze checked, lj
                    ' 1 and n0 0 give 300 from this row; unchecked, the same lj and n0 give 150
                    ' from row 1.
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                End If


            ElseIf elcprim(jk) = 10 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 3 And optPojedyncze.Checked = False Then
                    ' Rows 3 and 4 need optPojedyncze unchecked and are not renumbered, so with
                    ' the box checked this block keeps only lj 1 and 2.
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 4 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 12 Then '-----------------------------------------------Ri Pi
                If lj = 1 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 90 Else ssol = 60
                End If
            End If

            ' ''-------------------------------------------------------------------------------Cn Leo
        ElseIf eldprim(jk) = 4 Then

            If elcprim(jk) = 5 Then
                If lj = 1 And optPojedyncze.Checked = False Then
                    ' Rows 1 and 2 need optPojedyncze unchecked, and rows 3 and 4 need
                    ' optTradycyjne checked, with neither pair renumbered. With optPojedyncze
                    ' checked and optTradycyjne unchecked, no row of Cn Leo can match, and ssol
                    ' stays at its earlier value.
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 6 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                End If

            ElseIf elcprim(jk) = 7 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 3 And optPojedyncze.Checked = False Then
                    ' Row 3 repeats row 2 with 270 and 240. Rows 3 and 4 both need optPojedyncze
                    ' unchecked.
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 4 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If


            ElseIf elcprim(jk) = 8 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 5 + 2 * (optTradycyjne.Checked = False) Then
                    ' The row test above is lj = 5 + 2 * (optTradycyjne.Checked = False). The
                    ' comparison is True, or -1, when the box is unchecked, giving 3, and False,
                    ' or 0, when it is checked, giving 5. Rows 3 and 4 need the box checked, so
                    ' without it rows 5 and 6 take lj 3 and 4.
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 6 + 2 * (optTradycyjne.Checked = False) Then
                    ' Worked: with the box unchecked, lj 4 and n0 0 give 30 here. With it checked,
                    ' lj 4 reaches row 4 first and gives 300.
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    ' Rows 7 and 8 have no renumbered form, so they score only under the
                    ' traditional setting.
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If


            ElseIf elcprim(jk) = 9 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 3 And optPojedyncze.Checked = False Then
                    ' Rows 3 and 4 need optPojedyncze unchecked, and row 3 repeats the 330 and 300
                    ' of row 2.
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 4 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If


            ElseIf elcprim(jk) = 10 Then
                If lj = 1 And optPojedyncze.Checked = False Then
                    ' Row 1 needs optPojedyncze unchecked. When it is checked, lj 1 and 2 go to
                    ' the rows numbered 3 and 4 below.
                    If n0 = 1 And optPojedyncze.Checked = False Then
                        ' Inside this row optPojedyncze is already unchecked, so the second test
                        ' holds and n0 alone picks 360 or 330, as in the other rows.
                        ssol = 360
                    Else
                        ssol = 330
                    End If
                ElseIf lj = 2 And optPojedyncze.Checked = False Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                    ' Worked: with optPojedyncze checked, lj 1 and n0 1 give 210 from this row;
                    ' unchecked, the same inputs give 360 from row 1.
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                    ' Row 4 and row 1 both give 360 and 330. With the box checked, only row 4 can
                    ' reach them, at lj 2.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 210 Else ssol = 180
                End If
            End If

            '    '' -------------------------------------------------------------------------Leo Vi
        ElseIf eldprim(jk) = 5 Then
            If elcprim(jk) = 6 Then
                If lj = 1 Then
                    ' Row 1 gives 30 or 360, the two values on either side of the join of the
                    ' circle.
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If

            ElseIf elcprim(jk) = 7 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Rows 3 to 8 all need optTradycyjne checked, so without it Leo Li keeps only
                    ' lj 1 and 2. Rows 2 and 4 give 30 and 360, and rows 5 and 7 give 240 and 210.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 5 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 6 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 8 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Leo So uses the same gating as Leo Li, with rows 3 to 8 only under the
                    ' traditional setting. Here too rows 2 and 4 give 30 and 360.
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 5 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 6 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                End If


            ElseIf elcprim(jk) = 9 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                End If


            ElseIf elcprim(jk) = 10 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    ' Row 2 gives 30 or 360 in the blocks for elcprim 9, 10 and 11 alike.
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 30 Else ssol = 360
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If

            ' ''------------------------------------------------------------------Vi Li

        ElseIf eldprim(jk) = 6 Then
            If elcprim(jk) = 7 Then

                If lj = 1 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                End If

            ElseIf elcprim(jk) = 8 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                End If

            ElseIf elcprim(jk) = 9 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                End If

            ElseIf elcprim(jk) = 10 Then
                ' This pair is not scored either: the Sub leaves before the test and adds nothing
                ' to g.
                jest = 0
                Exit Sub

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    ' Row 1 gives 180 and 150 here, as it does in the rows 1 for elcprim 7, 8 and
                    ' 9 of this eldprim.
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 180 Else ssol = 150
                End If
            End If

        ElseIf eldprim(jk) = 7 Then
            If elcprim(jk) = 8 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 3 And optTradycyjne.Checked = True Then
                    ' Rows 3 to 8 need optTradycyjne. Rows 1 and 3 share 270 and 240, rows 4 and 5
                    ' share 300 and 270, and rows 6 and 8 share 360 and 330.
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 4 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 5 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 6 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 7 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 8 And optTradycyjne.Checked = True Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 9 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                End If


            ElseIf elcprim(jk) = 10 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 270 Else ssol = 240
                ElseIf lj = 2 Then
                    ' For eldprim 7 through 11 paired with elcprim 12, row 2 always gives 60 or
                    ' 30.
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If

            '      '               ' -------------------------------------------------So-Ca
        ElseIf eldprim(jk) = 8 Then
            If elcprim(jk) = 9 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                End If


            ElseIf elcprim(jk) = 10 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 2 Then
                    ' Worked: lj 2 and n0 0 give 330. An ssl of 30 is then 60 ahead across the
                    ' wrap, since 330 - 30 = 300 > 180, so ssl becomes 300 and g gains 20.
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 300 Else ssol = 270
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If

            '' -----------------------------------------------------Ca Ag

        ElseIf eldprim(jk) = 9 Then
            If elcprim(jk) = 10 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 330 Else ssol = 300
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If

            ''  --------------------------------------------------------------Ag-Pi

        ElseIf eldprim(jk) = 10 Then
            If elcprim(jk) = 11 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                End If

            ElseIf elcprim(jk) = 12 Then
                If lj = 1 Then
                    If n0 = 1 Then ssol = 360 Else ssol = 330
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If

        ElseIf eldprim(jk) = 11 Then
            If elcprim(jk) = 12 Then
                If lj = 1 Then
                    ' Worked: lj 1 and n0 0 give 210. An ssl of 240 is 30 ahead and adds 22 to g,
                    ' while an ssl of 30 lies exactly opposite and adds nothing.
                    If n0 = 1 Then ssol = 240 Else ssol = 210
                ElseIf lj = 2 Then
                    If n0 = 1 Then ssol = 60 Else ssol = 30
                End If
            End If
        End If

        ' This is true when ssl lies more than 0 and less than 180 degrees past ssol, going round
        ' the circle. The first clause covers the case that crosses 360. Equal angles, or angles
        ' exactly 180 apart, are not favourable. Example: ssol 330 and ssl 60 gives 90 past, and
        ' the first clause holds because 330 - 60 = 270 > 180.
        If (ssl < ssol And ssol - ssl > 180) Or (ssl > ssol And ssl - ssol < 180) Then
            ' ssl is not declared in this Sub and is overwritten with the distance. Any code that
            ' reads ssl after a favourable call no longer sees the original angle.
            ssl = Math.Abs(ssl - ssol)

            ' Both clauses end at 360 minus the distance k that ssl is past ssol. The direct case
            ' gives k and becomes 360 - k here, and the wrapped case already gives 360 - k. So g
            ' gains from 12 to 23 points, more when ssl is just past ssol. Example: ssol 120 and
            ' ssl 150 give 30, which becomes 330, and Int(330 / 15) = 22. ssl 60 past ssol 330
            ' gives 270, which scores 18.
            If ssl < 180 Then ssl = 360 - ssl
            ' Int rounds down. g is only added to here and never reset, so it sums across calls.
            g = g + Int(ssl / 15)


            ' Every path through this Sub sets jest: here, in the Else below, or at one of the
            ' Exit Sub branches.
            jest = 1
        Else
            ' Worked: ssol 120 and ssl 90 leave ssl 30 behind, so neither clause holds. ssl and g
            ' stay as they were, and only jest records the outcome.
            jest = 0
        End If

    End Sub

End Class
