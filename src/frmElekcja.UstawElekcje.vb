' Configures the election window: which criteria checkboxes and option frames are enabled and what
' they say, based on the chosen situation, search mode and criteria. ustawElekcje is the central
' routine. Load calls it, each chk0–chk7 CheckedChanged handler calls it and then recomputes two
' frame states, and ustawElekcje itself sets checkboxes, so these calls re-enter one another until
' no checked state changes. Time intervals live in shared arrays: ela/elb, elc/eld and elep/elek
' with their prim companions, counted by ik, jk, ele and k. ZmienEleAB and ZmienEleCD turn a list
' into its gaps inside jdpam..jd3, wynikujPrzedziały intersects the two lists, and
' wyświetlPrzedziały prints the result. Activated derives scale factors from the parent's size,
' and wczytajDaneLocal records the original control geometry only while blokuj is True.
Partial Public Class frmElekcja
    Inherits Form

    ''' <summary>
    ''' Rebuilds captions and Enabled states from the situation and mode buttons. blok records the
    ''' mode (0 for the period search, 1 otherwise) and zerujChk reads it.
    ''' </summary>
    Private Sub ustawElekcje()
        Dim planeta As String

        ' In period mode chk2, chk7, chk10 and chk11 are enabled first and disabled only in
        ' branches where the situation has no caption for them.
        If optOkres.Checked Then
            blok = 0
            fraOpcje.Enabled = True

            chk2.Enabled = True
            ' For optAuto and optPrzeprowadzka none of these branches match, so chk2 is disabled.
            If optŚlub.Checked Then
                chk2.Text = "Harmonijne aspekty małżeńskie"
            ElseIf optSąd.Checked Then
                If Not optTradycyjne.Checked Then
                    chk2.Text = "Silna pozycja Marsa i Plutona"
                Else
                    chk2.Text = "Silna pozycja Marsa"
                End If
            ElseIf optDom.Checked Then
                chk2.Text = "Położenie Księżyca"
            ElseIf optFirma.Checked Or optOperacja.Checked Then
                chk2.Text = "Harmonijne aspekty solarne"
            Else
                chk2.Enabled = False
            End If

            ' Each of the seven situations is caught by one of the first five branches, so in
            ' period mode chk7 ends up enabled with a situation-specific caption.
            chk7.Enabled = True
            If optŚlub.Checked Then
                chk7.Text = "Jakości zodiakalne Księżyca/Asc."
            ElseIf optSąd.Checked Then
                chk7.Text = "Pozycja zodiakalna Ascendentu"
            ElseIf optDom.Checked Or optAuto.Checked Or optPrzeprowadzka.Checked Then
                chk7.Text = "Jakości zodiakalne Ascendentu"
            ElseIf optFirma.Checked Then
                chk7.Text = "Pozycja Księżyca w znaku"
            ElseIf optOperacja.Checked Then
                chk7.Text = "Tranzytujący Księżyc w znaku"
            ElseIf optAuto.Checked Then
                chk7.Enabled = False
            End If

            ' chk9 keeps its designer caption; only its Enabled state depends on the situation
            ' here.
            If optSąd.Checked Or optAuto.Checked Or optOperacja.Checked Then
                chk9.Enabled = False
            Else
                chk9.Enabled = True
            End If

            chk10.Enabled = True
            If optSąd.Checked Then
                chk10.Text = "Siła władców Asc/Dsc"
            Else
                chk10.Text = "Aspekty władców domów"
            End If

            chk11.Enabled = True
            ' Only optPrzeprowadzka falls through to the last branch, so that is the one situation
            ' where chk11 is disabled.
            If optŚlub.Checked Or optDom.Checked Or optOperacja.Checked Then
                chk11.Text = "Inne aspekty planetarne"
            ElseIf optSąd.Checked Or optFirma.Checked Then
                chk11.Text = "Inne planety w domach"
            ElseIf optAuto.Checked Then
                chk11.Text = "Siła władców Asc/Dsc"
            Else
                chk11.Enabled = False
            End If

            ' fraZnaki has two uses. With optFirma or optOperacja and chk7 checked, its caption
            ' names the Moon's sign picked among the twelve sign buttons. With optOperacja and
            ' chk11 checked, it names the ruling planet of that sign. The chk7 test is checked
            ' first, so it wins when both boxes are checked.
            If (optFirma.Checked Or optOperacja.Checked) And chk7.Checked Then
                fraZnaki.Enabled = True
                If optBaran.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Barana"
                ElseIf optByk.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Byka"
                ElseIf optBliźnięta.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Bliźniąt"
                ElseIf optRak.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Raka"
                ElseIf optLew.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Lwa"
                ElseIf optPanna.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Panny"
                ElseIf optWaga.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Wagi"
                ElseIf optSkorpion.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Skorpiona"
                ElseIf optStrzelec.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Strzelca"
                ElseIf optKoziorożec.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Koziorożca"
                ElseIf optWodnik.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Wodnika"
                ElseIf optRyby.Checked Then
                    fraZnaki.Text = "Księżyc w znaku Ryb"
                End If
            ElseIf optOperacja.Checked And chk11.Checked Then
                fraZnaki.Enabled = True
                If optBaran.Checked Then
                    fraZnaki.Text = "Mars władca operacji"
                ElseIf optByk.Checked Then
                    ' For signs whose ruler depends on the scheme buttons (optTradycyjne,
                    ' optPojedyncze, optPodwójne), those buttons give a fixed planet, and any
                    ' other scheme, such as optWłasne, looks the ruler up.
                    If optPojedyncze.Checked Then
                        fraZnaki.Text = "Eris władca operacji"
                    ElseIf optTradycyjne.Checked Or optPodwójne.Checked Then
                        fraZnaki.Text = "Wenus władca operacji"
                    Else
                        ' Finds the first column i in row 1 of ds holding the sign number (2 for
                        ' Byk, matching its place in the code4 order) and takes the i-th
                        ' 7-character field of planetyy, trimmed. Example: i = 3 gives
                        ' Mid(planetyy, 15, 7). The same lookup below uses 6, 8, 11 and 12 for
                        ' Panna, Skorpion, Wodnik and Ryby.
                        Dim i As Int16
                        For i = 1 To 12
                            If ds(1, i) = 2 Then Exit For
                        Next
                        planeta = Trim(Mid(planetyy, 7 * i - 6, 7))
                        fraZnaki.Text = planeta & " władca operacji"
                    End If
                ElseIf optBliźnięta.Checked Then
                    fraZnaki.Text = "Merkury władca operacji"
                ElseIf optRak.Checked Then
                    fraZnaki.Text = "Księżyc władca operacji"
                ElseIf optLew.Checked Then
                    fraZnaki.Text = "Słońce władca operacji"
                ElseIf optPanna.Checked Then
                    If optPojedyncze.Checked Then
                        fraZnaki.Text = "Ceres władca operacji"
                    ElseIf optTradycyjne.Checked Or optPodwójne.Checked Then
                        fraZnaki.Text = "Merkury władca operacji"
                    Else
                        Dim i As Int16
                        For i = 1 To 12
                            If ds(1, i) = 6 Then Exit For
                        Next
                        planeta = Trim(Mid(planetyy, 7 * i - 6, 7))
                        fraZnaki.Text = planeta & " władca operacji"
                    End If
                ElseIf optWaga.Checked Then
                    fraZnaki.Text = "Wenus władca operacji"
                ElseIf optSkorpion.Checked Then
                    ' For Skorpion, Wodnik and Ryby the grouping changes: optTradycyjne has its
                    ' own planet, while optPojedyncze and optPodwójne share one.
                    If optTradycyjne.Checked Then
                        fraZnaki.Text = "Mars władca operacji"
                    ElseIf optPojedyncze.Checked Or optPodwójne.Checked Then
                        fraZnaki.Text = "Pluton władca operacji"
                    Else
                        Dim i As Int16
                        For i = 1 To 12
                            If ds(1, i) = 8 Then Exit For
                        Next
                        planeta = Trim(Mid(planetyy, 7 * i - 6, 7))
                        fraZnaki.Text = planeta & " władca operacji"
                    End If
                ElseIf optStrzelec.Checked Then
                    fraZnaki.Text = "Jowisz władca operacji"
                ElseIf optKoziorożec.Checked Then
                    fraZnaki.Text = "Saturn władca operacji"
                ElseIf optWodnik.Checked Then
                    If optTradycyjne.Checked Then
                        fraZnaki.Text = "Saturn władca operacji"
                    ElseIf optPojedyncze.Checked Or optPodwójne.Checked Then
                        fraZnaki.Text = "Uran władca operacji"
                    Else
                        Dim i As Int16
                        For i = 1 To 12
                            If ds(1, i) = 11 Then Exit For
                        Next
                        planeta = Trim(Mid(planetyy, 7 * i - 6, 7))
                        fraZnaki.Text = planeta & " władca operacji"
                    End If
                ElseIf optRyby.Checked Then
                    If optTradycyjne.Checked Then
                        fraZnaki.Text = "Jowisz władca operacji"
                    ElseIf optPojedyncze.Checked Or optPodwójne.Checked Then
                        fraZnaki.Text = "Neptun władca operacji"
                    Else
                        Dim i As Int16
                        For i = 1 To 12
                            If ds(1, i) = 12 Then Exit For
                        Next
                        planeta = Trim(Mid(planetyy, 7 * i - 6, 7))
                        fraZnaki.Text = planeta & " władca operacji"
                    End If
                End If
            Else
                ' Outside those two cases the frame is disabled but keeps whatever caption it last
                ' had.
                fraZnaki.Enabled = False
            End If

            ' fraTransakcja holds the optKupno/optSprzedaż pair and is enabled only for the
            ' optDom, optAuto and optOperacja situations.
            If optDom.Checked Or optAuto.Checked Or optOperacja.Checked Then
                fraTransakcja.Enabled = True
            Else
                fraTransakcja.Enabled = False
            End If

        Else
            ' In the other mode chk1–chk9 are forced on, and chk10, chk11 and fraOpcje are locked.
            ' Setting Checked raises CheckedChanged only when the value changes, and the handlers
            ' call back into this method. The nesting therefore grows one level per box that
            ' actually changes and ends once all are already checked.
            blok = 1
            chk1.Checked = True
            chk2.Checked = True
            chk3.Checked = True
            chk4.Checked = True
            chk5.Checked = True
            chk6.Checked = True
            chk7.Checked = True
            chk8.Checked = True
            chk9.Checked = True

            chk2.Enabled = True
            chk2.Text = "Koniunkcja po nowiu / pełni"
            chk7.Enabled = True
            chk9.Enabled = True
            chk10.Enabled = False
            chk11.Enabled = False
            fraOpcje.Enabled = False
        End If

        ' And binds tighter than Or in VB, so this reads (chk2 And optSąd) Or (chk6 And optFirma)
        ' Or chk10 Or (chk11 And one of optDom/optAuto/optOperacja). Both sides are always
        ' evaluated, which is harmless with Boolean properties.
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        ' fraAspekty can be enabled only in period mode. Example: with optSąd and only chk10
        ' checked, the chk10 term is False because of Not optSąd, and the frame stays disabled.
        fraAspekty.Enabled = optOkres.Checked And (chk2.Checked And (optŚlub.Checked Or optFirma.Checked Or optOperacja.Checked) _
            Or chk5.Checked Or (chk10.Checked And Not optSąd.Checked) Or chk11.Checked And (optŚlub.Checked Or optDom.Checked Or optOperacja.Checked))
        ' fraOrb follows optKątowe alone, regardless of mode and situation.
        fraOrb.Enabled = optKątowe.Checked

        ' This raises chk0's CheckedChanged only on a change from False. That handler runs this
        ' method again with chk0 already True, so there is at most one extra pass.
        chk0.Checked = True

    End Sub

    ''' <summary>
    ''' Stores Left, Top, Width, Height and font size of 74 controls in kartaL/T/W/H/F. The groups
    ''' sit end to end: kontrolki 0–20, code 21–27, code1 28–29, code2 30–32, code3 33–36, code4
    ''' 37–48, code5 49–50, code6 51–53, code7 54–58, code8 59–73. The karta arrays therefore need
    ''' at least 74 slots, and adding a control to one group shifts every later offset.
    ''' </summary>
    Private Sub wczytajDaneLocal()
        Dim kontrolki As Control()

        Dim i As Int16

        kontrolki = {fraSytuacja,
            fraPrzyciski,
            fraOkres,
            fraWspółwładcy,
            fraZnaki,
            fraTransakcja,
            fraAspekty,
            fraOrb,
            txtData,
            txtKolko,
            panKolko,
            fraOpcje,
            lblKomentarz,
            lblCzas,
            txtCzas,
            txtAnaliza,
            cmdOK,
            cmdHoroskop,
            cmdNastępny,
            cmdWybór,
            cmdMenu}
        Dim code As Control() = {optŚlub,
            optSąd,
            optDom,
            optAuto,
            optPrzeprowadzka,
            optFirma,
            optOperacja}
        Dim code1 As Control() = {optOkres,
            optWybrany}
        Dim code2 As Control() = {optDzień,
            optDni,
            optMiesiąc}
        Dim code3 As Control() = {optTradycyjne,
            optPojedyncze,
            optPodwójne,
            optWłasne}
        Dim code4 As Control() = {optBaran,
            optByk,
            optBliźnięta,
            optRak,
            optLew,
            optPanna,
            optWaga,
            optSkorpion,
            optStrzelec,
            optKoziorożec,
            optWodnik,
            optRyby}
        Dim code5 As Control() = {optKupno,
            optSprzedaż}
        Dim code6 As Control() = {optZnakowe,
            optAplikacyjne,
            optKątowe}
        Dim code7 As Control() = {lblZakresPocz,
            vsbOrb,
            lblZakresKonc,
            lblOrb1,
            lblOrb}
        Dim code8 As Control() = {chk0,
            chk1,
            chk2,
            chk3,
            chk4,
            chk5,
            chk6,
            chk7,
            chk8,
            chk9,
            chk10,
            chk11,
            cmdZaznaczenia,
            cmdOdznacz,
            cmdZaznacz}

        If blokuj = True Then

            For i = 0 To 20
                kartaL(i) = kontrolki(i).Left
                kartaT(i) = kontrolki(i).Top
                kartaW(i) = kontrolki(i).Width
                kartaH(i) = kontrolki(i).Height
                kartaF(i) = kontrolki(i).Font.Size
            Next

            ' Each offset is the previous offset plus the previous group's length, for example 28
            ' = 21 + 7 and 30 = 28 + 2.
            For i = 0 To 6
                kartaL(i + 21) = code(i).Left
                kartaT(i + 21) = code(i).Top
                kartaW(i + 21) = code(i).Width
                kartaH(i + 21) = code(i).Height
                kartaF(i + 21) = code(i).Font.Size
            Next

            For i = 0 To 1
                kartaL(i + 28) = code1(i).Left
                kartaT(i + 28) = code1(i).Top
                kartaW(i + 28) = code1(i).Width
                kartaH(i + 28) = code1(i).Height
                kartaF(i + 28) = code1(i).Font.Size
            Next

            For i = 0 To 2
                kartaL(i + 30) = code2(i).Left
                kartaT(i + 30) = code2(i).Top
                kartaW(i + 30) = code2(i).Width
                kartaH(i + 30) = code2(i).Height
                kartaF(i + 30) = code2(i).Font.Size
            Next

            For i = 0 To 3
                kartaL(i + 33) = code3(i).Left
                kartaT(i + 33) = code3(i).Top
                kartaW(i + 33) = code3(i).Width
                kartaH(i + 33) = code3(i).Height
                kartaF(i + 33) = code3(i).Font.Size
            Next

            For i = 0 To 11
                kartaL(i + 37) = code4(i).Left
                kartaT(i + 37) = code4(i).Top
                kartaW(i + 37) = code4(i).Width
                kartaH(i + 37) = code4(i).Height
                kartaF(i + 37) = code4(i).Font.Size
            Next

            For i = 0 To 1
                kartaL(i + 49) = code5(i).Left
                kartaT(i + 49) = code5(i).Top
                kartaW(i + 49) = code5(i).Width
                kartaH(i + 49) = code5(i).Height
                kartaF(i + 49) = code5(i).Font.Size
            Next

            For i = 0 To 2
                kartaL(i + 51) = code6(i).Left
                kartaT(i + 51) = code6(i).Top
                kartaW(i + 51) = code6(i).Width
                kartaH(i + 51) = code6(i).Height
                kartaF(i + 51) = code6(i).Font.Size
            Next

            For i = 0 To 4
                kartaL(i + 54) = code7(i).Left
                kartaT(i + 54) = code7(i).Top
                kartaW(i + 54) = code7(i).Width
                kartaH(i + 54) = code7(i).Height
                kartaF(i + 54) = code7(i).Font.Size
            Next

            For i = 0 To 14
                kartaL(i + 59) = code8(i).Left
                kartaT(i + 59) = code8(i).Top
                kartaW(i + 59) = code8(i).Width
                kartaH(i + 59) = code8(i).Height
                kartaF(i + 59) = code8(i).Font.Size
            Next

            ' Cleared so later calls do not overwrite the values already stored.
            blokuj = False

        End If

    End Sub

    ''' <summary>
    ''' Intersects each interval ela(i)..elb(i), i = 1..ik, with each elc(j)..eld(j), j = 1..jk, and
    ''' replaces the a/b list with the overlaps. Each overlap carries elcprim/eldprim from its c/d
    ''' interval. The early Exit For assumes ela ascends: once an a-interval starts after eld(j), no
    ''' later one can overlap it.
    ''' </summary>
    Private Sub wynikujPrzedziały()
        ' Any runtime error, such as an index past the array bounds when there are too many
        ' overlaps, jumps to the message at l1. In that case ik keeps its old value.
        On Error GoTo l1

        Dim i, j As Int16

        k = 0

        ' With no c/d intervals there is nothing to intersect, so the a/b list becomes empty.
        If jk = 0 Then
            ik = 0
            Exit Sub
        End If

        ' Przeskanowanie przedziałów i podzakresów
        For j = 1 To jk
            For i = 1 To ik
                If ela(i) > eld(j) Then Exit For
                ' An a-interval ending before elc(j) cannot overlap, so it is skipped, but later
                ' a-intervals are still checked.
                If elb(i) < elc(j) Then GoTo L
                k = k + 1
                ' The overlap runs from the later start to the earlier end. Example: a = 10..20
                ' and c/d = 15..25 give ela(10) <= elc(15) and eld(25) > elb(20), so elep = 15 and
                ' elek = 20.
                If ela(i) <= elc(j) Then
                    If eld(j) <= elb(i) Then
                        elep(k) = elc(j)
                        elek(k) = eld(j)
                    Else
                        elep(k) = elc(j)
                        elek(k) = elb(i)
                    End If
                Else
                    If eld(j) <= elb(i) Then
                        elep(k) = ela(i)
                        elek(k) = eld(j)
                    Else
                        elep(k) = ela(i)
                        elek(k) = elb(i)
                    End If
                End If
                elceprim(k) = elcprim(j)
                eldeprim(k) = eldprim(j)
