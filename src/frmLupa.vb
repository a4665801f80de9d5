' Draws a horoscope chart's text and line elements onto a supplied Graphics using a row-and-column
' text cursor. lupLocate and lupPrint keep the pixel cursor (fnhpos, fnhcsrlin) and the grid
' position (wiersz, kolumna) in step, and the logo and time-zone routines print through them.
' dsLupa lays out the two coordinate rows, and grubaLupa and lupStrzałka draw lines. getLinie
' pumps messages and redraws whenever the shared gFlag changes.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Drawing2D.LinearGradientBrush

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scale factor applied to every grid step: a column is 7*wp pixels wide and a row is 5.5*wp
    ''' pixels high, below a 27-pixel top margin.
    ''' </summary>
    Dim wp As Single
    Private Sub dsLupa(ByVal graph As Graphics)
        wspolrzgeogr()
        hName("Arial")
        hlocate(wiersz, 1)
        hprint("dług.geogr.", graph)
        ' A VB comparison gives True as -1, so values of 100 or more start one column earlier, at
        ' 16 instead of 17.
        hlocate(wiersz, 17 + (Val(ad) >= 100))
        hprint(ad, graph)
        hSize(wf + 2)
        hlocate(wiersz, 20)
        hprint("°", graph)
        hSize(wf)
        hlocate(wiersz, 21.6)
        hprint(bd, graph)
        hlocate(wiersz, 24.6)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, 26.5)
        hprint(dg, graph)
        ' When lupa is set, the latitude row goes four rows below the longitude row; otherwise it
        ' follows after an empty hprint.
        If lupa Then
            hlocate(wiersz + 4, 1)
        Else
            hprint("", graph)
        End If
        hprint("szer.geogr.", graph)
        hlocate(wiersz, 17)
        hprint(ae, graph)
        hSize(wf + 2)
        hlocate(wiersz, 20)
        hprint("°", graph)
        hSize(wf)
        hlocate(wiersz, 21.6)
        hprint(be, graph)
        hlocate(wiersz, 24.6)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, 26.5)
        hprint(sg, graph)
    End Sub
    Private Sub getLinie(ByVal graph As Graphics)
