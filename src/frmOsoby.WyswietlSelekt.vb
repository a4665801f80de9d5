' Shows one person's record and prepares the people form that displays it. wyswietlSelekt counts
' the 270-byte records in selekt.dat and selects grid row ij. It reads record CurrentRecord
' through SelNum into Selekt and fills the text boxes, the comment, the planet cells and house
' cells 1 to 12. Activated pins the form, sizes it to the main window, sets the skala factors and
' calls wczytajOsobyLocal, but only while blokResize is off and the caption is empty. Load sets
' colours, fills the list combo from spistemat, opens the current list file on BazaNum if no
' number is held and closes SelNum. The methods share module state: the file numbers, LastRecord,
' CurrentRecord, Selekt and wyraz.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    Private Sub wyswietlSelekt()

        ' The record count is the file size divided by the 270-byte record length; for example,
        ' 2700 bytes gives 10. An empty file gives 0, which skips the grid selection below and
        ' takes the blank branches later.
        LastRecord = CShort(FileLen(Application.StartupPath & "\selekt.dat") / 270)
        BindingNavigatorLastIndex.Text = "z {" & LastRecord.ToString & "}"
        If LastRecord > 0 Then
        ' ij is used as a 1-based row position, so the row at index ij - 1 is selected. Its first
        ' cell holds the record number that FileGet reads, which need not equal ij.
        dgvOsoby.Rows(ij - 1).Selected = True
        dgvOsoby.CurrentCell = dgvOsoby(0, ij - 1)
        CurrentRecord = dgvOsoby(0, ij - 1).Value()
        BindingNavigatorCurrentIndex.Text = CurrentRecord.ToString
        End If

        ' FileGet reads record CurrentRecord from whatever file SelNum currently refers to, so
        ' that file must already be open when this runs.
        FileGet(SelNum, objSel, CurrentRecord)

        Selekt = objSel

        ' A field whose first character is Chr(0) was never written, and one read past the end of an
        ' empty selection is empty. Either is replaced with spaces of the field width (25, 25, 24)
        ' so that Trim gives blank text instead of null characters.
        If Asc(Selekt.nazwisko & Chr(0)) = 0 Then
            Selekt.nazwisko = Space(25)
        End If
        If Asc(Selekt.imie & Chr(0)) = 0 Then
            Selekt.imie = Space(25)
        End If
        If Asc(Selekt.panstwo & Chr(0)) = 0 Then
            Selekt.panstwo = Space(24)
        End If

        ' The status strip line uses the raw day, month, hour, minute and second fields, so any
        ' padding in them shows. The record number is appended in brackets.
        ToolStripOsoby.Text = Trim(Selekt.nazwisko) & "   " & Trim(Selekt.imie) & "   " & Selekt.dzienur & "." & Selekt.miesiacur & "." & Trim(Selekt.rokur) & "  " & Selekt.godzinaur & ":" & Selekt.minutyur & ":" & Selekt.sekundyur & "   " & Trim(Selekt.miasto) & "  [" & Trim(CurrentRecord.ToString) & "]"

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

        ' txtRecord shows the grid position ij, not the record number read from the file.
        txtRecord.Text = ij.ToString
        txtImie.Text = Trim(Selekt.imie)
        txtNazwisko.Text = Trim(Selekt.nazwisko)
        txtData.Text = Trim(Selekt.dzienur) & "." & Trim(Selekt.miesiacur) & "." & Trim(Selekt.rokur) & "   " & Trim(Selekt.godzinaur) & ":" & Trim(Selekt.minutyur) & ":" & Trim(Selekt.sekundyur)
        txtPlec.Text = Selekt.plec
        txtPlec.Text = Selekt.plec

        ' The zone is kept in sc as well as shown in txtStrefa.
        sc = Trim(Selekt.strefa)
        txtMiejscowosc.Text = Trim(Selekt.miasto)
        txtPanstwo.Text = Trim(Selekt.panstwo)
        ' The minutes of longitude and latitude each select a two-character piece of ng at
        ' position 2 * minutes + 1. For example, minutes "07" gives Val 7 and then Mid(ng, 15, 2).
        ' A value above 255 would overflow CByte.
        txtWspolrzedne.Text = Trim(Selekt.stopnieDlug) & "° " & Mid(ng, 2 * CByte(Val(Selekt.minutyDlug)) + 1, 2) & "' " & Trim(Selekt.dlugGeog) & "   " & Trim(Selekt.stopnieSzer) & "° " & Mid(ng, 2 * CByte(Val(Selekt.minutySzer)) + 1, 2) & "' " & Trim(Selekt.szerGeog)
        txtStrefa.Text = Trim(sc)

        ' Only the exact text "1" selects the first label; any other value, blank included, gives
        ' the second.
        If Selekt.uni = "1" Then
            lblPozycje.Text = "pozycje rzeczywiste"
        Else
            lblPozycje.Text = "pozycje efemerydalne"
        End If

        If Selekt.koment = "t" Then
            ' The comment file path is built from name, date, time and city. Hyphens separate the
            ' date and time parts, so the name contains no dots or colons.
            kom = "\koment\" & Trim(Selekt.nazwisko) & " " & Trim(Selekt.imie) & " " & Selekt.dzienur & "-" & Selekt.miesiacur & "-" & Trim(Selekt.rokur) & " " & Selekt.godzinaur & "-" & Selekt.minutyur & "-" & Trim(Selekt.sekundyur) & " " & Trim(Selekt.miasto)
            SprawdzKom()
            ' FileNum 0 means no file is held. Any file left open is closed before FileNum is
            ' reused, and FileNum is set back to 0 at the end.
            If FileNum > 0 Then FileClose(FileNum)

            FileNum = FreeFile()
            ' Opening in Append mode creates the file when it is missing, so the FileLen call that
            ' follows cannot fail for lack of a file.
            FileOpen(FileNum, Application.StartupPath & kom, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
            If FileLen(Application.StartupPath & kom) > 0 Then
                FileClose(FileNum)
                ' The file is reopened for reading only when it has content. Input reads a single
                ' field into kom1, so only that first field reaches txtKomentarz.
                FileOpen(FileNum, Application.StartupPath & kom, OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
                Input(FileNum, kom1)
                txtKomentarz.Text = kom1
            Else
                txtKomentarz.Text = Nothing
            End If
            FileClose(FileNum)
            FileNum = 0
        Else
            txtKomentarz.Text = Nothing
        End If

        ' pozytabelkowe works on the shared variable wyraz. Each cell is filled by setting wyraz,
        ' calling pozytabelkowe, then reading wyraz back, and this order must be kept for every
        ' planet and house.
        wyraz = Selekt.slonce
        pozytabelkowe()
        txtPlaneta1.Text = wyraz
        wyraz = Selekt.ksiezyc
        pozytabelkowe()
        txtPlaneta2.Text = wyraz
        wyraz = Selekt.merkury
        pozytabelkowe()
        txtPlaneta3.Text = wyraz
        wyraz = Selekt.wenus
        pozytabelkowe()
        txtPlaneta4.Text = wyraz
        wyraz = Selekt.mars
        pozytabelkowe()
        txtPlaneta5.Text = wyraz
        wyraz = Selekt.ceres
        pozytabelkowe()
        txtPlaneta6.Text = wyraz
        wyraz = Selekt.jowisz
        pozytabelkowe()
        txtPlaneta7.Text = wyraz
        wyraz = Selekt.saturn
        pozytabelkowe()
        txtPlaneta8.Text = wyraz
        wyraz = Selekt.uran
        pozytabelkowe()
        txtPlaneta9.Text = wyraz
        wyraz = Selekt.neptun
        pozytabelkowe()
        txtPlaneta10.Text = wyraz
        wyraz = Selekt.pluton
        pozytabelkowe()
        txtPlaneta11.Text = wyraz
        wyraz = Selekt.eris
        pozytabelkowe()
        txtPlaneta12.Text = wyraz
        wyraz = Selekt.wezel
        pozytabelkowe()
        txtPlaneta13.Text = wyraz
        wyraz = Selekt.lilith
        pozytabelkowe()
        txtPlaneta14.Text = wyraz
        wyraz = Selekt.chiron
        pozytabelkowe()
        txtPlaneta15.Text = wyraz

        ' House cells are filled only when the selection has records and the house system is not
        ' "B". Both other cases fall to the Else branch, which blanks all twelve cusps.
        If LastRecord > 0 And Selekt.sysdom <> "B" Then
            If Selekt.sysdom = "C" Then
                cboDomy.Text = "Campanus"
                lblDomy.Text = "domy Campanusa"
            ElseIf Selekt.sysdom = "K" Then
                cboDomy.Text = "Koch"
                lblDomy.Text = "domy Kocha"
            ElseIf Selekt.sysdom = "O" Then
                cboDomy.Text = "Porfiriusz"
                lblDomy.Text = "domy Porfiriusza"
            ElseIf Selekt.sysdom = "R" Then
                cboDomy.Text = "Regiomontanus"
                lblDomy.Text = "domy Regiomontanusa"
            ElseIf Selekt.sysdom = "A" Then
                cboDomy.Text = "Równe od Asc"
                lblDomy.Text = "domy Równe od Asc"
            ElseIf Selekt.sysdom = "M" Then
                cboDomy.Text = "Równe od MC"
                lblDomy.Text = "domy Równe od MC"
            Else
                cboDomy.Text = "Placidus"
                lblDomy.Text = "domy Placidusa"
            End If

            wyraz = Selekt.dom1
            pozytabelkowe()
            txtDom1.Text = wyraz
            wyraz = Selekt.dom2
            pozytabelkowe()
            txtDom2.Text = wyraz
            wyraz = Selekt.dom3
            pozytabelkowe()
            txtDom3.Text = wyraz
            wyraz = Selekt.dom4
            pozytabelkowe()
            txtDom4.Text = wyraz
            wyraz = Selekt.dom5
            pozytabelkowe()
            txtDom5.Text = wyraz
            wyraz = Selekt.dom6
            pozytabelkowe()
            txtDom6.Text = wyraz

            ' Six spaces is the blank cell value used throughout this file. The opposite cusp is
            ' computed only when cusp 1 is not blank, and is otherwise left blank as well.
            If txtDom1.Text = "      " Then
                txtDom7.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom1))
                ' The whole degrees are moved 180 degrees and wrapped into the range 0 to 359. For
                ' example, dom1 "200.15" gives 200, then 380 - 360 * 1 = 20, and wyraz becomes "
                ' 20.15" using the last two characters of the stored value.
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                ' Space pads the degrees to three characters. Because zet0 stays in the range 0 to
                ' 359, the pad length is never negative.
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom1, 2)
                pozytabelkowe()
                txtDom7.Text = wyraz
            End If

            If txtDom2.Text = "      " Then
                txtDom8.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom2))
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom2, 2)
                pozytabelkowe()
                txtDom8.Text = wyraz
            End If

            If txtDom3.Text = "      " Then
                txtDom9.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom3))
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom3, 2)
                pozytabelkowe()
                txtDom9.Text = wyraz
            End If

            If txtDom4.Text = "      " Then
                txtDom10.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom4))
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom4, 2)
                pozytabelkowe()
                txtDom10.Text = wyraz
            End If

            If txtDom5.Text = "      " Then
                txtDom11.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom5))
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom5, 2)
                pozytabelkowe()
                txtDom11.Text = wyraz
            End If

            If txtDom6.Text = "      " Then
                txtDom12.Text = "      "
            Else
                zet0 = Int(Val(Selekt.dom6))
                zet0 = zet0 + 180 - 360 * (Int(((zet0 + 180) / 360)))
                wyraz = Space(3 - Len(zet0.ToString)) & Trim(zet0.ToString) & "." & Strings.Right(Selekt.dom6, 2)
                pozytabelkowe()
                txtDom12.Text = wyraz
            End If

        Else

            ' With no records, the record and zone boxes are cleared and the house label is reset.
            ' With system "B", only the house combo is cleared and labelled. Both cases then blank
            ' all twelve cusps.
            If LastRecord = 0 Then
                txtRecord.Text = Nothing
                txtStrefa.Text = Nothing
                lblDomy.Text = "domy"
            ElseIf Selekt.sysdom = "B" Then
                cboDomy.Text = Nothing
                lblDomy.Text = "bez domów"
            End If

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

        ' When the first planet cell has a value and records exist, the panel is only repainted.
        ' Otherwise its ForeColor is reset to atrament before repainting.
        If txtPlaneta1.Text <> "      " And LastRecord > 0 Then
            panKolko.Refresh()
            Exit Sub
        Else
            panKolko.ForeColor = atrament
            panKolko.Refresh()
        End If

    End Sub

    Private Sub frmOsoby_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.Top = 0
        Me.Left = 0
        forma = "Osoby"
        ' In VB, Nothing compares equal to an empty string. The sizing and reload below therefore
        ' run only while blokResize is off and the caption is empty.
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub

        If lupka = False Then
            ' When lupka is off, the main window is forced to a fixed size before the form is
            ' sized from it.
            frmAstrolog.Width = 1290
            frmAstrolog.Height = 737
        End If

        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70
        ' Each scale is the form size over 1270 by 667, and skalaF takes the smaller so both
        ' directions fit. At the fixed size, 1290 - 20 = 1270 and 737 - 70 = 667, so every factor
        ' is 1.
        skalaX = Me.Width / 1270
        skalaY = Me.Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

        ' odkryj is cleared before wczytajOsobyLocal runs.
        odkryj = ""
        wczytajOsobyLocal()

        Exit Sub

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before the parent is assigned, because kopiuj decides whether
    ''' this instance becomes an MDI child.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmOsoby_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The default instance is attached to the main window again here. Instances created with
        ' New were already handled in the constructor.
        If Me Is My.Forms.frmOsoby Then Me.MdiParent = frmAstrolog
        forma = "Osoby"
        horoskop = "osoby"

        skalaFormy = lupka

        ' When the selected background is that exact grey, the background image is dropped and the
        ' three buttons use an OLE colour value. Any other background gives a fixed dark back
        ' colour instead.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            cmdOdtworz.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdUsun.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdZmien.BackColor = ColorTranslator.FromOle(&H8000000F)
            dgvOsoby.BackgroundColor = Color.Silver
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If

        ' The wait cursor and the disabled main menu stay in place until the end of Load, where
        ' both are restored.
        Me.Cursor = Cursors.WaitCursor
        frmAstrolog.menuForm.Enabled = False
        menuHide()
        przyciski()
        konwersjaSpisu = False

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
        cboSpisy.BackColor = wybraneDane

        txtPlaneta1.BackColor = wybraneDane
        txtPlaneta2.BackColor = wybraneDane
        txtPlaneta3.BackColor = wybraneDane
        txtPlaneta4.BackColor = wybraneDane
        txtPlaneta5.BackColor = wybraneDane
        txtPlaneta6.BackColor = wybraneDane
        txtPlaneta7.BackColor = wybraneDane
        txtPlaneta8.BackColor = wybraneDane
        txtPlaneta9.BackColor = wybraneDane
        txtPlaneta10.BackColor = wybraneDane
        txtPlaneta11.BackColor = wybraneDane
        txtPlaneta12.BackColor = wybraneDane
        txtPlaneta13.BackColor = wybraneDane
        txtPlaneta14.BackColor = wybraneDane
        txtPlaneta15.BackColor = wybraneDane
        txtDom1.BackColor = wybraneDane
        txtDom2.BackColor = wybraneDane
        txtDom3.BackColor = wybraneDane
        txtDom4.BackColor = wybraneDane
        txtDom5.BackColor = wybraneDane
        txtDom6.BackColor = wybraneDane
        txtDom7.BackColor = wybraneDane
        txtDom8.BackColor = wybraneDane
        txtDom9.BackColor = wybraneDane
        txtDom10.BackColor = wybraneDane
        txtDom11.BackColor = wybraneDane
        txtDom12.BackColor = wybraneDane

        txtPorównanie.BackColor = wybraneDane
        cboWarunki.BackColor = wybraneDane

        txtOrb.BackColor = wybraneDane
        txtEkliptykaStopnie1.BackColor = wybraneDane
        txtEkliptykaStopnie2.BackColor = wybraneDane
        txtEkliptykaMinuty1.BackColor = wybraneDane
        txtEkliptykaMinuty2.BackColor = wybraneDane
        txtEkliptykaZnak1.BackColor = wybraneDane
        txtEkliptykaZnak2.BackColor = wybraneDane

        txtImie1.BackColor = wybraneDane
        txtNazwisko1.BackColor = wybraneDane
        txtMiasto1.BackColor = wybraneMiasta
        txtPanstwo1.BackColor = wybraneMiasta
        txtPlec1.BackColor = wybraneDane

        panKolko.BackColor = kolorekTla
        panKolko.ForeColor = atrament

        BindingNavigatorMovePreviousIndex.Enabled = True
        BindingNavigatorMoveFirstIndex.Enabled = True
        BindingNavigatorMoveNextIndex.Enabled = True
        BindingNavigatorMoveLastIndex.Enabled = True
        BindingNavigatorCurrentIndex.Enabled = True
        BindingNavigatorLastIndex.Enabled = True
        BindingNavigatorAddNewIndex.Enabled = True
        BindingNavigatorDeleteIndex.Enabled = True

        Dim b As Byte

        cboSpisy.Items.Clear()
        ' konwertuj is resized to indices 0 to spistem and entries 1 to spistem are cleared in the
        ' loop. When spistem is 0, the loop body never runs and the combo stays empty.
        ReDim konwertuj(spistem)

        For b = 1 To spistem
            cboSpisy.Items.Add(spistemat(b))
            konwertuj(b) = Nothing
        Next b

        ' Index 0 of spistemat names the current list. It is shown in the combo but is not one of
        ' the added items.
        spis0 = spistemat(0)
        cboSpisy.Text = spis0

        ' As in wyswietlSelekt, the record count is the list file size over 270. wiersznum starts
        ' equal to it.
        LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\" & spis0 & ".dat") / 270)
        wiersznum = LastRecord

        ' BazaNum 0 means no file is open. An already open file is kept as it is, even if it
        ' belongs to another list.
        If BazaNum = 0 Then
            BazaNum = FreeFile()
            FileOpen(BazaNum, Application.StartupPath & "\osoby\" & spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        End If

        ' SelNum is closed and zeroed, so a later FileGet on it needs the selection file to be
        ' opened again first.
        If SelNum > 0 Then
            FileClose(SelNum)
            SelNum = 0
        End If

        frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & "   " & "SPIS DANYCH HOROSKOPOWYCH" & " - PRZEGLĄDANIE SPISU " & UCase(spistemat(0))
        korekta = 0
        wyrazOpa = "start"
        ' The main window is made fully transparent before Timer1 starts. Cursor and menu are
        ' restored only after that.
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        Me.Cursor = Cursors.Default
        frmAstrolog.menuForm.Enabled = True

        Exit Sub

    End Sub

End Class
