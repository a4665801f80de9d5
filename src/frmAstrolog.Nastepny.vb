' Menu handlers of the main chart window that start a new chart kind, turn the shown chart into
' one read against the natal chart, or step the shown chart to its next date or event. Every
' handler works only by writing shared state (horoskop, odkryj, lw, aw, bw, the date fields y, m,
' d, g, f, skd and the saved "po", "pam" and "pro" copies) and then either showing another form or
' setting wloz = True and calling frm1.Refresh(). The state must be complete before Refresh or
' Show, because the chart is drawn from these values. Następny checks the chart kind branch by
' branch, and the first match acts and returns.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up an ephemeris chart (horoskop "horefemer", lw "r", aw "f"), takes the house system
    ''' from sysd and the universal flag from uniw, then opens the city form.
    ''' </summary>
    Private Sub mnuEfemerydalny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfemerydalny.Click

        Horoskop = "horefemer"

        ctr = 0
        blokspis = False
        nieradix = "Horoskop efemerydalny"
        ' Not from a pick in the data form's current list (spb, which Powrót and the toolbar read).
        spb = 0
        lw = "r"
        aw = "f"

        sd = sysd
        ' The house-system text sets the bezdom code: "Bez domów" gives "t", "Równe od Asc" gives
        ' "a", "Równe od MC" gives "m", and any other text gives "n".
        If sd = "Bez domów" Then
            bezdom = "t"
        ElseIf sd = "Równe od Asc" Then
            bezdom = "a"
        ElseIf sd = "Równe od MC" Then
            bezdom = "m"
        Else
            bezdom = "n"
        End If

        typ = 1

        unic = uniw
        Me.Hide()

        frmMenuHide()
        wpiszPodtytuł()

        frmMiastaDMR.Show()
        Me.Show()

    End Sub

    ''' <summary>
    ''' Projected chart: unlike the ephemeris chart, blokspis is set to True and the three kome
    ''' fields are cleared before frmProjekt opens.
    ''' </summary>
    Private Sub mnuProjektowany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjektowany.Click

        Horoskop = "projekt"
        ctr = 0
        typ = 1
        blokspis = True
        kome1 = Nothing
        kome2 = Nothing
        kome3 = Nothing

        Me.Hide()

        frmMenuHide()

        podtytuł = "HOROSKOP PROJEKTOWANY"
        Me.Text = "ASTROLOG 5.0 DEMO" & "   " & "Dane: " & podtytuł
        frmProjekt.Show()
        Me.Show()

    End Sub

    ''' <summary>
    ''' Elekcja leaves horoskop unchanged and resets only ctr and blokspis before frmElekcja opens.
    ''' </summary>
    Private Sub mnuElekcja_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnuElekcja.Click

        ctr = 0
        blokspis = True

        Me.Hide()
        frmMenuHide()

        tytuł = "M I E S I Ę C Z N A   A N A L I Z A   E L E K C Y J N A"
        Me.Text = "ASTROLOG 5.0 DEMO" & "      " & tytuł
        frmElekcja.Show()
        Me.Show()

    End Sub
    ''' <summary>
    ''' Three paths: an eclipse or phase chart goes to frmDane, partnerProg only redraws, and every
    ''' other chart is converted here and redrawn.
    ''' </summary>
    Private Sub mnuDoradixu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuDoradixu.Click
        jest = 1
        blokspis = True

        ' An eclipse or moon-phase chart is turned into transits to the natal chart (lw "t"). Its
        ' date, time, zone and place are saved into the "po" variables before frmDane collects the
        ' natal data; frmDane.jeden draws them round it.
        If horoskop = "zacma" Or horoskop = "fazy" Then
            odkryj = horoskop : horoskop = "tranefem"
            ctr = 3 : lw = "t"
            zw = aw : podmiasto()
            ypo = y : mpo = m : dpo = d : gpo = g : fpo = f
            If liczSekundy Then
                skdpo = skd
            Else
                skdpo = 0
            End If
            scpo = sc : unicpo = unic
            If zacmik = False Then
                frmZacmienia.Close()
            End If
            ' frm1 first, as Nowy does: under Mono a child hidden in the hidden main window shows again
            ' with it, over the data form.
            frm1.Hide()
            Me.Hide()
            frmDane.Show()
            wpiszPodtytuł()
            Me.Show()
            Exit Sub
        End If
        ' For partnerProg only odkryj changes, so horoskop stays "partnerProg" and the menu item
        ' stays visible.
        If horoskop = "partnerProg" Then
            odkryj = "doradixu"
            wloz = True
            frm1.Refresh()
            Exit Sub
        End If
        ' Solar and lunar returns store the code "1" or "2" in bw and bewu, which Następny reads
        ' later. A planetary return keeps its existing bw. For other charts with lw "o" or "j",
        ' the date and time are restored from the "pro" copies.
        Select Case horoskop
            Case "solariusz" : bw = "1" : bewu = bw
            Case "lunariusz" : bw = "2" : bewu = bw
            Case "planetariusz"
            Case Else
                If lw = "o" Or lw = "j" Then
                    y = ypro : m = mpro : d = dpro
                    g = gpro : f = fpro
                    If liczSekundy Then
                        skd = skdpro
                    End If
                ElseIf lw = "#" Then
                    wkd = True
                ElseIf horoskop = "persona" Then
                    ' Horoskop, the legend, the toolbar and Nowy know a persona's Do radixu by odkryjold.
                    odkryjold = horoskop
                End If
        End Select
        ' The "ariusz" suffix matches solariusz, lunariusz and planetariusz, so all three returns
        ' and persona are switched to transits (lw "t", aw "1").
        If Strings.Right(horoskop, 6) = "ariusz" Or horoskop = "persona" Then
            lw = "t" : aw = "1"
            ' The head names the chart's moment (osoba2), as the transit chart does.
            nieradix = "Tranzyty" : osoba2 = databiez
        End If

        ' The former kind stays in odkryj. Hiding the menu item means it cannot be chosen again on
        ' the converted chart.
        odkryj = horoskop
        horoskop = "doradixu"
        typ = 2
        mnuDoradixu.Visible = False
        wloz = True
        ' Only a chart with lw "r" and aw "l" gets the fixed larger window sizes.
        If lw = "r" And aw = "l" Then
            frm1.Height = 540
            frm1.Width = 790
            Me.Height = 610
            Me.Width = 810
        End If

        frm1.Refresh()

    End Sub
    Private Sub mnuNastepny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuNastepny.Click

        ' gFlag is set to 3 for every path, and only the periodic branch below resets it to 0.
        gFlag = 3
        ' With odkryj "DKW", only a biorhythm chart is handled, and any other chart changes
        ' nothing but gFlag.
        If odkryj = "DKW" Then
            If horoskop = "biorytmy" Then
                Me.Hide()
                menuForm.Hide()
                menuHarmon.Hide()
                frm1.Hide()
                frmBiorytmy.Show()
                Show()
                Exit Sub
            End If
        Else
            If horoskop = "cykle" Then
                partra = ""
                Me.Hide()
                menuForm.Hide()
                menuHarmon.Hide()
                frm1.Hide()
                frmPlanety.Show()
                Show()
                Exit Sub
            End If
            ' For periodic charts, the open output file is closed only when both opistran and ezak
            ' are set. The 4 by 154 gf table is zeroed when grafik is set. frm1 is closed before
            ' frmPlanety opens.
            If okresowe = "t" Then
                If opistran = True And ezak = True Then
                    If FileNum > 0 Then
                        FileClose(FileNum)
                        FileNum = 0
                    End If
                End If

                If grafik Then
                    For ftab As Integer = 0 To 3 : For ftab1 As Integer = 0 To 153 : gf(ftab, ftab1) = 0 : Next : Next
                End If

                gFlag = 0
                partra = ""
                frm1.Close()

                Me.Hide()
                menuForm.Visible = False
                menuHarmon.Visible = False
                frmPlanety.Show()
                Me.Show()
                Exit Sub
            End If
            If (Strings.Right(horoskop, 6) = "ariusz") Or (lw = "t" And horoskop = "doradixu") Then
                ebad = 1
                ' A planetary return, or a converted chart with bw above 2, moves one day ahead.
                ' badd is called after d += 1, and the search then runs through konplan with bw as
                ' both limits.
                If horoskop = "planetariusz" Or (horoskop = "doradixu" And Val(bw) > 2) Then
                    ekon = 2
                    d += 1
                    Call badd()
                    zmiana = "h"
                    aw = "4" : kszu = bw : lszu = bw
                    Call konplan("konplaelekt")
                    wloz = True
                    frm1.Refresh()
                    Exit Sub
                Else
                    ' Solar returns advance by one year. Other returns move to day 28 or to day 1
                    ' of the next month. With wd = 31, a day up to 4 becomes 28, and day 5 or
                    ' later becomes day 1 of the following month.
                    ' The solar return's year is kept in ysol too, which its head and Zestaw 6 read.
                    If lw = "s" Or (lw = "t" And horoskop = "doradixu" And bw = "1") Then
                        y += ebad : ysol = y
                    Else
                        Call verdat()
                        If d <= wd - 27 Then
                            d = 28
                        Else
                            d = 1
                            m += 1
                            Call badm()
                        End If
                    End If
                End If
                ' Whichever date step was taken above, solar("") recomputes the return from it,
                ' with zmiana "h".
                zmiana = "h" : Call solar("")
                wloz = True
                frm1.Refresh()
                Exit Sub

            End If
            ' And binds tighter than Or here, so the test means: a "szukAsp..." kind, or lw "f"
            ' with aw "4" or "5", or "aspekty", or "ingresy". The current moment is kept in the
            ' "pam" copies, one day is added, and the search limits come back from kpam, lpam and
            ' ldpam.
            If Strings.Left(horoskop, 7) = "szukAsp" Or lw = "f" And (aw = "4" Or aw = "5") _
            Or horoskop = "aspekty" Or horoskop = "ingresy" Then
                ekon = 2 : ebad = 1
                ypam = y : mpam = m : dpam = d : gpam = g : fpam = f
                If liczSekundy Then
                    skdpam = skd
                Else
                    skdpam = 0
                End If
                scpam = sc
                d += 1
                Call badd()
                zmiana = "h"
                kszu = kpam : lszu = lpam : ld = ldpam
                Me.Cursor = Cursors.WaitCursor
                partra = "konplaelekt"
                wyliczone = False
                wloz = True
                frm1.Refresh()
                Exit Sub

            End If
            ' The month advances only up to 12. In December, Beep sounds and the month stays, but
            ' the ephemeris form is still closed and reopened.
            If odkryj = "efemerydy" Then
                Me.Hide()
                frmEfemerydy.Close()
                If m < 12 Then
                    m += 1
                Else
                    Beep()
                End If
                frmEfemerydy.Show()
                Me.Show()
                Exit Sub
            End If

            ' The jonas chart goes to day 1 of the year after yp, and yp follows it.
            If odkryj = "jonas" Then
                y = yp + 1 : yp = y : d = 1
                partra = "" : wloz = True
                frm1.Refresh()
                Exit Sub
            End If
            If horoskop = "aspefedyn" Then
                Me.Hide()
                menuForm.Hide()
                menuHarmon.Hide()
                frm1.Hide()
                frmMiastaDMR.Show()
                Me.Show()
                Exit Sub
            End If
            ' lfazy steps through the columns of zac while it is below lpzac. Row 1 gives the
            ' Julian day, rows 2 and 3 give g and f, and row 5 gives skd. With lpzac = 5 and lfazy
            ' = 5, nothing changes and no redraw happens.
            If horoskop = "zacma" Or horoskop = "fazy" Or (horoskop = "tranefem" And (odkryj = "fazy" Or odkryj = "zacma")) Then
                If (lfazy < lpzac) Then
                    lfazy += 1
                    lfazyold = lfazy
                    jd = zac(1, lfazy)
                    If unic = 1 Then dete()
                    datakal(1)
                    g = zac(2, lfazy) : f = zac(3, lfazy)
                    skd = zac(5, lfazy)
                    ezac = 1 : sc = "0" : zmiana = "u" : Call SprawdzStrefe(2) 'żeby więc wypisało poprawny znak podczas przechodzenia po kolejnych fazach.
                    ' A transit chart built from a phase or eclipse also copies the new moment
                    ' into the "po" variables, as Do radixu does.
                    If horoskop = "tranefem" Then
                        ypo = y : mpo = m : dpo = d : gpo = g : fpo = f
                        If liczSekundy Then
                            skdpo = skd
                        Else
                            skdpo = 0
                        End If
                        scpo = sc : unicpo = unic
                    End If
                    wloz = True
                    frm1.Refresh()
                    Exit Sub
                End If
            Else
                ' Biodynamika closes frm1 and hides the main window without showing it again,
                ' leaving frmMiastaMR in front.
                If horoskop = "biodynamika" Then
                    Call menuHide()
                    menuForm.Hide()
                    menuHarmon.Hide()
                    frm1.Close()
                    Me.Hide()
                    frmMiastaMR.Show()
                    Exit Sub
                End If
                ' figuryTranzyt clears odkryj, closes frmFigury and opens frmFiguryTranzytowe.
                If horoskop = "figuryTranzyt" Then
                    odkryj = ""
                    Me.Hide()
                    frmFigury.Close()
                    frmFiguryTranzytowe.Show()
                    Me.Show()
                    Exit Sub
                End If
            End If
        End If
    End Sub

End Class
