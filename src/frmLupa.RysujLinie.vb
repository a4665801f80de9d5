' For each white-marked row, draws a line between two chart points with markers at both ends. Row
' i-1 of dgvTabela pairs with index i of tabpl1, tabas and tabpl2. Ends are placed with fnx and
' fny around m0, n0, and klup selects a solid, dashed or dotted pen.
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView

    Private Sub rysujLinie(graph As Graphics)
        Dim i As Short
        Dim pen2 As Pen
        Dim r As Single = o4 - 6 * wp
        For i = 1 To lp
            ' Only rows whose first cell is white are drawn; any other colour skips the row.
            If dgvTabela.Rows(i - 1).Cells(0).Style.BackColor = Color.White Then
                ilup = tabpl1(i)
                klup = tabas(i)
                jlup = tabpl2(i)
                ' With typ 1 both ends use radius o4 and offset stb; otherwise the second end uses
                ' s2, the inner radius r and offset esb.
                If typ = 1 Then
                    mi = m0 - fnx(o4, stb + s1(ilup))
                    ni = n0 + fny(o4, stb + s1(ilup))
                    mj = m0 - fnx(o4, stb + s1(jlup))
                    nj = n0 + fny(o4, stb + s1(jlup))
                Else
                    mi = m0 - fnx(o4, esb + s1(ilup))
                    ni = n0 + fny(o4, esb + s1(ilup))
                    mj = m0 - fnx(r, esb + s2(jlup))
                    nj = n0 + fny(r, esb + s2(jlup))
                    r = o4 - 6 * wp
                    barwa = atrament
                    ' CShort(True) is -1, so with r = 1 the width is grubosc + (2 - grubosc) = 2;
                    ' otherwise it is grubosc.
                    Using penOkrag As New Pen(barwa, CSng(grubosc - (2 - grubosc) * CShort(r = 1)))
                        graph.DrawEllipse(penOkrag, CInt(m0 + 7 - r), CInt(n0 + 11 - r), CInt(2 * r), CInt(2 * r))
                    End Using
                End If
                Call barwa2(ilup)
                okrag(mi, ni, 1, barwa, graph)
                okrag(mi, ni, 2, barwa, graph)
                Call barwa2(jlup)
                okrag(mj, nj, 1, barwa, graph)
                okrag(mj, nj, 2, barwa, graph)

                If klup = 2 Or klup = 3 Or klup = 5 Then 'trygon
                    If kolor = 0 Then barwa = Color.Black Else barwa = Color.Lime
                    pen2 = New Pen(barwa, 2)
                    graph.DrawLine(pen2, CInt(mi + 7), CInt(ni + 11), CInt(mj + 7), CInt(nj + 11))
                ElseIf klup = 4 Or klup = 6 Or klup = 7 Then 'postac, kwadrat, opozycja
                    If kolor = 0 Then barwa = Color.Black Else barwa = Color.Red
                    ' A True Boolean counts as -1 here, giving width 1 for typ 2 or 3 and width 2
                    ' otherwise.
                    pen2 = New Pen(barwa, 2 + (typ = 2 Or typ = 3))
                    pen2.DashStyle = Drawing2D.DashStyle.Dash
                    graph.DrawLine(pen2, CInt(mi + 7), CInt(ni + 11), CInt(mj + 7), CInt(nj + 11))
                ElseIf klup = 13 Or klup = 15 Then 'pol-kw, pol-opoz
                    If kolor = 0 Then barwa = Color.Black Else barwa = Color.Red
                    pen2 = New Pen(barwa, 2 + (typ = 2 Or typ = 3))
                    pen2.DashStyle = Drawing2D.DashStyle.Dot
                    graph.DrawLine(pen2, CInt(mi + 7), CInt(ni + 11), CInt(mj + 7), CInt(nj + 11))
                End If
                ' When klup falls outside these groups, no pen is created, which is why the
                ' Nothing check is needed.
                If pen2 IsNot Nothing Then pen2.Dispose() : pen2 = Nothing
            End If
        Next
    End Sub

End Class
