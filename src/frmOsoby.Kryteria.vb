' Loads a chosen list of people into the form and sets up the search criteria. Picking a list in
' cboSpisy opens its random-access .dat file under the osoby folder and fills both dgvOsoby and
' the ToolStripOsoby drop-down from its 270-byte records. cmdOdtworz_Click rebuilds the same
' views, either from the list itself or, in search mode, from a fresh copy named selekt.dat. Two
' file numbers are shared across the form: BazaNum for the list and SelNum for the search copy; a
' value of 0 marks a number as not open, and the code checks it before closing or opening. The opt
' handlers pick a criterion, clear the input frames through zerujFramki and then enable the frames
' and boxes that criterion uses, while the planet and house options all hand off to ustaw.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the list named in the combo box into the grid and the drop-down. When a search copy is
    ''' open, it hands the whole job to cmdOdtworz_Click. Otherwise it opens the list under BazaNum,
    ''' reads every record, blanks fields whose first character is NUL, and finally shows the
    ''' current person through wyswietlOsobe.
    ''' </summary>
    Private Sub cboSpisy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSpisy.SelectedIndexChanged
        wyraz = cboSpisy.Text
        ' Nothing is reloaded unless a different list is picked or a search is on (a search reads
        ' the copy). Picking the same list again in browsing skips the reload but still rebuilds
        ' the grid below from the list file, opened first when a search reload (cmdOdtworz_Click)
        ' has closed it.
        If wyraz <> spis0 Or optWyszukaj.Checked Then
            spis0 = wyraz
            ' SelNum is closed and zeroed before the call, so cmdOdtworz_Click starts with no
            ' search copy open. Exit Sub skips the fill below because that method does its own.
            If SelNum > 0 Then
                FileClose(SelNum)
                SelNum = 0
                cmdOdtworz_Click(eventSender, eventArgs)
                Exit Sub
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & Space(3) & "SPIS DANYCH HOROSKOPOWYCH - PRZEGLĄDANIE SPISU " & UCase(spis0)
                zerujFramki()
                ' A number already held by BazaNum is closed and then reused for the new list
                ' rather than a second number being taken, so the form keeps a single list handle.
                If BazaNum = 0 Then
                    BazaNum = FreeFile()
                Else
                    FileClose(BazaNum)
                End If
                'nok znowy spis
                FileOpen(BazaNum, System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Osoby))


            End If
        ElseIf BazaNum = 0 Then
            BazaNum = FreeFile()
            FileOpen(BazaNum, System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Osoby))
        End If
        formDruk = "Spis tematyczny " & UCase(spis0)

        ' The record count is the file length divided by the 270-byte record size, the same size
        ' cmdOdtworz_Click passes when opening this file; 2700 bytes gives 10 records. Math.Round
        ' turns a partial tail into the nearest whole count, with exact halves going to the even
        ' number.
        LastRecord = Math.Round(FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat") / 270)
        dgvOsoby.Rows.Clear()
        ToolStripOsoby.Items.Clear()
        ' wypełnij stays False while rows are being added and becomes True once the fill and
        ' record count are done, marking the fill as in progress in between.
        wypełnij = False
        If LastRecord > 0 Then

            konwert = 0
            For itemp As Short = 1 To LastRecord
                FileGet(BazaNum, objO, itemp)
                Osoby = objO
                ' This method only ever sets byk to True and never clears it. It records that some
                ' record read here had a NUL-led birth day, month, year, hour, minute, second or
                ' city field.
                If Asc(Osoby.dzienur) = 0 Or Asc(Osoby.miesiacur) = 0 Or Asc(Osoby.rokur) = 0 Or Asc(Osoby.godzinaur) = 0 Or Asc(Osoby.minutyur) = 0 Or Asc(Osoby.sekundyur) = 0 Or Asc(Osoby.miasto) = 0 Then
                    byk = True
                End If
                ' A field whose first character is NUL is replaced by spaces of that field's
                ' width, e.g. 25 for the names, 5 for the year and 24 for city and country. The
                ' Trim calls and concatenations below then give blank text instead of NUL
                ' characters.
                If Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = Space(25)
                If Asc(Osoby.imie) = 0 Then Osoby.imie = Space(25)
                If Asc(Osoby.dzienur) = 0 Then Osoby.dzienur = Space(2)
                If Asc(Osoby.miesiacur) = 0 Then Osoby.miesiacur = Space(2)
                If Asc(Osoby.rokur) = 0 Then Osoby.rokur = Space(5)
                If Asc(Osoby.godzinaur) = 0 Then Osoby.godzinaur = Space(2)
                If Asc(Osoby.minutyur) = 0 Then Osoby.minutyur = Space(2)
                If Asc(Osoby.sekundyur) = 0 Then Osoby.sekundyur = Space(2)
                If Asc(Osoby.miasto) = 0 Then Osoby.miasto = Space(24)
                If Asc(Osoby.panstwo) = 0 Then Osoby.panstwo = Space(24)

                korygujSpis()

                Dim vedd = ved
                ' lp right-aligns the record number to four characters; record 7 becomes three
                ' spaces followed by 7. It fills the first grid column and, through CInt, gives
                ' the row index below.
                lp = Space(4 - Len(Trim(CStr(itemp)))) & Trim(CStr(itemp))
                dgvOsoby.Rows.Add(lp, Trim(Osoby.imie), Trim(Osoby.nazwisko), Trim(Osoby.plec), Trim(Osoby.rokur) & "." & Osoby.miesiacur & "." & Osoby.dzienur & " " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur, Trim(Osoby.miasto), Trim(Osoby.panstwo), Osoby.slonce, Osoby.ksiezyc, VB.Left(Osoby.merkury, 6), VB.Left(Osoby.wenus, 6), VB.Left(Osoby.mars, 6), VB.Left(Osoby.ceres, 6), VB.Left(Osoby.jowisz, 6), VB.Left(Osoby.saturn, 6), VB.Left(Osoby.uran, 6), VB.Left(Osoby.neptun, 6), VB.Left(Osoby.pluton, 6), VB.Left(Osoby.eris, 6), Osoby.dom1, wyraz5, Osoby.wezel, Osoby.lilith, VB.Left(Osoby.chiron, 6))
                ' The grid was cleared and rows are added in record order, so row CInt(lp) - 1 is
                ' the row just added; record 7 is row 6. Its height and font are scaled by skalaY.
                dgvOsoby.Rows(CInt(lp) - 1).Height = 21 * skalaY
                dgvOsoby.Rows(CInt(lp) - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8.25F * skalaY, FontStyle.Regular)
                ' Each drop-down entry ends with the record number in brackets, e.g. [7].
                ToolStripOsoby.Items.Add(Trim(Osoby.nazwisko) & Space(3) & Trim(Osoby.imie) & Space(3) & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & Space(2) & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur & Space(3) & Trim(Osoby.miasto) & Space(3) & Trim(Osoby.panstwo) & Space(2) & "[" & Trim(CStr(itemp)) & "]")
            Next itemp
            ' ij takes the id cell of the grid's current row only while the grid is visible;
            ' otherwise it falls back to record 1.
            If dgvOsoby.Visible = True Then
                dgvOsoby.Enabled = True
                ij = dgvOsoby.CurrentRow.Cells("id").Value
            Else
                ij = 1


            End If

        End If
        wiersznum = LastRecord
        wypełnij = True
        ' This is also reached when the same list is re-picked in browsing with a search copy
        ' open, so that copy is closed here.
        If SelNum > 0 Then
            FileClose(SelNum)
            SelNum = 0
        End If
        ' wyswietlOsobe runs whether or not any record was read, and only after the flags and file
        ' handles above are settled.
        wyswietlOsobe()
        If opt8.Checked = True Then txtPorównanie.Text = "Kliknij w rekord osoby do porównania"



    End Sub


    ''' <summary>
    ''' Sets the tooltip each time the box gains focus. The text asks the user to enter a person
    ''' from the list, then choose the aspect and the second person's planet.
    ''' </summary>
    Private Sub txtPorównanie_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPorównanie.GotFocus
        Dim Str As String

        Str = "Wpisz osobę ze spisu, a następnie wybierz aspekt i planetę 2 osoby do porównania"
        ToolTip1.SetToolTip(txtPorównanie, Str)


    End Sub

    ''' <summary>
    ''' Fills the first ecliptic sign box from whichever zodiac option is checked and stores its
    ''' index in x1, from 1 for optBar to 12 for optRyb; eklipt becomes p for this box. The
    ''' characters run in consecutive code order from 6 to B, so index n gets the character whose
    ''' code is 53 plus n, e.g. 5 gives a colon. With no sign checked, the box and x1 keep their
    ''' previous values.
    ''' </summary>
    Private Sub txtEkliptykaZnak1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEkliptykaZnak1.GotFocus
        eklipt = "p"

        If optBar.Checked = True Then
            txtEkliptykaZnak1.Text = "6"
            x1 = 1
        ElseIf optByk.Checked = True Then
            txtEkliptykaZnak1.Text = "7"
            x1 = 2

        ElseIf optBli.Checked = True Then
            txtEkliptykaZnak1.Text = "8"
            x1 = 3

        ElseIf optRak.Checked = True Then
            txtEkliptykaZnak1.Text = "9"
            x1 = 4

        ElseIf optLew.Checked = True Then
            txtEkliptykaZnak1.Text = ":"
            x1 = 5

        ElseIf optPan.Checked = True Then
            txtEkliptykaZnak1.Text = ";"
            x1 = 6

        ElseIf optWag.Checked = True Then
            txtEkliptykaZnak1.Text = "<"
            x1 = 7

        ElseIf optSko.Checked = True Then
            txtEkliptykaZnak1.Text = "="
            x1 = 8

        ElseIf optStr.Checked = True Then
            txtEkliptykaZnak1.Text = ">"
            x1 = 9

        ElseIf optKoz.Checked = True Then
            txtEkliptykaZnak1.Text = "?"
            x1 = 10

        ElseIf optWod.Checked = True Then
            txtEkliptykaZnak1.Text = "A"
            x1 = 11

        ElseIf optRyb.Checked = True Then
            txtEkliptykaZnak1.Text = "B"
            x1 = 12

        End If

    End Sub

    ''' <summary>
    ''' Mirrors the first sign box for the second one, storing the same 1 to 12 index in y1 and
    ''' setting eklipt to k, which is assigned once more at the end.
    ''' </summary>
    Private Sub txtEkliptykaZnak2_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEkliptykaZnak2.GotFocus
        eklipt = "k"
        If optBar.Checked = True Then
            txtEkliptykaZnak2.Text = "6"
            y1 = 1
        ElseIf optByk.Checked = True Then
            txtEkliptykaZnak2.Text = "7"
            y1 = 2

        ElseIf optBli.Checked = True Then
            txtEkliptykaZnak2.Text = "8"
            y1 = 3

        ElseIf optRak.Checked = True Then
            txtEkliptykaZnak2.Text = "9"
            y1 = 4

        ElseIf optLew.Checked = True Then
            txtEkliptykaZnak2.Text = ":"
            y1 = 5

        ElseIf optPan.Checked = True Then
            txtEkliptykaZnak2.Text = ";"
            y1 = 6

        ElseIf optWag.Checked = True Then
            txtEkliptykaZnak2.Text = "<"
            y1 = 7

        ElseIf optSko.Checked = True Then
            txtEkliptykaZnak2.Text = "="
            y1 = 8

        ElseIf optStr.Checked = True Then
            txtEkliptykaZnak2.Text = ">"
            y1 = 9

        ElseIf optKoz.Checked = True Then
            txtEkliptykaZnak2.Text = "?"
            y1 = 10

        ElseIf optWod.Checked = True Then
            txtEkliptykaZnak2.Text = "A"
            y1 = 11

        ElseIf optRyb.Checked = True Then
            txtEkliptykaZnak2.Text = "B"
            y1 = 12

        End If
        eklipt = "k"

    End Sub

    ''' <summary>
    ''' Rebuilds the list views. In search mode it copies the current list to selekt.dat, opens that
    ''' copy under SelNum and fills the grid from it, so searching works on the copy. Otherwise it
    ''' closes any search copy, makes sure the list is open under BazaNum and fills the grid from
    ''' the list itself. Both paths first clear the fifteen check boxes and the input frames.
    ''' </summary>
    Private Sub cmdOdtworz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOdtworz.Click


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
        chk12.Checked = False
        chk13.Checked = False
        chk14.Checked = False
        chk15.Checked = False


        zerujFramki()


        If optWyszukaj.Checked = True Then

            ' selekt.dat is the target of the copy, so its handle is closed first. The list handle
            ' is closed too, because from here on reading goes only through the copy.
            If SelNum > 0 Then
                FileClose(SelNum)
                SelNum = 0
            End If
            If BazaNum > 0 Then
                FileClose(BazaNum)
                BazaNum = 0
            End If

            ' FileCopy overwrites any earlier selekt.dat, so each search reload starts again from
            ' the full list.
            FileCopy(System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat", System.Windows.Forms.Application.StartupPath & "\selekt.dat")


            SelNum = FreeFile()
            FileOpen(SelNum, System.Windows.Forms.Application.StartupPath & "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)

            cboWarunki.Items.Clear()
            cboWarunki.Text = " Warunki dotychczasowego wyszukiwania"
            txtPorównanie.Text = ""
            ' Setting opt1.Checked raises opt1_CheckedChanged only when it was not already
            ' checked; that handler resets the frames and sets optsort to 1.
            opt1.Checked = True
            fraPlaneta.Enabled = True
            fraZodiak.Enabled = True


            LastRecord = Math.Round(FileLen(System.Windows.Forms.Application.StartupPath & "\selekt.dat") / 270)
            ' The navigator label shows the total as z {N}, e.g. z {10} for ten records.
            BindingNavigatorLastIndex.Text = "z {" & LastRecord.ToString & "}"
            dgvOsoby.Rows.Clear()
            ToolStripOsoby.Items.Clear()

            For itemp As Short = 1 To LastRecord
                FileGet(SelNum, objSel, itemp)
                Selekt = objSel
                lp = Space(4 - Len(Trim(CStr(itemp)))) & Trim(CStr(itemp))
                korygujSpisSelekt()
                dgvOsoby.Rows.Add(lp, Trim(Selekt.imie), Trim(Selekt.nazwisko), Trim(Selekt.plec), Trim(Selekt.rokur) & "." & Selekt.miesiacur & "." & Selekt.dzienur & " " & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur, Trim(Selekt.miasto), Trim(Selekt.panstwo), Selekt.slonce, Selekt.ksiezyc, VB.Left(Selekt.merkury, 6), VB.Left(Selekt.wenus, 6), VB.Left(Selekt.mars, 6), VB.Left(Selekt.ceres, 6), VB.Left(Selekt.jowisz, 6), VB.Left(Selekt.saturn, 6), VB.Left(Selekt.uran, 6), VB.Left(Selekt.neptun, 6), VB.Left(Selekt.pluton, 6), VB.Left(Selekt.eris, 6), Selekt.dom1, wyraz5, Selekt.wezel, Selekt.lilith, VB.Left(Selekt.chiron, 6))
                ' In this branch the row height scales with skalaX, and the rows keep the grid's
                ' default font.
                dgvOsoby.Rows(CInt(lp) - 1).Height = 21 * skalaX
                ToolStripOsoby.Items.Add(Trim(Selekt.nazwisko) & Space(3) & Trim(Selekt.imie) & Space(3) & Selekt.dzienur & "." & Selekt.miesiacur & "." & Trim(Selekt.rokur) & Space(2) & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur & Space(3) & Trim(Selekt.miasto) & Space(2) & "[" & Trim(CStr(itemp)) & "]")
            Next itemp
            ' The first record of the copy is read into Selekt and becomes the navigator's current
            ' position.
            CurrentRecord = 1
            FileGet(SelNum, objSel, CurrentRecord)
            Selekt = objSel
            BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
            ToolStripOsoby.Text = Trim(Selekt.nazwisko) & Space(3) & Trim(Selekt.imie) & Space(3) & Selekt.dzienur & "." & Selekt.miesiacur & "." & Trim(Selekt.rokur) & Space(2) & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur & Space(3) & Trim(Selekt.miasto) & Space(2) & "[" & Trim(CStr(ij)) & "]"
            ' formDruk names the printout after the list and wyszDruk.
            formDruk = "Wyszukane rekordy spisu " & spis0 & " szukanie " & wyszDruk.ToString
        Else
            ' Browsing drops the search copy and reads the list file directly. BazaNum is opened
            ' only when no list handle is already held.
            If SelNum > 0 Then
                FileClose(SelNum)
                SelNum = 0
            End If
            LastRecord = Math.Round(FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat") / 270)

            'Spis
            If BazaNum = 0 Then
                BazaNum = FreeFile()
                FileOpen(BazaNum, System.Windows.Forms.Application.StartupPath & "\osoby\" & spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)


            End If
            dgvOsoby.Rows.Clear()
            ToolStripOsoby.Items.Clear()
            konwert = 0

            For itemp As Short = 1 To LastRecord
                FileGet(BazaNum, objO, itemp)
                Osoby = objO
                lp = Space(4 - Len(Trim(CStr(itemp)))) & Trim(CStr(itemp))

                ' Unlike the fill in cboSpisy_SelectedIndexChanged, this loop does not replace
                ' NUL-led fields with spaces before korygujSpis runs.
                korygujSpis()
                dgvOsoby.Rows.Add(lp, Trim(Osoby.imie), Trim(Osoby.nazwisko), Trim(Osoby.plec), Trim(Osoby.rokur) & "." & Osoby.miesiacur & "." & Osoby.dzienur & " " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur, Trim(Osoby.miasto), Trim(Osoby.panstwo), Osoby.slonce, Osoby.ksiezyc, VB.Left(Osoby.merkury, 6), VB.Left(Osoby.wenus, 6), VB.Left(Osoby.mars, 6), VB.Left(Osoby.ceres, 6), VB.Left(Osoby.jowisz, 6), VB.Left(Osoby.saturn, 6), VB.Left(Osoby.uran, 6), VB.Left(Osoby.neptun, 6), VB.Left(Osoby.pluton, 6), VB.Left(Osoby.eris, 6), Osoby.dom1, wyraz5, Osoby.wezel, Osoby.lilith, VB.Left(Osoby.chiron, 6))
                dgvOsoby.Rows(CInt(lp) - 1).Height = 21 * skalaX

                ToolStripOsoby.Items.Add(Trim(Osoby.nazwisko) & Space(3) & Trim(Osoby.imie) & Space(3) & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & Space(2) & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur & Space(3) & Trim(Osoby.miasto) & Space(2) & "[" & Trim(CStr(itemp)) & "]")

            Next itemp

            ' BindingNavigatorAddNewIndex, BindingNavigatorDeleteIndex, cmdZmien and cmdUsun are
            ' enabled only in this browsing branch; the search branch leaves them as they were.
            BindingNavigatorAddNewIndex.Enabled = True
            BindingNavigatorDeleteIndex.Enabled = True

            ' The current row's id is read only when the list has records, because an empty grid
            ' has no current row.
            If LastRecord > 0 Then

                ij = dgvOsoby.CurrentRow.Cells("id").Value

                wyswietlOsobe()

            End If



            formDruk = "Spis tematyczny " & spis0
            wiersznum = LastRecord
            cmdZmien.Enabled = True
            cmdUsun.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Each criterion option first clears the input frames with zerujFramki and then enables the
    ''' controls that criterion needs. CheckedChanged fires when an option is unchecked as well as
    ''' when it is checked, so these handlers also run for the option being left.
    ''' </summary>
    Private Sub opt1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt1.CheckedChanged
        zerujFramki()
        fraPlaneta.Enabled = True
        fraZodiak.Enabled = True

        optsort = 1


    End Sub

    ''' <summary>
    ''' opt2 pairs the planet frame with the house frame instead of the zodiac frame and leaves
    ''' optsort as it was.
    ''' </summary>
    Private Sub opt2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt2.CheckedChanged
        zerujFramki()
        fraPlaneta.Enabled = True
        fraDom.Enabled = True

    End Sub

    ''' <summary>
    ''' opt3 adds the degree, minute and sign boxes for an ecliptic range and moves focus to the
    ''' first degree box.
    ''' </summary>
    Private Sub opt3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt3.CheckedChanged
        zerujFramki()
        fraPlaneta.Enabled = True
        fraZodiak.Enabled = True

        txtEkliptykaStopnie1.Enabled = True
        txtEkliptykaStopnie2.Enabled = True
        txtEkliptykaMinuty1.Enabled = True
        txtEkliptykaMinuty2.Enabled = True
        txtEkliptykaZnak1.Enabled = True
        txtEkliptykaZnak2.Enabled = True
        txtEkliptykaStopnie1.Focus()

    End Sub

    ''' <summary>
    ''' opt4 clears and disables planet options 1 and 2 and checks option 3. If 3 was not already
    ''' checked, this raises optPlaneta3_CheckedChanged and so calls ustaw.
    ''' </summary>
    Private Sub opt4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt4.CheckedChanged
        zerujFramki()
        fraPlaneta.Enabled = True
        optPlaneta1.Checked = False
        optPlaneta2.Checked = False
        optPlaneta1.Enabled = False
        optPlaneta2.Enabled = False
        optPlaneta3.Checked = True
    End Sub

    ''' <summary>
    ''' opt5 pairs the house frame, retitled Dom, with the zodiac frame. opt6 below adds the
    ''' ecliptic range boxes to the same pair.
    ''' </summary>
    Private Sub opt5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt5.CheckedChanged

        zerujFramki()
        fraDom.Enabled = True
        fraDom.Text = "Dom"
        fraZodiak.Enabled = True
        optsort = 5
    End Sub

    Private Sub opt6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt6.CheckedChanged

        zerujFramki()
        fraDom.Enabled = True
        fraDom.Text = "Dom"
        fraZodiak.Enabled = True
        txtEkliptykaStopnie1.Enabled = True
        txtEkliptykaStopnie2.Enabled = True
        txtEkliptykaMinuty1.Enabled = True
        txtEkliptykaMinuty2.Enabled = True
        txtEkliptykaZnak1.Enabled = True
        txtEkliptykaZnak2.Enabled = True
        txtEkliptykaStopnie1.Focus()

    End Sub

    ''' <summary>
    ''' opt7 sets up a two-planet aspect criterion: the planet frame becomes Planeta1, the zodiac
    ''' frame is hidden and the second planet frame is shown.
    ''' </summary>
    Private Sub opt7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt7.CheckedChanged

        zerujFramki()
        fraAspekty.Enabled = True
        fraPlaneta.Text = "Planeta1"
        fraPlaneta.Enabled = True
        fraZodiak.Visible = False
        fraPlaneta2.Visible = True

    End Sub

    ''' <summary>
    ''' opt8 sets up the same frames as opt7 and moves focus to the grid, so the user can click the
    ''' person to compare with. cboSpisy_SelectedIndexChanged writes the same prompt again after
    ''' each reload while opt8 stays checked.
    ''' </summary>
    Private Sub opt8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt8.CheckedChanged

        zerujFramki()
        fraAspekty.Enabled = True
        fraPlaneta.Text = "Planeta1"
        fraPlaneta.Enabled = True
        fraZodiak.Visible = False
        fraPlaneta2.Visible = True
        txtPorównanie.Text = "Kliknij w rekord osoby do porównania"
        dgvOsoby.Focus()

    End Sub

    ''' <summary>
    ''' opt9 through opt15 each enable one text criterion, or a pair of boxes for the date and time
    ''' ranges of opt12 and opt13, then clear it and give it focus.
    ''' </summary>
    Private Sub opt9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt9.CheckedChanged

        zerujFramki()
        txtImie1.Enabled = True
        txtImie1.Text = ""
        txtImie1.Focus()
        optsort = 9

    End Sub

    Private Sub opt10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt10.CheckedChanged

        zerujFramki()
        txtNazwisko1.Enabled = True
        txtNazwisko1.Text = ""
        txtNazwisko1.Focus()
        optsort = 9

    End Sub

    Private Sub opt12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt12.CheckedChanged

        zerujFramki()
        txtData1.Enabled = True
        txtData1.Text = ""
        txtData2.Enabled = True
        txtData2.Text = ""
        txtData1.Focus()
        optsort = 12

    End Sub

    Private Sub opt13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt13.CheckedChanged

        zerujFramki()
        txtCzas1.Enabled = True
        txtCzas1.Text = ""
        txtCzas2.Enabled = True
        txtCzas2.Text = ""
        txtCzas1.Focus()
        optsort = 13

    End Sub

    Private Sub opt14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt14.CheckedChanged

        zerujFramki()
        txtMiasto1.Enabled = True
        txtMiasto1.Text = ""
        txtMiasto1.Focus()
        optsort = 14

    End Sub

    Private Sub opt15_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt15.CheckedChanged

        zerujFramki()
        txtPanstwo1.Enabled = True
        txtPanstwo1.Text = ""
        txtPanstwo1.Focus()
        optsort = 15

    End Sub

    Private Sub opt11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt11.CheckedChanged

        zerujFramki()
        txtPlec1.Enabled = True
        txtPlec1.Text = ""
        txtPlec1.Focus()
        optsort = 11


    End Sub


    ''' <summary>
    ''' Each planet option hands off to ustaw. Because CheckedChanged fires on both check and
    ''' uncheck, moving between two auto-checked options in one container calls ustaw once for each
    ''' of them.
    ''' </summary>
    Private Sub optPlaneta1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta1.CheckedChanged
        ustaw()
    End Sub
    Private Sub optPlaneta2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta2.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta3.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta4.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta5.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta6.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta7.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta8.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta9.CheckedChanged
        ustaw()
    End Sub

    Private Sub optPlaneta10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta10.CheckedChanged
        ustaw()

    End Sub

    Private Sub optPlaneta11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta11.CheckedChanged
        ustaw()

    End Sub
    Private Sub optPlaneta12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlaneta12.CheckedChanged
        ustaw()

    End Sub
    Private Sub optPlanetaD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlanetaD.CheckedChanged
        ustaw()

    End Sub

    ''' <summary>
    ''' The house options follow the same pattern, each calling ustaw on both check and uncheck.
    ''' </summary>
    Private Sub optDom1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDom1.CheckedChanged
        ustaw()

    End Sub
    Private Sub optDom2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDom2.CheckedChanged
        ustaw()

    End Sub
    Private Sub optDom3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDom3.CheckedChanged
        ustaw()

    End Sub

End Class
