' Works out what pattern the planet longitudes make on a chart and prints its name, marks the
' corners of the print area, labels an eclipse near the chart date, and brings date and time
' fields back into range after arithmetic. badajUkłady sorts the longitudes into bep, keeping
' their original indices in c. It then stores the three widest circular gaps in the module fields
' smax1..smax3, k1..k3 and l1..l3, and sets wyraz, calling badajWiadroKorone and badajHustawke for
' the in-between cases. badajWiadroKorone reads those gap fields, so it is only meaningful after
' that gap search. badajZacme saves the current date and time fields, lets zacma and the eclipse
' moment overwrite them, and restores them afterwards. The badf, badg, badd and badm routines each
' loop until their field is in range, pushing the carry into the next larger field.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Math
Partial Module Proced
    ''' <summary>
    ''' Marks the corners of the print area with letters: par 1 uses red then green, any other value
    ''' blue then black. The ink is set back to atrament at the end.
    ''' </summary>
    Public Sub BadajObszarWydruku(ByVal par As Byte, ByVal graph As Graphics)
        AktForm = 1
        If par = 1 Then
            barwa = Drawing.Color.Red
        Else
            barwa = Drawing.Color.Blue
        End If
        hSize(10)
        ' Landscape also draws a red frame straight onto graph, besides the frame drawn through
        ' hprostokatpusty.
        If orient Then
            graph.DrawRectangle(Drawing.Pens.Red, 1, 1, 1268, 538)
            If par = 1 Then
                barwa = Drawing.Color.Green
            Else
                barwa = Drawing.Color.Black
            End If
            hprostokatpusty(-6, -10, 1262, 528, graph)
            hlocate(0, 1)
            hprint("O", graph)
            hlocate(94, 1)
            hprint("S", graph)
            hlocate(0, 179)
            hprint("S", graph)
            hlocate(94, 179)
            hprint("S", graph)
        ElseIf Not orient Then
            If par = 1 Then
                barwa = Drawing.Color.Green
            Else
                barwa = Drawing.Color.Black
            End If
            ' With Option Strict Off a True comparison counts as -1. For par = 2 the third
            ' argument becomes 782 - 68 = 714, and the lower letters move from row 110 to row 101.
            hprostokatpusty(-6, -10, 782 + 68 * (par = 2), 928, graph)
            hlocate(0, 1)
            hprint("O", graph)
            hlocate(166, 1)
            hprint("N", graph)
            hlocate(0, 110 + 9 * (par = 2))
            hprint("N", graph)
            hlocate(166, 110 + 9 * (par = 2))
            hprint("N", graph)
        End If
        barwa = atrament
    End Sub

    Public Sub badajUkłady(ByVal graph As Graphics)
        Dim i As Integer, j As Integer, k As Integer, par As Integer
        Dim tp(12) As Integer, s2(12) As Double
        Dim s As Double, sm As Double, smm As Double
        ' Copies the lower triangle of av into the upper one, so badajWiadroKorone can read av(a,
        ' b) with a and b in either order. It also clears c before it is refilled.
        For i = 1 To 12
            c(i) = 0
            For j = i + 1 To 12
                av(i, j) = av(j, i)
            Next
        Next
        k = 0
        ' Values of 1000 or more are left out. k counts the rest, which go into s2 with their
        ' original index in tp.
        For i = 1 To 12
            If s1(i) < 1000 Then
                k = k + 1
                s2(k) = s1(i)
                tp(k) = i
            End If
        Next
        ' Selection sort: each pass finds the smallest s2 below 360, stores it in bep(i) and its
        ' original index in c(i), then sets that slot to 360 so it is not picked again. Example:
        ' s2 = 200, 10, 50 gives bep = 10, 50, 200 and c = tp(2), tp(3), tp(1).
        For i = 1 To k
            s = 360
            For j = 1 To k
                If s2(j) < s Then
                    s = s2(j)
                    l1 = CShort(j)
                    l2 = CShort(tp(j))
                End If
            Next
            bep(i) = s
            s2(l1) = 360
            c(i) = l2
        Next
        sm = 0 : smm = 0 : smax3 = 0
        l1 = 0 : l2 = 0 : l3 = 0

        ' Three passes find the widest, second and third widest gaps between neighbours, skipping
        ' gaps already taken. With True as -1, i + 1 + k * (i = k) wraps to 1 when i = k, and -360
        ' * (i = k) adds 360 to that wrap gap. Example: bep = 10, 50, 200 gives gaps 40, 150, 170,
        ' so k1 = 3, l1 = 1; k2 = 2, l2 = 3; k3 = 1, l3 = 2.
        For par = 1 To 3
            For i = 1 To k
                If par = 1 And bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k) > sm Then
                    sm = bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k)
                    k1 = CShort(i) : l1 = CShort(i + 1 + k * (i = k))
                ElseIf par = 2 And Not i = k1 And bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k) > smm Then
                    smm = bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k)
                    k2 = CShort(i) : l2 = CShort(i + 1 + k * (i = k))
                ElseIf par = 3 And Not i = k1 And Not i = k2 And bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k) > smax3 Then
                    smax3 = bep(i + 1 + k * (i = k)) - bep(i) - 360 * (i = k)
                    k3 = CShort(i) : l3 = CByte(i + 1 + k * (i = k))
                End If
            Next
        Next
        ' wyraz is cleared first because the helper routines only ever set it. An empty wyraz
        ' afterwards means none of them matched.
        smax1 = sm : smax2 = smm
        wyraz = ""
        ' Classified by the widest gap sm: 240 or more, then 180, 120, 90 and 60. At each step the
        ' second gap smm decides which helper tests run.
        If sm >= 240 Then
            wyraz = "Wiązka"
        ElseIf sm >= 180 Then
            wyraz = "Miska"
        ElseIf sm >= 120 Then
            If smm >= 60 Then badajWiadroKorone()
            If wyraz = "" Then
                If smm >= 90 Then badajHustawke()
                If wyraz = "" Then wyraz = "Lokomotywa"
            End If
        ElseIf sm >= 90 And smm >= 90 Then
            badajWiadroKorone()
            If wyraz = "" Then
                badajHustawke()
                If wyraz = "" Then
                    wyraz = "Zwichnięcie"
                End If
            End If
        ElseIf sm >= 60 And smm >= 60 Then
            badajWiadroKorone()
        End If
        If wyraz = "" Then
            Dim zm1 As Double, zm2 As Double, m As Integer
            For i = 1 To k
                zm1 = 0 : zm2 = 0
                m = 0
                For j = 1 To k
                    ' For each start i, counts the points lying ahead of bep(i) within 24 + 3 *
                    ' (12 - k) degrees (zm1) and within 60 + 3 * (12 - k) degrees (zm2). Point i
                    ' itself counts at distance 0, and 360 is added when the index wraps below i.
                    ' With k = 10 the limits are 30 and 66.
                    If bep(j + 1 + k * (j + 1 > k)) - bep(i) - 360 * (i > j + 1 + k * (j + 1 > k)) < 24 + 3 * (12 - k) Then
                        zm1 = zm1 + 1
                        ' m is 0 for each new i and becomes 1 after the first point whose c is 1,
                        ' 3 or 4 has been counted. Every later such count, including that point's
                        ' own zm2 count, adds only a half.
                        If c(j + 1 + k * (j + 1 > k)) = 1 Or c(j + 1 + k * (j + 1 > k)) = 3 Or c(j + 1 + k * (j + 1 > k)) = 4 Then
                            zm1 = zm1 - m / 2
                            m = 1
                        End If
                    End If
                    If bep(j + 1 + k * (j + 1 > k)) - bep(i) - 360 * (i > j + 1 + k * (j + 1 > k)) < 60 + 3 * (12 - k) Then
                        zm2 = zm2 + 1
                        If c(j + 1 + k * (j + 1 > k)) = 1 Or c(j + 1 + k * (j + 1 > k)) = 3 Or c(j + 1 + k * (j + 1 > k)) = 4 Then
                            zm2 = zm2 - m / 2
                            m = 1
                        End If
                    End If

                Next
                ' A tight cluster of 3 in the narrow arc, or 6 in the wide arc, makes the layout
                ' Zwichnięcie.
                If zm1 >= 3 Or zm2 >= 6 Then wyraz = "Zwichnięcie" : Exit For
            Next
        End If
        If wyraz = "" Then wyraz = "Rozprysk"

        kredka(16)
        hName("Arial") : hSize(9)
        ' Each True term counts as -1, so the label moves to column 68 for the astrokar case and
        ' to column 74 for kontaktTrzy.
        hlocate(66 - 2 * (horoskop = "astrokar" And bw = "astrokar" And mtas <> "") - 8 * (horoskop = "kontaktTrzy"), 1)
        hprint("układ planet :", graph)
        hlocate(66 - 2 * (horoskop = "astrokar" And bw = "astrokar" And mtas <> "") - 8 * (horoskop = "kontaktTrzy"), 12)
        hprint(wyraz, graph)
        barwa = atrament
    End Sub

    ''' <summary>
    ''' Looks for a small group of points between two of the big gaps. s is the arc from the end of
    ''' one gap to the start of the next, with 360 added when it wraps. The group qualifies when s
    ''' is at most 60 and the arc left outside both gaps and the group is at most 180. Example:
    ''' smax1 = 150, s = 40, smax2 = 100 leaves 70. Inside the group, neighbour pairs whose av entry
    ''' is not 1 are counted: none gives Wiadro, one gives Korona. wyraz must be empty on entry.
    ''' </summary>
    Public Sub badajWiadroKorone()
        Dim j As Integer, zw As Integer : Dim s As Double

        ' With the third gap under 60, only the two widest gaps can bound the group, and both
        ' orders are tried.
        If smax3 < 60 Then
            s = bep(k2) - bep(l1) - 360 * (k2 < l1)
            If 360 - (smax1 + s + smax2) <= 180 And s <= 60 Then
                zw = 0
                ' Walks from the group's first index to its last, with the loop end and indices
                ' wrapped by i. Each member is compared with the next through av, on their
                ' original indices taken from c.
                For j = l1 To k2 - 1 - i * (k2 < l1)
                    If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                Next
                If zw = 0 Then
                    wyraz = "Wiadro"
                ElseIf zw = 1 Then
                    wyraz = "Korona"
                End If
            End If
            If wyraz = "" Then
                s = bep(k1) - bep(l2) - 360 * (k1 < l2)
                If 360 - (smax2 + s + smax1) <= 180 And s <= 60 Then
                    zw = 0
                    For j = l2 To k1 - 1 - i * (k1 < l2)
                        If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                    Next
                    If zw = 0 Then
                        wyraz = "Wiadro" : Exit Sub
                    ElseIf zw = 1 Then
                        wyraz = "Korona" : Exit Sub
                    End If
                End If
            End If
        ElseIf smax3 >= 60 Then
            ' With three wide gaps, checks whether k2 or k3 comes first going forward from k1.
            ' This picks which pairs of gaps sit next to each other around the circle.
            If k2 - k1 - i * (k1 > k2) < k3 - k1 - i * (k1 > k3) Then
                s = bep(k2) - bep(l1) - 360 * (k2 < l1)
                If 360 - (smax1 + s + smax2) <= 180 And s <= 60 Then
                    zw = 0
                    For j = l1 To k2 - 1 - i * (k2 < l1)
                        If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                    Next
                    If zw = 0 Then
                        wyraz = "Wiadro"
                    ElseIf zw = 1 Then
                        wyraz = "Korona"
                    End If
                End If
                If wyraz = "" Then
                    s = bep(k3) - bep(l2) - 360 * (k3 < l2)
                    If 360 - (smax2 + s + smax3) <= 180 And s <= 60 Then
                        zw = 0
                        For j = l2 To k3 - 1 - i * (k3 < l2)
                            If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                        Next
                        If zw = 0 Then
                            wyraz = "Wiadro"
                        ElseIf zw = 1 Then
                            wyraz = "Korona"
                        End If
                    End If
                End If
                If wyraz = "" Then
                    s = bep(k1) - bep(l3) - 360 * (k1 < l3)
                    If 360 - (smax3 + s + smax1) <= 180 And s <= 60 Then
                        zw = 0
                        For j = l3 To k1 - 1 - i * (k1 < l3)
                            If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                        Next
                        If zw = 0 Then
                            wyraz = "Wiadro" : Exit Sub
                        ElseIf zw = 1 Then
                            wyraz = "Korona" : Exit Sub
                        End If
                    End If
                End If
            Else
                s = bep(k3) - bep(l1) - 360 * (k3 < l1)
                If 360 - (smax1 + s + smax3) <= 180 And s <= 60 Then
                    zw = 0
                    For j = l1 To k3 - 1 - i * (k3 < l1)
                        If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                    Next
                    If zw = 0 Then
                        wyraz = "Wiadro"
                    ElseIf zw = 1 Then
                        wyraz = "Korona"
                    End If
                End If
                If wyraz = "" Then
                    s = bep(k2) - bep(l3) - 360 * (k2 < l3)
                    If 360 - (smax3 + s + smax2) <= 180 And s <= 60 Then
                        zw = 0
                        For j = l3 To k2 - 1 - i * (k2 < l3)
                            If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                        Next
                        If zw = 0 Then
                            wyraz = "Wiadro"
                        ElseIf zw = 1 Then
                            wyraz = "Korona"
                        End If
                    End If
                End If
                If wyraz = "" Then
                    s = bep(k1) - bep(l2) - 360 * (k1 < l2)
                    If 360 - (smax2 + s + smax1) <= 180 And s <= 60 Then
                        zw = 0
                        For j = l2 To k1 - 1 - i * (k1 < l2)
                            If av(c(j + i * (j > i)), c(j + 1 + i * (j + 1 > i))) <> 1 Then zw = zw + 1
                        Next
                        If zw = 0 Then
                            wyraz = "Wiadro" : Exit Sub
                        ElseIf zw = 1 Then
                            wyraz = "Korona"
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub badajZacme(ByVal graph As Graphics)
        If horoskop <> "zacma" And horoskop <> "fazy" Then
            ' Saves date, time, seconds (0 when seconds are off), sc, jd and aw, because zacma and
            ' the eclipse moment below overwrite them. They are restored after the eclipse block.
            ypam = CShort(y) : mpam = CShort(m) : dpam = CShort(d) : gpam = CShort(g) : fpam = CShort(f) : skdpam = CShort(If(liczSekundy, skd, 0)) : scpam = sc : jdpam = jd : zw = aw
            AktForm = 1
            kredka(12)
            zacma("zacmakont", graph)
            If lzac > 0 Then
                ' Switches to the eclipse moment found by zacma, keeping the saved sc, then runs
                ' SprawdzStrefe(1) on it.
                y = yk : m = mk : d = dk : g = gk : f = fk : skd = skdk : sc = scpam
                SprawdzStrefe(1)
                ' lzac 3 and 4 are always shown. 1 and 2 are shown only when the eclipse falls on
                ' the same day as the saved chart date.
                If lzac > 2 Or (lzac < 3 And d = dpam) Then
                    AktForm = 1
                    hName("Arial")
                    ' Paints two background patches behind the label first, white when kolor is 0.
                    If ter Then
                        If kolor = 0 Then barwa = Drawing.Color.White Else barwa = kolorTla
                        hprostokatpelny(546 + 56 * (orient And Not drukuj), -5, 650 + 56 * (orient And Not drukuj), 10, graph)
                        hprostokatpelny(580 + 56 * (orient And Not drukuj), 10, 631 + 56 * (orient And Not drukuj), 61, graph)
                        barwa = atrament
                    End If
                    hSize(9 + 0.5 * ved)
                    ' Each True term counts as -1, so these sums shift the label by screen
                    ' orientation, ved and the "e" value of aw.
                    hlocate(1 - 8 * ved - 2.5 * (aw = "e" And Not (ved And orient And Not drukuj)), 77 + (lzac = 1 Or lzac = 3) - (aw = "e") + 7 * (orient And Not drukuj) - 7 * ved + 5 * (orient And Not drukuj And ved) + (aw = "e" And ved And orient And Not drukuj))
                    kredka(12)
                    hprint("Zaćmienie ", graph)
                    If lzac = 1 Or lzac = 3 Then hprint("Księżyca ", graph) : lupZac = "Zaćmienie Księżyca" Else If lzac = 2 Or lzac = 4 Then hprint("Słońca ", graph) : lupZac = "Zaćmienie Słońca"
                    hlocate(3.5 - 2.5 * (aw = "e" And Not (ved And orient And Not drukuj)) - 8 * ved, 76 - (aw = "e") + 7 * (orient And Not drukuj) - 7 * ved + 4 * (orient And Not drukuj And ved) + (aw = "e" And ved And orient And Not drukuj))
                    datybiez() : hprint(databiez, graph)
                    ' LupData takes the eclipse date only when a lunar or solar type was named.
                    If lupZac <> Nothing Then LupData = databiez

                    kredka(16)
                End If
                ' lzac is cleared so that the next call does not reuse this result.
                lzac = 0
            End If
            y = ypam : m = mpam : d = dpam : g = gpam : f = fpam
            If liczSekundy Then skd = skdpam
            sc = scpam : jd = jdpam : aw = zw
            ' Recomputes databiez for the restored date, because the eclipse date is still in it
            ' at this point.
            datybiez()
        End If
        ' When ved is on, wpisAya skips the ayanamsa drawing once and is cleared again.
        If ved Then
            If Not wpisAya Then
                wykreslAyanamse(graph)
            Else
                wpisAya = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings the day into range, carrying into month and year. verdat runs after every month
    ''' change so that wd matches the new month. Example: d = 0, m = 3 becomes m = 2 with d set to
    ''' that month's wd. A day of 0 in January goes back to December of the year before.
    ''' </summary>
    Public Sub badd()
        verdat()