Cykl:
        Dim i As Integer = 1
        ' The loop spins while gFlag is 1, calling DoEvents so that UI events can change the flag.
        ' A value of 0 ends the routine, and any other value causes one rysujLinie redraw before
        ' the flag is set back to 1 and the wait starts again.
        While gFlag = 1
            If gFlag <> 1 Then Exit While
            i = i + 1
            If i = 999 Then i = 1
            Application.DoEvents()
        End While
        If gFlag = 0 Then Exit Sub
        rysujLinie(graph)
        gFlag = 1
        GoTo Cykl
    End Sub
    Private Sub grubaLupa(ByVal i As Short, ByVal graph As Graphics)
        ' Boolean arithmetic gives colour 12 for i of 1 or 7, 13 for 4 or 10, and 16 otherwise,
        ' which matches the branches below.
        kredka(16 + 4 * (i = 1 Or i = 7) + 3 * (i = 4 Or i = 10))
        If i = 1 Or i = 7 Then
            hgruba(6)
            kredka(12)
        ElseIf i = 4 Or i = 10 Then
            hgruba(4)
            kredka(13)
        Else
            hgruba(2)
            kredka(16)
        End If
        hline(m3, n3, m4, n4, graph)
        ' Resets the pen width to 1 so later lines are drawn thin.
        hgruba(1)
    End Sub
    ''' <summary>
    ''' For example, with wp=2, y0=1 and x0=3 the cursor goes to pixel (42, 38), and wiersz works
    ''' back to (38-27)/5.5/2 = 1.
    ''' </summary>
    Private Sub lupLocate(ByVal y0 As Double, ByVal x0 As Double)
        fnhpos = x0 * 7 * wp
        fnhcsrlin = y0 * 5.5 * wp + 27
        wiersz = (fnhcsrlin - 27) / 5.5 / wp
        kolumna = fnhpos / 7 / wp
    End Sub
    Private Sub lupLogo(ByVal graph As Graphics)
        hObraz(Application.StartupPath + "/" + "Astrolog.ico", 3, 1.6, 0.1 * wp, graph)
        hName("Arial Narrow") : hSize(4 * wp)
        ' With wf=15 the title goes to row 2.75, and it shifts slightly as wf changes.
        lupLocate(2.75 + (wf - 15) / wf, 0.5)
        lupPrint("ASTROLOG 5.0", graph)
        hName("Arial") : hSize(wf)
    End Sub
    Private Sub lupPrint(ByVal tekst As String, ByVal graph As Graphics)
        Using fnt As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
        ' Empty text acts as a line break: the cursor returns to column 1 of the next row.
        ' Otherwise it moves right by the measured width of the text.
        If Len(tekst) = 0 Then
            graph.DrawString(vbCrLf, fnt, pedzel, New PointF(fnhpos, fnhcsrlin))
            fnhpos = 7 * wp : fnhcsrlin = fnhcsrlin + 5.5 * wp
        Else
            graph.DrawString(tekst, fnt, pedzel, New PointF(fnhpos, fnhcsrlin))
            Dim sizeF As SizeF = graph.MeasureString(tekst, fnt)
            fnhpos = fnhpos + sizeF.Width : End If
        End Using
        wiersz = (fnhcsrlin - 27) / 5.5 / wp
        kolumna = fnhpos / 7 / wp
    End Sub
    Private Sub lupStrefa(ByVal graph As Graphics)
        If sc = "m" Then
            If cmp = False Then
                lupPrint("czas miejscowy średni", graph)
            Else
                lupPrint("czas miejscowy prawdz.", graph)
            End If
        ElseIf Val(sc) > 0 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
            If unic = 0 Then
                lupPrint("czas " & Trim(Mid(cz, CByte(15 * Val(sc) + 1), 15)) & " efemeryd.", graph)
            Else
                lupPrint("czas " & Trim(Mid(czs, CByte(19 * Val(sc) + 1), 19)), graph)
            End If
        ElseIf Val(sc) < 0 And Int(Val(sc)) = Val(sc) Then
            If unic = 0 Then
                ' Negative zones index from the start of the table, so sc=-1 reads characters 1 to
                ' 15.
                lupPrint("czas " & Trim(Mid(czd, CByte(15 * Abs(Val(sc)) - 14), 15)) & " efemeryd.", graph)
            Else
                lupPrint("czas " & Trim(Mid(czsd, CByte(19 * Abs(Val(sc)) - 18), 19)), graph)
            End If
        Else
            lupPrint("strefa czasowa " & sc, graph)
            If unic = 0 Then lupPrint(" czas efem.", graph)
        End If
    End Sub
    Private Sub lupStrefaPro(ByVal graph As Graphics)
        Select Case scpro
            Case "m" : lupPrint("czas miejscowy", graph)
            Case "0" : lupPrint("GMT", graph)
            Case "1" : lupPrint("CŚE", graph)
            Case "2" : lupPrint("CWE", graph)
            Case Else : lupPrint("SC " & scpro, graph)
        End Select
    End Sub
    Private Sub lupStrefka(ByVal graph As Graphics)
        Select Case sc
            Case "m" : lupPrint("czas miejsc.", graph)
            Case "1" : lupPrint("CŚE", graph)
            Case "2" : lupPrint("CWE", graph)
            ' Zone "0" prints nothing here; the unic test below prints GMT or "efem." for it.
            Case Else : If sc <> "m" And sc <> "0" Then lupPrint("SC " & sc, graph)
        End Select
        If unic = 1 Then
            If sc = "0" Then lupPrint("GMT", graph)
        Else
            If sc = "0" Then
                lupPrint("efem.", graph)
            End If
        End If
    End Sub
    Private Sub lupStrzałka(ByVal graph As Graphics)
        Dim m1, n1, m2, n2 As Double
        ' The loop runs from i=0 to 60, or to 45 when nrkol is 2. This spreads the two endpoints
        ' up to ±2 (or ±1.5) around qa(1) and joins both to (m9, n9) and to each other, filling a
        ' wedge.
        For i As Integer = 0 To 60 + 15 * (nrkol = 2)
            m1 = m0 - fnx(ewka, qa(1) - CSng(i / 30))
            n1 = n0 + fny(ewka, qa(1) - CSng(i / 30))
            m2 = m0 - fnx(ewka, qa(1) + CSng(i / 30))
            n2 = n0 + fny(ewka, qa(1) + CSng(i / 30))
            hline(m1, n1, m9, n9, graph)
            hline(m2, n2, m9, n9, graph)
            hline(m1, n1, m2, n2, graph)
        Next i
    End Sub

End Class
