' Draws the chart wheel in panKolko, sets the chk11 tooltip text, handles clicks on the situation
' options, copies the chk array into the check boxes, and lays out the form and its frames for the
' current scale. Layout uses the shared tables kartaL, kartaT, kartaW, kartaH and kartaF, which
' hold unscaled positions, sizes and font sizes. The form's Resize handler computes Deklar.skalaX
' and skalaY and places its 21 top-level controls from entries 0 to 20. Each frame's Resize
' handler then places its own children from a fixed offset into the same tables. All of this
' placement is skipped while blokuj is True. The paint handler rotates the whole drawing by x(1)
' and takes the body positions from Deklar.s.
Option Explicit On

Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ' przejście na dymek do przycisku zaznaczeń
    Private Sub chk11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk11.MouseMove

        ' The tooltip text is rebuilt only while Deklar.ToolTip is True, and the flag is reset to
        ' False at the end, so later mouse moves do nothing until something sets it True again.
        If Deklar.ToolTip = True Then
            If optŚlub.Checked = True Then
                If optKątowe.Checked = True Then
                    ' Str puts a leading space before a non-negative number, which keeps it apart
                    ' from the word before it. The optKątowe texts quote the orb, while the other
                    ' two aspect modes give a fixed 0–30° range.
                    ToolTip1.SetToolTip(chk11, "Okres, w którym są jakiekolwiek aspekty aplikacyjne Saturna oraz negatywne aspekty Urana ze Słońcem lub Księżycem w zakresie" & Str(orb) & "°")
                Else
                    If optAplikacyjne.Checked = True Then
                        ToolTip1.SetToolTip(chk11, "Okres, w którym są jakiekolwiek aplikacyjne aspekty znakowe Saturna oraz negatywne aplikacyjne aspekty znakowe Urana ze Słońcem lub Księżycem od 0 do 30°")
                    Else
                        ToolTip1.SetToolTip(chk11, "Okres, w którym są jakiekolwiek aspekty znakowe Saturna oraz negatywne aspekty znakowe Urana ze Słońcem lub Księżycem od 0 do 30°")
                    End If
                End If
            Else
                ' Each situation option picks its own text. optSąd and optFirma ignore the aspect
                ' mode, and optAuto picks between two texts according to optKupno.
                If optSąd.Checked = True Then
                    ToolTip1.SetToolTip(chk11, "Okres, w którym Saturn przebywa w domu 12.")
                Else
                    If optDom.Checked = True Then
                        If optKątowe.Checked = True Then
                            ToolTip1.SetToolTip(chk11, "Okres, w którym władca domu 4 tworzy harmonijne aspekty z innymi planetami w zakresie" & Str(orb) & "°")
                        Else
                            If optAplikacyjne.Checked = True Then
                                ToolTip1.SetToolTip(chk11, "Okres, w którym władca domu 4 tworzy znakowe, harmonijne i aplikacyjne aspekty z innymi planetami od 0 do 30°")
                            Else
                                ToolTip1.SetToolTip(chk11, "Okres, w którym władca domu 4 tworzy harmonijne znakowe aspekty z innymi planetami od 0 do 30°")
                            End If
                        End If
                    Else
                        If optAuto.Checked = True Then
                            If optKupno.Checked = True Then
                                ToolTip1.SetToolTip(chk11, "Okres, w którym silniejsza jest pozycja władcy Ascendentu niż Descendentu.")
                            Else
                                ToolTip1.SetToolTip(chk11, "Okres, w którym silniejsza jest pozycja władcy Descendentu niż Ascendentu.")
                            End If
                        Else
                            If optFirma.Checked = True Then
                                ToolTip1.SetToolTip(chk11, "Okres, w którym Słońce przebywa w 10 domu.")
                            Else
                                ' If no situation branch matches, for example when
                                ' optPrzeprowadzka is checked, the tooltip keeps its previous
                                ' text, but the flag below is still cleared.
                                If optOperacja.Checked = True Then
                                    If optKątowe.Checked = True Then
                                        ToolTip1.SetToolTip(chk11, "Okres, w którym są harmonijne aspekty do Jowisza lub do planety władającej operacją w zakresie" & Str(orb) & "°")
                                    Else
                                        If optAplikacyjne.Checked = True Then
                                            ToolTip1.SetToolTip(chk11, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty do Jowisza lub do planety władającej operacją od 0 do 30°")
                                        Else
                                            ToolTip1.SetToolTip(chk11, "Okres, w którym są harmonijne znakowe aspekty do Jowisza lub do planety władającej operacją od 0 do 30°")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            Deklar.ToolTip = False
        End If

    End Sub

    ''' <summary>
    ''' Paints three rings, then twelve sign ticks and sign glyphs rotated by x(1), then house cusp
    ''' lines unless sd is "Bez domów". Last, it draws each body from Deklar.s as a dot on ring t,
    ''' with its glyph pushed inward when it would overlap an earlier body.
    ''' </summary>
    Private Sub panKolko_Paint(sender As Object, e As PaintEventArgs) Handles panKolko.Paint

        Dim i As Single
        Dim b As Integer
        Dim j As Single
        Dim k As Single
        Dim l As Single, m As Single, n As Single, o As Single
        Dim p As Single
        Dim q As Single
        Dim r As Single
        Dim s As Single, t As Single
        Dim u As Single
        Dim v As Single
        Dim c As Single
        Dim d As Integer, f As Integer
        Dim nr(18) As Integer
        Dim g As Integer
        Dim h As Integer
        Dim se(18) As Double, sa(12) As Double
        Dim asc As Double
        Dim st As Double
        Dim sk As Double
        Dim sh As Double
        Dim sx As Single
        Dim sy As Single

        ' The global skalaX and skalaY are forced to 1 while painting and restored from sx and sy
        ' at the end. The text offsets below still use the saved sy.
        sx = skalaX
        sy = skalaY
        skalaX = 1
        skalaY = 1

        panKolko.BackColor = kolorTla
        panKolko.ForeColor = Deklar.atrament

        ' (i, n) is the centre of the panel. The radii s > t > v are fractions of the height when
        ' lupka is True and of the width otherwise. A 400-pixel-wide panel gives about 183.7, 155
        ' and 50.
        i = panKolko.Width / 2 - 2
        n = panKolko.Height / 2 - 2
        If lupka = True Then
            s = panKolko.Height / 2.12 - 5
            t = panKolko.Height / 2.5 - 5
            v = panKolko.Height / 8
        Else
            s = panKolko.Width / 2.12 - 5
            t = panKolko.Width / 2.5 - 5
            v = panKolko.Width / 8
        End If

        ' u lies midway in the band between rings s and t, where the sign glyphs go. With the
        ' figures above it is about 169.3.
        u = (s + t) / 2

        Using pioro As New Pen(barwa)
            e.Graphics.DrawEllipse(pioro, i - s, n - s, 2 * s, 2 * s)
            e.Graphics.DrawEllipse(pioro, i - t, n - t, 2 * t, 2 * t)
            e.Graphics.DrawEllipse(pioro, i - v, n - v, 2 * v, 2 * v)
        End Using

        asc = x(1)
        ' h and st split x(1) into a whole 30° step and the remainder. Int floors, so x(1) = 45
        ' gives h = 1 - 2 = -1, normalised to -1 - 12 * (-1) = 11, and st = 15.
        h = Int(asc / 30) - 2
        h = h - 12 * Int(h / 12)
        st = asc - 30 * Int(asc / 30)
        st = st - 360 * Int(st / 360)

        ' Draws twelve radial ticks across the band between s and t, one every 30°. Each is
        ' shifted by st so the sign boundaries follow the rotation.
        For b = 30 To 360 Step 30
            j = i + fnx(s, b + st)
            p = n + fny(s, b + st)
            k = i + fnx(t, b + st)
            q = n + fny(t, b + st)
            Using pioro As New Pen(barwa, 1)
                e.Graphics.DrawLine(pioro, j, p, k, q)
            End Using
        Next

        If sd <> "Bez domów" Then
            For b = 1 To 12
                ' Each cusp angle is measured from x(1), wrapped into 0–360 and then shifted by
                ' 90. Here fnx is subtracted from i, the opposite sign to the tick loop.
                sa(b) = x(b) - asc
                sa(b) = sa(b) - 360 * Int(sa(b) / 360) + 90
                l = i - fnx(v, sa(b))
                r = n + fny(v, sa(b))
                m = i - fnx(t, sa(b))
                o = n + fny(t, sa(b))
                ' Cusps 1 and 7, and cusps 4 and 10, get a pen two pixels wide and their own
                ' kredka index. All other cusps get a one-pixel pen with index 16. Each line runs
                ' from circle v out to ring t.
                If b = 1 Or b = 7 Then
                    grubosc = 2
                    kredka(12)
                ElseIf b = 4 Or b = 10 Then
                    grubosc = 2
                    kredka(13)
                Else
                    grubosc = 1
                    kredka(16)
                End If
                Using pioro As New Pen(barwa, grubosc)
                    e.Graphics.DrawLine(pioro, m, o, l, r)
                End Using
            Next
        End If

        For b = 1 To 12
            ' The angle 15 - st + 30 * b puts each glyph in the middle of its 30° sector.
            l = i - fnx(u, 15 - st + (30 * b)) - 2
            c = n + fny(u, 15 - st + (30 * b))
            fontName = "Astrolog1"
            fontSize = 11 * skalaF
            ' g maps h + b (range 1 to 23) back into 1 to 12 to pick one character of zzod. With h
            ' = 11 and b = 2 it gives 13 - 12 = 1, and any sum up to 12 stays unchanged.
            g = h + b - (12 * Int((h + b) / 13))
            kredka(9 * kolor)
            Using czcionka As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                e.Graphics.DrawString(Mid(zzod, g, 1), czcionka, pedzel, New PointF(l - (7 * sy), c - (7 * sy)))
            End Using
        Next

        ' Adding sh to a longitude puts a value equal to x(1) at 90°, the same reference the cusp
        ' lines use.
        sh = 90 - asc
        sk = Deklar.s(2) - Deklar.s(1)
        sk = sk - 360 * Int(sk / 360)
        For b = 1 To 17
            se(b) = Deklar.s(b)
        Next
        ' Slot 18 holds the point opposite body 15, wrapped into 0–360. For example, 200 gives 380
        ' - 360 = 20.
        se(18) = Deklar.s(15) + 180 - 360 * Int((se(15) + 180) / 360)

        For b = 1 To 18
            nr(b) = 0
            ' A body is skipped when its value is 1000 or 0. Slot 13 is drawn only when sd ends in
            ' "MC", and slot 14 only when sd ends in "sc". A skipped body keeps nr(b) = 0, and
            ' GoTo nxtb moves on to the next body.
            If se(b) = 1000 Or (b = 13 And Strings.Right(sd, 2) <> "MC") Or (b = 14 And Strings.Right(sd, 2) <> "sc") Or se(b) = 0 Then GoTo nxtb
            l = i - fnx(t, sh + se(b)) - 1.5
            c = n + fny(t, sh + se(b)) - 1.5
            barwa2(b)
            ' A True Boolean converts to -1, so the marker pen is 2 wide when lupka is True and 1
            ' wide otherwise.
            grubosc = 1 - lupka
            Using pioro As New Pen(barwa, grubosc)
                e.Graphics.DrawEllipse(pioro, l, c, 3, 3)
            End Using
60:         For d = 1 To b - 1
                If se(d) = 1000 Or (d = 13 And Strings.Right(sd, 2) <> "MC") Or (d = 14 And Strings.Right(sd, 2) <> "sc") Or se(d) = 0 Then GoTo nxtd
                ' Because True is -1, the gap f grows with the level: 9° at level 0, 9 + 2 * nr up
                ' to 17° at level 4, and 20° from level 5 on. g = 360 - f catches pairs that
                ' straddle 0°: 2° and 358° differ by 356, which is more than 351.
                f = 9 - (2 * nr(b) * (nr(b) < 5)) - (11 * (nr(b) > 4))
                g = 360 - f
                ' For example, bodies at 100° and 105°, both on level 0, differ by 5 < 9, so the
                ' later one moves to level 1 and is then checked against bodies on level 1 with an
                ' 11° gap.
                If Math.Abs(se(b) - se(d)) < f And nr(b) = nr(d) Then
                    nr(b) = nr(b) + 1
                    GoTo 60
                Else
                    If Math.Abs(se(b) - se(d)) > g And nr(b) = nr(d) Then
                        nr(b) = nr(b) + 1
                        GoTo 60
                    End If
                End If
nxtd:       Next
            ' The glyph sits 9 * sy inside ring t, plus 13 * sy further in for each stacking
            ' level. The text origin is then shifted back by 9 * sy and 7 * sy.
            l = i - (9 * sy) - fnx(t - (9 * sy) - (13 * sy * nr(b)), sh + se(b))
            c = n - (7 * sy) + fny(t - (9 * sy) - (13 * sy * nr(b)), sh + se(b))
            barwa2(b)
            fontName = "Astrolog1"
            fontSize = 11 * skalaF
            Using czcionka As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                e.Graphics.DrawString(Mid(pla, b, 1), czcionka, pedzel, New PointF(l, c))
            End Using
            ' For b from 3 to 12, or b = 17, when ka(b) is 1 or 2, a small Arial letter is drawn
            ' beside the glyph: Chr(82) "R" or Chr(83) "S".
            If ((b > 2 And b < 13) Or b = 17) AndAlso (ka(b) > 0 And ka(b) < 3) Then
                kredka(12 * kolor)
                fontName = "Arial"
                fontSize = 6 * skalaF
                Using czcionka As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                    e.Graphics.DrawString(Chr(81 + ka(b)), czcionka, pedzel, New PointF(l + (12 * sy), c + (7 * sy)))
                End Using
            End If
nxtb:   Next

        ' Restores the scale factors saved at the start of the paint.
        skalaX = sx
        skalaY = sy

    End Sub

    ' kliknięcia przycisków w przygotowaniu do elekcji

    Private Sub optOperacja_Click(sender As Object, e As EventArgs) Handles optOperacja.Click
        ' Each situation option stores its own code in syt (optŚlub 1 up to optOperacja 7), calls
        ' zerujChk and then ustawElekcje, and sets up fraTransakcja. optOperacja relabels it for
        ' operation kinds, optDom and optAuto give it the transaction labels, and the other
        ' options disable it.
        syt = 7
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = True
        fraTransakcja.Text = "Operacja"
        optKupno.Text = "Chirurgiczna"
        optSprzedaż.Text = "Kosmetyczna"
    End Sub

    Private Sub optŚlub_Click(sender As Object, e As EventArgs) Handles optŚlub.Click
        syt = 1
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = False
    End Sub

    Private Sub optSąd_Click(sender As Object, e As EventArgs) Handles optSąd.Click
        syt = 2
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = False
    End Sub

    Private Sub optDom_Click(sender As Object, e As EventArgs) Handles optDom.Click
        syt = 3
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = True
        fraTransakcja.Text = "Transakcja"
        optKupno.Text = "Kupno"
        optSprzedaż.Text = "Sprzedaż"
    End Sub

    Private Sub optAuto_Click(sender As Object, e As EventArgs) Handles optAuto.Click
        syt = 4
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = True
        fraTransakcja.Text = "Transakcja"
        optKupno.Text = "Kupno"
        optSprzedaż.Text = "Sprzedaż"
    End Sub

    Private Sub optPrzeprowadzka_Click(sender As Object, e As EventArgs) Handles optPrzeprowadzka.Click
        syt = 5
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = False
    End Sub

    Private Sub optFirma_Click(sender As Object, e As EventArgs) Handles optFirma.Click
        syt = 6
        zerujChk()
        ustawElekcje()
        fraTransakcja.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies chk(0) through chk(11) into the twelve check boxes. 0 becomes unchecked, 1 checked,
    ''' and any other value, negative ones included, indeterminate.
    ''' </summary>
    Private Sub cmdZaznaczenia_Click(sender As Object, e As EventArgs) Handles cmdZaznaczenia.Click

        If chk(0) = 0 Then
            chk0.CheckState = 0
        Else
            If chk(0) = 1 Then
                chk0.CheckState = 1
            Else
                chk0.CheckState = 2
            End If
        End If

        If chk(1) = 0 Then
            chk1.CheckState = 0
        Else
            If chk(1) = 1 Then
                chk1.CheckState = 1
            Else
                chk1.CheckState = 2
            End If
        End If

        If chk(2) = 0 Then
            chk2.CheckState = 0
        Else
            If chk(2) = 1 Then
                chk2.CheckState = 1
            Else
                chk2.CheckState = 2
            End If
        End If

        If chk(3) = 0 Then
            chk3.CheckState = 0
        Else
            If chk(3) = 1 Then
                chk3.CheckState = 1
            Else
                chk3.CheckState = 2
            End If
        End If

        If chk(4) = 0 Then
            chk4.CheckState = 0
        Else
            If chk(4) = 1 Then
                chk4.CheckState = 1
            Else
                chk4.CheckState = 2
            End If
        End If

        If chk(5) = 0 Then
            chk5.CheckState = 0
        Else
            If chk(5) = 1 Then
                chk5.CheckState = 1
            Else
                chk5.CheckState = 2
            End If
        End If
        If chk(6) = 0 Then
            chk6.CheckState = 0
        Else
            If chk(6) = 1 Then
                chk6.CheckState = 1
            Else
                chk6.CheckState = 2
            End If
        End If
        If chk(7) = 0 Then
            chk7.CheckState = 0
        Else
            If chk(7) = 1 Then
                chk7.CheckState = 1
            Else
                chk7.CheckState = 2
            End If
        End If
        If chk(8) = 0 Then
            chk8.CheckState = 0
        Else
            If chk(8) = 1 Then
                chk8.CheckState = 1
            Else
                chk8.CheckState = 2
            End If
        End If
        If chk(9) = 0 Then
            chk9.CheckState = 0
        Else
            If chk(9) = 1 Then
                chk9.CheckState = 1
            Else
                chk9.CheckState = 2
            End If
        End If
        If chk(10) = 0 Then
            chk10.CheckState = 0
        Else
            If chk(10) = 1 Then
                chk10.CheckState = 1
            Else
                chk10.CheckState = 2
            End If
        End If
        If chk(11) = 0 Then
            chk11.CheckState = 0
        Else
            If chk(11) = 1 Then
                chk11.CheckState = 1
            Else
                chk11.CheckState = 2
            End If
        End If

    End Sub

    Private Sub txtKolko_TextChanged(sender As Object, e As EventArgs) Handles txtKolko.TextChanged
        ' Refresh invalidates the control and repaints it at once rather than waiting for a later
        ' paint message.
        txtKolko.Refresh()
    End Sub

    Private Sub txtAnaliza_TextChanged(sender As Object, e As EventArgs) Handles txtAnaliza.TextChanged
        txtAnaliza.Refresh()
    End Sub


    ''' <summary>
    ''' Puts the form at position 0,0 and sizes it from frmAstrolog. It then derives the scale
    ''' factors and, when the zoom state has changed, repositions the top-level controls and sets
    ''' the background.
    ''' </summary>
    Private Sub frmElekcja_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' k(0) to k(20) must stay in step with entries 0 to 20 of the karta tables.
        Const l As Integer = 20
        Dim k(l) As Control
        Dim b As Short

        k(0) = fraSytuacja
        k(1) = fraPrzyciski
        k(2) = fraOkres
        k(3) = fraWspółwładcy
        k(4) = fraZnaki
        k(5) = fraTransakcja
        k(6) = fraAspekty
        k(7) = fraOrb
        k(8) = txtData
        k(9) = txtKolko
        k(10) = panKolko
        k(11) = fraOpcje
        k(12) = lblKomentarz
        k(13) = lblCzas
        k(14) = txtCzas
        k(15) = txtAnaliza
        k(16) = cmdOK
        k(17) = cmdHoroskop
        k(18) = cmdNastępny
        k(19) = cmdWybór
        k(20) = cmdMenu
        Deklar.forma = "Elekcja"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        If Deklar.lupka = True Then
            ' With lupka, the factors compare the form with a 990 x 667 layout, so a width of 1485
            ' gives skalaX = 1.5. skalaF takes the smaller factor. Without lupka both factors are
            ' 1 and skalaF is left as it was.
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 667
            If Deklar.skalaX > skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If

        ' While blokuj and lupka are both True, the main window is made fully transparent, its
        ' Timer1 is started and wczytajDaneLocal runs.
        If blokuj = True And Deklar.lupka = True Then
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()   ' nie lubi Enabled = True
            wczytajDaneLocal()
        End If
        ' zmianaRozmiaru is True when lupka differs from skalaFormy, the zoom state of the last
        ' completed layout.
        Deklar.zmianaRozmiaru = Deklar.lupka <> skalaFormy
        ' When zoomed with both factors exactly 1 and a change pending, only the background is
        ' cleared and the method returns without laying out.
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka = True And Deklar.zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
            Exit Sub
        End If
        ' Returns early if either factor is 0, or if the zoom state already matches the last
        ' layout and no change is pending.
        If Deklar.skalaX = 0 Or Deklar.skalaY = 0 Or (skalaFormy = Deklar.lupka And Not Deklar.zmianaRozmiaru) Then Exit Sub
        If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
        If blokuj = False Then
            ' Changing a frame's size here raises that frame's Resize at once, so its children are
            ' placed with the factors just computed.
            For b = 0 To 20
                k(b).Left = kartaL(b) * Deklar.skalaX
                k(b).Top = kartaT(b) * Deklar.skalaY
                k(b).Width = kartaW(b) * Deklar.skalaX
                k(b).Height = kartaH(b) * Deklar.skalaY
                ' The font size scales with skalaY only, so 8.25 at a factor of 1.5 becomes
                ' 12.375.
                k(b).Font = New Font(k(b).Font.Name, kartaF(b) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If
        ' The niebo image is set only when the chosen background is not RGB 64,64,64, both factors
        ' are 1 or both are above 1, and wejscie is False.
        If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And ((Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1)) And wejscie = False Then
            Me.BackgroundImage = My.Resources.Resources.niebo
        End If
        ' The layout is marked complete only in this case. With a factor below 1, skalaFormy stays
        ' unchanged, so the next Resize sees a pending change and lays out again.
        If (Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1) Then
            Deklar.zmianaRozmiaru = False
            skalaFormy = Deklar.lupka
        End If

    End Sub

    ''' <summary>
    ''' Places optZnakowe, optAplikacyjne and optKątowe from karta entries 51 to 53, scaled by the
    ''' current Deklar factors. It does nothing while blokuj is True.
    ''' </summary>
    Private Sub fraAspekty_Resize(sender As Object, e As EventArgs) Handles fraAspekty.Resize

        Const l As Integer = 2
        Dim k(l) As Control
        Dim b As Short

        k(0) = optZnakowe
        k(1) = optAplikacyjne
        k(2) = optKątowe
        If blokuj = False Then
            For b = 0 To 2
                k(b).Left = kartaL(b + 51) * Deklar.skalaX
                k(b).Top = kartaT(b + 51) * Deklar.skalaY
                k(b).Width = kartaW(b + 51) * Deklar.skalaX
                k(b).Height = kartaH(b + 51) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 51) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places the three period options from karta entries 30 to 32.
    ''' </summary>
    Private Sub fraOkres_Resize(sender As Object, e As EventArgs) Handles fraOkres.Resize

        Const l As Integer = 2
        Dim k(l) As Control
        Dim b As Short

        k(0) = optDzień
        k(1) = optDni
        k(2) = optMiesiąc
        If blokuj = False Then
            For b = 0 To 2
                k(b).Left = kartaL(b + 30) * Deklar.skalaX
                k(b).Top = kartaT(b + 30) * Deklar.skalaY
                k(b).Width = kartaW(b + 30) * Deklar.skalaX
                k(b).Height = kartaH(b + 30) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 30) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' chk0 to chk11 use karta entries 59 to 70 in order, and the three buttons use 71 to 73. A
    ''' control added here needs a matching table entry.
    ''' </summary>
    Private Sub fraOpcje_Resize(sender As Object, e As EventArgs) Handles fraOpcje.Resize

        Const l As Integer = 14
        Dim k(l) As Control
        Dim b As Short

        k(0) = chk0
        k(1) = chk1
        k(2) = chk2
        k(3) = chk3
        k(4) = chk4
        k(5) = chk5
        k(6) = chk6
        k(7) = chk7
        k(8) = chk8
        k(9) = chk9
        k(10) = chk10
        k(11) = chk11
        k(12) = cmdZaznaczenia
        k(13) = cmdOdznacz
        k(14) = cmdZaznacz

        If blokuj = False Then
            For b = 0 To 14
                k(b).Left = kartaL(b + 59) * Deklar.skalaX
                k(b).Top = kartaT(b + 59) * Deklar.skalaY
                k(b).Width = kartaW(b + 59) * Deklar.skalaX
                k(b).Height = kartaH(b + 59) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 59) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places the orb labels and the vsbOrb scroll bar from karta entries 54 to 58.
    ''' </summary>
    Private Sub fraOrb_Resize(sender As Object, e As EventArgs) Handles fraOrb.Resize

        Const l As Integer = 4
        Dim k(l) As Control
        Dim b As Short

        k(0) = lblZakresPocz
        k(1) = vsbOrb
        k(2) = lblZakresKonc
        k(3) = lblOrb1
        k(4) = lblOrb
        If blokuj = False Then
            For b = 0 To 4
                k(b).Left = kartaL(b + 54) * Deklar.skalaX
                k(b).Top = kartaT(b + 54) * Deklar.skalaY
                k(b).Width = kartaW(b + 54) * Deklar.skalaX
                k(b).Height = kartaH(b + 54) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 54) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places optOkres and optWybrany from entries 28 and 29.
    ''' </summary>
    Private Sub fraPrzyciski_Resize(sender As Object, e As EventArgs) Handles fraPrzyciski.Resize

        Const l As Integer = 1
        Dim k(l) As Control
        Dim b As Short

        k(0) = optOkres
        k(1) = optWybrany
        If blokuj = False Then
            For b = 0 To 1
                k(b).Left = kartaL(b + 28) * Deklar.skalaX
                k(b).Top = kartaT(b + 28) * Deklar.skalaY
                k(b).Width = kartaW(b + 28) * Deklar.skalaX
                k(b).Height = kartaH(b + 28) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 28) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The seven situation options take entries 21 to 27, in the same order as their syt codes 1 to
    ''' 7.
    ''' </summary>
    Private Sub fraSytuacja_Resize(sender As Object, e As EventArgs) Handles fraSytuacja.Resize

        Const l As Integer = 6
        Dim k(l) As Control
        Dim b As Short

        k(0) = optŚlub
        k(1) = optSąd
        k(2) = optDom
        k(3) = optAuto
        k(4) = optPrzeprowadzka
        k(5) = optFirma
        k(6) = optOperacja
        If blokuj = False Then
            For b = 0 To 6
                k(b).Left = kartaL(b + 21) * Deklar.skalaX
                k(b).Top = kartaT(b + 21) * Deklar.skalaY
                k(b).Width = kartaW(b + 21) * Deklar.skalaX
                k(b).Height = kartaH(b + 21) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 21) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' optKupno and optSprzedaż use entries 49 and 50. Their texts are changed by the situation
    ''' clicks, but their positions come only from the tables.
    ''' </summary>
    Private Sub fraTransakcja_Resize(sender As Object, e As EventArgs) Handles fraTransakcja.Resize

        Const l As Integer = 1
        Dim k(l) As Control
        Dim b As Short

        k(0) = optKupno
        k(1) = optSprzedaż
        If blokuj = False Then
            For b = 0 To 1
                k(b).Left = kartaL(b + 49) * Deklar.skalaX
                k(b).Top = kartaT(b + 49) * Deklar.skalaY
                k(b).Width = kartaW(b + 49) * Deklar.skalaX
                k(b).Height = kartaH(b + 49) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 49) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places the four co-ruler options from karta entries 33 to 36.
    ''' </summary>
    Private Sub fraWspółwładcy_Resize(sender As Object, e As EventArgs) Handles fraWspółwładcy.Resize

        Const l As Integer = 3
        Dim k(l) As Control
        Dim b As Short

        k(0) = optTradycyjne
        k(1) = optPojedyncze
        k(2) = optPodwójne
        k(3) = optWłasne
        If blokuj = False Then
            For b = 0 To 3
                k(b).Left = kartaL(b + 33) * Deklar.skalaX
                k(b).Top = kartaT(b + 33) * Deklar.skalaY
                k(b).Width = kartaW(b + 33) * Deklar.skalaX
                k(b).Height = kartaH(b + 33) * Deklar.skalaY
                k(b).Font = New Font(k(b).Font.Name, kartaF(b + 33) * Deklar.skalaY, k(b).Font.Style, k(b).Font.Unit)
            Next
        End If

    End Sub

End Class
