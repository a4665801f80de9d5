' Builds a table of primary progressions for the current chart. cmdOk_Click first calls
' sprawdzPlanety, which copies the chosen points, aspect option and arc directions into shared
' state (pewu, aspProg, łukPlus, łukMinus and the count pw). The routine picked by horoskop,
' zodiakalne in this file, then fills the parallel arrays promisor, sygnifikator, aspekt, luk and
' łuk up to count lp and calls tabela. tabela sorts these entries by the size of the arc, turns
' each arc into a date using the key in kluczPrym, and fills dgvTabela. It then enables the main
' form's print and copy menus, which Activated disables. Most of the state, such as yp, yk, sd and
' horoskop, is module-level data shared across these methods.
Partial Public Class frmProgresje
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The print title without the year range and house system. cmdOk_Click rebuilds formDruk from
    ''' it on each run, so the range is not appended again to the previous title.
    ''' </summary>
    Private formDrukBaza As String

    ''' <summary>
    ''' Copies the form's choices into shared state before a computation and refreshes the header
    ''' labels. Checkbox index b maps to slot b + 1 in pewu, so slot 1 is chkPlaneta0 and slot 20 is
    ''' chkPlaneta19. Indexes 12 and 13 have no checkbox, and index 17 is never assigned.
    ''' </summary>
    Private Sub sprawdzPlanety()
        Dim planeta(19) As CheckBox
        Dim asp(9) As RadioButton

        planeta(0) = chkPlaneta0 'Słońce
        planeta(1) = chkPlaneta1 'Ks+
        planeta(2) = chkPlaneta2 'Merkury
        planeta(3) = chkPlaneta3 'Wenus
        planeta(4) = chkPlaneta4 'Mars
        planeta(5) = chkPlaneta5 'Jowisz
        planeta(6) = chkPlaneta6 'Saturn
        planeta(7) = chkPlaneta7 'Uran
        planeta(8) = chkPlaneta8 'Neptun
        planeta(9) = chkPlaneta9 'Pluton
        planeta(10) = chkPlaneta10 'Węzeł w.
        planeta(11) = chkPlaneta11 'Węzeł z.
        planeta(12) = Nothing 'Planeta Arab.
        planeta(13) = Nothing 'Syzygium
        planeta(14) = chkPlaneta14 'Lilith
        planeta(15) = chkPlaneta15 'Ks-
        planeta(16) = chkPlaneta16 'Selena
        planeta(18) = chkPlaneta18 'Wertex
        planeta(19) = chkPlaneta19 'Punkt Fortuny

        asp(0) = optKoniunkcja
        asp(1) = optPolsekstyl
        asp(2) = optSekstyl
        asp(3) = optKwadratura
        asp(4) = optTrygon
        asp(5) = optKwinkunks
        asp(6) = optOpozycja
        asp(7) = optNegatywny
        asp(8) = optPozytywny
        asp(9) = optDowolny

        ' aspProg(a) follows the order of asp, so aspProg(0) is the conjunction option and
        ' aspProg(9) is the 'any' option, which zodiakalne does not filter on.
        For a As Short = 0 To 9
            aspProg(a) = asp(a).Checked
        Next a

        'Jaki łuk progresji
        łukPlus = chkKierunekPlus.Checked
        łukMinus = chkKierunekMinus.Checked

        ' pw counts the selected points. pew ends as the slot of the last selected point, which is
        ' the only one when pw is 1.
        pw = 0 'ilość wybranych planet
        pew = 0
        ' Each optional point is disabled, and also unchecked, whenever its condition fails, so a
        ' stale tick cannot reach pewu. chkPlaneta15 stays usable only in the zodiacal mode, and
        ' chkPlaneta19 only with the three listed house systems.
        chkPlaneta15.Enabled = wysCzK And horoskop = "progrPryZod"
        If chkPlaneta15.Enabled = False Then chkPlaneta15.Checked = False
        chkPlaneta18.Enabled = wysVtx And horoskop <> "progrPryFie"
        If chkPlaneta18.Enabled = False Then chkPlaneta18.Checked = False
        chkPlaneta19.Enabled = wysPkt And (sd = "Campanus" Or sd = "Regiomontanus" Or sd = "Placidus") And horoskop <> "progrPryFie"
        If chkPlaneta19.Enabled = False Then chkPlaneta19.Checked = False
        For b As Short = 0 To 19
            pewu(b + 1) = False
            ' Skipping 12, 13 and 17 avoids reading the Nothing entries. Their pewu slots stay
            ' False from the line above.
            If b <> 12 And b <> 13 And b <> 17 Then
                If planeta(b).Checked = True Then
                    pw = CByte(pw + 1)
                    pewu(b + 1) = True
                    pew = CByte(b + 1)
                End If
            End If
        Next b

        ' The planet list starts right after the title label, so where its right edge falls
        ' depends on the length of the title.
        lblPlanety.Left = lblProgresje.Left + lblProgresje.Width
        lblPlanety.Text = Nothing
        ' A single selection shows one symbol from pla4. Otherwise the list is shown only while pw
        ' is below a limit. The limit starts at 17 and drops by one for each of wysVtx and wysPkt
        ' that is False, since CShort(True) is -1; for example, it is 15 when both are off. At or
        ' above the limit the label stays empty.
        If pw = 1 Then
            lblPlanety.Text = Mid$(pla4, pew, 1)
        ElseIf pw < 17 + CShort(Not wysVtx) + CShort(Not wysPkt) Then
            ' Slots 1 to 20 are listed, so entries 19 and 20 appear in the label when they are
            ' selected.
            For d As Short = 1 To 20
                ' When yk is outside -1 to 2499, slots 6, 11, 12 and 17 are left out of the list.
                ' These are the same four slots that zodiakalne drops by year range.
                If pewu(d) = True And Not ((yk < -1 Or yk >= 2500) And (d = 6 Or d = 11 Or d = 12 Or d = 17)) Then lblPlanety.Text = lblPlanety.Text & Mid$(pla4, d, 1) & " "
            Next d
        End If

        ' If the planet list would run into the space kept at the right for the house-system
        ' label, the date label drops its prefix and is right-aligned to the grid edge. Otherwise
        ' it keeps the full text and sits at the house label's left edge.
        If lblPlanety.Left + lblPlanety.Width > dgvTabela.Left + dgvTabela.Width - lblDomy.Width Then
            lblData.Text = CStr(yp) & " - " & CStr(yk)
            lblData.Left = dgvTabela.Left + dgvTabela.Width - lblData.Width
        Else
            lblData.Left = dgvTabela.Left + dgvTabela.Width - lblDomy.Width
            lblData.Text = "Zakres dat " & CStr(yp) & " - " & CStr(yk)
        End If
        lblData.Refresh()
        lblPlanety.Refresh()
    End Sub

    ''' <summary>
    ''' Turns the lp stored arcs into grid rows sorted by the size of the arc. The selection sort
    ''' uses up łuk: each picked entry is set to 1000 so it is not picked again, so łuk must be
    ''' filled again before tabela runs a second time. Ties go to the lower index because the test
    ''' is strict. A row that repeats the previous entry's promisor, significator and aspect size is
    ''' dropped, so a duplicate is removed only when it sorts right next to its twin.
    ''' </summary>
    Public Sub tabela()
        wiersznum = 0
        wypełnij = False
        If kopiuj Then nagłówek()
        dgvTabela.Rows.Clear()

        Dim l As Double, lu As Double, fort As Double
        For p As Short = 1 To lp
            lu = 1000
            For d As Short = 1 To lp
                If łuk(d) < lu Then
                    sort(p) = d
                    lu = łuk(d)
                End If
            Next d
            łuk(sort(p)) = 1000
            If sort(p) > 0 And Not (promisor(sort(p)) = promisor(sort(p - 1)) And sygnifikator(sort(p)) = sygnifikator(sort(p - 1)) And Math.Abs(aspekt(sort(p))) = Math.Abs(aspekt(sort(p - 1)))) Then
                ' A zero arc gets '-', but the arc test further down rejects such rows.
                If Math.Sign(luk(sort(p))) = 1 Then wyraz = "+" Else wyraz = "-"
                l = Math.Abs(luk(sort(p)))
                ' Degree mode. For example, l = 12.5083 gives x1 = 12 and y1 = 30.498, then z1 =
                ' Int(29.88 + 0.5) = 30 and y1 = 30, which reads 12° 30' 30". A rounded 60 seconds
                ' or 60 minutes carries into the next unit. Minutes and seconds are the
                ' two-character entries of ng at offset 2 * value + 1.
                If Not lukprog Then
                    x1 = Int(Math.Abs(l))
                    y1 = 60 * (Math.Abs(l) - x1)
                    z1 = Int(60 * (y1 - Int(y1)) + 0.5)
                    y1 = Int(y1)
                    If z1 = 60 Then z1 = 0 : y1 = y1 + 1
                    If y1 = 60 Then y1 = 0 : x1 = x1 + 1
                    ' Each Space(-(cond)) adds one space when cond is True. Arcs under 10
                    ' therefore get two leading spaces and arcs under 100 get one, which
                    ' right-aligns the degrees to three digits.
                    wyraz = wyraz & Space(-(Math.Abs(luk(sort(p))) < 100)) & Space(-(Math.Abs(luk(sort(p))) < 10)) & CStr(CInt(x1)) & "° " & Mid$(ng, CByte(2 * y1 + 1), 2) & "' " & Mid$(ng, CByte(2 * z1 + 1), 2) & Chr(34)
                Else
                    ' Decimal mode cuts the text to 6 characters below 10 and to 7 otherwise.
                    ' Together with the padding, this gives every arc the same width.
                    wyraz = wyraz & Space(-(l < 100)) & Space(-(l < 10)) & Strings.Left(CStr(l), 7 + CShort(l < 10))
                End If

                ' The key turns the arc into a Julian day. Ptolemeusz and Naibod use a fixed
                ' number of days per degree; for example, an arc of 2 under Ptolemeusz gives jdrad
                ' + 730.4844.
                If kluczPrym = "Ptolemeusz" Then
                    jd = jdrad + 365.2422 * Math.Abs(luk(sort(p)))
                ElseIf kluczPrym = "Naibod" Then
                    jd = jdrad + 370.57473612 * Math.Abs(luk(sort(p)))
                ElseIf kluczPrym = "Solar" Then
                    ' Solar key: the arc is added to rekA(1). The result is read as a right
                    ' ascension and turned back into an ecliptic longitude fort, with the quadrant
                    ' restored from l. Values of 90 and 270 are taken as they stand because Tan is
                    ' unbounded there.
                    l = rekA(1) + luk(sort(p))
                    l = l - 360 * Int(l / 360)
                    If l = 90 Or l = 270 Then
                        fort = l
                    Else
                        fort = Math.Atan(Math.Tan(l * q) / Math.Cos(erad * q)) / q
                        If l < 90 Then
                            fort = fort
                        ElseIf l > 90 And l < 270 Then
                            fort = fort + 180
                        Else
                            fort = fort + 360
                        End If
                    End If
                    ' The gap in longitude from sA(1), folded to at most 180 and multiplied by a
                    ' fixed rate, gives a first date guess on the arc's side of jdrad.
                    l = fort - sA(1)
                    l = l - 360 * Int(l / 360)
                    If l > 180 Then l = 360 - l
                    jd = jdrad + (l * 1.0145616666666668#) * Math.Sign(luk(sort(p)))
                    v = jd - 2451545
                    slonce()
                    ' Refines jd until slonce puts s(1) within 0.00001 of fort. At each step jd
                    ' moves by the wrapped gap in degrees. v counts days from 2451545, the Julian
                    ' day of the J2000.0 epoch.
                    Do While Math.Abs(fort - s(1) - 360 * Math.Round((fort - s(1)) / 360)) > 0.00001
                        rsol = s(1) - fort
                        rsol = rsol - 360 * Math.Round(rsol / 360)
                        jd = jd - rsol
                        v = jd - 2451545
                        slonce()
                    Loop
                    ' The day offset found, taken without its sign, is multiplied by 365.2422 so
                    ' that each day counts as a year. The result therefore never falls before
                    ' jdrad.
                    l = Math.Abs(jd - jdrad)
                    l = 365.2422 * l
                    jd = jdrad + l
                End If

                dete()
                datakal(4)
                datybiez()

                ' A row needs the year y inside yp to yk, a date after jdrad and a nonzero arc.
                ' wiersznum counts only the rows that are added, so the new row is at index
                ' wiersznum - 1.
                If y >= yp And y <= yk And jd > jdrad And Math.Abs(luk(sort(p))) > 0 Then
                    wiersznum = CShort(wiersznum + 1)
                    ' The row number is padded to four characters; for example, 7 gets three
                    ' spaces. The aspect column joins the promisor symbol, the aspect symbol from
                    ' kk4 at position |aspect| + 1, and the significator symbol.
                    dgvTabela.Rows.Add(Space(-(wiersznum < 10) - (wiersznum < 100) - (wiersznum < 1000)) & CStr(wiersznum), databiez, Mid$(pla4, promisor(sort(p)), 1) & Mid$(kk4, Math.Abs(aspekt(sort(p))) + 1, 1) & Mid$(pla4, sygnifikator(sort(p)), 1), wyraz, "   ")
                    dgvTabela.Rows(wiersznum - 1).Height = CInt(22 * skalaY)
                    ' Colour by aspect size: 0 is yellow, 1, 2 and 4 are green, and the rest (3, 5
                    ' and 6) are red.
                    If Math.Abs(aspekt(sort(p))) = 0 Then
                        dgvTabela.Rows(wiersznum - 1).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
                    ElseIf Math.Abs(aspekt(sort(p))) = 1 Or Math.Abs(aspekt(sort(p))) = 2 Or Math.Abs(aspekt(sort(p))) = 4 Then
                        dgvTabela.Rows(wiersznum - 1).DefaultCellStyle.BackColor = Color.FromArgb(128, 255, 128)
                    Else
                        dgvTabela.Rows(wiersznum - 1).DefaultCellStyle.BackColor = Color.FromArgb(255, 128, 128)
                    End If
                End If
            End If
        Next p
        ' wypełnij and the menu items show that the grid now holds results.
        wypełnij = True

        With frmAstrolog
            .imgDruk.Enabled = True
            .mnuDruk.Enabled = True
            .mnuKopia.Enabled = True
            .mnuObraz.Enabled = True
        End With

        ' Resets the wait cursor that zodiakalne set.
        Me.Cursor = Cursors.Default
        dgvTabela.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Zodiacal variant. For each selected promisor slot pl and each aspect step j, it builds the
    ''' aspect point and measures the arc to every allowed significator k. Arcs within the limit and
    ''' in a ticked direction are kept in the parallel arrays at index lp, which restarts at 0.
    ''' tabela then sorts and lists them.
    ''' </summary>
    Public Sub zodiakalne()
        Dim s#, suz#

        Me.Cursor = Cursors.WaitCursor
        dgvTabela.Rows.Clear()
        dgvTabela.Refresh()
        wpiszDaneRadix()
        lp = 0
        For pl As Short = 1 To 20
            If pewu(pl) Then
                ' The slot 20 point is computed before its position is used below.
                If pl = 20 Then ObliczPunktFortuny()
                ' j moves the aspect point in 30° steps from -150° to +180°. Each aspProg test
                ' drops the steps the chosen option excludes: aspProg(3) keeps only j = -3 and 3,
                ' aspProg(7) keeps |j| of 3 and 5 plus j = 6, and aspProg(8) keeps |j| of 1, 2 and
                ' 4.
                For j As Short = -5 To 6
                    If (aspProg(0) And j <> 0) Then GoTo dalej
                    If (aspProg(1) And Not Math.Abs(j) = 1) Then GoTo dalej
                    If (aspProg(2) And Not Math.Abs(j) = 2) Then GoTo dalej
                    If (aspProg(3) And Not Math.Abs(j) = 3) Then GoTo dalej
                    If (aspProg(4) And Not Math.Abs(j) = 4) Then GoTo dalej
                    If (aspProg(5) And Not Math.Abs(j) = 5) Then GoTo dalej
                    If (aspProg(6) And j <> 6) Then GoTo dalej
                    If (aspProg(7) And (Not Math.Abs(j) = 3 And Not Math.Abs(j) = 5 And j <> 6)) Then GoTo dalej
                    If (aspProg(8) And (Not Math.Abs(j) = 1 And Not Math.Abs(j) = 2 And Not Math.Abs(j) = 4)) Then GoTo dalej
                    If i = pl And j = 0 Then GoTo dalej
                    ' Longitude of the aspect point, brought into 0 to 360. For example, sA(pl) =
                    ' 350 and j = 2 give 410, which becomes 50.
                    zet0 = sA(pl) + 30 * j
                    zet0 = zet0 - 360 * Int(zet0 / 360)
                    ' Uses the ecliptic-to-equatorial formulas with erad as the tilt. y1 becomes
                    ' the point's right ascension, the Atan result shifted by 0, 180 or 360 into
                    ' zet0's quadrant. x1 then becomes its declination. Angles are multiplied by q
                    ' before the trigonometric calls and divided by q after the inverse ones.
                    x1 = Math.Atan(Math.Tan(zet0 * q) * Math.Cos(erad * q)) / q
                    If zet0 > 0 And zet0 <= 90 Then
                        y1 = x1
                    ElseIf zet0 > 90 And zet0 <= 270 Then
                        y1 = x1 + 180
                    ElseIf zet0 > 270 And zet0 <= 360 Then
                        y1 = x1 + 360
                    End If
                    x1 = Math.Asin(Math.Sin(zet0 * q) * Math.Sin(erad * q)) / q

                    For k As Short = 1 To 20
                        z1 = rekA(k) - lcrad - 90
                        z1 = z1 - 360 * Int(z1 / 360)
                        ' Skipped significators: slot 16 always; slots 6, 12, 17, 19 and 20 when
                        ' their display flag is off; and slots 6, 11, 12 and 17 when yyA is
                        ' outside -1 to 2500. A point is never paired with itself at j = 0.
                        If k = 16 Or (k = 6 And wysCer = False) Or (k = 12 And wysEri = False) Or (k = 17 And wysChi = False) _
                        Or ((k = 6 Or k = 11 Or k = 12 Or k = 17) And (yyA < -1 Or yyA > 2500)) Or (k = 19 And wysVtx = False) _
                            Or (k = 20 And wysPkt = False) Then GoTo dalej1
                        If pl = k And j = 0 Then GoTo dalej1
                        ' Slots 14, 13 and 19 get their arc here. Slot 14's is measured from
                        ' lcrad. Slots 13 and 19 use y1 minus the Asin term suz, measured from
                        ' lcrad + 90 and lcrad - 90 respectively. All other slots come from
                        ' obliczZodFie, which leaves its result in Arc.
                        If k = 14 Then
                            Arc = y1 - lcrad
                        ElseIf k = 13 Then
                            suz = Math.Asin(Math.Tan(x1 * q) * Math.Tan(bm * q)) / q
                            s = lcrad + 90
                            s = s - 360 * Int(s / 360)
                            Arc = y1 - suz - s
                        ElseIf k = 19 Then
                            ' Asin needs an argument within -1 to 1. Outside that range a message
                            ' is shown only while komunikat is False, and komunikat is then set.
                            ' The whole aspect step j is skipped, not just this significator.
                            If Math.Abs(Math.Tan(x1 * q) / Math.Tan(bm * q)) <= 1 Then
                                suz = Math.Asin(Math.Tan(x1 * q) / Math.Tan(bm * q)) / q
                            Else
                                If pl < 18 And komunikat = False Then
                                    MsgBox(Trim(Mid$(planetyy, 7 * pl - 6, 7)) & " ma zbyt dużą deklinację lub szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej planety", MsgBoxStyle.Exclamation, "Progresje prymarne")
                                    komunikat = True
                                    Arc = 0
                                    GoTo dalej
                                ElseIf Not komunikat Then
                                    MsgBox("Szeokość geograficzna jest zbyt duża" & vbCrLf & "Nie można zrobić niektórych lub nawet wszystkich progresji prymarnych dla tej szerokości geograficznej", MsgBoxStyle.Exclamation, "Progresje prymarne")
                                    komunikat = True
                                    Arc = 0
                                    GoTo dalej
                                Else
                                    Arc = 0
                                    GoTo dalej
                                End If
                            End If
                            s = lcrad - 90
                            s = s - 360 * Int(s / 360)
                            Arc = y1 - suz - s
                        Else
                            obliczZodFie(pl, k)
                        End If

                        ' One turn is added or removed, so arcs between -720 and 720 end within
                        ' -360 to 360.
                        If Arc < -360 Then
                            Arc = Arc + 360
                        ElseIf Arc > 360 Then
                            Arc = Arc - 360
                        End If

                        ' For minus arcs, a large positive arc between points more than 180 apart
                        ' is read instead as the matching negative arc.
                        If sA(pl) - sA(k) > 180 And Arc > 180 And łukMinus Then Arc = Arc - 360
                        ' Arc limit: CShort(True) is -1, so the Solar key allows up to 107 and the
                        ' other keys allow 101. The sign must match a ticked direction. luk keeps
                        ' the signed arc and łuk keeps its size for sorting.
                        If Math.Abs(Arc) <= 107 + 6 * CShort(kluczPrym <> "Solar") And ((łukPlus And Arc > 0) Or (łukMinus And Arc < 0)) Then
                            lp = CShort(lp + 1)
                            promisor(lp) = CByte(pl)
                            sygnifikator(lp) = CByte(k)
                            aspekt(lp) = CShort(j)
                            luk(lp) = Arc
                            łuk(lp) = Math.Abs(Arc)
                        End If
dalej1:
                    Next k
dalej:
                Next j
            End If
        Next pl

        tabela()
    End Sub

    ''' <summary>
    ''' The form moves to the top-left corner on every activation. The sizing and header setup below
    ''' runs only while blokResize is False and the caption is still empty.
    ''' </summary>
    Private Sub frmProgresje_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'frmProgresje zostanie wyświetlone w rogu lewym górnym
        Me.Left = 0
        Me.Top = 0
        forma = "Progresje"
        If blokResize Or Me.Text <> Nothing Then GoTo dalej
        ' Without lupka the main window is reset to a fixed size, and the form then follows it.
        ' skalaX and skalaY compare the form with a 990 by 640 layout, and skalaF takes the
        ' smaller so scaled content fits in both directions.
        If Not lupka Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70
        skalaX = CSng(Me.Width / 990)
        skalaY = CSng(Me.Height / 640)
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

        'Wpisanie tytułów
        wpiszTytuł()
        'Menu
        menuHide()

        'Przycski
        przyciski()

        ' Print, copy and image stay off until tabela has filled the grid.
        With frmAstrolog
            .imgDruk.Enabled = False
            .mnuDruk.Enabled = False
            .mnuKopia.Enabled = False
            .mnuObraz.Enabled = False
        End With

        ' Default date range: the year yyA up to 99 years later.
        txtDataP.Value = yyA
        yp = CInt(txtDataP.Value)
        txtDataK.Value = CDec(yyA + 99)
        yk = CInt(txtDataK.Value)

        lblOsoba.Text = osoba1 & "  " & osoba2 & "   " & osoba3
        lblDomy.Text = "System domów " & sd
        lblDomy.Left = dgvTabela.Left + dgvTabela.Width - lblDomy.Width
        lblData.Left = dgvTabela.Left + dgvTabela.Width - lblDomy.Width
        lblData.Text = "Zakres dat " & CStr(yp) & " - " & CStr(yk)
        lblDomy.Refresh()
        lblData.Refresh()
dalej:
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmProgresje_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'aby okno zachowywało się jak pozostałe okna MDI
        If Me Is My.Forms.frmProgresje Then Me.MdiParent = frmAstrolog
        forma = "Progresje"
        skalaFormy = lupka
        'Tło okna MDI
        If ved Then
            vedpam = True
            ved = False
        End If
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.MidnightBlue
        End If

        ' aw picks the title label and the print name for the three kinds of progression.
        If aw = "4" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE MUNDANE"
            formDruk = "Progresje prymarne Mundane "
        ElseIf aw = "5" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE ZODIAKALNE"
            formDruk = "Progresje prymarne zodiakalne "
        ElseIf aw = "6" Then
            lblProgresje.Text = "PROGRESJE PRYMARNE FIELD PLANE"
            formDruk = "Progresje prymarne Field Plane "
        End If
        formDruk = formDruk & " " & nazwimieA
        formDrukBaza = formDruk
        wczytajProgresjeLocal()
    End Sub

    ''' <summary>
    ''' Keeps yp in step with the start picker, so the next run and the date label use the new
    ''' value.
    ''' </summary>
    Private Sub txtDataP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataP.ValueChanged
        yp = CInt(txtDataP.Value)
        lblData.Text = "Zakres dat " & CStr(yp) & " - " & CStr(yk)
        lblData.Refresh()
    End Sub

    Private Sub txtDataK_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataK.ValueChanged
        ' Same as the start picker, for the end year yk.
        yk = CInt(txtDataK.Value)
        lblData.Text = "Zakres dat " & CStr(yp) & " - " & CStr(yk)
        lblData.Refresh()
    End Sub

    ''' <summary>
    ''' Clears every point checkbox in indexes 0 to 16 and leaves chkPlaneta18 and chkPlaneta19 as
    ''' they are. The next three handlers repeat the same 17-entry map.
    ''' </summary>
    Private Sub cmdOdznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdznacz.Click
        'Odznacz wszystkie planety
        Dim planeta(16) As CheckBox
        planeta(0) = chkPlaneta0 'Słońce
        planeta(1) = chkPlaneta1 'Ks+
        planeta(2) = chkPlaneta2 'Merkury
        planeta(3) = chkPlaneta3 'Wenus
        planeta(4) = chkPlaneta4 'Mars
        planeta(5) = chkPlaneta5 'Jowisz
        planeta(6) = chkPlaneta6 'Saturn
        planeta(7) = chkPlaneta7 'Uran
        planeta(8) = chkPlaneta8 'Neptun
        planeta(9) = chkPlaneta9 'Pluton
        planeta(10) = chkPlaneta10 'Węzeł w.
        planeta(11) = chkPlaneta11 'Węzeł z.
        planeta(12) = Nothing 'Planeta Arab.
        planeta(13) = Nothing 'Syzygium
        planeta(14) = chkPlaneta14 'Lil
        planeta(15) = chkPlaneta15 'Ks-
        planeta(16) = chkPlaneta16 'Selena

        For p As Short = 0 To 16
            If p <> 12 And p <> 13 Then planeta(p).Checked = False
        Next p
    End Sub

    Private Sub cmdZaznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZaznacz.Click
        'Zaznacz wszystkie planety
        Dim planeta(16) As CheckBox
        planeta(0) = chkPlaneta0 'Słońce
        planeta(1) = chkPlaneta1 'Ks+
        planeta(2) = chkPlaneta2 'Merkury
        planeta(3) = chkPlaneta3 'Wenus
        planeta(4) = chkPlaneta4 'Mars
        planeta(5) = chkPlaneta5 'Jowisz
        planeta(6) = chkPlaneta6 'Saturn
        planeta(7) = chkPlaneta7 'Uran
        planeta(8) = chkPlaneta8 'Neptun
        planeta(9) = chkPlaneta9 'Pluton
        planeta(10) = chkPlaneta10 'Węzeł w.
        planeta(11) = chkPlaneta11 'Węzeł z.
        planeta(12) = Nothing 'Planeta Arab.
        planeta(13) = Nothing 'Syzygium
        planeta(14) = chkPlaneta14 'Lil
        planeta(15) = chkPlaneta15 'Ks-
        planeta(16) = chkPlaneta16 'Selena

        For p As Short = 0 To 16
            If p <> 12 And p <> 13 Then planeta(p).Checked = True
        Next p
    End Sub

    ''' <summary>
    ''' After clearing, only chkPlaneta0 and chkPlaneta2 to chkPlaneta5 are ticked.
    ''' </summary>
    Private Sub cmdLekkie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLekkie.Click
        'Lekkie progresje prymarne
        Dim planeta(16) As CheckBox
        planeta(0) = chkPlaneta0 'Słońce
        planeta(1) = chkPlaneta1 'Ks+
        planeta(2) = chkPlaneta2 'Merkury
        planeta(3) = chkPlaneta3 'Wenus
        planeta(4) = chkPlaneta4 'Mars
        planeta(5) = chkPlaneta5 'Jowisz
        planeta(6) = chkPlaneta6 'Saturn
        planeta(7) = chkPlaneta7 'Uran
        planeta(8) = chkPlaneta8 'Neptun
        planeta(9) = chkPlaneta9 'Pluton
        planeta(10) = chkPlaneta10 'Węzeł w.
        planeta(11) = chkPlaneta11 'Węzeł z.
        planeta(12) = Nothing 'Planeta Arab.
        planeta(13) = Nothing 'Syzygium
        planeta(14) = chkPlaneta14 'Lil
        planeta(15) = chkPlaneta15 'Ks-
        planeta(16) = chkPlaneta16 'Selena

        For p As Short = 0 To 16
            If p <> 12 And p <> 13 Then planeta(p).Checked = False
        Next p
        planeta(0).Checked = True
        For p As Short = 2 To 5
            planeta(p).Checked = True
        Next p
    End Sub

    ''' <summary>
    ''' After clearing, only chkPlaneta6 to chkPlaneta11 are ticked.
    ''' </summary>
    Private Sub cmdCiezkie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCiezkie.Click
        Dim planeta(16) As CheckBox
        planeta(0) = chkPlaneta0 'Słońce
        planeta(1) = chkPlaneta1 'Ks+
        planeta(2) = chkPlaneta2 'Merkury
        planeta(3) = chkPlaneta3 'Wenus
        planeta(4) = chkPlaneta4 'Mars
        planeta(5) = chkPlaneta5 'Jowisz
        planeta(6) = chkPlaneta6 'Saturn
        planeta(7) = chkPlaneta7 'Uran
        planeta(8) = chkPlaneta8 'Neptun
        planeta(9) = chkPlaneta9 'Pluton
        planeta(10) = chkPlaneta10 'Węzeł w.
        planeta(11) = chkPlaneta11 'Węzeł z.
        planeta(12) = Nothing 'Planeta Arab.
        planeta(13) = Nothing 'Syzygium
        planeta(14) = chkPlaneta14 'Lil
        planeta(15) = chkPlaneta15 'Ks-
        planeta(16) = chkPlaneta16 'Selena

        For p As Short = 0 To 16
            If p <> 12 And p <> 13 Then planeta(p).Checked = False
        Next p
        For p As Short = 6 To 11
            planeta(p).Checked = True
        Next p
    End Sub

    Private Sub chkPlaneta0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta0.CheckedChanged

    End Sub

    Private Sub chkPlaneta1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta1.CheckedChanged

    End Sub

    Private Sub chkPlaneta2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta2.CheckedChanged

    End Sub

    Private Sub chkPlaneta3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta3.CheckedChanged

    End Sub

    Private Sub chkPlaneta4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta4.CheckedChanged

    End Sub

    Private Sub chkPlaneta5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta5.CheckedChanged

    End Sub

    Private Sub chkPlaneta6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta6.CheckedChanged

    End Sub

    Private Sub chkPlaneta7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta7.CheckedChanged

    End Sub

    Private Sub chkPlaneta8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta8.CheckedChanged

    End Sub

    Private Sub chkPlaneta9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta9.CheckedChanged

    End Sub

    Private Sub chkPlaneta10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta10.CheckedChanged

    End Sub

    Private Sub chkPlaneta11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta11.CheckedChanged

    End Sub

    Private Sub chkPlaneta14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta14.CheckedChanged
    End Sub

    Private Sub chkPlaneta15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta15.CheckedChanged
    End Sub

    Private Sub chkPlaneta16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta16.CheckedChanged
    End Sub

    Private Sub chkPlaneta18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta18.CheckedChanged
    End Sub

    ''' <summary>
    ''' sprawdzPlanety must run first, because the checks and the chosen routine read the pw,
    ''' łukPlus, łukMinus and pewu values it sets. horoskop picks the routine. formDruk is rebuilt
    ''' from formDrukBaza even when a check fails.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Call sprawdzPlanety()
        If pw = 0 Then
            MsgBox("Wybierz przynajmniej jedną planete progresywną", MsgBoxStyle.Exclamation, "Wybór planet progresywnych")
        ElseIf Not łukPlus And Not łukMinus Then
            MsgBox("Wybierz przynajmniej jeden kierunek łuku", MsgBoxStyle.Exclamation, "Wybór kierunku łuku planet progresywnych")
        Else
            If horoskop = "progrPryZod" Then
                zodiakalne()
            ElseIf horoskop = "progrPryRze" Then
                prymarne()
            ElseIf horoskop = "progrPryFie" Then
                fieldPlane()
            End If
        End If
        formDruk = formDrukBaza & " " & CStr(yp) & " - " & CStr(yk) & " " & sd
    End Sub

    Private Sub chkPlaneta19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaneta19.CheckedChanged

    End Sub

End Class
