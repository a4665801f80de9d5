' Draws circles and radial tick marks on a Graphics surface and keeps shared drawing state. kredka
' turns a colour index into barwa, pisak and mazak, and the circle routines read and reset
' grubosc. The circle routines shift coordinates by 7 and 11 pixels and apply skalaX and skalaY.
' okrag can also append each circle as a text record to file druknum1.
Partial Module Proced

    Sub kreski(ByVal graph As System.Drawing.Graphics)

        Dim x1, x2, y1, y2 As Double
        ' Draws thirty-six marks, one every 10 degrees and each rotated by xd, running between the
        ' points fnx/fny give for kaa1 and kaa2, offset by m0 and n0.
        For a As Integer = 10 To 360 Step 10
            x1 = m0 + fnx(kaa1, a + xd)
            y1 = n0 + fny(kaa1, a + xd)
            x2 = m0 + fnx(kaa2, a + xd)
            y2 = n0 + fny(kaa2, a + xd)
            hline(x1, y1, x2, y2, graph)
        Next

    End Sub

    Sub kredka(ByVal kolor As Byte)

        ' Indexes 0 to 15 are QBColor palette entries. When tlo is zero or less, only 0 maps to
        ' black, and indexes other than 0 and 16 leave barwa as it was.
        If kolor < 16 And tlo > 0 Then
            If kolor = 11 And tlo < 2 Then kolor = 1
            Dim q As Long, r, g, b As Integer
            q = QBColor(CInt(kolor))
            ' QBColor puts red in the low byte, so r here holds blue. For example q = 65535 gives
            ' r = 0, g = 255, b = 255, and the FromArgb call below swaps them back to
            ' FromArgb(255, 255, 255, 0).
            r = Int(q / 65536)
            g = Int((q - r * 65536) / 256)
            b = Int(q - r * 65536 - g * 256)
            If kolor = 14 And tlo < 2 Then
                barwa = Color.Orange
            ElseIf kolor = 10 And (tlo = 2 Or tlo = 4) Then
                barwa = Color.FromArgb(0, 192, 0)
            Else
                barwa = Color.FromArgb(255, b, g, r)
            End If
        ElseIf kolor = 0 Then
            barwa = Color.Black
        ElseIf kolor = 16 Then
            barwa = atrament
        End If
        ' Both are rebuilt from barwa even when no branch above changed it.
        pisak = New Pen(barwa, grubosc)
        mazak = New SolidBrush(barwa)
    End Sub

    Sub okragSfer(ByVal m As Double, ByVal n As Double, ByVal o As Double, ByVal barwa As Color, ByVal graph As System.Drawing.Graphics)

        m = (m + 7) * skalaX
        n = (n + 11) * skalaY
        ' A radius of 1 becomes a fixed 2 pixels instead of being scaled, so tiny circles stay
        ' visible.
        If o = 1 Then
            o = 2
        Else
            o = o * skalaY
        End If
        grubosc = 2
        Using pioro As New Pen(barwa, grubosc)
            graph.DrawEllipse(pioro, CInt(m - o), CInt(n - o), CInt(2 * o), CInt(2 * o))
        End Using
        ' Restores the shared default width that okrag and kredka rely on.
        grubosc = 1

    End Sub

    Sub okragTan(ByVal m As Double, ByVal n As Double, ByVal o As Double, ByVal barwa As Color, ByVal graph As System.Drawing.Graphics)

        m = (m + 7) * skalaX
        n = (n + 11) * skalaY
        o = o * skalaY
        ' Replaces the shared pisak, so later drawing with pisak gets this colour at 1-pixel
        ' width.
        pisak = New Pen(barwa, 1)
        graph.DrawEllipse(pisak, CInt(m - o), CInt(n - o), CInt(2 * o), CInt(2 * o))

    End Sub

    Sub okrag(ByVal m As Double, ByVal n As Double, ByVal o As Double, ByVal barwa As Color, ByVal graph As System.Drawing.Graphics)

        If lupka Then 'skalowanie gdy wpisywane
            ' True counts as -1 in arithmetic, so these add 600 on form 3 and 462 on form 2. m and
            ' n become the top-left corner before scaling.
            m = m + 7 - o - 600 * (AktForm = 3) : n = n + 11 - o - 462 * (AktForm = 2)
            ' Adding o*(skalaY-skalaX) makes n the centre scaled by skalaY minus the radius scaled
            ' by skalaX, matching the skalaX radius scaling below.
            m = m * skalaX : n = n * skalaY + o * (skalaY - skalaX)
            If o = 1 Then 'zapobieganie zanikowi
                Using p As New Pen(barwa, grubosc)
                    graph.DrawEllipse(p, CInt(m), CInt(n), CInt(2 * o), CInt(2 * o))
                End Using
                If odkryj <> "ciagly" And druknum1 > 0 And Not lupa And Not drukuj And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc") Then
                    ' Record fields are x, y, diameter, R, G, B and pen width.
                    Print(druknum1, "okrag," & Str(m + bmtx) & "," & Str(n + bmty) & "," & Str(2 * o) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(CInt(grubosc - (2 - grubosc) * (o = 1))) & vbCrLf)
                End If
                o = 2
                grubosc = 2
            Else
                o = o * skalaX 'gdy wpisywane
                If niepogrubiaj Then
                    grubosc = 1
                Else
                    grubosc = grubosc * skalaX
                End If
            End If
            Using pioro As New Pen(barwa, grubosc)
                graph.DrawEllipse(pioro, CInt(m), CInt(n), CInt(2 * o), CInt(2 * o))
            End Using
            If odkryj <> "ciagly" And druknum1 > 0 And Not lupa And Not drukuj And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc") Then
                Print(druknum1, "okrag," & Str(m + bmtx) & "," & Str(n + bmty) & "," & Str(2 * o) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(CInt(grubosc - (2 - grubosc) * (o = 1))) & vbCrLf)
            End If
            grubosc = 1
        Else
            ' Width is grubosc, or 2 when o = 1: with grubosc 1 it is 1 - 1*(-1) = 2.
            Dim pioro As New Pen(barwa, grubosc - (2 - grubosc) * (o = 1))
            ' Form 2 draws 462 pixels lower and form 3 600 pixels to the right; any other AktForm
            ' draws nothing.
            If AktForm = 1 Then
                graph.DrawEllipse(pioro, CInt(m + 7 - o), CInt(n + 11 - o), CInt(2 * o), CInt(2 * o))
            ElseIf AktForm = 2 Then
                graph.DrawEllipse(pioro, CInt(m + 7 - o), CInt((n + 11) + 462 - o), CInt(2 * o), CInt(2 * o))
            ElseIf AktForm = 3 Then
                graph.DrawEllipse(pioro, CInt(m + 7 + 600 - o), CInt(n + 11 - o), CInt(2 * o), CInt(2 * o))
            End If
            pioro.Dispose()
        End If
        ' Excluding lupka here leaves that mode to write its records inside its own branch.
        If odkryj <> "ciagly" And druknum1 > 0 And Not lupa And Not drukuj And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc" Or lupka) Then
            ' bmtx and bmty are added when lw is "v" with jestastro set, or when orient is set;
            ' And binds tighter than Or in that test.
            Print(druknum1, "okrag," & Str(m + 7 - 600 * (AktForm = 3) - o - bmtx * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(n + 11 - 462 * (AktForm = 2) - o - bmty * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(2 * o) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(CInt(grubosc - (2 - grubosc) * (o = 1))) & vbCrLf)
        End If

    End Sub

End Module
