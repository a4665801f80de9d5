' Refreshes the person form from one fixed-length record of the current list file, chosen by the
' grid row numbered ij (1-based). The record count comes from the size of the list's .dat file,
' and the record itself is read from the already open file number BazaNum into the shared Osoby
' structure. Every displayed position goes through the shared variable wyraz: the raw field is put
' into wyraz, pozytabelkowe is called, and the rewritten wyraz is copied into a text box. Before
' calling, ij, spis0, BazaNum and AktualnyRecord must already be set; when the record is rejected,
' ij is moved back to AktualnyRecord.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    Private Sub wyswietlOsobe()
        ' Each record takes 270 bytes, so the file length divided by 270 gives the record count; a
        ' 2700-byte file yields 10, and an empty file yields 0, which sends control to the
        ' clearing branch at the end.
        LastRecord = FileLen(Application.StartupPath & "\osoby\" & spis0 & ".dat") / 270
        BindingNavigatorLastIndex.Text = "z {" & LastRecord.ToString() & "}"
        If LastRecord > 0 Then
            'aktualizacja kursora
            dgvOsoby.Rows(ij - 1).Selected = True
            ' Column 0 of the grid holds the record number in the file, which can differ from the
            ' row position ij; that number, not ij, is passed to FileGet below.
            dgvOsoby.CurrentCell = dgvOsoby(0, ij - 1)
            'pobranie numeru aktualnie wybranego rekordu
            CurrentRecord = dgvOsoby(0, ij - 1).Value
            'wyświetlenie numeru aktualnie wybranego rekordu
            BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString()
            'pobranie danych osobowych aktualnie wybranego rekordu
            FileGet(BazaNum, objO, CurrentRecord)
            ' Later steps blank some fields of Osoby in place, so only this copy changes, not objO
            ' or the record on disk.
            Osoby = objO
            'sprawdzenie czy aktualnie wybrany rekord nie jest zabity znakiem EOT
            If Asc(Osoby.dzienur) = 0 Or Asc(Osoby.miesiacur) = 0 Or Asc(Osoby.rokur) = 0 Or
                Asc(Osoby.godzinaur) = 0 Or Asc(Osoby.minutyur) = 0 Or Asc(Osoby.sekundyur) = 0 Or
                Asc(Osoby.miasto) = 0 Then
                ' The byk flag limits the warning dialog to the first damaged record found; after
                ' that byk is False and later damaged records only beep.
                If byk = True Then
                    MsgBox("Spis " & spis0 & " wymaga sprawdzenia i korekty" & Chr(13) & Chr(10) &
                    "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
                    byk = False
                Else
                    Beep()
                End If
                'jesli tak, to przejście na dane aktualnie
                'wybranego rekordu
                ij = AktualnyRecord
                'aktualizacja kursora
                dgvOsoby.Rows(ij - 1).Selected = True
                ' The selection goes back to AktualnyRecord and the method exits before any text
                ' box is touched, so the form keeps showing the previously displayed record.
                dgvOsoby.CurrentCell = dgvOsoby(0, ij - 1)
                'pobranie numeru aktualnie wybranego rekordu
                CurrentRecord = dgvOsoby(0, ij - 1).Value
                'wyświetlenie numeru aktualnie wybranego rekordu
                BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
                Exit Sub
            End If
            ' The status strip line keeps day, month, hour, minute and second untrimmed and ends
            ' with the record number in square brackets.
            ToolStripOsoby.Text = Trim(Osoby.nazwisko) & "   " & Trim(Osoby.imie) & "   " _
                & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & "  " _
                & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur & "   " _
                & Trim(Osoby.miasto) & "   " & Trim(Osoby.panstwo) & "  [" &
                Trim(CurrentRecord.ToString()) & "]"
            ' Personal fields get the wybraneDane colour, place and zone fields get wybraneMiasta,
            ' and the date box is always reset to white.
            txtRecord.BackColor = wybraneDane
            txtImie.BackColor = wybraneDane
            txtNazwisko.BackColor = wybraneDane
            txtData.BackColor = Color.White
            txtPlec.BackColor = wybraneDane
            txtMiejscowosc.BackColor = wybraneMiasta
            txtPanstwo.BackColor = wybraneMiasta
            txtWspolrzedne.BackColor = wybraneMiasta
            txtStrefa.BackColor = wybraneMiasta
            txtKomentarz.BackColor = wybraneDane
            cboDomy.BackColor = wybraneDane
            txtRecord.Text = CurrentRecord.ToString()
            txtImie.Text = Trim(Osoby.imie)
            ' The field labels depend on the prefix of the first name, tested in order: chart-type
            ' names such as Solariusz or Relacja give "horoskop"/"nazwisko", event surnames such
            ' as Faza or Aspekt give "horoskop"/"określenie", the exact text "Horoskop
            ' efemerydalny" clears the surname label, and anything else gets "imię"/"nazwisko".
            If Strings.Left(txtImie.Text, 9) = "Solariusz" Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or
                Strings.Left(txtImie.Text, 12) = "Planetariusz" Or Strings.Left(txtImie.Text, 8) = "Poczęcie" Or
                Strings.Left(txtImie.Text, 7) = "Persona" Or Strings.Left(txtImie.Text, 5) = "Węzły" Or
                Strings.Left(txtImie.Text, 9) = "Progresje" Or Strings.Left(txtImie.Text, 7) = "Relacja" Then
                lblImie.Text = "horoskop"
                lblNazwisko.Text = "nazwisko"
            ElseIf Strings.Left(Osoby.nazwisko, 4) = "Faza" Or Strings.Left(Osoby.nazwisko, 9) = "Zaćmienie" Or
                Strings.Left(Osoby.nazwisko, 6) = "Aspekt" Or Strings.Left(Osoby.nazwisko, 6) = "Ingres" Then
                lblImie.Text = "horoskop"
                lblNazwisko.Text = "określenie"
            ElseIf txtImie.Text = "Horoskop efemerydalny" Then
                lblImie.Text = "horoskop"
                lblNazwisko.Text = Nothing
            Else
                lblImie.Text = "imię"
                lblNazwisko.Text = "nazwisko"
            End If
            ' For event records (surname starting Faza, Zaćmienie, Aspekt or Ingres) the two
            ' fields swap places, so the surname field appears in txtImie and the first name in
            ' txtNazwisko.
            If Strings.Left(Osoby.nazwisko, 4) = "Faza" Or Strings.Left(Osoby.nazwisko, 9) = "Zaćmienie" Or
                Strings.Left(Osoby.nazwisko, 6) = "Aspekt" Or Strings.Left(Osoby.nazwisko, 6) = "Ingres" Then
                txtImie.Text = Trim(Osoby.nazwisko)
                txtNazwisko.Text = Trim(Osoby.imie)
            Else
                txtNazwisko.Text = Trim(Osoby.nazwisko)
            End If
            ' Unlike the status strip, every date and time part is trimmed here.
            txtData.Text = Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) &
            "." & Trim(Osoby.rokur) &
            " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur)
            txtPlec.Text = Osoby.plec
            sc = Trim(Osoby.strefa)
            txtMiejscowosc.Text = Trim(Osoby.miasto)
            txtPanstwo.Text = Trim(Osoby.panstwo)
            ' ng holds two characters per minute value, so minute m selects characters 2m+1 and
            ' 2m+2; for 5 minutes that is characters 11 and 12. CByte fails if a minutes field is
            ' not a number between 0 and 255.
            txtWspolrzedne.Text = Trim(Osoby.stopnieDlug) & "° " & Mid(ng, 2 * CByte(Osoby.minutyDlug) + 1, 2) & "' " & Trim(Osoby.dlugGeog) _
                & "   " & Trim(Osoby.stopnieSzer) & "° " & Mid(ng, 2 * CByte(Osoby.minutySzer) + 1, 2) & "' " & Trim(Osoby.szerGeog)
            txtStrefa.Text = Trim(sc)
            ' Only "1" in uni selects real positions; any other value, blank included, is shown as
            ' ephemeris positions.
            If Osoby.uni = "1" Then
                lblPozycje.Text = "pozycje rzeczywiste"
            Else
                lblPozycje.Text = "pozycje efemerydalne"
            End If
            If Osoby.koment = "t" Then
                ' The comment file name is built from surname, first name, date, time and city
                ' joined by spaces and dashes, under the koment folder of the startup directory,
                ' and SprawdzKom runs with kom already set.
                kom = "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" &
                Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " &
                Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
                Call SprawdzKom()
                If System.IO.File.Exists(Application.StartupPath & kom) = True Then
                    ' An open FileNum is closed and its number reused; otherwise a free number is
                    ' taken, so the comment file never opens on a number still in use.
                    If FileNum > 0 Then
                        FileClose(FileNum)
                    Else
                        FileNum = FreeFile()
                    End If
                    FileOpen(FileNum, Application.StartupPath & kom, OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
                    ' Input reads only the first field of the comment file into kom1.
                    Input(FileNum, kom1)
                    txtKomentarz.Text = kom1
                Else
                    txtKomentarz.Text = ""
                End If
                ' FileNum is closed and set to 0 on both paths so the next call starts from a free
                ' number.
                If FileNum > 0 Then FileClose(FileNum)
                FileNum = 0
            Else
                txtKomentarz.Text = ""
            End If
            If ved = True And wyliczone = False Then
            End If
            ' Each planet field passes through wyraz and pozytabelkowe in a fixed order, filling
            ' txtPlaneta1 through txtPlaneta15.
            wyraz = Osoby.slonce
            Call pozytabelkowe()
            txtPlaneta1.Text = wyraz
            wyraz = Osoby.ksiezyc
            Call pozytabelkowe()
            txtPlaneta2.Text = wyraz
            wyraz = Osoby.merkury
            Call pozytabelkowe()
            txtPlaneta3.Text = wyraz
            wyraz = Osoby.wenus
            Call pozytabelkowe()
            txtPlaneta4.Text = wyraz
            wyraz = Osoby.mars
            Call pozytabelkowe()
            txtPlaneta5.Text = wyraz
            ' A value of 280 ending in "S" is treated as no position: the field becomes 7 spaces,
            ' the box shows 6 spaces and znaczek is set to a space without calling pozytabelkowe.
            ' Pluto and Eris use the same test below.
            If Val(Osoby.ceres) = 280 And Strings.Right(Osoby.ceres, 1) = "S" Then
                Osoby.ceres = "       "
                wyraz = "      "
                znaczek = " "
            Else
                wyraz = Osoby.ceres
                Call pozytabelkowe()
            End If
            txtPlaneta6.Text = wyraz
            wyraz = Osoby.jowisz
            Call pozytabelkowe()
            txtPlaneta7.Text = wyraz
            wyraz = Osoby.saturn
            Call pozytabelkowe()
            txtPlaneta8.Text = wyraz
            wyraz = Osoby.uran
            Call pozytabelkowe()
            txtPlaneta9.Text = wyraz
            wyraz = Osoby.neptun
            Call pozytabelkowe()
            txtPlaneta10.Text = wyraz
            If Val(Osoby.pluton) = 280 And Strings.Right(Osoby.pluton, 1) = "S" Then
                Osoby.pluton = "       "
                wyraz = "      "
                znaczek = " "
            Else
                wyraz = Osoby.pluton
                Call pozytabelkowe()
            End If
            txtPlaneta11.Text = wyraz
            If Val(Osoby.eris) = 280 And Strings.Right(Osoby.eris, 1) = "S" Then
                Osoby.eris = "       "
                wyraz = "      "
                znaczek = " "
            Else
                wyraz = Osoby.eris
                Call pozytabelkowe()
            End If
            txtPlaneta12.Text = wyraz
            ' The node and Lilith are both blanked when the node equals the first cusp and Lilith
            ' lies within 0.01 degree of the fourth cusp plus 180, wrapped into 0–360; with dom4 =
            ' 250 the target is 430 − 360 = 70, so a Lilith of 70.00 is blanked.
            If Val(Osoby.wezel) = Val(Osoby.dom1) And Math.Abs(Val(Osoby.dom4) + 180 - 360 * Int((Val(Osoby.dom4) + 180) / 360) - Val(Osoby.lilith)) < 0.01 Then
                Osoby.wezel = "      "
                Osoby.lilith = "      "
                wyraz = "      "
                znaczek = " "
            Else
                wyraz = Osoby.wezel
                Call pozytabelkowe()
            End If
            txtPlaneta13.Text = wyraz
            ' Once both fields were blanked above, Lilith is shown empty as well instead of being
            ' formatted.
            If Osoby.wezel = "      " And Osoby.lilith = "      " Then
                Osoby.lilith = "      "
                wyraz = "      "
                znaczek = " "
            Else
                wyraz = Osoby.lilith
                Call pozytabelkowe()
            End If
            txtPlaneta14.Text = wyraz
            ' Chiron is blanked on the value 280 alone, with no "S" test, and shows 7 spaces
            ' rather than 6.
            If Val(Osoby.chiron) = 280 Then
                Osoby.chiron = "       "
                wyraz = "       "
                znaczek = " "
            Else
                wyraz = Osoby.chiron
                Call pozytabelkowe()
            End If
            txtPlaneta15.Text = wyraz
            ' A house-system letter that is not B and not one of the listed letters falls through
            ' to Placidus.
            If Osoby.sysdom <> "B" Then
                If Osoby.sysdom = "C" Then
                    cboDomy.Text = "Campanus"
                    lblDomy.Text = "domy Campanusa"
                ElseIf Osoby.sysdom = "K" Then
                    cboDomy.Text = "Koch"
                    lblDomy.Text = "domy Kocha"
                ElseIf Osoby.sysdom = "L" Then
                    cboDomy.Text = "Alcabitius"
                    lblDomy.Text = "domy Alcabitiusa"
                ElseIf Osoby.sysdom = "O" Then
                    cboDomy.Text = "Porfiriusz"
                    lblDomy.Text = "domy Porfiriusza"
                ElseIf Osoby.sysdom = "R" Then
                    cboDomy.Text = "Regiomontanus"
                    lblDomy.Text = "domy Regiomontanusa"
                ElseIf Osoby.sysdom = "A" Then
                    cboDomy.Text = "Równe od Asc"
                    lblDomy.Text = "domy Równe od Asc"
                ElseIf Osoby.sysdom = "M" Then
                    cboDomy.Text = "Równe od MC"
                    lblDomy.Text = "domy Równe od MC"
                ElseIf Osoby.sysdom = "T" Then
                    cboDomy.Text = "Topocentryczne"
                    lblDomy.Text = "domy Topocentryczne"
                ElseIf Osoby.sysdom = "Z" Then
                    cboDomy.Text = "Całoznakowe"
                    lblDomy.Text = "domy Całoznakowe"
                Else
                    cboDomy.Text = "Placidus"
                    lblDomy.Text = "domy Placidusa"
                End If
                wyraz = Osoby.dom1
                Call pozytabelkowe()
                txtDom1.Text = wyraz
                wyraz = Osoby.dom2
                Call pozytabelkowe()
                txtDom2.Text = wyraz
                wyraz = Osoby.dom3
                Call pozytabelkowe()
                txtDom3.Text = wyraz
                wyraz = Osoby.dom4
                Call pozytabelkowe()
                txtDom4.Text = wyraz
                wyraz = Osoby.dom5
                Call pozytabelkowe()
                txtDom5.Text = wyraz
                wyraz = Osoby.dom6
                Call pozytabelkowe()
                txtDom6.Text = wyraz
                ' Houses 7 to 12 are not stored; each is computed as the opposite of houses 1 to 6
                ' and left as 6 spaces when its source box is blank.
                If txtDom1.Text = "      " Then
                    txtDom7.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom1))
                    ' The whole degrees are shifted by 180 and wrapped into 0–359, and the last
                    ' two characters of the stored field are kept after the dot; dom1 = "215.30"
                    ' gives 395 − 360 = 35, so wyraz becomes " 35.30" before formatting.
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom1, 2)
                    Call pozytabelkowe()
                    txtDom7.Text = wyraz
                End If
                If txtDom2.Text = "      " Then
                    txtDom8.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom2))
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom2, 2)
                    Call pozytabelkowe()
                    txtDom8.Text = wyraz
                End If
                If txtDom3.Text = "      " Then
                    txtDom9.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom3))
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom3, 2)
                    Call pozytabelkowe()
                    txtDom9.Text = wyraz
                End If
                If txtDom4.Text = "      " Then
                    txtDom10.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom4))
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom4, 2)
                    Call pozytabelkowe()
                    txtDom10.Text = wyraz
                End If
                If txtDom5.Text = "      " Then
                    txtDom11.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom5))
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom5, 2)
                    Call pozytabelkowe()
                    txtDom11.Text = wyraz
                End If
                If txtDom6.Text = "      " Then
                    txtDom12.Text = "      "
                Else
                    zet0 = Int(Val(Osoby.dom6))
                    zet0 = zet0 + 180 - 360 * (Int((zet0 + 180) / 360))
                    wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Osoby.dom6, 2)
                    Call pozytabelkowe()
                    txtDom12.Text = wyraz
                End If
            ElseIf Osoby.sysdom = "B" Then
                ' System B means no houses, so all twelve cusp boxes are set to 6 spaces and the
                ' combo box is cleared.
                cboDomy.Text = ""
                lblDomy.Text = "bez domów"
                txtDom1.Text = "      "
                txtDom2.Text = "      "
                txtDom3.Text = "      "
                txtDom4.Text = "      "
                txtDom5.Text = "      "
                txtDom6.Text = "      "
                txtDom7.Text = "      "
                txtDom8.Text = "      "
                txtDom9.Text = "      "
                txtDom10.Text = "      "
                txtDom11.Text = "      "
                txtDom12.Text = "      "
            End If
            ' The chart panel is repainted only when the Sun box holds a value.
            If Trim(txtPlaneta1.Text) <> Nothing Then
                panKolko.Refresh()
            End If
        Else
            ' With no records in the file, every data, planet and house box is cleared, the record
            ' number is reset, and the panel is repainted without a chart.
            txtRecord.Text = Nothing
            txtImie.Text = Nothing
            txtNazwisko.Text = Nothing
            txtData.Text = Nothing
            txtPlec.Text = Nothing
            txtMiejscowosc.Text = Nothing
            txtPanstwo.Text = Nothing
            txtWspolrzedne.Text = Nothing
            txtStrefa.Text = Nothing
            txtPlaneta1.Text = Nothing
            txtPlaneta2.Text = Nothing
            txtPlaneta3.Text = Nothing
            txtPlaneta4.Text = Nothing
            txtPlaneta5.Text = Nothing
            txtPlaneta6.Text = Nothing
            txtPlaneta7.Text = Nothing
            txtPlaneta8.Text = Nothing
            txtPlaneta9.Text = Nothing
            txtPlaneta10.Text = Nothing
            txtPlaneta11.Text = Nothing
            txtPlaneta12.Text = Nothing
            txtPlaneta13.Text = Nothing
            txtPlaneta14.Text = Nothing
            txtPlaneta15.Text = Nothing
            lblDomy.Text = "domy"
            cboDomy.Text = Nothing
            txtDom1.Text = "      "
            txtDom2.Text = "      "
            txtDom3.Text = "      "
            txtDom4.Text = "      "
            txtDom5.Text = "      "
            txtDom6.Text = "      "
            txtDom7.Text = "      "
            txtDom8.Text = "      "
            txtDom9.Text = "      "
            txtDom10.Text = "      "
            txtDom11.Text = "      "
            txtDom12.Text = "      "
            CurrentRecord = Nothing
            BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
            ToolStripOsoby.Text = Nothing
            panKolko.Refresh()
        End If
    End Sub

End Class
