' Scores one entry of the form's shared tables as a signed integer total of fixed bonuses and
' penalties, then prints the total in colour on the supplied Graphics. ocena rates index j, and
' ocenapktszcz applies a similar rule set to index 18. Both read arrays filled elsewhere: da, ds,
' s, xx1, ho, ka, pa and iDruk. ocena also writes c(j), z(j), fi(j) and y1. Angular tests reduce
' differences with x - 360*Int(x/360), which gives a value in [0,360) even for negative x because
' Int rounds down; for example, -30 becomes -30 + 360 = 330. The tables must be filled before
' either method runs.
Option Strict Off
Option Explicit On

Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form
#Region "Initial Variables"

#End Region
#Region "evaluation"

    ''' <summary>
    ''' Adds every bonus first and every penalty after. Only the j-th slot of the local array is
    ''' used, so the total exists only for this call and in what is printed.
    ''' </summary>
    Sub ocena(ByVal j As Short, ByVal graph As Drawing.Graphics)
        Dim punkty(0 To 12) As Integer
        Dim i As Integer
        ' Set when one of the first two +3 tables matches, so the third +3 table further down
        ' cannot add a second +3.
        Dim bliski_combust As Boolean = False
        punkty(j) = 0
        ' A direct match in ds rows 1–2 gives +5. Otherwise the loop looks for another i where
        ' each entry's da value appears in the other's rows 1–2, and Exit For limits that to one
        ' +5.
        If ds(1, j) = da(j) Or ds(2, j) = da(j) Then
            punkty(j) = punkty(j) + 5
        Else
            For i = 1 To 12
                If i <> j And (ds(1, i) = da(j) Or ds(2, i) = da(j)) And (ds(1, j) = da(i) Or ds(2, j) = da(i)) Then
                    punkty(j) = punkty(j) + 5
                    Exit For
                End If
            Next i
        End If
        ' Same direct-or-mutual pattern for ds row 3, worth 4. Index 15 also qualifies when da is
        ' 3 and iDruk(9) is 0.
        If ds(3, j) = da(j) Or (j = 15 And da(j) = 3 And iDruk(9) = 0) Then
            punkty(j) = punkty(j) + 4
        Else
            For i = 1 To 12
                If i <> j And ds(3, i) = da(j) And ds(3, j) = da(i) Then
                    punkty(j) = punkty(j) + 4
                    Exit For
                End If
            Next i
        End If
        ' da modulo 4, built with Int. For example, da = 7 gives 7 - 4*1 = 3 and da = 8 gives 0.
        ' The (j, c) pair tables below test this value.
        c(j) = da(j) - 4 * Int(da(j) / 4)
        ' The wrapped offset of s(1) from xx1(1) picks which (j, c) table applies. And binds
        ' tighter than Or, so each "j = n And c(j) = m" is one pair.
        If s(1) - xx1(1) - 360 * Int((s(1) - xx1(1)) / 360) > 180 Then
            If j = 1 And c(j) = 1 Or j = 4 And c(j) = 2 Or j = 8 And c(j) = 3 Or j = 5 And c(j) = 0 Then
                punkty(j) = punkty(j) + 3
                bliski_combust = True
            End If
        Else
            If j = 7 And c(j) = 1 Or j = 2 And c(j) = 2 Or j = 3 And c(j) = 3 Or j = 5 And c(j) = 0 Then
                punkty(j) = punkty(j) + 3
                bliski_combust = True
            End If
        End If
        If bliski_combust = False Then
            If j = 8 And c(j) = 1 Or j = 5 And c(j) = 2 Or j = 7 And c(j) = 3 Or j = 2 And c(j) = 0 Then
                punkty(j) = punkty(j) + 3
            End If
        End If
        If j = ho(j) Then
            punkty(j) = punkty(j) + 2
        End If
        If j = de(j) Then
            punkty(j) = punkty(j) + 1
        End If

        ' z(j) is the wrapped offset of s(j) from xx1(1). The loop stops at the first i whose
        ' wrapped xx1 offset exceeds z, which assumes those offsets rise with i. i = 1 gives
        ' offset 0, so it never stops there. With no stop, i ends at 13 and fi is 12. For example,
        ' offsets 30 and 60 at i = 2 and 3 with z = 45 give fi = 2.
        z(j) = s(j) - xx1(1) - 360 * Int((s(j) - xx1(1)) / 360)
        For i = 1 To 12
            If z(j) < xx1(i) - xx1(1) - 360 * Int((xx1(i) - xx1(1)) / 360) Then Exit For
        Next i
        fi(j) = i - 1
        ' Bonus by segment index: 1 or 10 gives +5, 4, 7 or 11 gives +4, 2 or 5 gives +3, 9 gives
        ' +2 and 3 gives +1. The other indexes get nothing here.
        If fi(j) = 1 Or fi(j) = 10 Then
            punkty(j) = punkty(j) + 5
        ElseIf fi(j) = 4 Or fi(j) = 7 Or fi(j) = 11 Then
            punkty(j) = punkty(j) + 4
        ElseIf fi(j) = 2 Or fi(j) = 5 Then
            punkty(j) = punkty(j) + 3
        ElseIf fi(j) = 9 Then
            punkty(j) = punkty(j) + 2
        ElseIf fi(j) = 3 Then
            punkty(j) = punkty(j) + 1
        End If
        If j > 3 And ka(j) = 0 Then
            punkty(j) = punkty(j) + 4
        End If
        ' y1 is kept outside this method. It holds the wrapped separation of s(j) from s(1), and
        ' the penalty section recomputes it the same way.
        y1 = s(j) - s(1) - 360 * Int((s(j) - s(1)) / 360)
        If (j = 5 Or j = 7 Or j = 8) And y1 > 180 Then
            punkty(j) = punkty(j) + 2
        ElseIf j > 1 And j < 5 And y1 < 180 Then
            punkty(j) = punkty(j) + 2
        End If
        If j > 1 And y1 > 8.5 And y1 < 351.5 Or fi(j) > 6 Then
            punkty(j) = punkty(j) + 5
        End If
        ' Only a separation within 0.2833… of zero scores here. That same value also meets the y1
        ' <= 8.5 test in the penalty section, so for y1 = 0.1 and j = 3 the +5 is cancelled by -5
        ' there.
        If j > 1 And (y1 <= 0.2833333333333333 Or y1 >= 359.71666666666664) Then
            punkty(j) = punkty(j) + 5
        End If

        ' A separation within 1 of s(4) scores. Otherwise one within 1 of s(7) does. Because of
        ' the ElseIf, meeting both still adds only 5.
        If (j <> 4) And (s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) < 1 Or (s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) > 359 Then
            punkty(j) = punkty(j) + 5
        ElseIf (j <> 7) And (s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) < 1 Or (s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) > 359 Then
            punkty(j) = punkty(j) + 5
        End If
        If ((s(j) - s(15)) - 360 * Int((s(j) - s(15)) / 360) < 1) Or ((s(j) - s(15)) - 360 * Int((s(j) - s(15)) / 360) > 359) Then
            punkty(j) = punkty(j) + 4
        End If
        ' Bands 119–121 and 239–241 give +4, and the bands 59–61 and 299–301 below give +3. Each
        ' tests s(4) first and s(7) only if s(4) misses, so each band adds at most once.
        If ((j <> 4) And ((((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) > 119) And ((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) < 121)) Or _
        (((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) > 239) And ((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) < 241)))) Then
            punkty(j) = punkty(j) + 4
        ElseIf ((j <> 7) And ((((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) > 119) And ((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) < 121)) Or _
        (((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) > 239) And ((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) < 241)))) Then
            punkty(j) = punkty(j) + 4
        End If
        If ((j <> 4) And ((((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) > 59) And ((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) < 61)) Or _
        (((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) > 299) And ((s(j) - s(4)) - 360 * Int((s(j) - s(4)) / 360) < 301)))) Then
            punkty(j) = punkty(j) + 3
        ElseIf ((j <> 7) And ((((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) > 59) And ((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) < 61)) Or _
        (((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) > 299) And ((s(j) - s(7)) - 360 * Int((s(j) - s(7)) / 360) < 301)))) Then
            punkty(j) = punkty(j) + 3
        End If

        ' A total still at zero after every bonus starts the penalty section at -5.
        If punkty(j) = 0 Then punkty(j) = punkty(j) - 5
        ' ds rows 4–5 cost 5. Otherwise row 6, or index 15 with da = 9 and iDruk(9) = 0, costs 4.
        If ds(4, j) = da(j) Or ds(5, j) = da(j) Then
            punkty(j) = punkty(j) - 5
        ElseIf ds(6, j) = da(j) Or (j = 15 And da(j) = 9 And iDruk(9) = 0) Then
            punkty(j) = punkty(j) - 4
        End If
        If fi(j) = 12 Then
            punkty(j) = punkty(j) - 5
        ElseIf fi(j) = 6 Or fi(j) = 8 Then
            punkty(j) = punkty(j) - 2
        End If
        If j > 3 And ka(j) = 1 Then
            punkty(j) = punkty(j) - 5
        End If
        y1 = s(j) - s(1) - 360 * Int((s(j) - s(1)) / 360)
        If (j = 5 Or j = 7 Or j = 8) And y1 < 180 Then
            punkty(j) = punkty(j) - 2
        ElseIf j > 1 And j < 5 And y1 > 180 Then
            punkty(j) = punkty(j) - 2
        End If
        If j > 1 And (y1 <= 8.5 Or y1 >= 351.5) Then
            punkty(j) = punkty(j) - 5
        End If

        ' This uses the same fi(j) as the bonus section, so a high index scores +5 there and a low
        ' one loses 4 here.
        If fi(j) < 7 Then
            punkty(j) = punkty(j) - 4
        End If

        ' This mirrors the bonus conjunction test using s(5) and then s(8), again at most once.
        ' The tests that follow check 179–181 and 89–91 / 269–271 against the same pair.
        If (j <> 5) And (s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) < 1 Or _
            (s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) > 359 Then
            punkty(j) = punkty(j) - 5
        ElseIf (j <> 8) And (s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) < 1 Or _
            (s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) > 359 Then
            punkty(j) = punkty(j) - 5
        End If

        ' Compares against s(15) shifted by 180, so an entry near the opposite point of s(15)
        ' loses 4.
        If ((((s(j) - (s(15) + 180)) - 360 * Int((s(j) - (s(15) + 180)) / 360) < 1)) Or _
            (((s(j) - (s(15) + 180)) - 360 * Int((s(j) - (s(15) + 180)) / 360)) > 359)) _
           Then
            punkty(j) = punkty(j) - 4
        End If

        If ((j <> 5) And ((((s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) > 179 And _
            (s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) < 181)))) Then
            punkty(j) = punkty(j) - 4
        ElseIf ((j <> 8) And ((((s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) > 179 And _
            (s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) < 181)))) Then
            punkty(j) = punkty(j) - 4
        End If

        If ((((j <> 5) And ((s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) > 89) And _
            ((s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) < 91)) Or _
            (((s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) > 269) And _
            ((s(j) - s(5)) - 360 * Int((s(j) - s(5)) / 360) < 271)))) Then
            punkty(j) = punkty(j) - 3
        ElseIf ((((j <> 8) And ((s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) > 89) And _
             ((s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) < 91)) Or _
             (((s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) > 269) And _
             ((s(j) - s(8)) - 360 * Int((s(j) - s(8)) / 360) < 271)))) Then
            punkty(j) = punkty(j) - 3
        End If

        ' The score is only drawn for the "horarna" mode. In every other mode the total is
        ' computed and then discarded.
        If horoskop = "horarna" Then
            hlocate((7.8 + 2 * ij) - 1, 49)
            ' With Option Strict Off, True converts to -1. The colour argument is therefore 12 for
            ' a negative total, 10 for a positive one and 16 for zero.
            kredka(CByte(16 + (4 * (punkty(j) < 0)) + 6 * (punkty(j) > 0)))
            ' Str prefixes non-negative values with a space, so both branches give a
            ' three-character field. For example, 5 becomes "  5", -5 becomes " -5" and -12
            ' becomes "-12".
            If Math.Abs(punkty(j)) >= 10 Then
                hprint(Strings.Right(Str(punkty(j)), 3), graph)
            Else
                hprint(" " + Strings.Right(Str(punkty(j)), 2), graph)
            End If
            hlocate(wiersz + 0.2, kolumna)

        End If 'horarna


    End Sub
    ''' <summary>
    ''' Scores index 18 into punkty(0) and prints it at column 49, just above the current wiersz
    ''' row. The local fi hides the fi array that ocena writes, so this segment index is not stored.
    ''' </summary>
    Private Sub ocenapktszcz(ByVal graph As Drawing.Graphics)
        Dim i, fi As Integer
        Dim punkty(0 To 12) As Integer

        punkty(0) = 0
        ' Bonus chosen by da(18) alone. A value of 6 scores only when ho(18) is 4 or 6.
        If da(18) = 2 Or da(18) = 12 Then
            punkty(0) = punkty(0) + 5
        ElseIf da(18) = 4 Or da(18) = 5 Or da(18) = 7 Or da(18) = 9 Then
            punkty(0) = punkty(0) + 4
        ElseIf da(18) = 3 Then
            punkty(0) = punkty(0) + 3
        ElseIf da(18) = 6 And (ho(18) = 4 Or ho(18) = 6) Then
            punkty(0) = punkty(0) + 2
        End If

        ' A conjunction with s(4), or otherwise with s(7), gives +5. The next two blocks give +4
        ' for 119–121 / 239–241 and +4 for 59–61 / 299–301, each at most once per band.
        If ((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) < 1 Or (s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) > 359) Then
            punkty(0) = punkty(0) + 5
        ElseIf ((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) < 1 Or (s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) > 359) Then
            punkty(0) = punkty(0) + 5
        End If
        If ((((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) > 119) And ((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) < 121)) Or _
        (((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) > 239) And ((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) < 241))) Then
            punkty(0) = punkty(0) + 4
        ElseIf ((((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) > 119) And ((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) < 121)) Or _
        (((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) > 239) And ((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) < 241))) Then
            punkty(0) = punkty(0) + 4
        End If


        If ((((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) > 59) And ((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) < 61)) Or _
                (((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) > 299) And ((s(18) - s(4)) - 360 * Int((s(18) - s(4)) / 360) < 301))) Then
            punkty(0) = punkty(0) + 4
        ElseIf ((((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) > 59) And ((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) < 61)) Or _
                   (((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) > 299) And ((s(18) - s(7)) - 360 * Int((s(18) - s(7)) / 360) < 301))) Then
            punkty(0) = punkty(0) + 4
        End If

        If ((s(18) - s(15)) - 360 * Int((s(18) - s(15)) / 360) < 1) Or _
            ((s(18) - s(15)) - 360 * Int((s(18) - s(15)) / 360) > 359) Then
            punkty(0) = punkty(0) + 3
        End If
        ' Same segment scan as in ocena, but it writes the shared zet and the local fi.
        zet = s(18) - xx1(1) - 360 * Int((s(18) - xx1(1)) / 360)
        For i = 1 To 12
            If zet < xx1(i) - xx1(1) - 360 * Int((xx1(i) - xx1(1)) / 360) Then Exit For
        Next i
        fi = i - 1
        If fi = 1 Or fi = 10 Then
            punkty(0) = punkty(0) + 5
        ElseIf fi = 4 Or fi = 7 Or fi = 11 Then
            punkty(0) = punkty(0) + 4
        ElseIf fi = 2 Or fi = 5 Then
            punkty(0) = punkty(0) + 3
        ElseIf fi = 9 Then
            punkty(0) = punkty(0) + 2
        ElseIf fi = 3 Then
            punkty(0) = punkty(0) + 1
        End If
        ' pa(4) and pa(6) are checked independently, so both can add.
        If ((s(18) - pa(4)) - 360 * Int((s(18) - pa(4)) / 360) < 1) Or ((s(18) - pa(4)) - 360 * Int((s(18) - pa(4)) / 360) > 359) Then
            punkty(0) = punkty(0) + 6
        End If
        If ((s(18) - pa(6)) - 360 * Int((s(18) - pa(6)) / 360) < 1) Or ((s(18) - pa(6)) - 360 * Int((s(18) - pa(6)) / 360) > 359) Then
            punkty(0) = punkty(0) + 5
        End If
        ' Unlike ocena, there is no near-zero bonus for s(1). A separation of 8.5 or less, or
        ' 351.5 or more, only costs 4 further down.
        If ((s(18) - s(1)) - 360 * Int((s(18) - s(1)) / 360) > 8.5 And (s(18) - s(1)) - 360 * Int((s(18) - s(1)) / 360) < 351.5) Or fi > 6 Then
            punkty(0) = punkty(0) + 5
        End If
        If da(18) = 8 Or da(18) = 10 Or da(18) = 11 Then
            punkty(0) = punkty(0) - 5
        ElseIf da(18) = 1 Then
            punkty(0) = punkty(0) + 0
        End If
        If ((s(18) - s(5)) - 360 * Int((s(18) - s(5)) / 360) < 1) Or ((s(18) - s(5)) - 360 * Int((s(18) - s(5)) / 360) > 359) Then
            punkty(0) = punkty(0) - 5
        ElseIf ((s(18) - s(8)) - 360 * Int((s(18) - s(8)) / 360) < 1) Or ((s(18) - s(8)) - 360 * Int((s(18) - s(8)) / 360) > 359) Then
            punkty(0) = punkty(0) - 5
        End If
        ' xx1(1) + 0 is compared the same way as an s value, and a match within 1 costs 3.
        If ((((s(18) - (xx1(1) + 0)) - 360 * Int((s(18) - (xx1(1) + 0)) / 360)) < 1)) Or (((s(18) - (xx1(1) + 0)) - 360 * Int((s(18) - (xx1(1) + 0)) / 360)) > 359) Then
            punkty(0) = punkty(0) - 3
        End If
        If ((((s(18) - s(5)) - 360 * Int((s(18) - s(5)) / 360) > 179) And ((s(18) - s(5)) - 360 * Int((s(18) - s(5)) / 360) < 181))) Then
            punkty(0) = punkty(0) - 4
        ElseIf ((((s(18) - s(8)) - 360 * Int((s(18) - s(8)) / 360) > 179) And ((s(18) - s(8)) - 360 * Int((s(18) - s(8)) / 360) < 181))) Then
            punkty(0) = punkty(0) - 4
        End If
        If (((s(18) - s(5) - 360 * Int((s(18) - s(5)) / 360) > 89) And (s(18) - s(5) - 360 * Int((s(18) - s(5)) / 360) < 91)) Or _
        ((s(18) - s(5) - 360 * Int((s(18) - s(5)) / 360) > 269) And (s(18) - s(5) - 360 * Int((s(18) - s(5)) / 360) < 271))) Then
            punkty(0) = punkty(0) - 3
        ElseIf (((s(18) - s(8) - 360 * Int((s(18) - s(8)) / 360) > 89) And (s(18) - s(8) - 360 * Int((s(18) - s(8)) / 360) < 91)) Or _
               ((s(18) - s(8) - 360 * Int((s(18) - s(8)) / 360) > 269) And (s(18) - s(8) - 360 * Int((s(18) - s(8)) / 360) < 271))) Then
            punkty(0) = punkty(0) - 3
        End If
        ' Penalties from ho(18) and from the segment index. For fi, 12 costs 5, and 6 or 8 cost 4
        ' here rather than the 2 used in ocena.
        If ho(18) = 5 Or ho(18) = 8 Then
            punkty(0) = punkty(0) - 2
        End If
        If fi = 12 Then
            punkty(0) = punkty(0) - 5
        ElseIf fi = 6 Or fi = 8 Then
            punkty(0) = punkty(0) - 4
        End If
        If ((s(18) - pa(1)) - 360 * Int((s(18) - pa(1)) / 360) < 1) Or ((s(18) - pa(1)) - 360 * Int((s(18) - pa(1)) / 360) > 359) Then
            punkty(0) = punkty(0) - 4
        End If
        If ((s(18) - s(1)) - 360 * Int((s(18) - s(1)) / 360) <= 8.5) Or ((s(18) - s(1)) - 360 * Int((s(18) - s(1)) / 360) >= 351.5) Then
            punkty(0) = punkty(0) - 4
        End If

        ' Draws one row above the current position and then moves to the same offset below it. The
        ' colour and three-character formatting follow the same rules as in ocena.
        hlocate(wiersz - 0.2, 49)
        kredka(CByte(16 + (4 * (punkty(0) < 0)) + 6 * (punkty(0) > 0)))
        If Math.Abs(punkty(0)) >= 10 Then
            hprint(Strings.Right(Str(punkty(0)), 3), graph)
        Else
            hprint(" " + Strings.Right(Str(punkty(0)), 2), graph)
        End If

        hlocate(wiersz + 0.2, 49)

    End Sub
#End Region
End Class
