' Draws circular chart pieces on a Graphics surface: a filled disc, a coloured 30-degree ring
' segment and a grey 30-degree sector. It also replaces the shared pen with one of a chosen
' colour. Each drawing sub takes its centre from Deklar.m0/n0 and scales by Deklar.skalaX/skalaY.
' When the Deklar flags allow, it appends a comma-separated record of the shape to file number
' Deklar.druknum1, so Deklar must be set before any call.
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Partial Module Proced
    Public Sub clearKolko(ByVal o As Integer, ByVal graph As Graphics)

        Dim rect As Rectangle
        Dim x, y As Single
        x = (Deklar.m0 + 7) * Deklar.skalaX
        ' VB counts True as -1, so when odkryj is "2zegary" on form 2 the centre moves 462 units
        ' down: y = (n0 + 473) * skalaY.
        y = (Deklar.n0 + 11 - 462 * (Deklar.odkryj = "2zegary" And Deklar.AktForm = 2)) * Deklar.skalaY
        o = o * Deklar.skalaX
        rect = New Rectangle(x - o, y - o, 2 * o, 2 * o)
        If Deklar.drukuj = True Then
            graph.FillPie(Brushes.White, rect, 0, 360)
        Else
            graph.FillPie(Deklar.kolorPedzla, rect, 0, 360)
        End If

        ' Writes "clear,x,y,o" only outside print, magnifier and the excluded modes. A true offset
        ' condition (-1) adds bmtx and bmty to the coordinates, and Str puts a leading space
        ' before non-negative numbers.
        If Deklar.odkryj <> "ciagly" And Deklar.druknum1 > 0 And Deklar.drukuj = False And Deklar.lupa = False And Not (Deklar.lw = "v" And Deklar.blokujMysze = "klik") And Not (Deklar.horoskop = "sfera" And Deklar.grafik = True Or Deklar.horoskop = "pomoc") Then Print(Deklar.druknum1, "clear," & Str(x - Deklar.bmtx * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(y - Deklar.bmty * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(o) & vbCrLf)

    End Sub
    Public Sub hfillKolko(ByVal o As Integer, ByVal i As Integer, ByVal grubosc As Integer, ByVal graph As Graphics)

        Dim rect As Rectangle
        Dim kolors As Brush = Brushes.Red
        Dim xp_yp, o2, j As Integer
        Dim x, y As Single
        o2 = o
        xp_yp = o - grubosc
        If Deklar.typ > 1 Then
            ' xd is the start value modulo 30, and j is its count of 30-unit steps less 7; for
            ' example, xx1(1) = 95 gives xd = 5 and j = -4.
            Deklar.xd = Deklar.xx2(1) - 30 * Int(Deklar.xx2(1) / 30)
            j = CShort(Int(Deklar.xx2(1) / 30) - 7)
        Else : Deklar.xd = Deklar.xx1(1) - 30 * Int(Deklar.xx1(1) / 30)
            j = CShort(Int(Deklar.xx1(1) / 30) - 7)
        End If
        ' Int floors, so this brings j into 0..11 even when negative: -4 becomes -4 - 12 * (-1) =
        ' 8.
        j = CShort(Int(j - 12 * Int(j / 12)))
        x = (Deklar.m0 + 7) * Deklar.skalaX
        y = (Deklar.n0 + 11 - 462 * (Deklar.odkryj = "2zegary" And Deklar.AktForm = 2)) * Deklar.skalaY
        o2 = o2 * Deklar.skalaX
        rect = New Rectangle(x - o2, y - o2, 2 * o2, 2 * o2)
        ' Colours repeat every four sectors; kolor = 0 gives white, and an i outside 1..12 keeps
        ' red.
        If Deklar.kolor = 0 Then
            kolors = Brushes.White
        ElseIf i = 1 Then
            kolors = Brushes.LightSalmon
        ElseIf i = 2 Then
            kolors = New SolidBrush(Color.FromArgb(255, 255, 128))
        ElseIf i = 3 Then
            kolors = Brushes.LightGreen
        ElseIf i = 4 Then
            kolors = Brushes.LightSkyBlue
        ElseIf i = 5 Then
            kolors = Brushes.LightSalmon
        ElseIf i = 6 Then
            kolors = New SolidBrush(Color.FromArgb(255, 255, 128))
        ElseIf i = 7 Then
            kolors = Brushes.LightGreen
        ElseIf i = 8 Then
            kolors = Brushes.LightSkyBlue
        ElseIf i = 9 Then
            kolors = Brushes.LightSalmon
        ElseIf i = 10 Then
            kolors = New SolidBrush(Color.FromArgb(255, 255, 128))
        ElseIf i = 11 Then
            kolors = Brushes.LightGreen
        ElseIf i = 12 Then
            kolors = Brushes.LightSkyBlue
        End If
        ' With xd = 5 and j = 8, sector i = 1 starts at 245 degrees (GDI+ angles run clockwise
        ' from the x-axis) and sweeps 30; each higher i starts 30 degrees earlier.
        graph.FillPie(kolors, rect, Deklar.xd - 30 * (i - 1) + 30 * j, 30)
        ' Only the SolidBrush objects created above are disposed; the shared Brushes instances are
        ' left alone.
        If Deklar.kolor <> 0 And (i = 2 Or i = 6 Or i = 10) Then kolors.Dispose()

        x = (Deklar.m0 + 7) * Deklar.skalaX
        y = (Deklar.n0 + 11 - 462 * (Deklar.odkryj = "2zegary" And Deklar.AktForm = 2)) * Deklar.skalaY
        xp_yp = xp_yp * Deklar.skalaX
        grubosc = grubosc * Deklar.skalaX
        rect = New Rectangle(x - xp_yp, y - xp_yp, 2 * xp_yp, 2 * xp_yp)
        ' Filling the inner pie of radius o - grubosc with the background brush over the same
        ' angles leaves a band grubosc thick, so this must come after the outer fill.
        graph.FillPie(Deklar.kolorPedzla, rect, Deklar.xd - 30 * (i - 1) + 30 * j, 30)

        ' The logged radius and thickness are the scaled values, followed by xd and j.
        If Deklar.odkryj <> "ciagly" And Deklar.druknum1 > 0 And Deklar.drukuj = False And Deklar.lupa = False And Not (Deklar.lw = "v" And Deklar.blokujMysze = "klik") And Not (Deklar.horoskop = "sfera" And Deklar.grafik = True Or Deklar.horoskop = "pomoc") Then Print(Deklar.druknum1, "fill," & Str(x - Deklar.bmtx * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(y - Deklar.bmty * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(o2) & "," & Str(i) & "," & Str(grubosc) & "," & Str(Deklar.xd) & "," & Str(j) & vbCrLf)
    End Sub
    Public Sub hfillPie(ByVal o As Single, ByVal graph As Graphics)

        Dim rect As Rectangle
        Dim x, y As Single
        rect = New Rectangle()
        x = (Deklar.m0 + 7) * Deklar.skalaX
        ' Unlike the other two subs, this one applies no "2zegary" shift to y.
        y = (Deklar.n0 + 11) * Deklar.skalaY
        o = o * Deklar.skalaX
        rect = New Rectangle(x - o, y - o, 2 * o, 2 * o)
        ' domprof selects the sector; for example, domprof = 3 starts at 90 degrees and sweeps 30.
        graph.FillPie(Brushes.Gainsboro, rect, 180 - 30 * Deklar.domprof, 30)

        If Deklar.odkryj <> "ciagly" And Deklar.druknum1 > 0 And Deklar.drukuj = False And Deklar.lupa = False And Not (Deklar.lw = "v" And Deklar.blokujMysze = "klik") And Not (Deklar.horoskop = "sfera" And Deklar.grafik = True Or Deklar.horoskop = "pomoc") Then Print(Deklar.druknum1, "pie," & Str(x - Deklar.bmtx * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(y - Deklar.bmty * (Deklar.lw = "v" And Deklar.jestastro Or (Deklar.orient And Deklar.drukuj = False))) & "," & Str(o) & "," & Str(Deklar.domprof) & vbCrLf)
    End Sub
    Public Sub hForeColor(ByVal param1 As Byte)

        Dim a0, a1, b0, b1, c1, d As Long
        ' QBColor returns an RGB integer with red in the low byte, and the divisions below split
        ' it; for example, &H00FF80 gives red 128, green 255 and blue 0.
        d = QBColor(param1)
        a1 = Int(d / 65536)
        a0 = d - a1 * 65536
        b1 = Int(a0 / 256)
        b0 = a0 - b1 * 256
        c1 = Int(b0)
        ' The old pen is disposed before the new one, of width Deklar.grubosc, takes its place.
        If Deklar.pisak IsNot Nothing Then Deklar.pisak.Dispose()
        Deklar.pisak = New System.Drawing.Pen(Color.FromArgb(255, c1, b1, a1), Deklar.grubosc)
        Proced.kredka(param1)
    End Sub
End Module
