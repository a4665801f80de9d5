Imports System.Math

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the magnified chart: header, the rings and signs of the wheel, the house cusps, the
    ''' planets and, with linasp = 1, the aspect lines (all of them, or only the rows chosen in the
    ''' table when odkryjlinie is "linie"). The radii are those of frm1's wheel times wp.
    ''' </summary>
    Private Sub rysuj(ByVal graph As Graphics)
        Dim st0 As Double = 0.78350514
        Dim i As Short
        ' The lupa's positions are those of the single-chart window (AktForm 1), kept for frm1.
        Dim aktPam As Short = AktForm
        AktForm = 1
        wp = CSng((ClientSize.Height - menuForm.Height - 40) / (600 * st0))
        ' The lupa's text size: frm1's 9 points times wp (the header and labels read wf).
        wf = 9 * wp
        graph.Clear(kolorekTlaLupki)
        If Not (drukuj And wydruk_mono) Then barwa = atrament Else barwa = Color.Black
        naglowek(graph)
        m0 = ClientSize.Width / 2 : n0 = (ClientSize.Height + menuForm.Height) / 2 - 11
        o0 = 376 * st0 * wp : o1 = 291 * st0 * wp
        If typ = 1 Then
            o2 = 241 * st0 * wp : o3 = 232 * st0 * wp
        Else
            o2 = 206 * st0 * wp : o3 = 164 * st0 * wp
        End If
        obliczAmax()
        Dim pioro As New Pen(atrament, 1)
        For Each r As Single In New Single() {o1, o2, o3, o4}
            graph.DrawEllipse(pioro, CSng(m0 + 7 - r), CSng(n0 + 11 - r), 2 * r, 2 * r)
        Next
        pioro.Dispose()
        If typ > 1 Then xasc = xx2(1) Else xasc = xx1(1)
        xd = xasc - 30 * Int(xasc / 30)
        kredka(16) : grubosc = 1
        kaa1 = o1 : kaa2 = o2 : krechy(graph)
        kaa1 = o2 : kaa2 = o2 - 6 * wp : kreski(graph)
        ' Sign glyphs in the middle of the zodiac ring, sign k starting at 30 * (k - 1).
        hName("Astrolog1") : hSize(14 * wp)
        For i = 1 To 12
            mx = m0 - fnx((o1 + o2) / 2, 90 - xasc + 30 * i - 15)
            ny = n0 + fny((o1 + o2) / 2, 90 - xasc + 30 * i - 15)
            kredka(9) : lupLocate((ny - 10 * wp) / 5.5 / wp, (mx - 2 * wp) / 7 / wp)
            lupPrint(Mid(zzod, i, 1), graph)
        Next
        hName("Arial") : hSize(wf)
        ' House cusps from the inner ring to the aspect circle, Asc on the left as in frm1.
        If (typ = 1 And bezdom1 <> "t" And bezdom1 <> "h") Or (typ > 1 And bezdom2 <> "t" And bezdom2 <> "h") Then
            For i = 1 To 12
                If typ > 1 Then x1 = xx2(i) Else x1 = xx1(i)
                qa(i) = x1 - xasc - 360 * Int((x1 - xasc) / 360) + 90
                m4 = m0 - fnx(o4, qa(i)) : n4 = n0 + fny(o4, qa(i))
                m3 = m0 - fnx(o3, qa(i)) : n3 = n0 + fny(o3, qa(i))
                grubaLupa(i, graph)
            Next
        End If
        nrkol = 0
        rysujPlanetyLupa(graph)
        If typ > 1 Then nrkol = 1 : rysujPlanetyLupa(graph) : nrkol = 0
        If linasp = 1 And horoskop <> "profekcja" Then
            If odkryjlinie = "linie" Then
                If dgvTabela.Rows.Count >= lp Then rysujLinie(graph)
            Else
                If typ = 1 Then stb = 90 - xx1(1) Else esb = 90 - xx2(1)
                ' All the lines, as frm1 draws them; with lupa set linieAspektow also records each
                ' aspect in tabAsp, from which the table (tabelka) and its chosen lines are read.
                linieAspektow(graph)
            End If
        End If
        barwa = atrament
        AktForm = aktPam
    End Sub

    ''' <summary>
    ''' Prints body k at the cursor, as drukujPozycje does on frm1: its glyph, the degree and
    ''' minute of x1 within its sign (par above 2 adds the seconds) and R or S for karet 1 or 2.
    ''' </summary>
    Private Sub dpLupa(ByVal k As Short, ByVal par As Short, ByVal graph As Graphics)
        Dim w As Double = x1 - 360 * Int(x1 / 360)
        Dim sek As Integer = CInt(Int(3600 * (w - 30 * Int(w / 30)) + 0.5))
        If sek >= 108000 Then sek = 107999
        hName("Astrolog1") : lupPrint(Mid(pla, k, 1), graph)
        hName("Arial")
        lupPrint(Mid(ng, 2 * (sek \ 3600) + 1, 2) & "°" & Mid(ng, 2 * ((sek \ 60) Mod 60) + 1, 2) & "'", graph)
        If par > 2 Then lupPrint(Mid(ng, 2 * (sek Mod 60) + 1, 2) & """", graph)
        If karet > 0 And karet < 3 Then kredka(12) : lupPrint(Chr(81 + karet), graph) : barwa = atrament
        hName("Astrolog1")
    End Sub

End Class
