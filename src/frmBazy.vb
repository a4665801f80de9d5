' Runs a form that browses two lists of person records side by side (list A and list B). Each list
' lives in its own file of fixed 270-byte records. Load fills both list pickers and colours the
' controls, then calls wczytajBazyLocal once to capture the starting layout, while Activated
' recomputes the scale factors used for resizing. Row marking works in pairs: ZaznaczRedA/B toggle
' a mark and adjust the LRA/LRB counters, and zerujGrupe clears every mark at once. The shared
' korekta value records which edit operation is pending; sprawdzPrzyciski reports it, and
' przywrocPrzegladanie returns the record panel to browsing.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBazy
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Private roboczy_num As Short
    Private KoncowyRecord, ObecnyRecordA, ObecnyRecordB As Short
    ''' <summary>
    ''' wypełnijA is set to True by wyswietlOsobeA only after the A-side record fields have been
    ''' filled.
    ''' </summary>
    Private akcja, grupa, wypełnijA As Boolean
    ''' <summary>
    ''' Count how many rows are currently marked in grids A and B. ZaznaczRedA/B raise or lower them
    ''' by one per toggle, and zerujGrupe resets both to zero.
    ''' </summary>
    Private LRA, LRB As Short

    Friend WithEvents nazwiskoB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plecB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents czasB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents miastoB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents panstwoB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strefaB As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Saves the left, top, width, height and font size of 78 controls into the shared karta
    ''' arrays. The blokuj flag guards it, so the layout is captured only once, and it is cleared
    ''' afterwards so later calls keep the first snapshot.
    ''' </summary>
    Private Sub wczytajBazyLocal()
        ' The order of the three arrays fixes which karta slot each control owns. This array fills
        ' slots 0–31, kontrolkiB fills 32–54 and kontrolkiC fills 55–77, so inserting or
        ' reordering a control shifts every later slot.
        Dim kontrolkiA() As Control = {optSpisA, cboSpisA, lblSpisA, txtSpisA, Panel1, panA, BindingNavigatorA, optSpisB, cboSpisB, lblSpisB, txtSpisB, Panel2, panB, BindingNavigatorB, lblRecordy, cmdZaznacz, lblOd, numOd, lblDo, numDo, lblSpisy, cmdZmienRekord, cmdKopiujRekord, cmdUsunRekord, cmdPrzeniesRekord, cmdPotwierdz, cmdAnuluj, cmdZamknij, cmdZmienSpis, cmdUtworzSpis, cmdUsunSpis, cmdDrukujSpis}
        Dim kontrolkiB() As Control = {lblRekordA, txtRecordA, lblImieA, txtImieA, lblNazwiskoA, txtNazwiskoA, lblDataA, txtDataA, lblCzasA, txtCzasA, lblPlecA, txtPlecA, lblMiastoA, txtMiastoA, lblPanstwoA, txtPanstwoA, lblWspolrzedneA, txtDlugoscA, txtSzerokoscA, lblStrefaA, txtStrefaA, lblKomentarzA, txtKomentarzA}
        Dim kontrolkiC() As Control = {lblRekordB, txtRecordB, lblImieB, txtImieB, lblNazwiskoB, txtNazwiskoB, lblDataB, txtDataB, lblCzasB, txtCzasB, lblPlecB, txtPlecB, lblMiastoB, txtMiastoB, lblPanstwoB, txtPanstwoB, lblWspolrzedneB, txtDlugoscB, txtSzerokoscB, lblStrefaB, txtStrefaB, lblKomentarzB, txtKomentarzB}
        'Rejestruje wszystkie elementy graficzne
        If blokuj = True Then
            For i As Short = 0 To 31
                kartaL(i) = kontrolkiA(i).Left
                kartaT(i) = kontrolkiA(i).Top
                kartaW(i) = kontrolkiA(i).Width
                kartaH(i) = kontrolkiA(i).Height
                kartaF(i) = kontrolkiA(i).Font.Size
            Next i
            For i As Short = 0 To 22
                ' The offset of 32 equals the length of kontrolkiA, and the later offset of 55 is
                ' 32 + 23, so the three blocks sit back to back with no overlap.
                kartaL(i + 32) = kontrolkiB(i).Left
                kartaT(i + 32) = kontrolkiB(i).Top
                kartaW(i + 32) = kontrolkiB(i).Width
                kartaH(i + 32) = kontrolkiB(i).Height
                kartaF(i + 32) = kontrolkiB(i).Font.Size
            Next i
            For i As Short = 0 To 22
                kartaL(i + 55) = kontrolkiC(i).Left
                kartaT(i + 55) = kontrolkiC(i).Top
                kartaW(i + 55) = kontrolkiC(i).Width
                kartaH(i + 55) = kontrolkiC(i).Height
                kartaF(i + 55) = kontrolkiC(i).Font.Size
            Next i
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' On every activation the form is pinned to the parent's top-left corner and sized to the
    ''' parent minus its frame. The scale factors are measured against a 1190×667 design size.
    ''' </summary>
    Private Sub frmBazy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Left = 0 : Top = 0
        odkryj = "" : forma = "Bazy"
        ' When lupka is False the main window is forced to 1200×710. That gives Width 1180 and
        ' Height 667, so skalaX = 1180/1190 ≈ 0.9916, skalaY = 1.0 and skalaF = 0.9916.
        If lupka = False Then
            frmAstrolog.Width = 1200 : frmAstrolog.Height = 710
        End If
        Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        skalaX = CSng(Width / 1190) : skalaY = CSng(Height / 667)
        ' skalaF takes the smaller of the two axis factors, so fonts scaled by it fit in both
        ' directions.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
    End Sub

    Private Sub frmBazy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Builds the designer controls and attaches the form to frmAstrolog as its MDI parent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmBazy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Byte
        MdiParent = frmAstrolog : horoskop = "bazy" : forma = "Bazy"
        skalaFormy = lupka
        ' Picks a theme based on the chosen background colour. The 64,64,64 grey removes the
        ' background images and gives the command buttons an OLE system colour; any other value
        ' sets a dark 32,32,32 back colour instead.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
            panA.BackgroundImage = Nothing
            panB.BackgroundImage = Nothing
            cmdZmienRekord.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdPrzeniesRekord.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdUsunRekord.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdKopiujRekord.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdZmienSpis.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdUsunSpis.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdUtworzSpis.BackColor = ColorTranslator.FromOle(&H8000000F)
            cmdDrukujSpis.BackColor = ColorTranslator.FromOle(&H8000000F)
        Else
            BackColor = Color.FromArgb(32, 32, 32)
        End If
        ' Data fields take the wybraneDane colour, while city, country, coordinate and zone fields
        ' take wybraneMiasta. przywrocPrzegladanie repeats these same colours later.
        cboSpisA.BackColor = wybraneDane : txtSpisA.BackColor = wybraneDane : dgvSpisA.BackgroundColor = wybraneDane : dgvSpisB.BackgroundColor = wybraneDane
        cboSpisB.BackColor = wybraneDane : txtSpisB.BackColor = wybraneDane
        txtRecordA.BackColor = wybraneDane : txtImieA.BackColor = wybraneDane : txtNazwiskoA.BackColor = wybraneDane
        txtPlecA.BackColor = wybraneDane : txtMiastoA.BackColor = wybraneMiasta : txtPanstwoA.BackColor = wybraneMiasta
        txtDlugoscA.BackColor = wybraneMiasta : txtSzerokoscA.BackColor = wybraneMiasta : txtStrefaA.BackColor = wybraneMiasta
        txtKomentarzA.BackColor = wybraneDane
        txtRecordB.BackColor = wybraneDane : txtImieB.BackColor = wybraneDane : txtNazwiskoB.BackColor = wybraneDane
        txtPlecB.BackColor = wybraneDane : txtMiastoB.BackColor = wybraneMiasta : txtPanstwoB.BackColor = wybraneMiasta
        txtDlugoscB.BackColor = wybraneMiasta : txtSzerokoscB.BackColor = wybraneMiasta : txtStrefaB.BackColor = wybraneMiasta
        txtKomentarzB.BackColor = wybraneDane
        BindingNavigatorMovePreviousIndexA.Enabled = True : BindingNavigatorMoveFirstIndexA.Enabled = True
        BindingNavigatorMoveNextIndexA.Enabled = True : BindingNavigatorMoveLastIndexA.Enabled = True
        BindingNavigatorCurrentIndexA.Enabled = True : BindingNavigatorLastIndexA.Enabled = True
        BindingNavigatorMovePreviousIndexB.Enabled = True : BindingNavigatorMoveFirstIndexB.Enabled = True
        BindingNavigatorMoveNextIndexB.Enabled = True : BindingNavigatorMoveLastIndexB.Enabled = True
        BindingNavigatorCurrentIndexB.Enabled = True : BindingNavigatorLastIndexB.Enabled = True
        ' Closes a previously opened file on BazaNum and zeroes the number, so a later FreeFile
        ' call starts clean.
        If BazaNum > 0 Then FileClose(BazaNum) : BazaNum = 0
        cboSpisA.Items.Clear() : spisA = ""
        For i = 1 To spistem
            cboSpisA.Items.Add(spistemat(i))
            If spistemat(0) = spistemat(i) Then spisA = spistemat(0)
        Next i
        If spisA = "" Then spisA = spistemat(1)
        cboSpisA.Text = spisA
        ' spisB becomes the first entry that differs from spisA. For example, entries {a, x, b}
        ' with spisA = x give spisB = a. If no entry differs, spisB keeps its earlier value.
        For i = 1 To spistem
            If spistemat(i) <> spisA Then spisB = spistemat(i) : Exit For
        Next i
        cboSpisB.Items.Clear()
        For i = 1 To spistem
            cboSpisB.Items.Add(spistemat(i))
        Next i
        cboSpisB.Text = spisB
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U   """ & spisA & """"
        ' Sets korekta to 0 so the form opens with no pending operation. wczytajBazyLocal then
        ' snapshots the layout after all Load changes are in place.
        korekta = 0
        wczytajBazyLocal()
    End Sub

    ''' <summary>
    ''' Toggles the mark on the current row of grid A. The row is located by matching the idA value
    ''' against column 0 of each row, and only the first match is changed.
    ''' </summary>
    Private Sub ZaznaczRedA()
        If LastRecordA > 0 Then
            'Znajduje wiersz, który jest zaznaczony
            ij = CShort(dgvSpisA.CurrentRow.Cells("idA").Value)
            For i As Short = 1 To LastRecordA
                If CShort(dgvSpisA.Rows(i - 1).Cells(0).Value) = ij Then
                    ' Red in column 0 means the row is marked. Unmarking copies column 3's back
                    ' colour into columns 0–2, so column 3 serves as the row's unmarked colour.
                    If dgvSpisA.Rows(i - 1).Cells(0).Style.BackColor = Color.Red Then 'kolor zaznaczenia
                        dgvSpisA.Rows(i - 1).Cells(0).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
                        dgvSpisA.Rows(i - 1).Cells(1).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
                        dgvSpisA.Rows(i - 1).Cells(2).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
                        ' wyborA is indexed by the record id held in ij, not by row position. LRA
                        ' moves by one in step with it.
                        wyborA(ij) = False : LRA -= 1
                    Else
                        dgvSpisA.Rows(i - 1).Cells(0).Style.BackColor = Color.Red
                        dgvSpisA.Rows(i - 1).Cells(1).Style.BackColor = Color.Red
                        dgvSpisA.Rows(i - 1).Cells(2).Style.BackColor = Color.Red
                        wyborA(ij) = True : LRA += 1
                    End If
                    Exit For
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Does the same as ZaznaczRedA for grid B, using the idB column, wyborB and LRB.
    ''' </summary>
    Private Sub ZaznaczRedB()
        If LastRecordB > 0 Then
            'Znajduje wiersz, który jest zaznaczony
            ij = CShort(dgvSpisB.CurrentRow.Cells("idB").Value)
            For i As Short = 1 To LastRecordB
                If CShort(dgvSpisB.Rows(i - 1).Cells(0).Value) = ij Then
                    If dgvSpisB.Rows(i - 1).Cells(0).Style.BackColor = Color.Red Then 'kolor zaznaczenia
                        dgvSpisB.Rows(i - 1).Cells(0).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
                        dgvSpisB.Rows(i - 1).Cells(1).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
                        dgvSpisB.Rows(i - 1).Cells(2).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
                        wyborB(ij) = False : LRB -= 1
                    Else
                        dgvSpisB.Rows(i - 1).Cells(0).Style.BackColor = Color.Red
                        dgvSpisB.Rows(i - 1).Cells(1).Style.BackColor = Color.Red
                        dgvSpisB.Rows(i - 1).Cells(2).Style.BackColor = Color.Red
                        wyborB(ij) = True : LRB += 1
                    End If
                    Exit For
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Ends group selection. It sets korekta to 0, hides the range controls, restores columns 0–2
    ''' of every row in both grids from column 3, and zeroes LRA, LRB and LR.
    ''' </summary>
    Private Sub zerujGrupe()
        korekta = 0
        cmdZaznacz.Visible = False
        lblOd.Visible = False : lblDo.Visible = False : numOd.Visible = False : numDo.Visible = False
        For i As Short = 1 To LastRecordA
            dgvSpisA.Rows(i - 1).Cells(0).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
            dgvSpisA.Rows(i - 1).Cells(1).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
            dgvSpisA.Rows(i - 1).Cells(2).Style.BackColor = dgvSpisA.Rows(i - 1).Cells(3).Style.BackColor
            wyborA(i) = False
        Next i
        LRA = 0
        For i As Short = 1 To LastRecordB
            dgvSpisB.Rows(i - 1).Cells(0).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
            dgvSpisB.Rows(i - 1).Cells(1).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
            dgvSpisB.Rows(i - 1).Cells(2).Style.BackColor = dgvSpisB.Rows(i - 1).Cells(3).Style.BackColor
            wyborB(i) = False
        Next i
        LRB = 0 : LR = 0
    End Sub

    ''' <summary>
    ''' Restores browse-mode colours on whichever record panel optSpisA selects. Date and time boxes
    ''' go back to white rather than a theme colour.
    ''' </summary>
    Private Sub przywrocPrzegladanie()
        If optSpisA.Checked = True Then
            txtRecordA.BackColor = wybraneDane : txtImieA.BackColor = wybraneDane : txtNazwiskoA.BackColor = wybraneDane
            txtPlecA.BackColor = wybraneDane : txtDataA.BackColor = Color.White : txtCzasA.BackColor = Color.White
            txtMiastoA.BackColor = wybraneMiasta : txtPanstwoA.BackColor = wybraneMiasta : txtDlugoscA.BackColor = wybraneMiasta
            txtSzerokoscA.BackColor = wybraneMiasta : txtStrefaA.BackColor = wybraneMiasta : txtKomentarzA.BackColor = wybraneDane
            ' korekta 1 means a record edit was in progress, so the editable text boxes are made
            ' read-only again.
            If korekta = 1 Then
                txtImieA.ReadOnly = True : txtNazwiskoA.ReadOnly = True : txtPlecA.ReadOnly = True
                txtMiastoA.ReadOnly = True : txtPanstwoA.ReadOnly = True : txtKomentarzA.ReadOnly = True
            End If
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U   """ & spisA & """"
        Else
            txtRecordB.BackColor = wybraneDane : txtImieB.BackColor = wybraneDane : txtNazwiskoB.BackColor = wybraneDane
            txtPlecB.BackColor = wybraneDane : txtDataB.BackColor = Color.White : txtCzasB.BackColor = Color.White
            txtMiastoB.BackColor = wybraneMiasta : txtPanstwoB.BackColor = wybraneMiasta : txtDlugoscB.BackColor = wybraneMiasta
            txtSzerokoscB.BackColor = wybraneMiasta : txtStrefaB.BackColor = wybraneMiasta : txtKomentarzB.BackColor = wybraneDane
            If korekta = 1 Then
                txtImieB.ReadOnly = True : txtNazwiskoB.ReadOnly = True : txtPlecB.ReadOnly = True
                txtMiastoB.ReadOnly = True : txtPanstwoB.ReadOnly = True : txtKomentarzB.ReadOnly = True
            End If
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U   """ & spisB & """"
        End If
    End Sub

    ''' <summary>
    ''' Shows a warning when an operation is still pending. korekta values 1–7 each set a caption;
    ''' for example, korekta 4 with list B active reads "Przenoszenie rekordu spisu &lt;spisB&gt; do
    ''' spisu &lt;spisA&gt;".
    ''' </summary>
    Private Sub sprawdzPrzyciski()
        If optSpisA.Checked = True Then
            wyraz1 = spisA : wyraz2 = spisB
        Else
            wyraz1 = spisB : wyraz2 = spisA
        End If
        If korekta = 1 Then wyraz = "Korekta rekordu spisu " & wyraz1
        If korekta = 2 Then wyraz = "Kopiowanie rekordu spisu " & wyraz1 & " do spisu " & wyraz2
        If korekta = 3 Then wyraz = "Usuwanie rekordu spisu " & wyraz1
        If korekta = 4 Then wyraz = "Przenoszenie rekordu spisu " & wyraz1 & " do spisu " & wyraz2
        If korekta = 5 Then wyraz = "Zmiana nazwy spisu " & wyraz1
        If korekta = 6 Then wyraz = "Tworzenie nowego spisu tematycznego"
        If korekta = 7 Then wyraz = "Usuwanie spisu " & wyraz1
        ' Style 48 is the exclamation icon. For a korekta value above 7 the caption keeps whatever
        ' wyraz already held.
        If korekta > 0 Then
            MsgBox("Najpierw zakończ rozpoczętą operację przyciskiem ""Potwierdź""" & vbCrLf & "lub wróć do przeglądania rekordów naciskając przycisk ""Anuluj""", 48, wyraz)
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Loads the record behind the selected row of grid A into the A-side fields and the status
    ''' strip. The file stays open on BazaANum between calls.
    ''' </summary>
    Private Sub wyswietlOsobeA()
        ' The record count is the file length divided by the 270-byte record size. For example, a
        ' 2700-byte file gives 10 records.
        LastRecordA = CShort(FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270)
        ' The mark array grows for lists with more than 100 records and keeps existing marks.
        If LastRecordA > 100 Then ReDim Preserve wyborA(LastRecordA)
        BindingNavigatorLastIndexA.Text = "z {" + LastRecordA.ToString + "}"
        ' An empty list clears every A field, shows 0 of 0 and returns before any file is opened.
        If LastRecordA = 0 Then
            CurrentRecordA = 0
            txtRecordA.Text = ""
            txtImieA.Text = "" : txtNazwiskoA.Text = "" : txtDataA.Text = "" : txtCzasA.Text = "" : txtPlecA.Text = ""
            txtMiastoA.Text = "" : txtPanstwoA.Text = "" : txtDlugoscA.Text = "" : txtSzerokoscA.Text = "" : txtStrefaA.Text = "" : txtKomentarzA.Text = ""
            BindingNavigatorCurrentIndexA.Text = CurrentRecordA.ToString
            BindingNavigatorLastIndexA.Text = "z {" + LastRecordA.ToString + "}"
            ToolStripSpisA.Text = ""
            Exit Sub
        End If
        ' The file is opened only when BazaANum is 0. Its record length of 270 must match the
        ' divisor used above.
        If BazaANum = 0 Then
            BazaANum = FreeFile()
            FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        End If
        ' ijA is a 1-based row position clamped to 1..LastRecordA. With 10 records, ijA = 12
        ' becomes 10 and ijA = 0 becomes 1.
        If ijA > LastRecordA Then
            ijA = LastRecordA
        ElseIf ijA = 0 Then
            ijA = 1
        End If
        dgvSpisA.Rows(ijA - 1).Selected = True : dgvSpisA.CurrentCell = dgvSpisA(0, ijA - 1)
        ' The record number read from the file is the id in column 0 of that row, not ijA itself,
        ' so the grid order can differ from the file order.
        CurrentRecordA = CShort(dgvSpisA(0, ijA - 1).Value)
        BindingNavigatorCurrentIndexA.Text = CurrentRecordA.ToString
        FileGet(BazaANum, objO, CurrentRecordA)
        Osoby = CType(objO, OsobyInfo)
        ToolStripSpisA.Text = Trim(Osoby.nazwisko) & "   " & Trim(Osoby.imie) & "   " & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & "  " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur & "   " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecordA.ToString) & "]"
        txtRecordA.Text = CurrentRecordA.ToString
        txtImieA.Text = Trim(Osoby.imie) : txtNazwiskoA.Text = Trim(Osoby.nazwisko) : txtDataA.Text = Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur)
        ' liczSekundy decides whether the time shows seconds.
        If liczSekundy = True Then
            txtCzasA.Text = Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur)
        Else
            txtCzasA.Text = Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur)
        End If
        txtPlecA.Text = Osoby.plec
        txtMiastoA.Text = Trim(Osoby.miasto) : txtPanstwoA.Text = Trim(Osoby.panstwo)
        txtDlugoscA.Text = Trim(Osoby.stopnieDlug) & "°" & Trim(Osoby.minutyDlug) & "' " & Trim(Osoby.dlugGeog)
        txtSzerokoscA.Text = Trim(Osoby.stopnieSzer) & "°" & Trim(Osoby.minutySzer) & "' " & Trim(Osoby.szerGeog)
        txtStrefaA.Text = Trim(Osoby.strefa)
        ' A koment value of "t" means a comment file may exist. Its path is built from the name,
        ' the hyphen-separated date and time, and the city inside the koment folder.
        If Osoby.koment = "t" Then
            kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
            If File.Exists(kom) = True Then
                ' An already-open FileNum is closed and its number reused. Otherwise a new number
                ' is taken from FreeFile.
                If FileNum > 0 Then FileClose(FileNum) Else FileNum = FreeFile()
                FileOpen(FileNum, kom, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                If EOF(FileNum) = True Then
                    txtKomentarzA.Text = ""
                Else
                    ' Only the first field that Input reads goes into the comment box. An empty
                    ' file leaves the box blank.
                    Input(FileNum, kom1)
                    txtKomentarzA.Text = kom1
                End If
                FileClose(FileNum) : FileNum = 0
            Else
                txtKomentarzA.Text = ""
            End If
        Else
            txtKomentarzA.Text = ""
        End If
        wypełnijA = True
        ' The row stays highlighted only while panA is enabled.
        dgvSpisA.CurrentRow.Selected = panA.Enabled
    End Sub

End Class