angn:   If d > wd Then
            d = d - wd
            m = m + 1
            If m = 13 Then m = 1 : y = y + 1
            verdat()
            GoTo angn
        ElseIf d < 1 Then
angm:       m = m - 1
            If m = 0 Then m = 12 : y = y - 1
            verdat()
            d = wd + d
            If d < 1 Then GoTo angm
        End If
    End Sub

    ''' <summary>
    ''' Handles only days beyond wd for the pro fields. A day below 1 is left as it is.
    ''' </summary>
    Public Sub baddpro()
        verdatpro()
anpn:   If dpro > wd Then
            dpro = dpro - wd
            mpro = mpro + 1
            If mpro = 13 Then mpro = 1 : ypro = ypro + 1
            verdatpro()
            GoTo anpn
        End If
    End Sub

    ''' <summary>
    ''' Carries seconds into minutes (only when liczSekundy is set), then minutes into hours. It
    ''' starts over after each step until both are in range. Example: skd = -10, f = 0, g = 5 gives
    ''' skd = 50, f = 59, g = 4. Hours are not wrapped here, so badg must follow.
    ''' </summary>
    Public Sub badf()
anfn:   If liczSekundy And skd >= 60 Then
            skd = skd - 60 : f = f + 1
            GoTo anfn
        ElseIf liczSekundy And skd < 0 Then
