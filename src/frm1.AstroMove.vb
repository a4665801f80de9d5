' Turns the mouse position over the selected map into longitude and latitude, and fills the status
' labels from them. astroMove first gets pixel offsets x1 and y1 relative to frmAstrolog. It then
' applies that map's formulas to get longitude x0, latitude y0, and the degrees spanned by one
' screen pixel: z0 across and z1 down. On the map, it writes the formatted position. In "jedno"
' mode it also looks up the nearest bmka/lmka sample and may show its time with a red hint. For
' one fixed coordinate box it lists up to 33 nearby cities from the city arrays and names the
' nearest one. Output goes to frmAstropas or frmAstropasH, chosen by orient, and to frmAstrolog's
' menu text.
Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    'Mapy
    Private Sub astroMove()
        Dim st As Byte
        Dim mi As Byte
        Dim i, j As Integer
        Dim k1 As String = Nothing
        Dim k2 As String = Nothing
        If lupka Then
            ' A Boolean comparison used in arithmetic is True = -1, so each term subtracts its
            ' offset only for the selected map. With skalaX = 1, Świat shifts x1 by -7 pixels and
            ' Australia by -50. North America and Europe share the 18 through one Or. In this
            ' branch the offsets scale with skalaX.
            x1 = MousePosition.X - frmAstrolog.Left - bmtF + 7 * (astromapa = "Świat") * skalaX + 50 * (astromapa = "Australia") * skalaX + 24 * (astromapa = "Afryka") * skalaX + 25 * (astromapa = "Azja") * skalaX + 39 * (astromapa = "Bliski Wschód") * skalaX + 13 * (astromapa = "Ameryka Południowa") * skalaX + 24 * (astromapa = "Ameryka Środkowa") * skalaX + 18 * ((astromapa = "Ameryka Północna") Or (astromapa = "Europa")) * skalaX
            ' Only bmtz values -60, -30 and 0 are handled; any other value leaves y1 at whatever
            ' it held before.
            If bmtz = -60 Then
                y1 = MousePosition.Y - frmAstrolog.Top - 60 - 47 * skalaY
            ElseIf bmtz = -30 Then
                y1 = MousePosition.Y - frmAstrolog.Top - 60 - 47 * skalaY - 30 * skalaY
            ElseIf bmtz = 0 Then
                y1 = MousePosition.Y - frmAstrolog.Top - 60 - 47 * skalaY - 60 * skalaY
            End If
        Else
            ' Same per-map offsets as above, but unscaled and with a further 10-pixel shift.
            x1 = MousePosition.X - frmAstrolog.Left - 10 - bmtF + 7 * (astromapa = "Świat") + 50 * (astromapa = "Australia") + 24 * (astromapa = "Afryka") + 25 * (astromapa = "Azja") + 39 * (astromapa = "Bliski Wschód") + 13 * (astromapa = "Ameryka Południowa") + 24 * (astromapa = "Ameryka Środkowa") + 18 * ((astromapa = "Ameryka Północna") Or (astromapa = "Europa"))
            ' When orient And Not drukuj is the Boolean True (-1), bmtz is subtracted; with bmtz =
            ' -60, y1 grows by 60.
            y1 = MousePosition.Y - frmAstrolog.Top - 60 - 47 - 60 + bmtz * (orient And Not drukuj)
        End If
        wyraz1 = ""
        wyraz2 = ""
        byl = 0
        ' The world map is linear in both axes: longitude 0 falls at unscaled column 321 and
        ' latitude 0 at row 190.077. z0 and z1 are the reciprocals of the two divisors, giving
        ' degrees per unscaled pixel.
        If astromapa = "Świat" Then
            x0 = (x1 / skalaX - 321) / 1.783333334
            y0 = -((y1 / skalaY - 190.077) / 2.7153846)
            z0 = 0.5607476633417766
            z1 = 0.3682719567607476
        ElseIf astromapa = "Europa" Then
            ' Longitude is linear at 10.267 pixels per degree, with 0° at column 139.667. Latitude
            ' uses one of two quadratic fits split at row 348; for example, row 0 gives 72.28°N.
            ' z1 is not taken from the fit but picked from five constant row bands.
            x0 = (x1 / skalaX - 139.667) / 10.267
            z0 = 0.09740259740259741
            If y1 < 348 * skalaY Then
                y0 = 72.2765826 - 0.00001772 * y1 / skalaY * y1 / skalaY - 0.057828513 * y1 / skalaY
            Else
                y0 = 70.343916339 - 0.00004554 * y1 / skalaY * y1 / skalaY - 0.042611623 * y1 / skalaY
            End If

            If y1 < 97 * skalaY Then
                z1 = 0.059621993
            ElseIf y1 < 200 * skalaY Then
                z1 = 0.063106796
            ElseIf y1 < 348 * skalaY Then
                z1 = 0.067567568
            ElseIf y1 < 473 * skalaY Then
                z1 = 0.08
            Else
                z1 = 0.08844086
            End If
        ElseIf astromapa = "Afryka" Then
            ' The other maps invert the row formulas of astrokwadrat, the drawn row lying 38
            ' pixels below y1 as on Europa, and the drawn meridians; z1 is the slope at y1.
            x0 = (x1 / skalaX - 138) / 6.9
            z0 = 1 / 6.9
            ' In the middle band latitude is linear: row 297 is the equator and row 228 gives
            ' (297-228)/6.9 = 10°N. In the quadratic bands z1 is the slope's magnitude c + 2·b·y;
            ' here 2·0.000025711 = 0.000051422.
            If y1 < 228 * skalaY Then
                y0 = 40.75219952 - 0.000025711 * y1 / skalaY * y1 / skalaY - 0.129016004 * y1 / skalaY
                z1 = 0.129016004 + 0.000051422 * y1 / skalaY
            ElseIf y1 < 366 * skalaY Then
                y0 = (297 - y1 / skalaY) / 6.9
                z1 = 1 / 6.9
            Else
                y0 = 49.77840108 + 0.00005145 * y1 / skalaY * y1 / skalaY - 0.182159625 * y1 / skalaY
                z1 = 0.182159625 - 0.0001029 * y1 / skalaY
            End If
        ElseIf astromapa = "Azja" Then
            ' Adding 243 puts unscaled column 0 at 243/5.1 ≈ 47.65°E. The last band is linear at 5
            ' pixels per degree, so its z1 is a flat 0.2.
            x0 = (x1 / skalaX + 243) / 5.1
            z0 = 1 / 5.1
            If y1 < 188 * skalaY Then
                y0 = 68.29498611 - 0.000174542 * y1 / skalaY * y1 / skalaY - 0.064499832 * y1 / skalaY
                z1 = 0.064499832 + 0.000349084 * y1 / skalaY
            ElseIf y1 < 318 * skalaY Then
                y0 = 72.37834237 - 0.000109473 * y1 / skalaY * y1 / skalaY - 0.098452812 * y1 / skalaY
                z1 = 0.098452812 + 0.000218946 * y1 / skalaY
            ElseIf y1 < 432 * skalaY Then
                y0 = 78.369238 - 0.000054014 * y1 / skalaY * y1 / skalaY - 0.134928077 * y1 / skalaY
                z1 = 0.134928077 + 0.000108028 * y1 / skalaY
            Else
                y0 = (482 - y1 / skalaY) / 5
                z1 = 0.2
            End If
        ElseIf astromapa = "Ameryka Północna" Then
            x0 = (x1 / skalaX - 1050) / 6.15
            z0 = 1 / 6.15
            If y1 < 338 * skalaY Then
                y0 = 69.89237389 - 0.000101764 * y1 / skalaY * y1 / skalaY - 0.054042744 * y1 / skalaY
                z1 = 0.054042744 + 0.000203528 * y1 / skalaY
            Else
                y0 = 69.05070775 - 0.000119055 * y1 / skalaY * y1 / skalaY - 0.045708263 * y1 / skalaY
                z1 = 0.045708263 + 0.00023811 * y1 / skalaY
            End If
        ElseIf astromapa = "Ameryka Południowa" Then
            x0 = (x1 / skalaX - 649) / 7
            z0 = 1 / 7
            y0 = 14.18897838 + 0.000060684 * y1 / skalaY * y1 / skalaY - 0.161444974 * y1 / skalaY
            z1 = 0.161444974 - 0.000121368 * y1 / skalaY
        ElseIf astromapa = "Ameryka Środkowa" Then
            x0 = (x1 / skalaX - 1227) / 10.04
            z0 = 1 / 10.04
            y0 = 31.90233439 - 0.000033633 * y1 / skalaY * y1 / skalaY - 0.085729609 * y1 / skalaY
            z1 = 0.085729609 + 0.000067266 * y1 / skalaY
        ElseIf astromapa = "Australia" Then
            ' Adding 1099 puts unscaled column 0 at about 111.39°E. Both row bands are quadratics
            ' whose z1 is the slope at y1.
            x0 = (x1 / skalaX + 1099) / 9.866666667
            z0 = 1 / 9.866666667
            If y1 < 206 * skalaY Then
                y0 = -10.1959707 + 0.000008891 * y1 / skalaY * y1 / skalaY - 0.097967566 * y1 / skalaY
                z1 = 0.097967566 - 0.000017782 * y1 / skalaY
            Else
                y0 = -7.977886416 + 0.00005995 * y1 / skalaY * y1 / skalaY - 0.119253164 * y1 / skalaY
                z1 = 0.119253164 - 0.0001199 * y1 / skalaY
            End If
        ElseIf astromapa = "Bliski Wschód" Then
            x0 = (x1 / skalaX + 508) / 15.7
            z0 = 1 / 15.7
            y0 = 48.9466154 - 0.000016147 * y1 / skalaY * y1 / skalaY - 0.044019755 * y1 / skalaY
            z1 = 0.044019755 + 0.000032294 * y1 / skalaY
        End If
        ' Converts the spans from unscaled map pixels to screen pixels. For example, Afryka at
        ' skalaX = 2 gives z0 = 1/13.8 ≈ 0.0725°.
        z0 = z0 / skalaX
        z1 = z1 / skalaY

        ' Splits the span into whole degrees and minutes. CByte rounds, so 0.999° gives 59.94 → 60
        ' minutes, which is carried into the degree. The minutes text is the two-character field
        ' of ng starting at 2*mi+1.
        st = Int(z0)
        mi = CByte((z0 - st) * 60)
        If mi = 60 Then
            st = st + 1
            mi = 0
        End If
        k1 = st.ToString + "°" + Mid(ng, 2 * mi + 1, 2) + "' WE"
        st = Int(z1)
        mi = CByte((z1 - st) * 60)
        If mi = 60 Then
            st = st + 1
            mi = 0
        End If
        k2 = st.ToString + "°" + Mid(ng, 2 * mi + 1, 2) + "' NS"

        ' On Świat the comparison is -1, so the search tolerances become 2*z1 and 2*z0; on every
        ' other map they equal z1 and z0.
        z1Astro = z1 - z1 * (astromapa = "Świat")
        z2Astro = z0 - z0 * (astromapa = "Świat")

        ' And binds tighter than Or, so each line tests one map's box, with inclusive bounds. Only
        ' the selected map's line can pass.
        If astromapa = "Świat" And y0 <= 70.1 And y0 >= -60.1 And x0 <= 180 And x0 >= -180 Or
           astromapa = "Afryka" And y0 >= -38.57 And y0 <= 41.02 And x0 >= -19.86 And x0 <= 52.03 Or
           astromapa = "Europa" And y0 >= 34.6 And y0 <= 72.29 And x0 >= -13.53 And x0 <= 58.49 Or
           astromapa = "Azja" And y0 >= -11.41 And y0 <= 68.46 And x0 >= 47.84 And x0 <= 189.81 Or
           astromapa = "Ameryka Północna" And y0 >= 12.4 And y0 <= 70 And x0 >= -170.74 And x0 <= -50.08 Or
           astromapa = "Ameryka Południowa" And y0 >= -58.86 And y0 <= 14.51 And x0 >= -92.57 And x0 <= -33.28 Or
           astromapa = "Ameryka Środkowa" And y0 >= 2.41 And y0 <= 32.08 And x0 >= -122.22 And x0 <= -50.29 Or
           astromapa = "Australia" And y0 >= -47.01 And y0 <= -10 And x0 >= 111.47 And x0 <= 180 Or
           astromapa = "Bliski Wschód" And y0 >= 20.82 And y0 <= 49 And x0 >= 32.29 And x0 <= 76.82 Then

            ' Degrees and minutes of |x0|, with minutes rounded half up by adding 1/2 before Int.
            ' For example, x0 = -12.9917 gives 59.5 + 0.5 = 60 minutes, carried into 13°00' W.
            zet0 = Int(Math.Abs(x0))
            zet = Int(60 * (Math.Abs(x0) - zet0) + 1 / 2)
            If zet = 60 Then
                zet = 0
                zet0 += 1
            End If
            If x0 < 0 Then
                wyraz = " W"
            Else
                wyraz = " E"
            End If
            wyraz3 = Trim(Str(zet0)) + "°" + Mid(ng, CByte(2 * zet + 1), 2) + "'" + wyraz

            zet0 = Int(Math.Abs(y0))
            zet = Int(60 * (Math.Abs(y0) - zet0) + 1 / 2)
            If zet = 60 Then
                zet = 0
                zet0 += 1
            End If
            If y0 < 0 Then
                wyraz = " S"
            Else
                wyraz = " N"
            End If
            wyraz4 = Trim(Str(zet0)) + "°" + Mid(ng, CByte(2 * zet + 1), 2) + "'" + wyraz
            wyraz2 = wyraz3 + Space(2) + wyraz4
            ' Samples are indexed by minute: i/60 is the hour g and the remainder is f. g = 24 and
            ' zet0 = 1000 act as "no hit" and "larger than any distance". A candidate must lie
            ' within three tolerances on each axis, and the smallest |dy|+|dx| wins. Ties keep the
            ' earlier index. A best hit at i = 1440 gives g = 24 and is treated like no hit.
            If astrotyp = "jedno" And op = 1 Then
                g = 24
                zet0 = 1000
                For i = 0 To 1440
                    If Math.Abs(y0 - bmka(i)) <= 3 * z1Astro And Math.Abs(x0 - lmka(i)) <= 3 * z2Astro Then
                        If Math.Abs(y0 - bmka(i)) + Math.Abs(x0 - lmka(i)) < zet0 Then
                            g = Int(i / 60)
                            f = i - g * 60
                            z2 = bmka(i)
                            zet0 = Math.Abs(y0 - bmka(i)) + Math.Abs(x0 - lmka(i))
                        End If
                    End If
                Next 'i
                If g < 24 Then
                    ' sc, lm and bm are set before the acceptance test, so they hold the cursor
                    ' position even when the hit is rejected below.
                    sc = "0"
                    lm = x0
                    bm = y0
                    If unic = 1 Then
                        wyraz = "GMT"
                    Else
                        wyraz = "TDT"
                    End If
                    ' A hit at hour 23 or 0 is rejected when x0 lies within lm2..lm1 and y0 lies
                    ' on the side of z2 chosen by comparing bm1 with bm2. Every other hit is
                    ' accepted.
                    If g < 24 And Not (x0 >= lm2 And x0 <= lm1 And (g = 23 And (bm1 < bm2 And y0 < z2 Or bm1 >= bm2 And y0 > z2) Or g = 0 And (bm1 < bm2 And y0 >= z2 Or bm1 >= bm2 And y0 <= z2))) Then
                        ' xg and fm are read right after datybiez returns, so the call must stay
                        ' before the text is built.
                        datybiez()
                        wyraz = "Czas  " + xg + " : " + fm + "  " + wyraz
                        frmAstrolog.mnuCzas.Text = wyraz
                        ' The hint's Visible state matters further down: while it is shown, the
                        ' menu keeps the time text instead of the position, and the summary block
                        ' is skipped. blokujMysze is set only on an accepted hit.
                        lblLeon.Left = 233 * skalaX
                        lblLeon.Top = 60 * skalaY
                        lblLeon.BorderStyle = BorderStyle.None
                        lblLeon.BackColor = Me.BackColor
                        lblLeon.ForeColor = Color.Red
                        lblLeon.Width = 400 * skalaF
                        lblLeon.Height = 14 * skalaF
                        lblLeon.Visible = True
                        lblLeon.Text = "dwuklikając w czasową krzywą przecięć możesz sporządzić horoskop"
                        lblLeon.Refresh()
                        blokujMysze = "linia"
                    Else
                        lblLeon.Visible = False
                        wyraz = Nothing
                    End If
                Else
                    lblLeon.Visible = False
                    wyraz = Nothing
                End If
            Else
                wyraz = Nothing
                lblLeon.Visible = False
            End If
            If Not orient Then
                frmAstropas.lblCzas.Text = wyraz
            Else
                frmAstropasH.lblCzas.Text = wyraz
            End If
            ' wyraz5 and wyraz6 keep this call's time and position text; wyraz2 may be cleared by
            ' the city search below.
            wyraz5 = wyraz
            wyraz6 = wyraz2
            If Not orient Then
                frmAstropas.lblPołożenie.Text = "Położenie : " + Trim(wyraz2)
            Else
                frmAstropasH.lblPołożenie.Text = "Położenie : " + Trim(wyraz2)
            End If
            If Not lblLeon.Visible Then
                frmAstrolog.mnuCzas.Text = Trim(wyraz2)
                frmAstrolog.menuForm.Refresh()
            End If
        Else
            ' Off the map, the position and menu text are blanked, while the time label keeps its
            ' previous text.
            If Not orient Then
                frmAstropas.lblPołożenie.Text = ""
            Else
                frmAstropasH.lblPołożenie.Text = ""
            End If
            frmAstrolog.mnuCzas.Text = Nothing
        End If
        mtas = ""
        ' The city search runs only inside this fixed box, 49–55°N and 14–27°E, whatever map is
        ' selected and even when the map test above failed.
        If y0 >= 49 And y0 <= 55 And x0 >= 14 And x0 <= 27 Then
            wyraz1 = ""
            wyraz2 = ""
            ' Miasta.dat is counted as 35-byte records, so a 3500-byte file gives 100. CShort
            ' rounds a partial record. Records are indexed from 1.
            LastRecord = CShort(FileLen(Application.StartupPath & "\Miasta.dat") / 35)
            CurrentRecord = 1
            While CurrentRecord <= LastRecord
                x2 = miastosd(CurrentRecord) + miastomd(CurrentRecord) / 60
                y2 = miastoss(CurrentRecord) + miastoms(CurrentRecord) / 60
                ' A city qualifies within ±2 screen-pixel spans on each axis, or ±1 on Świat where
                ' the added True is -1. Lower bounds are exclusive and upper bounds inclusive.
                If x2 > x0 - z0 * (2 + (astromapa = "Świat")) And x2 <= x0 + z0 * (2 + (astromapa = "Świat")) And y2 > y0 - z1 * (2 + (astromapa = "Świat")) And y2 <= y0 + z1 * (2 + (astromapa = "Świat")) Then
                    byl += 1
                    wyraz1Astro(byl) = Trim(miasto(CurrentRecord))
                    ' Every city is written as E and N, since its stored parts are printed without
                    ' a sign test.
                    wyraz2Astro(byl) = Trim(miastosd(CurrentRecord).ToString) + "°" + Mid(ng, 2 * miastomd(CurrentRecord) + 1, 2) + "'E  " + Trim(miastoss(CurrentRecord).ToString) + "°" + Mid(ng, 2 * miastoms(CurrentRecord) + 1, 2) + "'N"
                    odchylka(byl) = Math.Abs(x2 - x0) + Math.Abs(y2 - y0)
                    ' odchylka(0) holds the smallest Manhattan distance so far and mtas the
                    ' matching name; with the strict < test, ties keep the earlier record.
                    If byl = 1 Then
                        mtas = Trim(miasto(CurrentRecord))
                        odchylka(0) = odchylka(byl)
                    Else
                        If odchylka(byl) < odchylka(0) Then
                            mtas = Trim(miasto(CurrentRecord))
                            odchylka(0) = odchylka(byl)
                        End If
                    End If
                End If
                CurrentRecord += 1
            End While
        End If
        ' Beyond 33 matches, each of the zl passes marks the current farthest entry with -1, so
        ' byl = 40 drops the seven farthest. Surviving names and coordinates are then shifted down
        ' in their original order.
        If byl > 33 Then
            Dim zl As Short = CShort(byl - 33)
            For i = 1 To zl
                zet0 = -1
                For j = 1 To byl
                    If odchylka(j) > zet0 Then
                        zet0 = odchylka(j)
                        zet = j
                    End If
                Next 'j
                odchylka(CShort(zet)) = -1
            Next 'i
            ij = 0
            For i = 1 To byl
                If odchylka(i) > 0 Then
                    ij += 1
                    wyraz1Astro(ij) = wyraz1Astro(i)
                    wyraz2Astro(ij) = wyraz2Astro(i)
                End If
            Next 'i
            byl = 33
        End If
        ' This summary is skipped while the time hint is shown and in "standard" mode. It shows
        ' the nearest city or the map name, the menu text as position, and the count together with
        ' the k1/k2 spans.
        If Not lblLeon.Visible And CStr(astrotyp) <> "standard" Then
            If Not orient Then
                If byl > 0 Then
                    frmAstropas.lblPołożenie.Text = ""
                    frmAstropas.lblMapa.Text = "Najbliżej: " + mtas
                Else
                    frmAstropas.lblMapa.Text = "Mapa : " + CStr(astromapa)
                End If
                frmAstropas.lblPołożenie.Text = "Położenie : " + frmAstrolog.mnuCzas.Text
                frmAstropas.lblCzas.Text = "Miasta w zakresie " + k1 + " i " + k2 + " : " + byl.ToString
            Else
                If byl > 0 Then
                    frmAstropasH.lblPołożenie.Text = ""
                    frmAstropasH.lblMapa.Text = "Najbliżej: " + mtas
                Else
                    frmAstropasH.lblMapa.Text = "Mapa : " + CStr(astromapa)
                End If
                frmAstropasH.lblPołożenie.Text = "Położenie : " + frmAstrolog.mnuCzas.Text
                frmAstropasH.lblCzas.Text = "Miasta w zakresie " + k1 + " i " + k2 + " : " + byl.ToString
            End If
        End If
        If byl > 0 Then
            If Not orient Then
                frmAstropas.lblMiasta1.Text = Nothing
                frmAstropas.lblMiasta2.Text = Nothing
                frmAstropas.lblMiasta3.Text = Nothing

                ' Entries 1–11 go to the first column, 12–22 to the second, and the rest to the
                ' third, which holds at most 11 after the trim. Each line is the name, four
                ' spaces, the coordinates, then CR LF.
                For i = 1 To byl
                    If i < 12 Then
                        frmAstropas.lblMiasta1.Text = frmAstropas.lblMiasta1.Text + wyraz1Astro(i)
                        frmAstropas.lblMiasta1.Text = frmAstropas.lblMiasta1.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    ElseIf i < 23 Then
                        frmAstropas.lblMiasta2.Text = frmAstropas.lblMiasta2.Text + wyraz1Astro(i)
                        frmAstropas.lblMiasta2.Text = frmAstropas.lblMiasta2.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    Else
                        frmAstropas.lblMiasta3.Text = frmAstropas.lblMiasta3.Text + wyraz1Astro(i)
                        frmAstropas.lblMiasta3.Text = frmAstropas.lblMiasta3.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    End If
                Next 'i
                frmAstropas.lblMiasta1.Refresh()
                frmAstropas.lblMiasta2.Refresh()
                frmAstropas.lblMiasta3.Refresh()
                frmAstropas.lblMapa.Text = "Najbliżej: " + mtas
                frmAstropas.lblMapa.Refresh()
                ' The position is rebuilt from wyraz3 and wyraz4, because wyraz2 may have been
                ' cleared by the city search.
                frmAstropas.lblPołożenie.Text = "Położenie : " + wyraz3 + Space(2) + wyraz4
                frmAstropas.lblPołożenie.Refresh()
                frmAstropas.lblCzas.Text = "Miasta w zakresie " + k1 + " i " + k2 + " : " + byl.ToString
                frmAstropas.lblCzas.Refresh()
                byl = 0
            Else
                frmAstropasH.lblMiasta1.Text = Nothing
                frmAstropasH.lblMiasta2.Text = Nothing
                frmAstropasH.lblMiasta3.Text = Nothing

                For i = 1 To byl
                    If i < 12 Then
                        frmAstropasH.lblMiasta1.Text = frmAstropasH.lblMiasta1.Text + wyraz1Astro(i)
                        frmAstropasH.lblMiasta1.Text = frmAstropasH.lblMiasta1.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    ElseIf i < 23 Then
                        frmAstropasH.lblMiasta2.Text = frmAstropasH.lblMiasta2.Text + wyraz1Astro(i)
                        frmAstropasH.lblMiasta2.Text = frmAstropasH.lblMiasta2.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    Else
                        frmAstropasH.lblMiasta3.Text = frmAstropasH.lblMiasta3.Text + wyraz1Astro(i)
                        frmAstropasH.lblMiasta3.Text = frmAstropasH.lblMiasta3.Text + "    " + wyraz2Astro(i) + Chr(13) + Chr(10)
                    End If
                Next 'i
                frmAstropasH.lblMiasta1.Refresh()
                frmAstropasH.lblMiasta2.Refresh()
                frmAstropasH.lblMiasta3.Refresh()
                frmAstropasH.lblMapa.Text = "Najbliżej: " + mtas
                frmAstropasH.lblMapa.Refresh()
                frmAstropasH.lblPołożenie.Text = "Położenie : " + wyraz3 + Space(2) + wyraz4
                frmAstropasH.lblPołożenie.Refresh()
                frmAstropasH.lblCzas.Text = "Miasta w zakresie " + k1 + " i " + k2 + " : " + byl.ToString
                frmAstropasH.lblCzas.Refresh()
                byl = 0
            End If
        Else
            ' With no cities, the columns, position and count are cleared, and the map name is
            ' shown instead.
            If Not orient Then
                frmAstropas.lblMiasta1.Text = Nothing
                frmAstropas.lblMiasta2.Text = Nothing
                frmAstropas.lblMiasta3.Text = Nothing
                frmAstropas.lblMapa.Text = "Mapa : " + CStr(astromapa)
                frmAstropas.lblPołożenie.Text = Nothing
                frmAstropas.lblCzas.Text = Nothing
            Else
                frmAstropasH.lblMiasta1.Text = Nothing
                frmAstropasH.lblMiasta2.Text = Nothing
                frmAstropasH.lblMiasta3.Text = Nothing
                frmAstropasH.lblMapa.Text = "Mapa : " + CStr(astromapa)
                frmAstropasH.lblPołożenie.Text = Nothing
                frmAstropasH.lblCzas.Text = Nothing
            End If
        End If
        x1astro = x1
        y1astro = y1
    End Sub
End Class
