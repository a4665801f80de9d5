' Runs the planet and period selection dialog. The button handlers clear or preset the 17 planet
' check boxes, and the option handlers keep the frames, the date picker and the period code in
' step. cmdOk_Click then turns the whole form state into shared variables and opens a result form.
' Nothing is returned; the form works only through shared state: pw counts selected planets, pew
' holds a 1-based planet number, pewu(1..17) flags each planet at its control index plus one, and
' kw, rw and cykl hold the layout, range-type and period codes. Most option clicks only call
' UstawFramki or SprawdzCykl, so cmdOk_Click reads whatever those calls and earlier handlers left
' behind. grafik chooses between the tabular path and the graphic path all through.
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Presets a light selection: clears all 17 boxes and flags, then checks box 0 and each enabled
    ''' box among 2 to 5, leaving box 1 unchecked. pw ends as the count of checked boxes and pew as
    ''' the highest chosen planet number; with boxes 2 and 3 enabled and 4 and 5 disabled, pw = 3
    ''' and pew = 4.
    ''' </summary>
    Private Sub cmdLekkie_Click(sender As Object, e As EventArgs) Handles cmdLekkie.Click
        Dim nam() As CheckBox
        Dim i As Integer
        nam = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8,
            chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16
            }
        pw = 0
        pew = 0
        ' nam is 0-based while pewu is 1-based, so box i maps to pewu(i + 1); every handler in
        ' this class keeps that offset.
        For i = 0 To UBound(nam)
            nam(i).Checked = False
            pewu(i + 1) = False
        Next
        nam(0).Checked = True
        pw = 1
        pew = 1
        pewu(1) = True
        ' The loop runs upward, so pew keeps the number of the last enabled box, which is the
        ' highest.
        For i = 2 To 5
            If nam(i).Enabled = True Then
                nam(i).Checked = True
                pewu(i + 1) = True
                pw = pw + 1
                pew = i + 1
            End If
        Next
        ' Re-derives the dependent controls for the new selection, using the check that matches
        ' the current presentation mode.
        If grafik Then SprawdzCykl() Else SprawdzOkres()
        ' The aspect-line box is reset only while the graphic frame is enabled, since the planet
        ' selection has just been replaced.
        If fraPrezentacjaGraficzna.Enabled = True Then
            chkLinieAspektów.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Clears every planet box and flag plus the planetoid box, leaving pw = 0 and pew = 0. Unlike
    ''' cmdLekkie_Click it runs no cycle or period check, so cmdOk_Click may later fall back to its
    ''' default planet.
    ''' </summary>
    Private Sub cmdOdznacz_Click(sender As Object, e As EventArgs) Handles cmdOdznacz.Click
        Dim nam() As CheckBox
        Dim i As Integer
        nam = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8,
            chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16
            }
        pw = 0
        pew = 0
        For i = 0 To UBound(nam)
            nam(i).Checked = False
            pewu(i + 1) = False
        Next
        chkPlanetoidy.Checked = False
        If fraPrezentacjaGraficzna.Enabled = True Then
            chkLinieAspektów.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Commits the dialog: gathers the control groups into arrays and resets per-run state. It then
    ''' derives kw, rw and cykl for tabular or graphic mode, builds the start and end dates, and
    ''' hides this form to show the result form chosen from kw, cykl and grafik. A failed check
    ''' shows a message and leaves without opening a result form.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim i As Int16
        Dim nam() As CheckBox
        Dim nak() As RadioButton
        Dim naz() As RadioButton
        Dim ndo() As RadioButton

        ' Each array runs in the same order as the numbered controls, so index i stands for
        ' planet, radix point or house number i + 1.
        nam = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8,
            chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16
        }
        nak = {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8,
            optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlaneta13, optPlaneta14, optPlaneta15, optPlaneta16
        }
        naz = {optRadix0, optRadix1, optRadix2, optRadix3, optRadix4, optRadix5, optRadix6, optRadix7, optRadix8,
            optRadix9, optRadix10, optRadix11, optRadix12, optRadix13, optRadix14, optRadix15, optRadix16
        }
        ndo = {optZnak0, optZnak1, optZnak2, optZnak3, optZnak4, optZnak5, optZnak6, optZnak7, optZnak8,
            optZnak9, optZnak10, optZnak11
        }
        ndo = {optDom0, optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8,
            optDom9, optDom10, optDom11
        }
        ' A VB Boolean converts to -1 when True, so AktForm is 3 in graphic mode and 1 in tabular
        ' mode.
        AktForm = 1 - 2 * CShort(grafik)
        wysTra = False
        easp = 0
        bw = ""
        czas = 0
        tabele = 1
        helio = (fraPozycje.Enabled And optHeliocentryczne.Checked)
        ' All planet flags are cleared here and rebuilt below from whichever controls the chosen
        ' mode reads.
        For i = 1 To 17
            pewu(i) = False
        Next
        If Not grafik Then
            ' Tabular mode maps the radio choices to kw 1..3 and rw 1..4; if no option in a group
            ' is checked, the earlier kw or rw value is kept.
            If optWierszowa.Checked Then
                kw = 1
            ElseIf optKolumnowa.Checked Then
                kw = 2
            ElseIf optMinutowa.Checked Then
                kw = 3
            End If
            ' The life-span range counts only while its frame is enabled; the other range options
            ' are read whether or not the frame is enabled.
            If fraZakresCzasu.Enabled And optLataZycia.Checked Then
                rw = 1
            ElseIf optKalendarzowy.Checked Then
                rw = 2
            ElseIf optOkreslony.Checked Then
                rw = 3
            ElseIf optDowolny.Checked Then
                rw = 4
            End If
            ' With True = -1, a checked chkKwadrat gives pkw = 1 - 0.5 = 0.5 and an unchecked one
            ' gives 1.
            pkw = 1 + 0.5 * chkKwadrat.Checked
            'ezak: zakres czasu jako osobne elementy
            ezak = chkOrb.Checked And kw = 2 And (lw = "t" Or (lw = "o") And aw = "2")
        ElseIf grafik Then
            rw = 2 'kalendarzowy
            kw = 4 'dziennie, miesięcznie, rocznie, 12-letni, 25-letni
            ' aspefem is set before the transit branch because the non-transit path tests it to
            ' decide whether to flag all planets.
            aspefem = (lw = "f") And (aw = "2")
            linieAspPla = (chkLinieAspektów.Checked And chkLinieAspektów.Enabled)
            If lw = "t" Then
                ' Transit mode: the Asc and MC variants both select every planet (pw = 17, all
                ' flags True) with the daily cycle and the aspect sphere; they differ only in
                ' czas.
                If optAsc.Checked Then
                    cykl = 6 'tranzyty dzienne
                    czas = 1
                    easp = 1 'kula aspektowa
                    pw = 17
                    For i = 1 To 17
                        pewu(i) = True
                    Next
                    tw = 6
                ElseIf optMC.Checked Then
                    cykl = 6
                    czas = 10
                    easp = 1
                    pw = 17
                    For i = 1 To 17
                        pewu(i) = True
                    Next
                    tw = 6
                ElseIf optPlanetaWybranadoRadix.Checked Then
                    ' A single planet against the radix: pew takes the number of the checked
                    ' option; tw is 1 for planet 2, 3 for planets below 7 and 4 from 7 up.
                    pw = 1
                    For i = 0 To 16
                        If nak(i).Checked = True Then
                            pew = i + 1
                            pewu(i + 1) = True
                        End If
                    Next
                    If pew = 2 Then tw = 1 Else If pew < 7 Then tw = 3 Else tw = 4
                ElseIf optPlanetydoElementRadix.Checked Then
                    ' Planets to one radix element: bw records which kind of element was picked,
                    ' g4 its 1-based number, and spl its value taken from sA for a planet or xA
                    ' for a house cusp.
                    If optPlanetaRadix.Checked Then
                        bw = "1"
                        For i = 0 To 16
                            If naz(i).Checked = True Then
                                g4 = i + 1
                                spl = sA(i + 1)
                                Exit For
                            End If
                        Next
                    ElseIf optWierzcholekDomu.Checked Then
                        bw = "2"
                        For i = 0 To 11
                            If ndo(i).Checked = True Then
                                g4 = i + 1
                                spl = xA(i + 1)
                                Exit For
                            End If
                        Next
                    ElseIf optPunktEkliptyki.Checked Then
                        bw = "3"
                        ' dewu is built from two-character slices of ng at offset 2·n + 1, so 15
                        ' degrees reads characters 31 and 32. spl is 30·(stopnie − 1) + degrees +
                        ' minutes/60; for example stopnie = 3, 15° 30' gives 60 + 15 + 0.5 = 75.5.
                        dewu = Mid(ng, CByte(2 * txtStopien.Value + 1), 2) + "° " + Mid(ng, CByte(2 * txtMinuta.Value + 1), 2) + "' "
                        zod = Mid(zzod, stopnie, 1)
                        spl = CDbl(30 * (stopnie - 1) + txtStopien.Value + txtMinuta.Value / 60)
                    End If
                    easp = 1
                ElseIf optPlanetyWybranedoRadix.Checked Then
                    ' With several planets against the radix, the selection is left to SprawdzCykl
                    ' and to the later obliczPW call.
                    SprawdzCykl()
                    easp = 1
                End If
            Else
                ' Non-transit graphics: unless plain ephemeris mode is active, the first checked
                ' planet option sets pew. tw then follows a ladder keyed from planet 1 rather than
                ' planet 2.
                easp = 0
                If lw <> "f" Or aspefem Then
                    pw = 1
                    For i = 0 To 16
                        If nak(i).Checked = True Then
                            pew = i + 1
                            pewu(i + 1) = True
                            Exit For
                        End If
                    Next
                    If pew = 1 Then
                        tw = 1
                    ElseIf pew < 7 Then
                        tw = 3
                    Else
                        tw = 4
                    End If
                    ' Ephemeris aspect mode then flags all 17 planets while pw stays 1.
                    If aspefem Then
                        For i = 1 To 17
                            pewu(i) = True
                        Next i
                    End If
                End If
            End If
            ' cww and ew are 't'/'n' flags, taken from their check boxes only while the matching
            ' frames are enabled.
            If fraOkres.Enabled And chkPolowa.Checked Then
                cww = "t"
            Else : cww = "n"
            End If
            If fraAspektyGraficzne.Enabled And chkPol.Checked Then
                ew = "t"
            Else : ew = "n"
            End If
        End If
        ' obliczPW recomputes the selection from the check boxes. If it yields none and no
        ' planetoids are chosen, a single default planet is forced.
        If fraPlanetyWybrane.Enabled Then
            obliczPW()
            If pw = 0 And Not (chkPlanetoidy.Checked And chkPlanetoidy.Enabled) Then
                pw = 1
                ' CShort(True) = -1, so heliocentric forces planet 3 (box index 2) and geocentric
                ' forces planet 1 (box index 0).
                pew = 1 - 2 * CShort(helio)
                pewu(1 - 2 * CShort(helio)) = True
                nam(0 - 2 * helio).Checked = True
                tw = 3
                SprawdzCykl()
            End If
        End If
        ' Ephemeris aspects pair planets, so fewer than two selected planets stops the run with
        ' the dialog still open.
        If lw = "f" And aw = "2" And horoskop = "aspektyEfemTab" Then
            If pw < 2 Then
                MsgBox("Musisz wybrać przynajmniej dwie planety tworzące aspekty efemerydalne", vbExclamation, "Wybór planet prezentacji tabelarycznej")
                Exit Sub
            End If
        End If
        gFlag = 2
        ' tabele becomes 2 in graphic mode and 1 in tabular mode.
        tabele = 1 - CShort(grafik)
        jas = 0
        ' jas is a bit set: 1 for radix planets, 2 for radix houses, 3 for both. If neither box is
        ' ticked, planets are forced on, so jas is at least 1 here.
        If grafik And lw = "t" And optPlanetyWybranedoRadix.Checked = True Then
            If chkPlanetyRadix.Checked = False And chkDomyRadix.Checked = False Then
                chkPlanetyRadix.Checked = True
            End If
            If chkPlanetyRadix.Checked Then jas = jas + 1
            If chkDomyRadix.Checked Then jas = jas + 2
        End If
        If kw = 4 Then 'jezeli grafika to rok =2 ewentualnie 1
            ' The graphic period options map to cykl 6 daily, 5 monthly, 4 yearly, 3 and 2 for the
            ' multi-year spans, and 1 otherwise.
            If optDzienny.Checked Then
                cykl = 6
            ElseIf optMiesięczny.Checked Then
                cykl = 5
            ElseIf optRoczny.Checked Then
                cykl = 4
            ElseIf opt12letni.Checked Then
                cykl = 3
            ElseIf opt25letni.Checked Then
                cykl = 2
            Else : cykl = 1
            End If
        Else
            ' Tabular path: czas and helio are reset, and cykl is set here only for the minute
            ' layout with a specified range (rw = 3). In every other case cykl keeps the value
            ' left by earlier handlers.
            czas = 0
            helio = False
            If rw <> 1 Then
                If kw = 3 Then
                    If rw = 3 Then
                        If lw = "o" Or (lw = "j" And horoskop <> "tranzOkresDyr") Then
                            cykl = 4
                        Else
                            If optDzień.Checked Then
                                cykl = 6
                            Else : cykl = 5
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Life-span range: yp and yk arrive as ages and are compared before being turned into
        ' years by adding yyA. For example yyA = 1980 with ages 20 to 35 gives 2000 to 2015; start
        ' and end share the month and day from mmA and ddA.
        If rw = 1 Then
            If yk < yp Then
                ' Both forms are hidden while the message shows and restored before leaving.
                Me.Hide() : My.Forms.frmAstrolog.Hide()
                MsgBox("Wiek końcowy nie może być mniejszy od początkowego", vbExclamation, "Wybór okresu prezentacji tabelarycznej")
                Me.Show() : My.Forms.frmAstrolog.Show()
                Exit Sub
            End If
            m = mmA
            d = ddA
            mk = m
            dk = d
            mp = m
            dp = d
            yp = yyA + yp
            y = yp
            yk = yyA + yk
            unic = uniw
            gFlag = 2
        ElseIf rw = 2 And cykl > 3 Then
            y = data.Value.Year
            m = data.Value.Month
            d = data.Value.Day
            If cykl = 6 And ((grafik And optDzienny.Checked) Or
                    (Not grafik And optDzień.Checked)) Then
                dk = d : mk = m : yk = y : dp = d : mp = m : yp = y
            ElseIf cykl = 4 Then
                d = 1 : dp = 1 : m = 1 : mp = 1
                dk = 31 : mk = 12 : yp = y : yk = y
            Else
                verdat()
                dp = 1 : mp = m : yp = y
                dk = wd : mk = m : yk = y
            End If
        ElseIf rw > 2 Or cykl < 4 Then
            dp = d : mp = m : yp = y
        End If
        ' These copies come after all branches, so they hold the resolved start date rather than
        ' the raw picker value.
        ytd = y
        mtd = m
        dtd = d
        yform = y : mform = m : dform = d
        ' The arbitrary annual chart seeds the pro date from that same start and zeroes gpro, fpro
        ' and skdpro.
        If lw = "o" And aw = "2" Then 'horoskop roczny dowolny
            ypro = y
            mpro = m
            dpro = d
            gpro = 0
            fpro = 0
            skdpro = 0
        End If
        unic = uniw
        tw = tw
        okresowe = "t"
        If Not grafik Then : etra = 2
            partra = ""
        End If
        ' Both forms are hidden before the result form opens, and frmAstrolog is shown again at
        ' the end. Daily graphics with Asc or MC go to frmMiastaDMR, other graphics go to frm1
        ' with wloz set, and tabular output goes to the column or row aspect form according to kw.
        Me.Hide()
        My.Forms.frmAstrolog.Hide()
        If kw = 4 And cykl = 6 And (optAsc.Checked Or optMC.Checked) Then
            My.Forms.frmMiastaDMR.Show()
        ElseIf grafik Then
            wloz = True
            My.Forms.frm1.Show()
        Else
            If kw = 2 Then
                My.Forms.frmAspektyK.Show()
            Else : My.Forms.frmAspektyW.Show()
            End If
            wpiszTytuł()
        End If
        My.Forms.frmAstrolog.Show()
    End Sub

    Private Sub optGeocentryczne_Click(sender As Object, e As EventArgs) Handles optGeocentryczne.Click
        UstawFramki()
    End Sub

    Private Sub optHeliocentryczne_Click(sender As Object, e As EventArgs) Handles optHeliocentryczne.Click
        UstawFramki()
    End Sub

    Private Sub optKalendarzowy_Click(sender As Object, e As EventArgs) Handles optKalendarzowy.Click
        ' rw is updated before UstawFramki runs, so any reading of rw there sees the new range
        ' type.
        rw = 2
        UstawFramki()
    End Sub

    Private Sub optLataZycia_Click(sender As Object, e As EventArgs) Handles optLataZycia.Click
        rw = 1
        UstawFramki()
    End Sub

    Private Sub optMC_Click(sender As Object, e As EventArgs) Handles optMC.Click
        UstawFramki()
    End Sub

    Private Sub optMiesiąc_Click(sender As Object, e As EventArgs) Handles optMiesiąc.Click

    End Sub

    Private Sub optMiesięczny_Click(sender As Object, e As EventArgs) Handles optMiesięczny.Click
        ' The aspect-line box stays enabled unless planet 2 is flagged while pw is not 1; a radix
        ' with houses only enables it in every case.
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then
            chkLinieAspektów.Enabled = (pw = 1 And pewu(2)) Or (Not pewu(2)) Or (Not chkPlanetyRadix.Checked And chkDomyRadix.Checked)
        End If
        fraOkres.Enabled = True
        lblData.Text = "wybrany miesiąc"
        ' Switches the picker to a month-and-year display and resets it to the first day of the
        ' current month; rebuilding the date from d, m and y drops the day and time of Date.Now.
        data.Format = DateTimePickerFormat.Custom
        data.CustomFormat = "MMMM yyyy"
        data.Value = Date.Now
        d = 1 : m = data.Value.Month : y = data.Value.Year
        data.Value = New Date(y, m, d)
    End Sub

    Private Sub optOkresCzasu_Click(sender As Object, e As EventArgs) Handles optOkresCzasu.Click
        rw = 3
        UstawFramki()
    End Sub

    Private Sub optOkreslony_Click(sender As Object, e As EventArgs) Handles optOkreslony.Click
        rw = 3
        UstawFramki()
    End Sub

    Private Sub optPlaneta0_Click(sender As Object, e As EventArgs) Handles optPlaneta0.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta1_Click(sender As Object, e As EventArgs) Handles optPlaneta1.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta10_Click(sender As Object, e As EventArgs) Handles optPlaneta10.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta11_Click(sender As Object, e As EventArgs) Handles optPlaneta11.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta12_Click(sender As Object, e As EventArgs) Handles optPlaneta12.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta13_Click(sender As Object, e As EventArgs) Handles optPlaneta13.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta14_Click(sender As Object, e As EventArgs) Handles optPlaneta14.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta15_Click(sender As Object, e As EventArgs) Handles optPlaneta15.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta16_Click(sender As Object, e As EventArgs) Handles optPlaneta16.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta2_Click(sender As Object, e As EventArgs) Handles optPlaneta2.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta3_Click(sender As Object, e As EventArgs) Handles optPlaneta3.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta4_Click(sender As Object, e As EventArgs) Handles optPlaneta4.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta5_Click(sender As Object, e As EventArgs) Handles optPlaneta5.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta6_Click(sender As Object, e As EventArgs) Handles optPlaneta6.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta7_Click(sender As Object, e As EventArgs) Handles optPlaneta7.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta8_Click(sender As Object, e As EventArgs) Handles optPlaneta8.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlaneta9_Click(sender As Object, e As EventArgs) Handles optPlaneta9.Click
        SprawdzCykl()
    End Sub

    Private Sub optPlanetaRadix_Click(sender As Object, e As EventArgs) Handles optPlanetaRadix.Click
        UstawFramki()
    End Sub

    Private Sub optPlanetaWybranadoRadix_Click(sender As Object, e As EventArgs) Handles optPlanetaWybranadoRadix.Click
        UstawFramki()
    End Sub

    Private Sub optPlanetydoElementRadix_Click(sender As Object, e As EventArgs) Handles optPlanetydoElementRadix.Click
        UstawFramki()
    End Sub

    Private Sub optPlanetyWybranedoRadix_Click(sender As Object, e As EventArgs) Handles optPlanetyWybranedoRadix.Click
        UstawFramki()
    End Sub

    Private Sub optPrezentacjaGraficzna_Click(sender As Object, e As EventArgs) Handles optPrezentacjaGraficzna.Click
        ' Graphic mode is refused for these chart types: the handler beeps, re-checks the tabular
        ' option and leaves grafik at its old value.
        If Strings.Left(horoskop, 13) = "progrOkresPry" Or lw = "m" Or lw = "q" Or Strings.Left(horoskop, 10) = "planetoidy" Then
            Beep()
            optPrezentacjaTabelaryczna.Checked = True : Exit Sub
        End If
        grafik = True
        UstawFramki()
    End Sub

    Private Sub optPrezentacjaTabelaryczna_Click(sender As Object, e As EventArgs) Handles optPrezentacjaTabelaryczna.Click
        ' Tabular mode is refused for graphic-only chart types in the same way, and grafik keeps
        ' its old value.
        If horoskop = "efemerGraficz" Or horoskop = "cykle" Then
            Beep()
            optPrezentacjaGraficzna.Checked = True : Exit Sub
        End If
        grafik = False
        UstawFramki()
    End Sub

    Private Sub optPunktEkliptyki_Click(sender As Object, e As EventArgs) Handles optPunktEkliptyki.Click
        UstawFramki()
        ' Syncs txtZnak with whichever sign option is already checked, using the same characters
        ' as the optZnakN_Click handlers; if none is checked the text is left unchanged.
        If optZnak0.Checked = True Then txtZnak.Text = "6" : Exit Sub Else If optZnak1.Checked = True Then txtZnak.Text = "7" : Exit Sub Else If optZnak2.Checked = True Then txtZnak.Text = "8" : Exit Sub Else If optZnak3.Checked = True Then txtZnak.Text = "9" : Exit Sub Else If optZnak4.Checked = True Then txtZnak.Text = ":" : Exit Sub Else If optZnak5.Checked = True Then txtZnak.Text = ";" : Exit Sub Else If optZnak6.Checked = True Then txtZnak.Text = "<" : Exit Sub Else If optZnak7.Checked = True Then txtZnak.Text = "=" : Exit Sub Else If optZnak8.Checked = True Then txtZnak.Text = ">" : Exit Sub Else If optZnak9.Checked = True Then txtZnak.Text = "?" : Exit Sub Else If optZnak10.Checked = True Then txtZnak.Text = "A" : Exit Sub Else If optZnak11.Checked = True Then txtZnak.Text = "B" : Exit Sub
    End Sub

    Private Sub optRoczny_Click(sender As Object, e As EventArgs) Handles optRoczny.Click
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then
            ' The yearly view is stricter than the monthly one: aspect lines need planet 2
            ' unflagged and either a single planet or a radix with houses only.
            chkLinieAspektów.Enabled = Not pewu(2) And (pw = 1 Or (Not chkPlanetyRadix.Checked And chkDomyRadix.Checked))
        End If
        fraOkres.Enabled = True
        data.Format = DateTimePickerFormat.Custom
        ' Leading spaces stand in for day and month, so the picker shows only the year; the value
        ' is reset to 1 January of the current year.
        data.CustomFormat = "        yyyy"
        d = 1 : m = 1 : y = Now.Year
        data.Value = New Date(y, m, d)
    End Sub

    Private Sub optRok_Click(sender As Object, e As EventArgs) Handles optRok.Click
    End Sub

    Private Sub optWierzcholekDomu_Click(sender As Object, e As EventArgs) Handles optWierzcholekDomu.Click
        UstawFramki()
    End Sub

    Private Sub optZnak0_Click(sender As Object, e As EventArgs) Handles optZnak0.Click
        ' Each sign option writes its own character to txtZnak, and optPunktEkliptyki_Click
        ' repeats the same mapping.
        txtZnak.Text = "6"
    End Sub

    Private Sub optZnak1_Click(sender As Object, e As EventArgs) Handles optZnak1.Click
        txtZnak.Text = "7"
    End Sub

    Private Sub optZnak2_Click(sender As Object, e As EventArgs) Handles optZnak2.Click
        txtZnak.Text = "8"
    End Sub

    Private Sub optZnak3_Click(sender As Object, e As EventArgs) Handles optZnak3.Click
        txtZnak.Text = "9"
    End Sub

    Private Sub optZnak4_Click(sender As Object, e As EventArgs) Handles optZnak4.Click
        txtZnak.Text = ":"
    End Sub

    Private Sub optZnak5_Click(sender As Object, e As EventArgs) Handles optZnak5.Click
        txtZnak.Text = ";"
    End Sub

    Private Sub optZnak6_Click(sender As Object, e As EventArgs) Handles optZnak6.Click
        txtZnak.Text = "<"
    End Sub

    Private Sub optZnak7_Click(sender As Object, e As EventArgs) Handles optZnak7.Click
        txtZnak.Text = "="
    End Sub

    Private Sub optZnak8_Click(sender As Object, e As EventArgs) Handles optZnak8.Click
        txtZnak.Text = ">"
    End Sub

    Private Sub optZnak9_Click(sender As Object, e As EventArgs) Handles optZnak9.Click
        txtZnak.Text = "?"
    End Sub

    Private Sub optZnak10_Click(sender As Object, e As EventArgs) Handles optZnak10.Click
        txtZnak.Text = "A"
    End Sub

    Private Sub optZnak11_Click(sender As Object, e As EventArgs) Handles optZnak11.Click
        txtZnak.Text = "B"
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so this body runs in either case. Gold
    ''' marks the checked option and wybraneTlo_tekst restores the plain colour.
    ''' </summary>
    Private Sub optDzienny_CheckedChanged(sender As Object, e As EventArgs) Handles optDzienny.CheckedChanged
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then
            chkLinieAspektów.Enabled = True
        End If
        fraOkres.Enabled = False
        If optDzienny.Checked Then
            optDzienny.ForeColor = Color.Gold
        Else : optDzienny.ForeColor = wybraneTlo_tekst
        End If
        ' The daily view takes its date from the picker as it stands, unlike the month and year
        ' handlers, which reset to the current date.
        d = data.Value.Day
        m = data.Value.Month : y = data.Value.Year
        SprawdzDaty()
    End Sub

    Private Sub optMiesięczny_CheckedChanged(sender As Object, e As EventArgs) Handles optMiesięczny.CheckedChanged
        ' Uses the same aspect-line rule as optMiesięczny_Click, then resets d, m and y to the
        ' first day of the current month before SprawdzDaty.
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then
            chkLinieAspektów.Enabled = (pw = 1 And pewu(2)) Or (Not pewu(2)) Or (Not chkPlanetyRadix.Checked And chkDomyRadix.Checked)
        End If
        fraOkres.Enabled = True
        If optMiesięczny.Checked Then
            optMiesięczny.ForeColor = Color.Gold
        Else : optMiesięczny.ForeColor = wybraneTlo_tekst
        End If
        d = 1
        m = Date.Now.Month : y = Date.Now.Year
        SprawdzDaty()
    End Sub

    Private Sub optMiesiąc_CheckedChanged(sender As Object, e As EventArgs) Handles optMiesiąc.CheckedChanged
        ' These three options are cleared by hand, so checking month unchecks year and day. It
        ' also sets cykl = 5, relabels optDowolny, and unchecks planet box 1 unless the minute
        ' layout is active.
        If optMiesiąc.Checked Then
            optMiesiąc.ForeColor = Color.Gold
            optRok.Checked = False : optRok.ForeColor = wybraneTlo_tekst
            optDzień.Checked = False : optDzień.ForeColor = wybraneTlo_tekst
            If optMinutowa.Checked = False Then
                chkPlaneta1.Checked = False
            End If
            optDowolny.Text = "10 - letni" : cykl = 5
        Else : optMiesiąc.ForeColor = wybraneTlo_tekst
        End If
        d = 1
        m = Date.Now.Month : y = Date.Now.Year
        SprawdzDaty()
    End Sub

    Private Sub optRok_CheckedChanged(sender As Object, e As EventArgs) Handles optRok.CheckedChanged
        ' The year counterpart sets cykl = 4, relabels optDowolny and unchecks planet box 1 in
        ' every layout. In either state d, m and y become 1 January of the current year.
        If optRok.Checked Then
            optRok.ForeColor = Color.Gold
            optMiesiąc.ForeColor = wybraneTlo_tekst : optMiesiąc.Checked = False
            optDzień.Checked = False : optDzień.ForeColor = wybraneTlo_tekst
            chkPlaneta1.Checked = False
            optDowolny.Text = "100 - letni" : cykl = 4
        Else : optRok.ForeColor = wybraneTlo_tekst
        End If
        d = 1 : m = 1 : y = Date.Now.Year
        SprawdzDaty()
    End Sub
End Class
