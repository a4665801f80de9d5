' Shows a tooltip label describing whatever chart point lies under the mouse cursor. The handler
' turns the cursor into form coordinates and leaves at once if they fall outside the square around
' (m0, n0). Otherwise it scans the chart points, projecting each with fnx/fny and taking the first
' one within 3 pixels. It builds the label text in the shared strings wyraz to wyraz3. If no point
' matches, it tries the fixed stars, then the Arabic points, and lists their aspects. When aspdom
' is True, s1(21), s1(22) (and the s2 pair when typ > 1) are overwritten for the scan and restored
' at the end, so every path past the early return must reach that restore.
Imports System.Math

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    Private Sub frmLupa_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        ' These hold the s1(21)/s1(22) and s2(21)/s2(22) values that the aspdom block overwrites,
        ' so the end of the handler can put them back.
        Dim alfam As Double = 0
        Dim deltam As Double = 0
        Dim alfam2 As Double = 0
        Dim deltam2 As Double = 0
        Dim x2, y22, x3, y23 As Double
        Dim k As Integer

        ' Read as 13-character slots: k = 13 gives slot 1 ("Ascendent") and k = 18 gives slot 6
        ' ("Węzeł Pdn.").
        Dim slowa As String = "Ascendent    Medium Coeli Węzeł Płn.   Lilith       Chiron       Węzeł Pdn.   Vertex       Pkt.SzczęściaDescendent   Immum Coeli  "

        Dim x, mm, nn As Short
        Dim x11, y11 As Single
        Dim pozycja, minuty As Double
        Dim mm2, dek As Short
        Dim term As Double
        Dim asp As Short

        Dim slowa1, slowa2 As String
        ' slowa1 holds 10-character sign-name slots, read with 10*sign+1; slowa2 holds 4-character
        ' numeral slots, read with 4*da(0)-3.
        slowa1 = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb"
        slowa2 = " I   II III  IV  V   VI VII VIII IX  X  XI  XII "

        ' This offset is added to every angle before projection; stb serves the single-chart rings
        ' and esb the multi-chart rings.
        stb = 90 - xx1(1)
        esb = 90 - xx2(1)

        ' Fixed offsets of 16 and 42 pixels turn the screen position into the coordinates that the
        ' projected points use.
        x11 = MousePosition.X - Left - 16
        y11 = MousePosition.Y - Top - 42

        ' Outside the square of half-width o0 there is nothing to hit, so the label is cleared and
        ' the handler returns before the aspdom overwrite, which therefore needs no restore.
        If (x11 < -o0 + m0) Or (x11 > o0 + m0) Or (y11 < -o0 + n0) Or (y11 > o0 + n0) Then
            lblTermy.Visible = False
            lblTermy.Text = Nothing
            Return
        End If

        ' These shared strings are cleared because later tests treat Nothing as "no hit yet".
        wyraz = Nothing
        wyraz1 = Nothing
        wyraz2 = Nothing
        wyraz3 = Nothing

        lblTermy.Visible = False
        lblTermy.Text = Nothing

        ' s1(21) becomes s1(13) shifted half a turn and wrapped into 0..360; for example s1(13) =
        ' 200 gives 380 - 360*1 = 20. s1(22) is derived from s1(14) the same way.
        If aspdom = True Then
            alfam = s1(21)
            deltam = s1(22)
            s1(21) = s1(13) + 180 - 360 * Int((s1(13) + 180) / 360)
            s1(22) = s1(14) + 180 - 360 * Int((s1(14) + 180) / 360)
            If typ > 1 Then
                alfam2 = s2(21)
                deltam2 = s2(22)
                s2(21) = s2(13) + 180 - 360 * Int((s2(13) + 180) / 360)
                s2(22) = s2(14) + 180 - 360 * Int((s2(14) + 180) / 360)
            End If
        End If

        ' CShort(True) is -1, so in profection or antiscia mode k runs from 0 to 18; otherwise it
        ' runs from 1 to 22.
        For k = 1 + CShort(Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") To 22 + 4 * CShort(Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia")

            ' For a typ 1 chart with bezdom1 = "t", indices 13, 14 and those above 18 are not
            ' hit-tested; mx and ny are reset instead.
            If ((k = 13) Or (k = 14) Or (k > 18)) And typ = 1 And bezdom1 = "t" Then
                mx = 0
                ny = 0

            ElseIf ((typ < 4) And s1(k) < 1000 And s1(k) > 0) Or (typ = 2 And s2(k) < 1000) Or (typ = 4 And s3(k) < 1000) Then

                If typ = 1 Then
                    ' term is the 1-based degree, so 123.7 gives 124; it later indexes
                    ' LeonaStopnie and sabian and must stay in 1..360. The point is projected at
                    ' the radius midway between o0 and o1.
                    term = Int(s1(k)) + 1
                    y1 = m0 - fnx((o0 + o1) / 2, (stb + s1(k)))
                    y2 = n0 + fny((o0 + o1) / 2, (stb + s1(k)))
                ElseIf typ = 2 Or typ = 3 Then
                    term = Int(s1(k)) + 1
                    y1 = m0 - fnx((o0 + o1) / 2, (esb + s1(k)))
                    y2 = n0 + fny((o0 + o1) / 2, (esb + s1(k)))
                ElseIf typ = 4 Then
                    term = Int(s3(k)) + 1
                    y1 = m0 - fnx((o0 + o1) / 2, (esb + s3(k)))
                    y2 = n0 + fny((o0 + o1) / 2, (esb + s3(k)))
                End If

                'w progresji mundoskopu nie są namierzane terminy (jeszcze)
                If Strings.Right(horoskop, 9) <> "mundoskop" Then

                    'ustalanie terminów
                    If ter = True And Abs(y1 - x11) < 3 And Abs(y2 - y11) < 3 And y1 <> 0 And y2 <> 0 Then
                        ' mm2 is five times the sign index, because each sign has five term slots,
                        ' and mm starts at the sign's first degree. For a position of 47.5,
                        ' Int(47.5/30) = 1, so mm2 = 5 and mm = 30.
                        If typ < 4 Then
                            mm2 = 5 * Int(s1(k) / 30)
                        Else
                            mm2 = 5 * Int(s3(k) / 30)
                        End If
                        mm = 6 * mm2
                        ' Each two-digit width read from term1 or term3 is added to mm. The first
                        ' running total that exceeds the position picks the matching ruler digit
                        ' from term2 or term4.
                        For x = 1 To 5
                            If terEgip = True Then
                                nn = Mid(term1, 2 * (mm2 + x) - 1, 2)
                            Else
                                nn = Mid(term3, 2 * (mm2 + x) - 1, 2)
                            End If
                            mm = mm + nn

                            If (typ < 4 And s1(k) < mm) Or (typ = 4 And s3(k) < mm) Then

                                If terEgip = True Then
                                    wyraz1 = Mid(term2, mm2 + x, 1)
                                Else
                                    wyraz1 = Mid(term4, mm2 + x, 1)
                                End If
                                If wyraz1 = "1" Then
                                    wyraz1 = "Merkurego"
                                ElseIf wyraz1 = "2" Then
                                    wyraz1 = "Wenus"
                                ElseIf wyraz1 = "3" Then
                                    wyraz1 = "Marsa"
                                ElseIf wyraz1 = "4" Then
                                    wyraz1 = "Jowisza"
                                ElseIf wyraz1 = "5" Then
                                    wyraz1 = "Saturna"
                                End If

                                If typ < 4 Then
                                    ' nn is the degree within the sign counted from 1; for 47.5,
                                    ' mm2 = 1 and nn = 18.
                                    mm2 = Int(s1(k) / 30)
                                    nn = Int(s1(k) - 30 * mm2) + 1
                                Else
                                    mm2 = Int(s3(k) / 30)
                                    nn = Int(s3(k) - 30 * mm2) + 1
                                End If
                                wyraz2 = Nothing
                                wyraz3 = "Marsa    Słońca   Wenus    MerkuregoKsiężyca Saturna  Jowisza  "
                                ' Decans are counted from 1 over the circle, then cycled through
                                ' the seven names. For 47.5, dek = 3 + 1 + 1 = 5, and 5 Mod 7 = 5
                                ' selects the fifth 9-character slot ("Księżyca").
                                dek = 3 * mm2 + Int((nn - 1) / 10) + 1
                                dek = dek Mod 7
                                ' (dek = 0) is -1 when True, so a remainder of 0 becomes 7, the
                                ' last slot.
                                dek = dek - 7 * (dek = 0)
                                wyraz2 = "(" & nn.ToString & "° " & Trim(Mid(slowa1, 10 * mm2 + 1, 10)) & ")"
                                wyraz3 = "Dekanat " & Trim(Mid(wyraz3, 9 * dek - 8, 9))
                                Exit For
                            End If
                        Next x

                        'Leon z Gizzy    
                    ElseIf leonzodiak = 1 Then

                        ' This branch runs only when the term test did not fire. It re-projects
                        ' y1/y2 on the o2/o3 radii and, for typ > 1, adds a second ring from s2
                        ' and, for typ 4, a third ring from s3, so the hit test below can match
                        ' any of them.
                        wyraz3 = "Leon"
                        If typ = 1 Then
                            y1 = m0 - fnx((o2 + o3) / 2, (stb + s1(k)))
                            y2 = n0 + fny((o2 + o3) / 2, (stb + s1(k)))
                        Else
                            y1 = m0 - fnx(o2, (esb + s1(k)))
                            y2 = n0 + fny(o2, (esb + s1(k)))
                            x2 = m0 - fnx(o3, (esb + s2(k)))
                            y22 = n0 + fny(o3, (esb + s2(k)))
                            If typ = 4 Then
                                x3 = m0 - fnx((o2 + o1) / 2, (esb + s3(k)))
                                y23 = n0 + fny((o2 + o1) / 2, (esb + s3(k)))
                            End If
                        End If

                        'Leon wg Sabiana    
                    ElseIf leonzodiak = 2 Then

                        wyraz3 = "Sabian"
                        ' Only these indices are re-projected for Sabian; the others keep the
                        ' y1/y2 computed above.
                        If k < 3 Or k = 13 Or k = 14 Or k > 18 Then
                            If typ = 1 Then
                                y1 = m0 - fnx((o2 + o3) / 2, (stb + s1(k)))
                                y2 = n0 + fny((o2 + o3) / 2, (stb + s1(k)))
                            Else
                                y1 = m0 - fnx(o2, (esb + s1(k)))
                                y2 = n0 + fny(o2, (esb + s1(k)))
                                x2 = m0 - fnx(o3, (esb + s2(k)))
                                y22 = n0 + fny(o3, (esb + s2(k)))
                                If typ = 4 Then
                                    x3 = m0 - fnx((o2 + o1) / 2, (esb + s3(k)))
                                    y23 = n0 + fny((o2 + o1) / 2, (esb + s3(k)))
                                End If
                            End If
                        End If
                    End If

                End If

                ' A point counts as hit if any of its up to three projections lies within 3 pixels
                ' in both axes; a zero coordinate means "not drawn".
                If (Abs(y1 - x11) < 3 And Abs(y2 - y11) < 3 And y1 <> 0 And y2 <> 0) Or (typ > 1 And Abs(x2 - x11) < 3 And Abs(y22 - y11) < 3 And x2 <> 0 And y22 <> 0) Or (typ = 4 And Abs(x3 - x11) < 3 And Abs(y23 - y11) < 3 And x3 <> 0 And y23 <> 0) Then

                    ' In planetoid charts the normal name branch applies only to a Leon hit on the
                    ' second ring. In profection or antiscia mode, indices above 12 other than 16
                    ' and 17 fall through to the slowa names below.
                    If (Strings.Left(horoskop, 10) <> "planetoidy" And Not (k > 12 And Not (k = 16 Or k = 17) And (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia"))) Or (Strings.Left(horoskop, 10) = "planetoidy" And wyraz3 = "Leon" And Abs(x2 - x11) < 3 And Abs(y22 - y11) < 3 And x2 <> 0 And y22 <> 0) Then
                        ' k = 0 occurs only in profection or antiscia mode, where the loop starts
                        ' at 0.
                        If k = 0 Then
                            wyraz = "Punkt Szczęścia "
                        ElseIf k < 19 Then
                            'planety
                            wyraz = Trim(Mid(planetyy, 7 * k - 6, 7)) & " "

                        ElseIf k = 19 And wysVtx = True Then
                            'Vertex
                            wyraz = "Vertex"

                        ElseIf k = 20 And wysPkt = True Then
                            'Pkt szczęścia (Fortuna)
                            wyraz = "Pkt Szczęścia"

                        ElseIf k = 21 Then
                            'Descendent, Immum Coeli (w mundoskopie)
                            wyraz = "Descendent"
                        ElseIf k = 22 Then
                            wyraz = "Immum Coeli"
                        End If

                    ElseIf k < 7 And (Strings.Left(horoskop, 10) = "planetoidy") Then
                        'dla wykresu wg miejsc pochodzenia planetoid
                        wyraz = Trim(Mid(planetoidyLeon, 6 * k - 5, 6)) & " "

                    ElseIf k > 12 And Not (k = 16 Or k = 17) And (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then
                        'profekcje i antiscia
                        wyraz = Trim(Mid(slowa, 13 * (k - 12) - 12, 13)) & " "
                    End If

                    ' The first matching ring decides which array feeds term. A hit that matches
                    ' none of these tests clears wyraz and still ends the scan, so later k are not
                    ' tried.
                    If Abs(y1 - x11) < 3 And Abs(y2 - y11) < 3 And y1 <> 0 And y2 <> 0 And Not (k > 6 And Strings.Left(horoskop, 10) = "planetoidy") Then
                        term = Int(s1(k)) + 1
                        Exit For
                    ElseIf typ > 1 And Abs(x2 - x11) < 3 And Abs(y22 - y11) < 3 And x2 <> 0 And y22 <> 0 Then
                        term = Int(s2(k)) + 1
                        Exit For
                    ElseIf typ = 4 And Abs(x3 - x11) < 3 And Abs(y23 - y11) < 3 And x3 <> 0 And y23 <> 0 Then
                        term = Int(s3(k)) + 1
                        Exit For
                    Else
                        wyraz = Nothing
                        Exit For
                    End If
                End If
            End If
        Next k

        ' The fixed-star scan runs only when no chart point matched. gwiazda(0) acts as the master
        ' switch and gwiazda(k) gates each star, drawn on radius o2 + 2.
        If wyraz = Nothing And (gwiazda(0) = True Or ((Strings.Right(horoskop, 9) = "mundoskop") And mundowyraz = True)) Then

            wyraz = Nothing
            wyraz1 = Nothing
            wyraz2 = Nothing
            wyraz3 = Nothing
            For k = 1 To 135
                y1 = m0 - fnx(o2 + 2, (stb + gwiazZod(k)))
                y2 = n0 + fny(o2 + 2, (stb + gwiazZod(k)))

                If Abs(y1 - x11) < 3 And Abs(y2 - y11) < 3 And y1 <> 0 And y2 <> 0 And gwiazda(k) = True Then
                    ' The longitude is wrapped into 0..360 and split into sign, degree and
                    ' fraction. For example, 395.25 gives 35.25, so da(0) = 2, a(0) = 5 and zet0 =
                    ' 15 minutes.
                    pozycja = gwiazZod(k) : pozycja = pozycja - 360 * Int(pozycja / 360)
                    da(0) = Int(pozycja / 30) + 1 : pozycja = pozycja - 30 * (da(0) - 1)
                    a(0) = Int(pozycja)

                    'utworzenie z ułamków dziesiętnych minut i sekund
                    zet0 = 60 * (pozycja - Int(pozycja))
                    ' Mundoscope charts show seconds and numerals from slowa2; other charts show
                    ' minutes and the sign name.
                    If Strings.Right(horoskop, 9) = "mundoskop" Then
                        b(0) = Int(zet0)
                        c(0) = Int(60 * (zet0 - Int(zet0)) + 0.5)
                        acd30(0)
                        wyraz = Trim(Mid(gw1, 17 * k - 16, 17)) & " (" & Mid(ng, 2 * a(0) + 1, 2) & "° " & Mid(ng, 2 * b(0) + 1, 2) & "' " & Mid(ng, 2 * c(0) + 1, 2) & """ " & Trim(Mid(slowa2, 4 * da(0) - 3, 4)) & ")"
                    Else
                        b(0) = zet0
                        ' When the minutes come out as 60, they carry into the degree. A degree of
                        ' 30 wraps to 0 of the next sign, and da(0) Mod 12 + 1 turns 12 into 1.
                        If b(0) = 60 Then
                            b(0) = 0
                            a(0) = a(0) + 1
                            If a(0) = 30 Then
                                a(0) = 0
                                da(0) = da(0) Mod 12 + 1
                            End If
                        End If
                        wyraz = Trim(Mid(gw1, 17 * k - 16, 17)) & " (" & Mid(ng, 2 * a(0) + 1, 2) & "° " & Mid(ng, 2 * b(0) + 1, 2) & "' " & Trim(Mid(slowa1, 10 * da(0) - 9, 10)) & ")"
                    End If

                    ' The label is sized at 9 pixels per character and 20 pixels per line; each
                    ' aspect line below adds 20.
                    lblTermy.Height = 20
                    lblTermy.Top = y11 + 11
                    lblTermy.Width = 9 * Len(wyraz)

                    wyraz1 = Nothing
                    ' asp selects the aspect angle 30*asp: 0, 30, 60, 90, 120, 150 or 180 degrees.
                    For asp = 0 To 6
                        If Len(gwAP(k, asp)) <> 0 Then
                            If asp = 0 Then
                                wyraz1 = "Koniunkcja: "
                            ElseIf asp = 1 Then
                                wyraz1 = "Półsekstyl: "
                            ElseIf asp = 2 Then
                                wyraz1 = "Sekstyl: "
                            ElseIf asp = 3 Then
                                wyraz1 = "Kwadratura: "
                            ElseIf asp = 4 Then
                                wyraz1 = "Trygon: "
                            ElseIf asp = 5 Then
                                wyraz1 = "Kwinkunks: "
                            ElseIf asp = 6 Then
                                wyraz1 = "Opozycja: "
                            End If

                            wyraz2 = Nothing
                            ' gwAP(k, asp) is read as a run of two-digit point indices, one per
                            ' listed point.
                            For mm = 1 To Len(gwAP(k, asp)) / 2
                                ik2 = Mid(gwAP(k, asp), 2 * mm - 1, 2)
                                If ik2 < 19 Then
                                    wyraz2 = wyraz2 & Trim(Mid(planetyy, 7 * ik2 - 6, 7))
                                ElseIf ik2 = 19 And wysVtx = True Then
                                    wyraz2 = wyraz2 & "Vertex"
                                ElseIf ik2 = 20 And wysPkt = True Then
                                    wyraz2 = wyraz2 & "Pkt. Szczęścia"
                                ElseIf ik2 = 21 Then
                                    wyraz2 = wyraz2 & "Dsc"
                                ElseIf ik2 = 22 Then
                                    wyraz2 = wyraz2 & "IC"
                                End If
                                ' The separation is folded into 0..180, and its distance from
                                ' 30*asp gives the orb. For example, a star at 350 and a point at
                                ' 20 give 330, folded to 30, so the orb for asp = 1 is 0.
                                zet0 = System.Math.Abs(gwiazZod(k) - s1(ik2))
                                If zet0 > 180 Then zet0 = 360 - zet0
                                zet0 = System.Math.Abs(zet0 - 30 * asp)
                                If zet0 > 180 Then zet0 = 360 - zet0

                                ' The orb is split into whole degrees and rounded minutes; 60
                                ' minutes carries into the next degree.
                                pozycja = Int(zet0)
                                minuty = zet0 - pozycja
                                minuty = CInt(60 * minuty)
                                If minuty = 60 Then
                                    pozycja = pozycja + 1
                                    minuty = 0
                                End If
                                wyraz2 = wyraz2 & " (" & pozycja.ToString & "° " & Mid(ng, 2 * minuty + 1, 2).ToString & "')  "

                            Next mm

                            If wyraz1 <> Nothing Then
                                wyraz = wyraz & vbCrLf & wyraz1 & wyraz2
                                If 9 * Len(wyraz1 & wyraz2) > lblTermy.Width Then
                                    lblTermy.Width = 9 * Len(wyraz1 & wyraz2)
                                End If
                                lblTermy.Height = lblTermy.Height + 20
                            End If
                        End If
                    Next asp
                    ' The label is placed so that its right edge sits 75 pixels right of the
                    ' cursor.
                    lblTermy.Left = CInt(x11) + 75 - lblTermy.Width
                    lblTermy.Text = wyraz
                    lblTermy.Visible = True
                    lblTermy.Refresh()

                    Exit For
                End If
            Next k

            'terminy arabskie       
        ElseIf wyraz = Nothing And arab(0) = True Then

            wyraz = Nothing
            wyraz1 = Nothing
            wyraz2 = Nothing
            wyraz3 = Nothing

            For k = 1 To 460

                y1 = m0 - fnx(o2 + 2, (stb + arabZod(k)))
                y2 = n0 + fny(o2 + 2, (stb + arabZod(k)))

                If Abs(y1 - x11) < 3 And Abs(y2 - y11) < 3 And y1 <> 0 And y2 <> 0 And arab(k) = True Then
                    pozycja = arabZod(k) : pozycja = pozycja - 360 * Int(pozycja / 360)
                    da(0) = Int(pozycja / 30) + 1 : pozycja = pozycja - 30 * (da(0) - 1)
                    a(0) = Int(pozycja)

                    'utworzenie z ułamków dziesiętnych minut i sekund
                    zet0 = 60 * (pozycja - Int(pozycja))
                    b(0) = zet0
                    If b(0) = 60 Then
                        b(0) = 0
                        a(0) = a(0) + 1
                        If a(0) = 30 Then
                            a(0) = 0
                            da(0) = da(0) Mod 12 + 1
                        End If
                    End If
                    ' The entry number is shown before the upper-cased name from arapkt.
                    wyraz = k.ToString & " " & UCase(Trim(arapkt(k))) & " (" & Mid(ng, 2 * a(0) + 1, 2) & "°" & Mid(ng, 2 * b(0) + 1, 2) & "' " & Trim(Mid(slowa1, 10 * da(0) - 9, 10)) & ")"

                    lblTermy.Height = 20
                    lblTermy.Top = y11 + 11
                    lblTermy.Width = 9 * Len(wyraz)

                    wyraz1 = Nothing
                    For asp = 0 To 6
                        If Len(arabPla(k, asp)) <> 0 Then
                            If asp = 0 Then
                                wyraz1 = "Koniunkcja: "
                            ElseIf asp = 1 Then
                                wyraz1 = "Półsekstyl: "
                            ElseIf asp = 2 Then
                                wyraz1 = "Sekstyl: "
                            ElseIf asp = 3 Then
                                wyraz1 = "Kwadratura: "
                            ElseIf asp = 4 Then
                                wyraz1 = "Trygon: "
                            ElseIf asp = 5 Then
                                wyraz1 = "Kwinkunks: "
                            ElseIf asp = 6 Then
                                wyraz1 = "Opozycja: "
                            End If

                            wyraz2 = Nothing
                            For mm = 1 To Len(arabPla(k, asp)) / 2
                                ik2 = Mid(arabPla(k, asp), 2 * mm - 1, 2)
                                ' Indices 19 and 20 here name Dsc and IC, so the s1 lookup below
                                ' shifts them by 2 to slots 21 and 22.
                                If ik2 < 19 Then
                                    wyraz2 = wyraz2 & Trim(Mid(planetyy, 7 * ik2 - 6, 7))
                                ElseIf ik2 = 19 Then
                                    wyraz2 = wyraz2 & "Dsc"
                                ElseIf ik2 = 20 Then
                                    wyraz2 = wyraz2 & "IC"
                                End If
                                zet0 = System.Math.Abs(arabZod(k) - s1(If(ik2 > 18, ik2 + 2, ik2)))
                                If zet0 > 180 Then zet0 = 360 - zet0
                                zet0 = System.Math.Abs(zet0 - 30 * asp)
                                If zet0 > 180 Then zet0 = 360 - zet0

                                pozycja = Int(zet0)
                                minuty = zet0 - pozycja
                                minuty = CInt(60 * minuty)
                                If minuty = 60 Then
                                    pozycja = pozycja + 1
                                    minuty = 0
                                End If
                                wyraz2 = wyraz2 & " (" & pozycja.ToString & "° " & Mid(ng, 2 * minuty + 1, 2).ToString & "')  "
                            Next mm

                            If wyraz1 <> Nothing Then
                                wyraz = wyraz & vbCrLf & wyraz1 & wyraz2
                                If 9 * Len(wyraz1 & wyraz2) > lblTermy.Width Then
                                    lblTermy.Width = 9 * Len(wyraz1 & wyraz2)
                                End If
                                lblTermy.Height = lblTermy.Height + 20
                            End If
                        End If
                    Next asp
                    lblTermy.Left = CInt(x11) + 75 - lblTermy.Width
                    ' A label that would start left of the form is moved to x = 75.
                    If lblTermy.Left < 0 Then
                        lblTermy.Left = 75
                    End If
                    lblTermy.Text = wyraz
                    lblTermy.Visible = True
                    lblTermy.Refresh()
                    Exit For
                End If
            Next k
        End If

        ' Only the term, Leon or Sabian paths leave wyraz3 set, because the star and Arabic paths
        ' clear it. Those labels are therefore kept as built, and term must lie in 1..360 to index
        ' the tables.
        If term < 361 And term > 0 And wyraz <> Nothing And wyraz3 <> Nothing Then
            If wyraz3 = "Leon" Then
                lblTermy.Text = wyraz & " " & LeonaStopnie(term) & " "

            ElseIf wyraz3 = "Sabian" Then
                ' Str adds a leading space before positive numbers, which separates "faza" from
                ' the value.
                wyraz = wyraz & "faza" & Str(term)
                wyraz1 = sabian(term, 1)
                wyraz2 = sabian(term, 2)
                lblTermy.Text = wyraz & vbCrLf & wyraz1
            Else
                If terEgip = True Then
                    lblTermy.Text = wyraz & " " & wyraz2 & vbCrLf & "Terma egipska " & wyraz1 & vbCrLf & wyraz3
                Else
                    lblTermy.Text = wyraz & " " & wyraz2 & vbCrLf & "Terma ptolemejska " & wyraz1 & vbCrLf & wyraz3
                End If
            End If

            lblTermy.Top = y11 + 11
            If wyraz3 <> "Leon" And wyraz3 <> "Sabian" And wyraz <> Nothing Then
                lblTermy.Height = 60
                ' CShort(True) is -1, so the Egyptian term label is 210 pixels wide and the
                ' Ptolemaic one 220.
                lblTermy.Width = 220 + 10 * CShort(terEgip)
                If lblTermy.Top > hOld - lblTermy.Height Then lblTermy.Top = hOld - 60 - 27
            ElseIf wyraz3 = "Leon" Then
                lblTermy.Width = 270
                ' About 35 characters fit on a line, plus 3 lines for the header. For example,
                ' text of 100 characters gives Int(2.86) + 3 = 5 lines, or 100 pixels.
                lblTermy.Height = 20 * (Int(Len(LeonaStopnie(term)) / 35) + 3)
                If lblTermy.Top > Height - lblTermy.Height Then lblTermy.Top = Height - lblTermy.Height - 60
            ElseIf wyraz3 = "Sabian" Then
                lblTermy.Width = 270
                lblTermy.Text = wyraz & vbCrLf & wyraz1 & vbCrLf & wyraz2 & " "
                lblTermy.Height = 20 * (Int((Len(wyraz1) + Len(wyraz2)) / 35) + 3)
                If lblTermy.Top > Height - lblTermy.Height Then lblTermy.Top = Height - lblTermy.Height - 60
            End If
            lblTermy.Left = x11 + 16
            lblTermy.BorderStyle = BorderStyle.FixedSingle
            lblTermy.BackColor = Color.FromArgb(255, 255, 255, 192)
            lblTermy.ForeColor = Color.Black
            lblTermy.Visible = True
            lblTermy.Refresh()

        ElseIf wyraz = Nothing Then
            lblTermy.Visible = False
            lblTermy.Text = Nothing
        End If

        ' The values saved before the scan are put back so that other code reading s1(21)/s1(22)
        ' and s2(21)/s2(22) sees them unchanged.
        If aspdom = True Then
            s1(21) = alfam
            s1(22) = deltam
            If typ > 1 Then
                s2(21) = alfam2
                s2(22) = deltam2
            End If
        End If

    End Sub

End Class