anfm:       skd = skd + 60 : f = f - 1
            GoTo anfn
        ElseIf f >= 60 Then
anm:        f = f - 60 : g = g + 1 : GoTo anfn
        ElseIf f < 0 Then
an1:        f = f + 60 : g = g - 1 : GoTo anfn
        End If
    End Sub

    Public Sub badfpro()
anfn:   If liczSekundy And skdpro >= 60 Then
            skdpro = skdpro - 60 : fpro = fpro + 1
            GoTo anfn
        ElseIf liczSekundy And skdpro < 0 Then
anfm:       skdpro = skdpro + 60 : fpro = fpro - 1
            GoTo anfn
        ElseIf fpro >= 60 Then
anm:        fpro = fpro - 60 : gpro = gpro + 1 : GoTo anfn
        ElseIf fpro < 0 Then
an1:        fpro = fpro + 60 : gpro = gpro - 1 : GoTo anfn
        End If
    End Sub

    ''' <summary>
    ''' Wraps hours into 0..23, carrying into the day. Example: g = -3 gives d - 1 and g = 21. This
    ''' can leave d at 0, which badd then moves into the month before.
    ''' </summary>
    Public Sub badg()
an0:    If g >= 24 Then
            g = g - 24 : d = d + 1 : GoTo an0
        ElseIf g < 0 Then
an1:        d = d - 1 : g = g + 24 : GoTo an0
        End If
    End Sub

    Public Sub badgpro()
an0:    If gpro >= 24 Then
            gpro = gpro - 24 : dpro = dpro + 1 : GoTo an0
        ElseIf gpro < 0 Then
an1:        dpro = dpro - 1 : gpro = gpro + 24 : GoTo an0
        End If
    End Sub

    ''' <summary>
    ''' Wraps the month into 1..12, changing y by one for each 12 added or removed. Example: m = 14
    ''' gives m = 2 and y + 1.
    ''' </summary>
    Public Sub badm()
anmn:   If m > 12 Then
            m = m - 12
            y = y + 1
            GoTo anmn
        ElseIf m < 1 Then
anmm:       m = m + 12 : y = y - 1
            If m < 1 Then GoTo anmm
        End If
    End Sub

End Module
