Partial Public Class frmBackup
    Inherits System.Windows.Forms.Form

    ' Archive of the data folders and settings files into Backup\, the folder that "Wczytanie z
    ' folderu Backup" (Transfer4_Click) reads back. Opened from Koniec (wyrazOpa "backup"), the
    ' program ends after it as mnuExit_Click ends it.
    Private skalaFormy As Boolean
    Private ReadOnly foldery() As String = {"Osoby", "Koment", "Osoby_Excel", "Opisy", "Opisy_Word", "Obrazy", "Obrazy_PDF", "Zakres"}
    Private ReadOnly pliki() As String = {"domy.txt", "spisy.txt", "ustaw.txt", "wedyjska.txt", "władztwo.txt", "zegar.txt", "miasta.dat"}

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmBackup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Backup" : horoskop = "backup" : skalaFormy = lupka
        Left = 0 : Top = 0
        lstFoldery.Items.Clear()
        For Each f As String In foldery
            If Znajdz(f, True) <> "" Then lstFoldery.Items.Add(f, True)
        Next
        lblStan.Text = ""
        ' From Koniec (wyrazOpa "backup") no fade: Timer1 would fade the main window out with this one.
        If wyrazOpa <> "backup" Then wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    ' The data names are written in either case beside the program (osoby, Koment ...).
    Private Function Znajdz(ByVal nazwa As String, ByVal folder As Boolean) As String
        Dim lista() As String = If(folder, IO.Directory.GetDirectories(Application.StartupPath), IO.Directory.GetFiles(Application.StartupPath))
        For Each s As String In lista
            If String.Compare(IO.Path.GetFileName(s), nazwa, True) = 0 Then Return s
        Next
        Return ""
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim backup As String = IO.Path.Combine(Application.StartupPath, "Backup")
        Dim nf, np As Integer
        Me.Cursor = Cursors.WaitCursor
        IO.Directory.CreateDirectory(backup)
        For Each f As String In lstFoldery.CheckedItems
            My.Computer.FileSystem.CopyDirectory(Znajdz(f, True), IO.Path.Combine(backup, f), True)
            nf += 1
        Next
        ' Miasta.dat stays open in the program (miastaNum): it is closed for the copy and opened again.
        If miastaNum > 0 Then FileClose(miastaNum)
        For Each p As String In pliki
            Dim zrodlo As String = Znajdz(p, False)
            If zrodlo <> "" Then IO.File.Copy(zrodlo, IO.Path.Combine(backup, p), True) : np += 1
        Next
        If miastaNum > 0 Then FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
        Me.Cursor = Cursors.Default
        lblStan.Text = "Zarchiwizowano " & nf & " folderów i " & np & " plików w folderze" & vbCrLf & backup
        If wyrazOpa = "backup" Then zakoncz()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If wyrazOpa = "backup" Then zakoncz() : Exit Sub
        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
    End Sub

    ' The same end as the Else branch of mnuExit_Click.
    Private Sub zakoncz()
        Me.Close()
        wyrazOpa = "meta"
        frmAstrolog.Timer2.Stop()
        frmAstrolog.Timer1.Start()
    End Sub

End Class
