' Filters the current selection of person records by one search condition chosen on the form. The
' matches are written to a new file, which then replaces the selection, so repeated searches
' narrow the set further. The handler first checks the inputs for the chosen option and turns the
' radio buttons into codes: i for the planet, j for the house, l for the second planet or the
' sign, and k for the aspect. It also builds the range bounds x0 and y0 and the caption wyraz. It
' then reads each 270-byte record of selekt.dat through SelNum and scores it into kryt. Only
' records with kryt equal to 1 are copied to roboczy.dat, which is swapped in as the new
' selekt.dat and shown in dgvOsoby and ToolStripOsoby.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    Private Sub cmdSzukaj_Click(sender As Object, e As EventArgs) Handles cmdSzukaj.Click

        ' Only the options whose data they need are checked up front, and each failure returns
        ' before any file is touched. Aspect searches (opt7, opt8) need a positive orb here, and
        ' the aspect block below also rejects orbs over 12.
        If opt7.Checked Or opt8.Checked Then
            If txtOrb.Value <= 0.0 Then
                Beep()
                MsgBox("Wpisz orb", MsgBoxStyle.Exclamation, "Szukanie aspektów")
                frmAstrolog.Width = 1200
                txtOrb.Focus()
                Exit Sub
            End If
        ElseIf opt3.Checked Or opt6.Checked Then 'OD
            If txtEkliptykaStopnie1.Text = "" Then
                Beep()
                MsgBox("Wpisz położenie początkowe na ekliptyce", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaStopnie1.Text = ""
                Exit Sub
            ElseIf txtEkliptykaMinuty1.Text = "" Then
                Beep()
                MsgBox("Wpisz położenie początkowe na ekliptyce", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaMinuty1.Text = ""
                Exit Sub
            ElseIf txtEkliptykaStopnie2.Text = "" Then
                Beep()
                MsgBox("Wpisz położenie końcowe na ekliptyce", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaStopnie2.Text = ""
                Exit Sub
            ElseIf txtEkliptykaMinuty2.Text = "" Then
                Beep()
                MsgBox("Wpisz położenie końcowe na ekliptyce", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaMinuty2.Text = ""
                Exit Sub
            ElseIf txtEkliptykaZnak1.Text = "" Then
                MsgBox("Wybierz początkowy znak zodiaku", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaZnak1.Focus()
                Exit Sub
            ElseIf txtEkliptykaZnak2.Text = "" Then
                MsgBox("Wybierz końcowy znak zodiaku", 48, "Szukanie położenia na ekliptyce")
                frmAstrolog.Width = 1200
                txtEkliptykaZnak2.Focus()
                Exit Sub
            End If
        ElseIf opt12.Checked Then
            If txtData1.Text = "" Then
                Beep()
                MsgBox("Wpisz datę początkową", 48, "Szukanie daty")
                frmAstrolog.Width = 1200
                txtData1.Focus()
                Exit Sub
            ElseIf txtData2.Text = "" Then
                Beep()
                MsgBox("Wpisz datę końcową", 48, "Szukanie daty")
                frmAstrolog.Width = 1200
                txtData2.Focus()
                Exit Sub
            End If
        ElseIf opt13.Checked Then
            If txtCzas1.Text = "" Then
                Beep()
                MsgBox("Wpisz godzinę początkową", 48, "Szukanie daty")
                frmAstrolog.Width = 1200
                txtCzas1.Focus()
                Exit Sub
            ElseIf txtCzas2.Text = "" Then
                Beep()
                MsgBox("Wpisz godzinę końcową", 48, "Szukanie daty")
                frmAstrolog.Width = 1200
                txtCzas2.Focus()
                Exit Sub
            End If
        End If

        ' Planet codes run 1 to 12 in the order of these buttons. Code 0, "Planeta", means any
        ' planet, which makes every loop below try planets 1 to 12 in turn.
        If fraPlaneta.Enabled = True Then
            If optPlaneta1.Checked = True Then
                wyraz1 = "Słońce" : i = 1
            ElseIf optPlaneta2.Checked = True Then
                wyraz1 = "Księżyc" : i = 2
            ElseIf optPlaneta3.Checked = True Then
                wyraz1 = "Merkury" : i = 3
            ElseIf optPlaneta4.Checked = True Then
                wyraz1 = "Wenus" : i = 4
            ElseIf optPlaneta5.Checked = True Then
                wyraz1 = "Mars" : i = 5
            ElseIf optPlaneta6.Checked = True Then
                wyraz1 = "Ceres" : i = 6
            ElseIf optPlaneta7.Checked = True Then
                wyraz1 = "Jowisz" : i = 7
            ElseIf optPlaneta8.Checked = True Then
                wyraz1 = "Saturn" : i = 8
            ElseIf optPlaneta9.Checked = True Then
                wyraz1 = "Uran" : i = 9
            ElseIf optPlaneta10.Checked = True Then
                wyraz1 = "Neptun" : i = 10
            ElseIf optPlaneta11.Checked = True Then
                wyraz1 = "Pluton" : i = 11
            ElseIf optPlaneta12.Checked = True Then
                wyraz1 = "Eris" : i = 12
            ElseIf optPlanetaD.Checked = True Then
                wyraz1 = "Planeta" : i = 0
            End If
        End If

        ' The chosen house is kept as text for the caption and converted into the numeric j right
        ' after.
        If fraDom.Enabled = True Then
            If optDom1.Checked = True Then
                wyraz2 = "1"
            ElseIf optDom2.Checked = True Then
                wyraz2 = "2"
            ElseIf optDom3.Checked = True Then
                wyraz2 = "3"
            ElseIf optDom4.Checked = True Then
                wyraz2 = "4"
            ElseIf optDom5.Checked = True Then
                wyraz2 = "5"
            ElseIf optDom6.Checked = True Then
                wyraz2 = "6"
            ElseIf optDom7.Checked = True Then
                wyraz2 = "7"
            ElseIf optDom8.Checked = True Then
                wyraz2 = "8"
            ElseIf optDom9.Checked = True Then
                wyraz2 = "9"
            ElseIf optDom10.Checked = True Then
                wyraz2 = "10"
            ElseIf optDom11.Checked = True Then
                wyraz2 = "11"
            ElseIf optDom12.Checked = True Then
                wyraz2 = "12"
            End If
            j = CByte(wyraz2)
        End If

        ' In aspect searches l codes the second body: 1 to 12 as for i, plus 13 and 14. Otherwise,
        ' when the zodiac frame is enabled, l codes a sign from 1 to 12.
        If opt7.Checked Or opt8.Checked Then
            If optPlaneta1a.Checked = True Then
                wyraz3 = "Słońca" : l = 1
            ElseIf optPlaneta2a.Checked = True Then
                wyraz3 = "Księżyca" : l = 2
            ElseIf optPlaneta3a.Checked = True Then
                wyraz3 = "Merkurego" : l = 3
            ElseIf optPlaneta4a.Checked = True Then
                wyraz3 = "Wenus" : l = 4
            ElseIf optPlaneta5a.Checked = True Then
                wyraz3 = "Marsa" : l = 5
            ElseIf optPlaneta6a.Checked = True Then
                wyraz3 = "Ceres" : l = 6
            ElseIf optPlaneta7a.Checked = True Then
                wyraz3 = "Jowisza" : l = 7
            ElseIf optPlaneta8a.Checked = True Then
                wyraz3 = "Saturna" : l = 8
            ElseIf optPlaneta9a.Checked = True Then
                wyraz3 = "Urana" : l = 9
            ElseIf optPlaneta10a.Checked = True Then
                wyraz3 = "Neptuna" : l = 10
            ElseIf optPlaneta11a.Checked = True Then
                wyraz3 = "Plutona" : l = 11
            ElseIf optPlaneta12a.Checked = True Then
                wyraz3 = "Eris" : l = 12
            ElseIf optAsc.Checked = True Then
                wyraz3 = "Ascendentu" : l = 13
            ElseIf optMC.Checked = True Then
                wyraz3 = "Medium Coeli" : l = 14
            End If

            ' When opt7 is set and the same planet is picked on both sides, the search stops with
            ' just a beep, because a planet cannot be compared with itself.
            If opt7.Checked = True And i = l Then Beep() : Exit Sub
        ElseIf fraZodiak.Enabled = True Then
            If optBar.Checked = True Then
                wyraz3 = "Barana" : l = 1
            ElseIf optByk.Checked = True Then
                wyraz3 = "Byka" : l = 2
            ElseIf optBli.Checked = True Then
                wyraz3 = "Bliźniąt" : l = 3
            ElseIf optRak.Checked = True Then
                wyraz3 = "Raka" : l = 4
            ElseIf optLew.Checked = True Then
                wyraz3 = "Lwa" : l = 5
            ElseIf optPan.Checked = True Then
                wyraz3 = "Panny" : l = 6
            ElseIf optWag.Checked = True Then
                wyraz3 = "Wagi" : l = 7
            ElseIf optSko.Checked = True Then
                wyraz3 = "Skorpiona" : l = 8
            ElseIf optStr.Checked = True Then
                wyraz3 = "Strzelca" : l = 9
            ElseIf optKoz.Checked = True Then
                wyraz3 = "Koziorożca" : l = 10
            ElseIf optWod.Checked = True Then
                wyraz3 = "Wodnika" : l = 11
            ElseIf optRyb.Checked = True Then
                wyraz3 = "Ryb" : l = 12
            End If
        End If

        ' k codes the aspect: 1 to 7 are single aspects, 0 means any of them, and 8 and 9 each
        ' test a fixed set of three angles in the scan below.
        If fraAspekty.Enabled = True Then
            If optKoniunkcja.Checked = True Then
                wyraz4 = "koniunkcji" : k = 1
            ElseIf optPolsekstyl.Checked = True Then
                wyraz4 = "półsekstylu" : k = 2
            ElseIf optSekstyl.Checked = True Then
                wyraz4 = "sekstylu" : k = 3
            ElseIf optKwadratura.Checked = True Then
                wyraz4 = "kwadraturze" : k = 4
            ElseIf optTrygon.Checked = True Then
                wyraz4 = "trygonie" : k = 5
            ElseIf optKwinkunks.Checked = True Then
                wyraz4 = "kwinkunksie" : k = 6
            ElseIf optOpozycja.Checked = True Then
                wyraz4 = "opozycji" : k = 7
            ElseIf optDowolny.Checked = True Then
                wyraz4 = "aspekcie" : k = 0
            ElseIf optPozytywny.Checked = True Then
                wyraz4 = "asp.pozyt." : k = 8 'dolnobok trygony
            ElseIf optNegatywny.Checked = True Then
                wyraz4 = "asp.negat." : k = 9 ' dolnobok póltery
            End If
        End If

        'ZAKRES NA EKLIPTYCE
        If txtEkliptykaZnak1.Enabled = True Then
            ' Builds the range ends in degrees. For example, 15 degrees 30 minutes with x1 = 2
            ' gives 15 + 0.5 + 30 = 45.5.
            x0 = txtEkliptykaStopnie1.Value + txtEkliptykaMinuty1.Value / 60 + 30 * (x1 - 1)
            y0 = txtEkliptykaStopnie2.Value + txtEkliptykaMinuty2.Value / 60 + 30 * (y1 - 1)

        End If

        'ASPEKTY
        If fraAspekty.Enabled = True Then
            ' An orb of exactly 0 or above 12 is replaced with 2 and the search is aborted, so the
            ' user must press the button again.
            If txtOrb.Value = 0.0 Or txtOrb.Value > 12.0 Then
                Beep() : txtOrb.Value = 2
                Exit Sub
            End If

            ' CShort rounds the orb to whole degrees, using banker's rounding, so 2.5 becomes 2.
            z1 = CShort(txtOrb.Value)
            ' CShort(True) is -1, so for k > 1 the window is 30(k-1) ± orb. For example, k = 4
            ' with orb 5 gives 85 to 95, while k = 1 gives 0 to 5, because the separation is never
            ' negative.
            x0 = (30 * (k - 1)) + z1 * CShort(k > 1)
            y0 = 30 * (k - 1) + z1
        End If

        If opt1.Checked = True Then
            chk1.Checked = True
            wyraz = wyraz1 & " w znaku " & wyraz3
            ' Each sign spans 30 degrees. For example, l = 3 gives a window from 60 to 90, with 90
            ' itself excluded by the strict test below.
            x0 = 30 * (l - 1) : y0 = 30 * (l)

        ElseIf opt2.Checked = True Then
            chk2.Checked = True
            wyraz = wyraz1 & " w domu " & wyraz2

        ElseIf opt3.Checked = True Then ' OD
            chk3.Checked = True
            ' Degrees are truncated with Int. The minutes are shown as a two-character slice of ng
            ' taken at position 2 × minutes + 1.
            wyraz = wyraz1 & " w zakresie " & Str(Int(x0)) & "°" & Mid$(ng, CByte(2 * txtEkliptykaMinuty1.Value + 1), 2) & "'  - " & Str(Int(y0)) & "°" & Mid$(ng, CByte(2 * txtEkliptykaMinuty2.Value + 1), 2) & "'"

        ElseIf opt4.Checked = True Then
            chk4.Checked = True
            wyraz = wyraz1 & " w retrogradacji"

        ElseIf opt5.Checked = True Then
            chk5.Checked = True
            wyraz = "Wierzchołek domu " & wyraz2 & " w znaku " & wyraz3
            ' This uses the same sign window as opt1, but it is later tested against the house
            ' value z2 instead of a planet position.
            x0 = 30 * (l - 1) : y0 = 30 * (l)

        ElseIf opt6.Checked = True Then
            chk6.Checked = True
            wyraz = "Wierzchołek domu " & wyraz2 & " w zakresie " & Str(Int(x0)) & "°" & Mid$(ng, CByte(2 * txtEkliptykaMinuty1.Value + 1), 2) & "'  - " & Str(Int(y0)) & "°" & Mid$(ng, CByte(2 * txtEkliptykaMinuty2.Value + 1), 2) & "'"


        ElseIf opt7.Checked = True Then
            chk7.Checked = True
            wyraz = wyraz1 & " w " & wyraz4 & " do " & wyraz3 & " z dokładnością " & txtOrb.Text & "°"

        ElseIf opt8.Checked = True Then
            ' A comparison person must be chosen, and the prompt text left in the box counts as
            ' empty.
            If txtPorównanie.Text = Nothing Or txtPorównanie.Text = "Imię Nazwisko ze spisu danych" Then
                Beep()
                Exit Sub
            Else
                chk8.Checked = True
                wyraz = wyraz1 & " w " & wyraz4 & " do " & wyraz3 & " osoby : " & Trim(txtPorównanie.Text) & " z dokładnością " & Trim(txtOrb.Text) & "°"
                z1 = CShort(txtOrb.Value)
            End If

        ElseIf opt12.Checked = True Then
            chk12.Checked = True
            ' Both dates are converted through datajul, and the resulting jd values become x0 and
            ' y0, so the scan can compare day numbers instead of calendar fields.
            juld = False
            d = txtData1.Value.Day : m = txtData1.Value.Month : y = txtData1.Value.Year
            wyraz1 = txtData1.Text
            datajul()
            x0 = jd

            d = txtData2.Value.Day : m = txtData2.Value.Month : y = txtData2.Value.Year
            wyraz1 = txtData1.Text
            wyraz2 = txtData2.Text
            datajul()
            y0 = jd
            wyraz = "Data w zakresie " & wyraz1 & " - " & wyraz2

        ElseIf opt13.Checked = True Then
            chk13.Checked = True
            ' Times are turned into minutes since midnight. For example, 22:15 gives 1335.
            x0 = 60 * txtCzas1.Value.Hour + txtCzas1.Value.Minute
            y0 = 60 * txtCzas2.Value.Hour + txtCzas2.Value.Minute
            wyraz1 = txtCzas1.Text : wyraz2 = txtCzas2.Text
            wyraz = "Czas w zakresie " & wyraz1 & " - " & wyraz2

        ElseIf opt14.Checked = True Then
            If txtMiasto1.Text = "" Then
                Beep()
                MsgBox("Wpisz miejscowość", 48, "Szukanie miejscowości")
                txtMiasto1.Focus()
                Exit Sub
            End If
            chk14.Checked = True
            wyraz = "Miejscowość: " & txtMiasto1.Text

        ElseIf opt15.Checked = True Then
            If txtPanstwo1.Text = "" Then
                Beep()
                MsgBox("Wpisz państwo", 48, "Szukanie państwa")
                txtPanstwo1.Focus()
                Exit Sub
            End If
            chk15.Checked = True
            wyraz = "Państwo: " & txtPanstwo1.Text

        ElseIf opt11.Checked = True Then
            chk11.Checked = True
            ' Input is matched without regard to case and stored back in lower case, because the
            ' record test later compares plec exactly. An unknown letter clears the box and stops.
            If LCase(txtPlec1.Text) = "m" Then txtPlec1.Text = "m" : wyraz = "mężczyzna" : GoTo 321
            If LCase(txtPlec1.Text) = "k" Then txtPlec1.Text = "k" : wyraz = "kobieta" : GoTo 321
            If LCase(txtPlec1.Text) = "n" Then txtPlec1.Text = "n" : wyraz = "nieokreślona" : GoTo 321
            txtPlec1.Text = ""
            Beep()
            MsgBox("Wpisz płeć", 48, "Szukanie płci")
            txtPlec1.Focus()
            Exit Sub
321:        wyraz = "Płeć: " & wyraz

        ElseIf opt9.Checked = True Then
            If txtImie1.Text = "" Then
                Beep()
                MsgBox("Wpisz imię", 48, "Szukanie imienia")
                txtImie1.Focus()
                Exit Sub
            End If
            chk9.Checked = True
            wyraz = "Imię: " & txtImie1.Text

        ElseIf opt10.Checked = True Then
            If txtNazwisko1.Text = "" Then
                Beep()
                MsgBox("Wpisz nazwisko", 48, "Szukanie nazwiska")
                txtNazwisko1.Focus()
                Exit Sub
            End If
            chk10.Checked = True
            wyraz = "Nazwisko: " & txtNazwisko1.Text
        End If
        ' The caption is added to the list of conditions before scanning, and it stays there even
        ' if nothing matches.
        cboWarunki.Items.Add(wyraz)
        Cursor = Cursors.WaitCursor

        Dim roboczy As OsobyInfo
        roboczyNum = CByte(FreeFile())
        ' roboczy.dat collects the matches, using the same 270-byte record length as selekt.dat,
        ' so a record can be copied back unchanged.
        FileOpen(roboczyNum, Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, RecordLength:=270)
        ' The record count is the file length divided by 270. An empty selection closes both
        ' files, resets SelNum and leaves without scanning.
        LastRecord = CShort(FileSystem.FileLen(Application.StartupPath & "\selekt.dat") / 270)
        If LastRecord = 0 Then
            Beep()
            FileClose(roboczyNum)
            FileClose(SelNum)
            SelNum = 0
            MsgBox("Nie znaleziono osoby spełniającej wybrane warunki wyszukiwania", 48, "Wyszukiwanie danych ")
            frmAstrolog.Width = 1210
            Cursor = Cursors.Default
            Exit Sub
        End If
        dgvOsoby.Rows.Clear()
        ToolStripOsoby.Items.Clear()
        CurrentRecord = 1
        ' recnum is the next free slot in roboczy.dat, so after the loop it equals the number of
        ' matches plus 1.
        recnum = 1
        spis2 = CStr("")
        While CurrentRecord <= LastRecord

            ' Records are read by number from the still-open selection file and cast to OsobyInfo.
            ' The scoring below reads Selekt through the helper routines.
            FileGet(SelNum, objSel, CurrentRecord)
            Selekt = CType(objSel, OsobyInfo)

            If opt1.Checked = True Then
                ' With i = 0 every planet is tried until one scores. i is then set back to 0 so
                ' that the next record again tries all planets, because the helpers read the
                ' shared i.
                If i = 0 Then
                    i = 1
                    While i <= 12
                        ObliczStopniePlanety()
                        ' CShort of a true comparison is -1, so subtracting it adds 1 to kryt for
                        ' each hit.
                        kryt -= CShort(x2 >= x0 And x2 < y0)                 'planeta
                        If kryt = 1 Then Exit While
                        i += 1
                    End While
                    i = 0
                Else
                    ObliczStopniePlanety()
                    kryt -= CShort(x2 >= x0 And x2 < y0)
                End If
            ElseIf opt2.Checked = True Then
                ' The house bounds x3 and y3 are filled once per record, before the planet loop.
                ObliczStopnieDomu()
                If i = 0 Then
                    i = 1
                    While i <= 12
                        ObliczStopniePlanety()
                        ' Each product is 1 only when its case applies and the planet lies inside.
                        ' When x3 > y3 the house wraps past 0°. For example, x3 = 350 and y3 = 20
                        ' match x2 = 5.
                        kryt += (CShort(x3 < y3) * CShort(x2 >= x3 And x2 < y3)) _
                        + (CShort(x3 > y3) * CShort(x2 < y3 Or x2 > x3)) _
                        + (CShort(x3 = y3) * CShort(x2 = x3))                 'planeta
                        If kryt = 1 Then Exit While
                        i += 1
                    End While
                    i = 0
                Else
                    ObliczStopniePlanety()
                    kryt += (CShort(x3 < y3) * CShort(x2 >= x3 And x2 < y3)) _
                        + (CShort(x3 > y3) * CShort(x2 < y3 Or x2 > x3)) _
                        + (CShort(x3 = y3) * CShort(x2 = x3)) 'planeta
                End If
            ElseIf opt3.Checked = True Then ' Od
                If i = 0 Then
                    i = 1
                    While i <= 12
                        ObliczStopniePlanety()
                        ' This is the same three-case range test as for houses, applied to the
                        ' user's range, so a range such as 350° to 10° wraps through 0°.
                        kryt += (CShort(x0 < y0) * CShort(x2 >= x0 And x2 < y0)) _
                        + (CShort(x0 > y0) * CShort(x2 < y0 Or x2 > x0)) _
                        + (CShort(x0 = y0) * CShort(x2 = x0))  'planeta
                        If kryt = 1 Then Exit While
                        i += 1
                    End While
                    i = 0
                Else
                    ObliczStopniePlanety()
                    kryt += (CShort(x0 < y0) * CShort(x2 >= x0 And x2 < y0)) _
                        + (CShort(x0 > y0) * CShort(x2 < y0 Or x2 > x0)) _
                        + (CShort(x0 = y0) * CShort(x2 = x0))      'planeta
                End If

            ElseIf opt4.Checked = True Then
                If i = 0 Then
                    ' The retrograde scan starts at planet code 3, so codes 1 and 2 (Słońce,
                    ' Księżyc) are never tested.
                    i = 3
                    While i <= 12
                        SprawdzRetro()
                        kryt -= CShort(znaczek = "R")
                        If kryt = 1 Then Exit While
                        i += 1
                    End While
                    i = 0
                Else
                    SprawdzRetro()
                    kryt -= CShort(znaczek = "R")
                End If

            ElseIf opt5.Checked = True Then
                ' z2 is read after ObliczStopnieDomu and tested against the sign window built for
                ' opt5.
                ObliczStopnieDomu()
                kryt -= CShort(z2 >= x0 And z2 < y0)

            ElseIf opt6.Checked = True Then 'Od
                ObliczStopnieDomu()
                ' This mirrors the opt3 wrap test with z2, except that in the wrapped case z2
                ' equal to x0 also matches.
                kryt += (CShort(x0 < y0) * CShort(z2 >= x0 And z2 < y0)) _
                + (CShort(x0 > y0) * CShort(z2 < y0 Or z2 >= x0)) _
                + (CShort(x0 = y0) * CShort(z2 = x0))

            ElseIf opt7.Checked = True Or opt8.Checked Then
                ' The reference position y2 is obtained once per record, and each tested planet's
                ' x2 is then measured against it.
                If opt7.Checked = True Then
                    ObliczStopniePlanety2() 'wzorzec
                ElseIf opt8.Checked = True Then
                    ObliczStopniePlanety3()
                End If
                If i = 0 Then
                    i = 1
                    While i <= 12
                        ' Under opt7 the planet that is the reference itself is skipped. Under
                        ' opt8 the other person's same planet is still compared.
                        If Not (opt7.Checked = True And i = l) Then
                            ObliczStopniePlanety()
                            x2 = x2 - y2
                            ' This folds the difference into 0 to 360 and then into 0 to 180. For
                            ' example, 10 - 350 = -340 becomes 20.
                            x2 = x2 - 360 * Int(x2 / 360)
                            If x2 > 180 Then x2 = 360 - x2
                            ' Single aspects use the x0 and y0 windows computed before the scan,
                            ' which stay valid because only k values of 0, 8 and 9 overwrite them.
                            If k > 0 And k < 8 Then '1-7
                                kryt -= CShort(x2 >= x0 And x2 < y0)
                            ElseIf k = 0 Then
                                Dim j As Integer = 1
                                While j <= 7
                                    ' j steps through multiples of 30°. j=1 gives 0 to orb, j from
                                    ' 2 to 6 gives 30(j-1)±orb, and j=7 gives 180-orb to 180. x0 and y0 are overwritten
                                    ' here, so they are rebuilt for every planet and record.
                                    x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                                    y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                                    kryt -= CShort(x2 >= x0 And x2 < y0) 'plus
                                    If kryt = 1 Then
                                        Exit While
                                    End If
                                    j += 1
                                End While
                            ElseIf k = 8 Then
                                ' j = 2, 3 and 5 test 30°, 60° and 120° within the orb, and j = 4
                                ' (90°) is skipped.
                                Dim j As Integer = 2
                                While j <= 5
                                    If j <> 4 Then
                                        x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                                        y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                                        kryt -= CShort(x2 >= x0 And x2 < y0) 'plus
                                        If kryt = 1 Then
                                            Exit While
                                        End If
                                    End If
                                    j += 1
                                End While
                            ElseIf k = 9 Then
                                ' j = 4, 6 and 7 test 90°, 150° and 180° within the orb, and j = 5
                                ' (120°) is skipped. For j = 7 the window runs from 180 - orb up
                                ' to 180, with 180 itself excluded.
                                Dim j As Integer = 4
                                While j <= 7
                                    If j <> 5 Then
                                        x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                                        y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                                        kryt -= CShort(x2 >= x0 And x2 < y0) 'plus
                                        If kryt = 1 Then
                                            Exit While
                                        End If
                                    End If
                                    j += 1
                                End While
                            End If
                            ' A hit in the inner angle loop also ends the planet loop, so kryt
                            ' stays at 1.
                            If kryt = 1 Then
                                Exit While
                            End If
                        End If
                        i += 1
                    End While
                    i = 0
                Else
                    ' A single chosen planet gets the same fold and aspect tests without the outer
                    ' loop.
                    ObliczStopniePlanety()
                    x2 = x2 - y2
                    x2 = x2 - 360 * Int(x2 / 360)
                    If x2 > 180 Then x2 = 360 - x2
                    If k > 0 And k < 8 Then
                        kryt -= CShort(x2 >= x0 And x2 < y0)
                    ElseIf k = 0 Then
                        Dim j As Byte = 1
                        While j <= 7
                            x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                            y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                            kryt -= CShort(x2 >= x0 And x2 < y0)
                            If kryt = 1 Then
                                Exit While
                            End If
                            j += 1
                        End While
                    ElseIf k = 8 Then
                        Dim j As Byte = 2
                        While j <= 5
                            If j <> 4 Then
                                x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                                y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                                kryt -= CShort(x2 >= x0 And x2 < y0)
                                If kryt = 1 Then
                                    Exit While
                                End If
                            End If
                            j += 1
                        End While
                    ElseIf k = 9 Then
                        Dim j As Byte = 4
                        While j <= 7
                            If j <> 5 Then
                                x0 = 30 * (j - 1) + z1 * CShort(j > 1)
                                y0 = 30 * (j - 1) - z1 * CShort(j < 7)
                                kryt -= CShort(x2 >= x0 And x2 < y0)
                                If kryt = 1 Then
                                    Exit While
                                End If
                            End If
                            j += 1
                        End While
                    End If
                End If
            ElseIf opt12.Checked = True Then '"Data w zakresie"""
                d = Selekt.dzienur : m = Selekt.miesiacur : y = Selekt.rokur
                datajul()
                ' Dates match inclusively on the day numbers from datajul. The later branches
                ' assign kryt directly instead of accumulating into it.
                kryt = -CShort(jd >= x0 And jd <= y0)
            ElseIf opt13.Checked = True Then
                ' Seconds count as a fraction of a minute before CShort rounds the total, so
                ' 10:20:40 gives 621.
                czas = CShort(60 * Val(Selekt.godzinaur) + Val(Selekt.minutyur) + Val(Selekt.sekundyur) / 60)
                ' When the start time is later than the end time the range crosses midnight. For
                ' example, 1320 to 120 matches czas ≥ 1320 or czas ≤ 120.
                If x0 <= y0 Then
                    kryt = -CShort(czas >= x0 And czas <= y0)
                Else
                    kryt = -CShort(czas >= x0 Or czas <= y0)
                End If
            ElseIf opt14.Checked = True Then    'Miasto
                ' Text conditions need an exact match after trimming, so case and inner spaces
                ' matter.
                kryt = -CShort(Trim(Selekt.miasto) = Trim(txtMiasto1.Text))
            ElseIf opt15.Checked = True Then    'Państwo
                kryt = -CShort(Trim(Selekt.panstwo) = Trim(txtPanstwo1.Text))
            ElseIf opt11.Checked = True Then    'Plec
                kryt = -CShort(Trim(Selekt.plec) = Trim(txtPlec1.Text))

            ElseIf opt9.Checked = True Then
                kryt = -CShort(Trim(Selekt.imie) = Trim(txtImie1.Text))
            ElseIf opt10.Checked = True Then
                kryt = -CShort(Trim(Selekt.nazwisko) = Trim(txtNazwisko1.Text))
            End If
            ' In opt8 the compared person's own record is never copied, even when it matches.
            If kryt = 1 And Not (opt8.Checked = True And CurrentRecord = PorownywanyRecord) Then
                With roboczy
                    .nazwisko = Selekt.nazwisko : .imie = Selekt.imie : .plec = Selekt.plec : .dzienur = Selekt.dzienur
                    .miesiacur = Selekt.miesiacur : .rokur = Selekt.rokur : .godzinaur = Selekt.godzinaur : .minutyur = Selekt.minutyur : .sekundyur = Selekt.sekundyur : .miasto = Selekt.miasto : .panstwo = Selekt.panstwo : .stopnieDlug = Selekt.stopnieDlug : .minutyDlug = Selekt.minutyDlug : .dlugGeog = Selekt.dlugGeog : .stopnieSzer = Selekt.stopnieSzer : .minutySzer = Selekt.minutySzer : .szerGeog = Selekt.szerGeog : .strefa = Selekt.strefa : .slonce = Selekt.slonce : .ksiezyc = Selekt.ksiezyc : .merkury = Selekt.merkury : .wenus = Selekt.wenus : .mars = Selekt.mars : .ceres = Selekt.ceres : .jowisz = Selekt.jowisz : .saturn = Selekt.saturn : .uran = Selekt.uran : .neptun = Selekt.neptun : .pluton = Selekt.pluton : .eris = Selekt.eris : .wezel = Selekt.wezel : .lilith = Selekt.lilith : .chiron = Selekt.chiron : .eris = Selekt.eris : .dom1 = Selekt.dom1 : .dom2 = Selekt.dom2 : .dom3 = Selekt.dom3 : .dom4 = Selekt.dom4 : .dom5 = Selekt.dom5 : .dom6 = Selekt.dom6 : .sysdom = Selekt.sysdom : .koment = Selekt.koment : .uni = Selekt.uni
                End With
                ' Matches are packed into consecutive slots starting at 1, keeping their order in
                ' the old selection.
                FilePut(roboczyNum, roboczy, recnum)
                recnum += 1S
            End If
            CurrentRecord += 1S
        End While

        ' Both files are closed before Kill and Rename, so the filtered file takes the place of
        ' the selection. It is then reopened as SelNum for the display and for later searches.
        FileClose(SelNum) : SelNum = 0
        FileClose(roboczyNum) : roboczyNum = 0
        Kill(Application.StartupPath & "\selekt.dat")
        Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\selekt.dat")
        SelNum = CByte(FreeFile())
        FileOpen(SelNum, Application.StartupPath & "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, RecordLength:=270)

        ' The record count is read again from the new file, so the navigator label and the grid
        ' loop reflect the filtered set.
        LastRecord = CShort(FileSystem.FileLen(Application.StartupPath & "\selekt.dat") / 270)
        BindingNavigatorLastIndex.Text = "z {" & LastRecord.ToString & "}"
        For nr As Short = 1 To LastRecord
            FileGet(SelNum, objSel, nr)
            Selekt = CType(objSel, OsobyInfo)
            ' The row number is right-aligned in four characters. It is parsed back with CInt to
            ' index the row it has just added.
            lp = Space(4 - Len(Trim(nr.ToString))) & Trim(nr.ToString)
            ' korygujSpisSelekt runs before the row is built, and its effect on the row is read
            ' through wyraz5 and the Selekt fields.
            korygujSpisSelekt()
            dgvOsoby.Rows.Add(lp, Trim(Selekt.imie), Trim(Selekt.nazwisko), Trim(Selekt.plec), Trim(Selekt.rokur) & "." & Selekt.miesiacur & "." & Selekt.dzienur & " " & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur, Trim(Selekt.miasto), Trim(Selekt.panstwo), Selekt.slonce, Selekt.ksiezyc, Strings.Left(Selekt.merkury, 6), Strings.Left(Selekt.wenus, 6), Strings.Left(Selekt.mars, 6), Strings.Left(Selekt.ceres, 6), Strings.Left(Selekt.jowisz, 6), Strings.Left(Selekt.saturn, 6), Strings.Left(Selekt.uran, 6), Strings.Left(Selekt.neptun, 6), Strings.Left(Selekt.pluton, 6), Strings.Left(Selekt.eris, 6), Selekt.dom1, wyraz5, Selekt.wezel, Selekt.lilith, Strings.Left(Selekt.chiron, 6))
            ' Each row's height is set to 21 scaled by skalaX.
            dgvOsoby.Rows(CInt(lp) - 1).Height = CInt(21.0F * skalaX)
            ToolStripOsoby.Items.Add(Trim(Selekt.nazwisko) & "   " & Trim(Selekt.imie) & "   " & Selekt.dzienur & "." & Selekt.miesiacur & "." & Trim(Selekt.rokur) & "  " & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur & "  " & Trim(Selekt.miasto) & "  [" & Trim(nr.ToString) & "]")
        Next

        ' The message uses Polish plural forms. Counts ending in 2 to 4, other than 12 to 14, take
        ' "rekordy", so 23 gives "rekordy", while 13 and 25 give "rekordów".
        If recnum = 1 Then
            MsgBox("Nie znaleziono rekordów spelniających warunek:" & vbCrLf & wyraz, 0)
        ElseIf recnum = 2 Then
            MsgBox("Wyszukano 1 rekord spelniający warunek:" & vbCrLf & wyraz, 0)
        ElseIf Val(CStr(Strings.Right(Str(recnum - 1), 1))) > 1 And Val(CStr(Strings.Right(Str(recnum - 1), 1))) < 5 And Not (recnum > 12 And recnum < 16) Then
            MsgBox("Wyszukano" & Str(recnum - 1) & " rekordy spelniające warunek:" & vbCrLf & wyraz, 0)
        Else
            MsgBox("Wyszukano" & Str(recnum - 1) & " rekordów spelniających warunek:" & vbCrLf & wyraz, 0)
        End If
        If LastRecord > 0 Then
            ' The current grid row's id cell picks which record is read back and shown in the
            ' toolbar and the navigator, and that row is then selected.
            ij = CShort(dgvOsoby.CurrentRow.Cells("id").Value)
            FileGet(SelNum, objSel, ij)
            Selekt = CType(objSel, OsobyInfo)
            ToolStripOsoby.Text = Trim(Selekt.nazwisko) & "   " & Trim(Selekt.imie) & "   " & Selekt.dzienur & "." & Selekt.miesiacur & "." & Trim(Selekt.rokur) & "  " & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur & "   " & Trim(Selekt.miasto) & "  [" & Trim(ij.ToString) & "]"
            BindingNavigatorCurrentIndex.Text = ij.ToString
            dgvOsoby.Rows(ij - 1).Selected = True
            dgvOsoby.CurrentCell = dgvOsoby(0, ij - 1)
        End If

        ' This print state is updated last. wyszDruk counts the searches and becomes part of the
        ' print title.
        wiersznum = LastRecord
        wyszDruk += 1S
        spisDruk = spis0
        formDruk = CStr("Wyszukane rekordy spisu " & spis0 & " szukanie " & wyszDruk.ToString)
        '******************************WYSZUKIWANE********************************************
        Cursor = Cursors.Default


    End Sub

End Class
