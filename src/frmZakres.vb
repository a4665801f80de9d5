' Shows one 18 by 18 slice of zasp in a grid: cboRodzaj picks the table by its index, cboAspekt
' picks the aspect, and the rows and columns are the two bodies. Edits and changes of set act on
' zasp at once. Only cmdOK writes the values back to the set's file, record by record, and then
' opens frmUstawienia. Load fills the combos while the wczytuje flag is raised, so their change
' handlers do nothing until WypełnijTabelke draws the first slice.
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    ' Orb editor of zasp(table 0..4, body, body, aspect) for bodies 1 to 18, the part kept in
    ' Zakres\<zakresdat>.dat (2-byte records in the order of sprawdzZakres, then iw(5)).
    ' Bodies 19 to 27 follow from doprecyzujZakres. The set in use is named in Zakres\zakres.txt.
    Private skalaFormy As Boolean
    ''' <summary>
    ''' Raised while Load fills the combos and while the grid is rebuilt; both combo handlers do
    ''' nothing while it is set, so setting Text or SelectedIndex in Load neither reads a set file
    ''' nor fills the grid early.
    ''' </summary>
    Private wczytuje As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmZakres_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Zakres" : skalaFormy = lupka
        Left = 0 : Top = 0
        wczytuje = True
        cboZbior.Items.Clear()
        For Each plik As String In IO.Directory.GetFiles(Application.StartupPath & "/Zakres", "*.dat")
            cboZbior.Items.Add(IO.Path.GetFileNameWithoutExtension(plik))
        Next
        cboZbior.Text = zakresdat
        cboRodzaj.Items.Clear()
        ' The entries 1 to 5 stand for the tables 0 to 4: WypełnijTabelke uses the selected index
        ' itself as the table, so entry "3" shows zasp(2, …).
        For k As Integer = 1 To 5
            cboRodzaj.Items.Add(k.ToString)
        Next
        cboRodzaj.SelectedIndex = 0
        Dim nazwy() As String = {"koniunkcja", "półsekstyl", "sekstyl", "kwadratura", "trygon", "kwinkunks", "opozycja"}
        cboAspekt.Items.Clear()
        For a As Integer = 1 To 18
            cboAspekt.Items.Add(a.ToString & "  " & If(a <= 7, nazwy(a - 1), ""))
        Next
        cboAspekt.SelectedIndex = 0
        If grdZakres.Columns.Count = 0 Then
            For j As Integer = 1 To 18
                grdZakres.Columns.Add("k" & j, j.ToString)
                grdZakres.Columns(j - 1).Width = 42
            Next
        End If
        wczytuje = False
        WypełnijTabelke()
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Public Sub WypełnijTabelke()
        If grdZakres.Columns.Count = 0 Or cboRodzaj.SelectedIndex < 0 Or cboAspekt.SelectedIndex < 0 Then Exit Sub
        Dim k As Integer = cboRodzaj.SelectedIndex, a As Integer = cboAspekt.SelectedIndex + 1
        wczytuje = True
        grdZakres.Rows.Clear()
        For i As Integer = 1 To 18
            Dim wiersz(17) As Object
            For j As Integer = 1 To 18
                wiersz(j - 1) = zasp(k, i, j, a).ToString
            Next
            grdZakres.Rows.Add(wiersz)
            grdZakres.Rows(i - 1).HeaderCell.Value = i.ToString
        Next
        wczytuje = False
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRodzaj.SelectedIndexChanged, cboAspekt.SelectedIndexChanged
        If Not wczytuje Then WypełnijTabelke()
    End Sub

    ' Another set of Zakres\ becomes the one in use and is read as Roboczy reads it at start.
    Private Sub cboZbior_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZbior.SelectedIndexChanged
        ' Exits while Load sets the text, and when the chosen set is already in use, so the file
        ' is not read again.
        If wczytuje Or cboZbior.Text = zakresdat Then Exit Sub
        zakresdat = cboZbior.Text : spiszakres(0) = zakresdat
        Dim nr As Integer = FreeFile()
        wczytajZakres(Application.StartupPath & "\Zakres\" & zakresdat & ".dat")
        ' iw(5) is kept in hundredths: 250 gives a kondom of 2.5.
        kondom = iw(5) / 100
        dodajZakres()
        ' Output mode replaces zakres.txt, so the file then holds only the chosen name.
        FileOpen(nr, Application.StartupPath & "\Zakres\zakres.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Print(nr, zakresdat)
        FileClose(nr)
        WypełnijTabelke()
    End Sub

    ' Tables 0 to 2 hold one orb per pair, so the mirrored cell takes the same value. The grid is
    ' not rebuilt while its edit ends (a reentrant call): the two cells take the value.
    Private Sub grdZakres_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdZakres.CellEndEdit
        Dim k As Integer = cboRodzaj.SelectedIndex, a As Integer = cboAspekt.SelectedIndex + 1
        Dim i As Integer = e.RowIndex + 1, j As Integer = e.ColumnIndex + 1
        ' Val reads the leading number of the text and CInt rounds it: "12.6" gives 13, and text
        ' that is not a number gives 0. A value outside 0 to 99 puts back the orb the cell had,
        ' because cmdOK stores each orb in two characters.
        Dim v As Integer = CInt(Val(grdZakres.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        If v < 0 Or v > 99 Then v = zasp(k, i, j, a)
        zasp(k, i, j, a) = CByte(v)
        ' The cell is rewritten with the kept value, so "07" shows as 7 and an out-of-range entry
        ' shows the old orb again.
        grdZakres.Rows(i - 1).Cells(j - 1).Value = v.ToString
        ' In tables 3 and 4 the pair j, i keeps an orb of its own.
        If k < 3 Then zasp(k, j, i, a) = CByte(v) : grdZakres.Rows(j - 1).Cells(i - 1).Value = v.ToString
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        doprecyzujZakres()
        Dim nr As Integer = FreeFile(), rek As Integer = 1, d, c, a, b As Byte
        ' The records are 2 bytes long. The loops put table d outermost, then aspect c, then
        ' bodies a and b, so zasp(d, a, b, c) goes to record d·5832 + (c−1)·324 + (a−1)·18 + b.
        ' For example, zasp(0, 1, 2, 1) goes to record 2.
        FileOpen(nr, Application.StartupPath & "\Zakres\" & zakresdat & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)
        For d = 0 To 4
            For c = 1 To 18
                For a = 1 To 18
                    For b = 1 To 18
                        ' Str puts a space before a non-negative number and Right keeps two
                        ' characters: 5 is stored as " 5" and 42 as "42".
                        ZakresTab.zakresAspektu = Strings.Right(Str(zasp(d, a, b, c)), 2)
                        FilePut(nr, ZakresTab, rek)
                        rek += 1
                    Next b
                Next a
            Next c
        Next d
        FileClose(nr)
        frmAstrolog.Hide()
        Me.Close()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

End Class
