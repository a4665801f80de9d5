' Prints a heading for persons A and B, calls trapor and ileasp, then rules a grid whose row and
' column counts depend on l1 and l2. When one sex is "k" and the other "m", two 2x2 cell blocks
' are outlined in separate colours.
Imports ASTROLOG_5._0.Deklar
Imports System.Math

Partial Module Proced

    Public Sub tabelap(ByVal graph As System.Drawing.Graphics)

        hline(136, 465, 160, 465, graph)
        hline(136, 465, 136, 480, graph)

        hName("Arial")
        hSize(10)

        hlocate(85, 24.5)
        hprint("B - ", graph)
        hlocate(85, 27.7)

        If horoskop = "partnerProg" And odkryj = "" Then hprint("Progresje sek. ", graph)

        ' The heading uses the first non-empty name among the person's fields, in this order.
        If osobaB1 <> "" Then
            hprint(osobaB1, graph)
        ElseIf nieradixB <> "" Then
            hprint(nieradixB, graph)
        ElseIf osobaB2 <> "" Then
            hprint(osobaB2, graph)
        Else
            hprint(LCase(nieradixB), graph)
        End If

        hlocate(89.5, 19.8)
        hprint("A - ", graph)
        hlocate(89.5, 23)
        If horoskop = "partnerProg" Then hprint("Progresje sek. ", graph)

        If osobaA1 <> "" Then
            hprint(osobaA1, graph)
        ElseIf nieradixA <> "" Then
            hprint(nieradixA, graph)
        ElseIf osobaA2 <> "" Then
            hprint(osobaA2, graph)
        Else
            hprint(LCase(nieradixA), graph)
        End If

        AktForm = 2
        l = 0
        trapor(graph)

        ileasp(graph)
        ' The grid fills 396 by 504 units from (3, 48), so l1 and l2 must be below 20. With l1 =
        ' 8, ow = 33 and rows fall at y = 48, 81 … 444.
        ow = 396 / (20 - l1)
        ok = 504 / (20 - l2)

        Dim i As Integer
        For i = 0 To 20 - l1
            hline(3, 48 + ow * i, 507, 48 + ow * i, graph)
        Next i
        For i = 0 To 20 - l2
            hline(3 + ok * i, 48, 3 + ok * i, 444.9, graph)
        Next i

        If (seksusA = "k" Or seksusA = "m") _
        And (seksusB = "k" Or seksusB = "m") _
        And seksusA <> seksusB Then

            ' The outlines cover cells 1–2 and 4–5 on both axes. With ok = 42 and ow = 33, the
            ' first spans x 45–129 and y 81–147.
            hDraw(3)
            kredka(14)
            hline(3 + ok, 48 + ow, 3 + 3 * ok, 48 + ow, graph)
            hline(3 + ok, 48 + ow, 3 + ok, 48 + 3 * ow, graph)
            hline(3 + ok, 48 + 3 * ow, 3 + 3 * ok, 48 + 3 * ow, graph)
            hline(3 + 3 * ok, 48 + ow, 3 + 3 * ok, 48 + 3 * ow, graph)
            kredka(12)
            hline(3 + 4 * ok, 48 + 4 * ow, 3 + 6 * ok, 48 + 4 * ow, graph)
            hline(3 + 4 * ok, 48 + 4 * ow, 3 + 4 * ok, 48 + 6 * ow, graph)
            hline(3 + 4 * ok, 48 + 6 * ow, 3 + 6 * ok, 48 + 6 * ow, graph)
            hline(3 + 6 * ok, 48 + 4 * ow, 3 + 6 * ok, 48 + 6 * ow, graph)
            ' Drawing mode and colour are set back for later drawing.
            hDraw(1)
            kredka(16)

        End If

    End Sub
End Module