L:
            Next
        Next

        ' Scalenie przedziałów bez pozostawienia przerw
        For j = 1 To k
            ' A VB For loop evaluates its upper bound once, so lowering k below does not shorten
            ' the loop; this test stops it at the live count.
            If j > k Then Exit For
            ' Overlaps whose ends differ by 0.0002 or less are dropped and the list is closed up.
            ' Survivors are copied back at their current index, which never runs ahead of the read
            ' position in elep/elek.
            If System.Math.Abs(elep(j) - elek(j)) > 0.0002 Then
                ela(j) = elep(j)
                elb(j) = elek(j)
                elcprim(j) = elceprim(j)
                eldprim(j) = eldeprim(j)
            Else
                For i = j To k - 1
                    elep(i) = elep(i + 1)
                    elek(i) = elek(i + 1)
                    elceprim(i) = elceprim(i + 1)
                    eldeprim(i) = eldeprim(i + 1)
                Next
                ' Stepping j back re-examines the entry just shifted into position j.
                j = j - 1
                k = k - 1
            End If
        Next

        ik = k

        Exit Sub
l1:
        MsgBox("Przepełniona tablica pośrednia, zmniejsz zakres czasowy, dodaj poprzedzające elementy analizy lub zmień władztwo, jeśli jest ono aktywne", MsgBoxStyle.Exclamation, "Badanie przedziałów czasowych")
    End Sub

    ''' <summary>
    ''' Appends one "start - end" line per interval to txtKolko. Each bound is loaded into jd, then
    ''' datakal(5) and datybiez run before databiez is read, with dete first only when unic is 1.
    ''' When elekrok is 10 it reads elep/elek from offset num1 + 1, otherwise elc/eld from 1. Both
    ''' cases count to jk.
    ''' </summary>
    Private Sub wyświetlPrzedziały()
        Dim i As Int16

        For i = 1 To jk

            If elekrok <> 10 Then
                jd = elc(i)
            Else
                jd = elep(i + num1)
            End If
            If unic = 1 Then dete()
            datakal(5)
            datybiez()

            txtKolko.Text = txtKolko.Text & " " & databiez & " - "

            If elekrok <> 10 Then
                jd = eld(i)
            Else
                jd = elek(i + num1)
            End If
            If unic = 1 Then dete()
            datakal(5)
            datybiez()

            txtKolko.Text = txtKolko.Text & databiez & vbNewLine

            ' Refreshing after each line shows the list as it grows rather than only when the loop
            ' ends.
            txtKolko.Refresh()
        Next

    End Sub

    ''' <summary>
    ''' Restores jd, y, m, d, g, f and sc from their pam copies.
    ''' </summary>
    Private Sub ZacznijErekcje()

        jd = jdpam
        y = ypam
        m = mpam
        d = dpam
        g = gpam
        f = fpam
        sc = scpam

    End Sub

    ''' <summary>
    ''' Unchecks chk1–chk11 only in period mode (blok = 0), since in the other mode ustawElekcje
    ''' forces chk1–chk9 on. chk0 is never cleared here.
    ''' </summary>
    Private Sub zerujChk()

        If blok = 0 Then

            chk1.Checked = False
            chk2.Checked = False
            chk3.Checked = False
            chk4.Checked = False
            chk5.Checked = False
            chk6.Checked = False
            chk7.Checked = False
            chk8.Checked = False
            chk9.Checked = False
            chk10.Checked = False
            chk11.Checked = False


        End If

    End Sub

    ''' <summary>
    ''' Replaces the ele intervals in ela/elb with the gaps between them inside jdpam..jd3. The
    ''' intervals must ascend and lie within that range, and the arrays need one slot past ele. When
    ''' the first interval starts exactly at jdpam, gaps are taken forward. A trailing gap ending at
    ''' jd3 is added if the last interval ends early; otherwise the count drops by one. Example:
    ''' range 0..100 with 0..10 and 30..50 gives 10..30 and 50..100.
    ''' </summary>
    Private Sub ZmienEleAB()
        Dim i As Int16
        If ela(1) = jdpam Then
            If elb(ele) < jd3 Then
                ela(ele + 1) = jd3
            Else
                ele = ele - 1
            End If
            For i = 1 To ele
                ela(i) = elb(i)
                elb(i) = ela(i + 1)
            Next
        Else
            ' Otherwise the first gap starts at jdpam. elb(0) is set to jdpam to act as the end
            ' before the first interval, and the loop runs downward so elb(i - 1) is read before
            ' it is overwritten. Example: range 0..100 with 20..40 and 60..100 gives 0..20 and
            ' 40..60.
            elb(0) = jdpam
            If elb(ele) < jd3 Then
                ele = ele + 1
                ela(ele) = jd3
            End If
            For i = ele To 1 Step -1
                elb(i) = ela(i)
                ela(i) = elb(i - 1)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Does the same gap transformation on elc/eld, sharing the counter ele with ZmienEleAB. An
    ''' empty list (ele = 0) becomes the single interval jdpam..jd3.
    ''' </summary>
    Private Sub ZmienEleCD()
        Dim i As Int16
        If ele = 0 Then
            ele = 1
            elc(1) = jdpam
            eld(1) = jd3
        ElseIf elc(1) = jdpam Then
            If eld(ele) < jd3 Then
                elc(ele + 1) = jd3
            Else
                ele = ele - 1
            End If
            For i = 1 To ele
                elc(i) = eld(i)
                eld(i) = elc(i + 1)
            Next
        Else
            eld(0) = jdpam
            If eld(ele) < jd3 Then
                ele = ele + 1
                elc(ele) = jd3
            End If
            For i = ele To 1 Step -1
                eld(i) = elc(i)
                elc(i) = eld(i - 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Places the window at the parent's top-left corner and sizes it from frmAstrolog. When lupka
    ''' is False the parent is first set to 1010 x 710, which gives this form 990 x 667.
    ''' </summary>
    Private Sub frmElekcja_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0

        forma = "Elekcja"
        liczSekundy = False

        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43

        ' Scales are relative to the 990 x 667 base, and skalaF takes the smaller of the two.
        ' Example: 1490 x 1000 gives skalaX ≈ 1.505, skalaY ≈ 1.499 and skalaF ≈ 1.499.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If


    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub FrmElekcja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog

        forma = "Elekcja"
        kolform = 1
        skalaFormy = lupka
        liczSekundy = False
        horoskop = ""

        ' When wybraneTlo is the (64,64,64) gray, the background image is removed; any other
        ' choice gets a (32,32,32) back colour instead.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing

        Else
            Me.BackColor = Color.FromArgb(32, 32, 32)

        End If

        WczytajTlo()

        panKolko.BackColor = kolorTla
        panKolko.ForeColor = atrament

        txtData.BackColor = wybraneDane
        txtData.ForeColor = wybraneDane_tekst
        txtKolko.BackColor = wybraneDane
        txtKolko.ForeColor = wybraneDane_tekst
        txtCzas.BackColor = wybraneDane
        txtCzas.ForeColor = wybraneDane_tekst
        txtAnaliza.BackColor = wybraneDane
        txtAnaliza.ForeColor = wybraneDane_tekst

        ' syt 1–7 picks the situation button in the same order as the code array in
        ' wczytajDaneLocal; any other value leaves the designer default. syt is set back to 1
        ' below, after the button has been chosen.
        If syt = 1 Then
            optŚlub.Checked = True
        ElseIf syt = 2 Then
            optSąd.Checked = True
        ElseIf syt = 3 Then
            optDom.Checked = True
        ElseIf syt = 4 Then
            optAuto.Checked = True
        ElseIf syt = 5 Then
            optPrzeprowadzka.Checked = True
        ElseIf syt = 6 Then
            optFirma.Checked = True
        ElseIf syt = 7 Then
            optOperacja.Checked = True
        End If

        If optDzień.Checked Then
            cmdNastępny.Text = "Następny dzień"
        ElseIf optDni.Checked Then
            cmdNastępny.Text = "Następny tydzień"
        ElseIf optMiesiąc.Checked Then
            cmdNastępny.Text = "Następny miesiąc"
        End If

        ' ustawElekcje must run after the situation and step buttons are set because it reads
        ' them; wczytajDaneLocal runs last.
        orb = 2
        syt = 1
        znaczek = 1
        ustawElekcje()

        wczytajDaneLocal()

    End Sub

    ''' <summary>
    ''' Hides the parent before closing this form, then calls wczytajMenu(1) with horoskop already
    ''' set to "menu" and ctr cleared.
    ''' </summary>
    Private Sub cmdMenu_Click(sender As Object, e As EventArgs) Handles cmdMenu.Click
        ctr = 0

        horoskop = "menu"
        frmAstrolog.Hide()
        Me.Close()
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO"
        wczytajMenu(1)
    End Sub

    ''' <summary>
    ''' Each criteria handler rebuilds through ustawElekcje, then recomputes fraWspółwładcy and
    ''' fraZnaki. In period mode the fraZnaki formula gives the same result as ustawElekcje. It is
    ''' not gated by optOkres, though, so in the other mode it can enable fraZnaki, which
    ''' ustawElekcje leaves untouched there.
    ''' </summary>
    Private Sub chk0_CheckedChanged(sender As Object, e As EventArgs) Handles chk0.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk1_CheckedChanged(sender As Object, e As EventArgs) Handles chk1.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk2_CheckedChanged(sender As Object, e As EventArgs) Handles chk2.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk3_CheckedChanged(sender As Object, e As EventArgs) Handles chk3.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk4_CheckedChanged(sender As Object, e As EventArgs) Handles chk4.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk5_CheckedChanged(sender As Object, e As EventArgs) Handles chk5.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
    End Sub

    Private Sub chk6_CheckedChanged(sender As Object, e As EventArgs) Handles chk6.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
        ' Turning chk6 on while optWłasne is selected switches the scheme to optPodwójne.
        If chk6.Checked And optWłasne.Checked Then optPodwójne.Checked = True
    End Sub

    Private Sub chk7_CheckedChanged(sender As Object, e As EventArgs) Handles chk7.CheckedChanged
        ustawElekcje()
        fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked _
            Or chk6.Checked And optFirma.Checked Or chk10.Checked _
            Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
        fraZnaki.Enabled = optFirma.Checked And chk7.Checked _
            Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)

    End Sub


End Class
