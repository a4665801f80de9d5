' Builds an electional report from stored chart positions and shared form state: the Moon's phase,
' the next new or full Moon and the body it meets, any eclipse, lunar debility, the Moon's
' aspects, retrograde bodies, the modality of the signs holding the Moon and x(1), and which
' bodies are above the horizon or in angular houses. Each finding becomes a sentence in elle(1) to
' elle(9). Elekcja either draws each sentence on the Graphics through hprint or appends it to
' txtAnaliza, depending on odkryj, and ticks chk1 to chk9 as it goes. elektasp and its two helpers
' build the aspect sentence. drukujPrzedziały lists the date ranges held in elc and eld. Steps
' that compute new moments overwrite the shared date fields, so each step first reloads them from
' the *pam copies.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every start–end pair from elc/eld, either drawn three to a row or appended to
    ''' txtKolko one per line, and pages the drawing as wiersz grows.
    ''' </summary>
    Private Sub drukujPrzedziały(ByVal graph As Graphics)
        For e As Int16 = 1 To ele
            jd = elc(e)
            If unic = 1 Then dete()
            datakal(5) : datybiez()
            ' Places the start date in column (e-1) mod 3; for example e=5 gives 5-1-3*Int(4/3)=1,
            ' the second column, and the column width depends on orient and drukuj.
            If odkryj = "Elekcja" Then hlocate(wiersz, 1.5 + (31 + 3 * (orient And Not drukuj)) * (e - 1 - 3 * Int((e - 1) / 3))) : hprint(databiez, graph) : hprint("- ", graph) Else txtKolko.Text = txtKolko.Text & " " & databiez & " - "
            jd = eld(e)
            If unic = 1 Then dete()
            datakal(5) : datybiez()
            If odkryj = "Elekcja" Then
                hprint(databiez, graph)
                ' Only the third column ends the row, by printing an empty line with nl=1.
                If e - 3 * Int((e - 1) / 3) = 3 Then nl = 1 : hprint("", graph) Else nl = 0
            Else
                txtKolko.Text = txtKolko.Text & databiez & vbCrLf : txtKolko.Refresh()
            End If
            ' In landscape on-screen output, past row 90 the origin is shifted once to the second
            ' page half; bmty=0 stops the shift from being applied twice.
            If wiersz > 90 And bmty = 0 And (orient And Not drukuj) Then
                graph.TranslateTransform(644 * skalaX, -497 * skalaY)
                bmtx = 644 * skalaX
                bmty = -497 * skalaY
                trans = True
            ElseIf wiersz > 180 And orient And Not drukuj Then
                graph.ResetTransform()
                bmtx = 0
                bmty = 0
                trans = False
                hcls(graph)
                AktForm = 1
                hlocate(1, 1)
            ElseIf wiersz > 164 And (Not orient Or drukuj) Then
                MsgBox("Zbyt duża ilość przedziałów czasowych dla wydruku" & vbCrLf &
                       "Zmień orientację na poziomą, zmniejsz liczbę elementów analizy lub zakres czasowy i powtórz analizę", vbInformation, "Analiza elekcyjna")
                hcls(graph)
                AktForm = 1
                hlocate(1, 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The steps run in a fixed order because later steps reuse kk1, the date fields and lw set by
    ''' earlier ones; aw is saved in zw and restored at the end.
    ''' </summary>
    Public Sub Elekcja(ByVal graph As Graphics)

        Me.Cursor = Cursors.WaitCursor
        Dim wp1 As String

        ' Fixed table of 8-character name slots indexed by ljał; slot 2 is blank.
        wp1 = "Słońcem         Merkurym" & "Wenus   " & "Marsem  " & "Ceres   " & "Jowiszem" & "Saturnem" & "Uranem  " & "Neptunem" & "Plutonem" & "Eris    "

        elekt = 0 : ow = 1 : zw = aw
        If odkryj = "Elekcja" Then hprint(elle(0), graph) : hprint("", graph) Else txtAnaliza.Text = " " & elle(0) & vbCrLf : txtAnaliza.Refresh()
        chk1.Checked = True

        ' Moon minus Sun longitude reduced to 0..360; Moon 10 and Sun 350 give -340-(-1)*360=20,
        ' so the Moon is waxing.
        Dim kk1 As Double = spam(2) - spam(1) - Int((spam(2) - spam(1)) / 360) * 360
        Dim kkFaza As Double = kk1

        If kk1 > 0 And kk1 < 180 Then
            elle(1) = "Księżyc w fazie przybywania."
        ElseIf kk1 = 0 Then
            elle(1) = "Księżyc w dokładnej koniunkcji ze Słońcem"
        ElseIf kk1 = 180 Then
            elle(1) = "Księżyc w dokładnej opozycji do Słońca"
        Else
            elle(1) = "Księżyc w fazie ubywania."
        End If

        If odkryj = "Elekcja" Then hprint(elle(1), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(1) & vbCrLf : txtAnaliza.Refresh()
        chk2.Checked = True
        elekt = 2

        ' Waxing targets the full Moon (ssl = Sun+180) and waning targets the new Moon; the
        ' remaining angle is scaled by 0.0818.
        If kk1 > 0 And kk1 < 180 Then
            kk1 = 0.0818 * (180 - kk1) : ssl = spam(1) + 180
        ElseIf kk1 = 0 Or kk1 = 180 Then
            kk1 = 0 : ssl = spam(1)
        Else
            kk1 = 0.0818 * (360 - kk1) : ssl = spam(1)
        End If
        ' Example: kk1=90 becomes 0.0818*90=7.362, then 176.688, so 176 is added to g. badg and
        ' badd then run on the shifted date before solar.
        kk1 = 24 * kk1
        y = ypam : m = mpam : d = dpam : g = gpam + CShort(Int(kk1)) : f = fpam
        If liczSekundy Then skd = skdpam Else skd = 0
        badg() : badd() : lw = ""
        solar("")
        lw = "f"
        yp = y : mp = m : dp = d : gp = g : fp = f
        If liczSekundy Then skdp = skd Else skdp = 0
        iko = 21600
        ' tranElekt is given the shifted moment in yp..fp, and its results in kjał and ljał choose
        ' the phase wording and the body name.
        tranElekt()

        If kjał = 0 Then
            elle(2) = "Po nowiu "
        ElseIf kjał = 6 Then
            elle(2) = "Po pełni "
        End If

        elle(2) = elle(2) & "koniunkcja z " & Trim(Mid(wp1, 8 * ljał - 7, 8))

        ' The separation is added only within 12° after conjunction or after opposition;
        ' kkFaza=185 adds " 5°".
        If (kkFaza > 0 And kkFaza <= 12) Or (kkFaza > 180 And kkFaza <= 180 + 12) Then
            elle(2) = elle(2) & " w odległości"
            If kkFaza > 180 Then elle(2) = elle(2) & Str(CInt(kkFaza - 180)) & "°" Else elle(2) = elle(2) & Str(CInt(kkFaza)) & "°"
        End If
        elle(2) = elle(2) & "."

        If odkryj = "Elekcja" Then hprint(elle(2), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(2) & vbCrLf : txtAnaliza.Refresh()
        chk3.Checked = True
        elle(3) = ""
        lw = "r"

        ' The eclipse search starts from the original moment again, because the phase step moved
        ' g.
        y = ypam : m = mpam : d = dpam : g = gpam : f = fpam
        If liczSekundy Then skd = skdpam Else skd = 0
        sc = scpam

        zacma("zacmakont", graph)

        If lzac > 0 Then
            If odkryj = "elekcja" Then
                If lzac = 1 Or lzac = 3 Then
                    elle(3) = "Zaćmienie Księżyca:"
                ElseIf lzac = 2 Or lzac = 4 Then
                    elle(3) = "Zaćmienie Słońca:"
                End If
            Else
                hprint("Zaćmienie ", graph)
                If lzac = 1 Or lzac = 3 Then
                    hprint("Księżyca:", graph) : elle(3) = "Zaćmienie Księżyca:"
                ElseIf lzac = 2 Or lzac = 4 Then
                    hprint("Słońca:", graph) : elle(3) = "Zaćmienie Słońca:"
                End If
            End If
            ' The offset in sc is split into whole units added to gk and a fraction spread into
            ' fk, or into seconds when liczSekundy is set. For example, "1.5" adds 1 to gk and,
            ' without seconds, 30 to fk.
            If Int(Val(sc)) = Val(sc) Then
                gk = gk + Val(sc)
            Else
                gk = gk + Int(Val(sc))
                If liczSekundy Then
                    skdk = skdk + 60 * fk + 3600 * (Val(sc) - Int(Val(sc)))
                    fk = Int(skdk / 60)
                    skdk = skdk - 60 * fk
                Else
                    fk = fk + 60 * (Val(sc) - Int(Val(sc)))
                    skdk = 0
                End If
            End If
            ' The eclipse moment is swapped into the working fields so that datybiez formats it,
            ' then swapped back, so the base date is kept.
            swapInt(y, yk) : swapInt(m, mk) : swapInt(d, dk) : swapInt(g, gk) : swapInt(f, fk) : swapInt(skd, skdk)
            If Val(sc) <> 0 Then badf() : badg() : badd()

            datybiez()
            swapInt(y, yk) : swapInt(m, mk) : swapInt(d, dk) : swapInt(g, gk) : swapInt(f, fk) : swapInt(skd, skdk)

            lzac = 0
            If odkryj = "elekcja" Then
                elle(3) = elle(3) & " " & databiez
                txtAnaliza.Text = txtAnaliza.Text & " " & elle(3) & vbCrLf : txtAnaliza.Refresh()
            Else
                hprint(databiez, graph)
                hprint(".", graph)
                hprint("", graph)
            End If
        Else
            elle(3) = "Brak zaćmienia Słońca bądź Księżyca."
            If odkryj = "Elekcja" Then hprint(elle(3), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(3) & vbCrLf : txtAnaliza.Refresh()
        End If

        chk4.Checked = True

        elle(4) = ""
        ' Ranges are tested in order, so 210..225 is reported as via combusta and the Scorpio text
        ' only covers 225..240.
        If spam(2) >= 195 And spam(2) <= 225 Then
            elle(4) = "Księżyc na Drodze Ognistej ( via combusta )" : elekt = 4
        ElseIf spam(2) > 210 And spam(2) <= 240 Then
            elle(4) = "Księżyc w Skorpionie (upadek)" : elekt = 4
        ElseIf spam(2) >= 270 And spam(2) < 300 Then
            elle(4) = "Księżyc w Koziorożcu (wygnanie)" : elekt = 4
        End If
        num1 = 0
        ' Wrap-aware distance to s(11). Positions at 358 and 2 differ by 356, which is more than
        ' 353, and fold to 4°.
        If bezdom = "n" And (Math.Abs(spam(2) - s(11)) < 7 Or Math.Abs(spam(2) - s(11)) > 353) Then
            kk1 = Math.Abs(spam(2) - s(11))
            If kk1 > 180 Then kk1 = 360 - kk1
            If elekt = 4 Then
                elle(4) = elle(4) & Str(CInt(kk1)) & "° od Asc"
                num1 = 9
            Else
                elle(4) = "Księżyc" & Str(CInt(kk1)) & "° od Ascendentu"
                num1 = 16
            End If
        End If
        If elle(4) <> "" Then elle(4) = elle(4) & "." Else elle(4) = "Księżyc nie jest osłabiony."
        ' The last num1 characters (the degree sign, the suffix and the final dot) are cut off and
        ' rebuilt as "° " plus the suffix's last num1-1 characters.
        If num1 > 0 Then elle(4) = Strings.Left(elle(4), Len(elle(4)) - num1) & "° " & Strings.Right(elle(4), num1 - 1)

        If odkryj = "Elekcja" Then hprint(elle(4), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(4) & vbCrLf : txtAnaliza.Refresh()
        chk5.Checked = True

        elektasp()

        If odkryj = "Elekcja" Then hprint(elle(5), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(5) & vbCrLf : txtAnaliza.Refresh()
        chk6.Checked = True

        k = 0
        elle(6) = ""
        ' Bodies flagged with kapam(e)=1 are named from 7-character slots in planetyy; nothing is
        ' printed when none are flagged.
        For e As Int16 = 1 To 12
            If kapam(e) = 1 Then
                If k > 0 Then elle(6) = elle(6) & ", "
                k = k + 1
                elle(6) = elle(6) & Trim(Mid(planetyy, 7 * e - 6, 7))
            End If
        Next e
        If k > 0 Then
            elle(6) = elle(6) & " w retrogradacji."
            If odkryj = "Elekcja" Then hprint(elle(6), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(6) & vbCrLf : txtAnaliza.Refresh()
        End If
        chk7.Checked = True

        elle(7) = "Księżyc w znaku "
        ' Sign number 1..12. (n-1) mod 3 gives the modality; Moon at 100° is sign 4, and 4-3=1
        ' gives cardinal.
        da(2) = Int(spam(2) / 30) + 1
        If da(2) - 3 * Int((da(2) - 1) / 3) = 1 Then
            elle(7) = elle(7) & "kardynalnym."
        ElseIf da(2) - 3 * Int((da(2) - 1) / 3) = 2 Then
            elle(7) = elle(7) & "stałym."
        Else
            elle(7) = elle(7) & "zmiennym."
        End If
        If bm < 90 - ekl Then
            elle(7) = elle(7) & " Asc w znaku "
            da(13) = Int(x(1) / 30) + 1
            If da(13) - 3 * Int((da(13) - 1) / 3) = 1 Then
                elle(7) = elle(7) & "kardynalnym."
            ElseIf da(13) - 3 * Int((da(13) - 1) / 3) = 2 Then
                elle(7) = elle(7) & "stałym."
            Else
                elle(7) = elle(7) & "zmiennym."
            End If
        End If
        If odkryj = "Elekcja" Then hprint(elle(7), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(7) & vbCrLf : txtAnaliza.Refresh()
        ' CShort(True) is -1 and Not -1 is 0, so the box is ticked only when bm < 90 - ekl, the
        ' same condition that gates the house-based steps.
        chk8.Checked = Not CShort(bm >= 90 - ekl)
        If bm < 90 - ekl Then
            k = 0
            elle(8) = ""
            For e As Int16 = 1 To 7
                ' Only indices 1, 2, 4 and 7 are tested; a body is counted as above the horizon
                ' when its distance past x(1), reduced to 0..360, exceeds 180.
                If (e < 3 Or e = 4 Or e = 7) AndAlso spam(e) - x(1) - Int((spam(e) - x(1)) / 360) * 360 > 180 Then
                    If k > 0 Then elle(8) = elle(8) & ", "
                    k = k + 1
                    elle(8) = elle(8) & Trim(Mid(planetyy, 7 * e - 6, 7))
                End If
            Next e
            If k > 0 Then
                elle(8) = elle(8) & " nad horyzontem."
            Else
                elle(8) = "Benefiki i światła pod horyzontem."
            End If
            If odkryj = "Elekcja" Then hprint(elle(8), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(8) & vbCrLf : txtAnaliza.Refresh()
        End If
        chk9.Checked = Not CShort(bm >= 90 - ekl)
        If bm < 90 - ekl Then
            k = 0
            elle(9) = ""
            ' pa(1..3) hold the cusps x(2), x(4) and x(5) measured from x(1). The angular sectors
            ' are 0..pa(1), pa(2)..pa(3), and the same two sectors shifted by 180.
            pa(1) = x(2) - x(1) - Int((x(2) - x(1)) / 360) * 360
            pa(2) = x(4) - x(1) - Int((x(4) - x(1)) / 360) * 360
            pa(3) = x(5) - x(1) - Int((x(5) - x(1)) / 360) * 360
            ' The loop skips 6 and 7, so only indices 5, 8 and 9 are placed.
            For e As Int16 = 5 To 9
                If e <> 6 And e <> 7 Then
                    pa(e) = spam(e) - x(1) - Int((spam(e) - x(1)) / 360) * 360
                    If (pa(e) >= 0 And pa(e) < pa(1)) Or (pa(e) >= pa(2) And pa(e) < pa(3)) Or (pa(e) >= 180 And pa(e) < pa(1) + 180) Or (pa(e) >= pa(2) + 180 And pa(e) < pa(3) + 180) Then
                        If k > 0 Then elle(9) = elle(9) & ", "
                        k = k + 1
                        elle(9) = elle(9) & Trim(Mid(planetyy, 7 * e - 6, 7))
                    End If
                End If
            Next e
            If k > 0 Then
                elle(9) = elle(9) & " w domu kątowym."
            Else
                elle(9) = "W domach kątowych brak Marsa, Saturna i Urana."
            End If
            If odkryj = "Elekcja" Then hprint(elle(9), graph) : hprint("", graph) Else txtAnaliza.Text = txtAnaliza.Text & " " & elle(9) : txtAnaliza.Refresh()
        End If
        ' After the report, the saved chart type selects lw and typ for the next chart, and elekt
        ' is reset to 0.
        cmdHoroskop.Enabled = True
        If optOkres.Checked Then cmdNastępny.Enabled = True : cmdWybór.Enabled = True
        If horoskop <> "pusty" Then schowek()
        If horoskop = "radix" Or horoskop = "horarna" Or horoskop = "horefemer" Or horoskop = "astrokar" Then
            lw = "r" : typ = 1
        ElseIf horoskop = "tranzyty" Or horoskop = "tranefem" Or horoskop = "doradixu" Then
            lw = "t" : typ = 2
        ElseIf horoskop = "lunar" Then
            lw = "l" : typ = 1
        ElseIf horoskop = "solar" Then
            lw = "s" : typ = 1
        ElseIf odkryj = "zacma" Then
            lw = "f" : typ = 1
        ElseIf horoskop = "poczęcie" Then
            lw = "#" : typ = 1
        ElseIf horoskop = "relacja" Then
            lw = "n" : typ = 1
        ElseIf horoskop = "elekcja" And bw = "optimum" Then
            menuShow()
        End If
        aw = zw : lc = lg : elekt = 0
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds elle(5), listing the bodies the Moon aspects within orb whose gr(z,2) is set to 1 by
    ''' aspel.
    ''' </summary>
    Private Sub elektasp()
        k = 0 : i = 2
        ' Wrapped separations from the Moon, index 2, are filled for all 12 bodies in both wpam
        ' and spam before any aspel call.
        For z As Int16 = 1 To 12
            u(z, 2) = Math.Abs(wpam(z) - wpam(2))
            If u(z, 2) > 180 Then u(z, 2) = 360 - u(z, 2)
            t(z, 2) = Math.Abs(spam(z) - spam(2))
            If t(z, 2) > 180 Then t(z, 2) = 360 - t(z, 2)
        Next z
        For z As Int16 = 1 To 12
            If z <> 2 Then
                z1 = 0
                x1 = Math.Abs(spam(2) - spam(z))
                If x1 > 180 Then x1 = 360 - x1
                ' Candidate angles are multiples of 30 from 0 to 180 except 30. The first one
                ' within orb wins; x1=88 with orb 5 gives j=3, which is 90.
                For j As Int16 = 0 To 6
                    If j <> 1 Then
                        If x1 > 30 * j - orb And x1 < 30 * j + orb Then y1 = j : z1 = 1 : Exit For
                    End If
                Next j
                If z1 > 0 Then
                    dasp = 30 * y1
                    aspel(z, 2)
                    If gr(z, 2) = 1 Then
                        If k = 0 Then elle(5) = "Księżyc w " Else elle(5) = elle(5) & ", "
                        k = k + 1
                        elektasp1()
                        elektasp2(z)
                        elle(5) = elle(5) & wyraz1 & wyraz2
                    End If
                End If
            End If
        Next z
        ' With no match, the no-aspect text replaces elle(5), and both cases end with the orb
        ' value.
        If k > 0 Then elle(5) = elle(5) Else elle(5) = "Brak aspektów aplikacyjnych Księżyca"
        elle(5) = elle(5) & " w zakresie" & Str(orb) & "°."
    End Sub

    ''' <summary>
    ''' Maps y1 to the aspect word; y1 is never 1 because elektasp skips 30°.
    ''' </summary>
    Private Sub elektasp1()
        If y1 = 0 Then
            wyraz1 = "koniunkcji"
        ElseIf y1 = 2 Then
            wyraz1 = "sekstylu"
        ElseIf y1 = 3 Then
            wyraz1 = "kwadraturze"
        ElseIf y1 = 4 Then
            wyraz1 = "trygonie"
        ElseIf y1 = 5 Then
            wyraz1 = "kwinkunksie"
        ElseIf y1 = 6 Then
            wyraz1 = "opozycji"
        End If
        wyraz1 = wyraz1 & " do "
    End Sub

    ''' <summary>
    ''' Maps a body index to its name for the aspect sentence; index 2 is the Moon itself and is
    ''' never passed.
    ''' </summary>
    Private Sub elektasp2(ByVal j As Int16)
        If j = 1 Then
            wyraz2 = "Słońca"
        ElseIf j = 3 Then
            wyraz2 = "Merkurego"
        ElseIf j = 4 Then
            wyraz2 = "Wenus"
        ElseIf j = 5 Then
            wyraz2 = "Marsa"
        ElseIf j = 6 Then
            wyraz2 = "Ceres"
        ElseIf j = 7 Then
            wyraz2 = "Jowisza"
        ElseIf j = 8 Then
            wyraz2 = "Saturna"
        ElseIf j = 9 Then
            wyraz2 = "Urana"
        ElseIf j = 10 Then
            wyraz2 = "Neptuna"
        ElseIf j = 11 Then
            wyraz2 = "Plutona"
        ElseIf j = 12 Then
            wyraz2 = "Eris"
        End If
    End Sub
End Class
