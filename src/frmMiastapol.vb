Partial Public Class frmMiastapol
    Inherits System.Windows.Forms.Form

    ' Browse and correct the Polish towns base Miasta.dat (35-byte records, coded with
    ' kodujMiasto by record number), as loaded by TransformujMiasta into miasto(), miastosd() ...
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmMiastapol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Miastapol" : horoskop = "miasta" : skalaFormy = lupka
        Left = 0 : Top = 0
        wczytajSpis()
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub wczytajSpis()
        lstMiasta.BeginUpdate()
        lstMiasta.Items.Clear()
        For i As Integer = 1 To LastMiasta
            lstMiasta.Items.Add(Trim(miasto(i)) & "  " & miastosd(i) & "°" & Mid(ng, 2 * miastomd(i) + 1, 2) & "'E " & miastoss(i) & "°" & Mid(ng, 2 * miastoms(i) + 1, 2) & "'N")
        Next
        lstMiasta.EndUpdate()
    End Sub

    Private Sub lstMiasta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMiasta.SelectedIndexChanged
        Dim i As Integer = lstMiasta.SelectedIndex + 1
        If i < 1 Then Exit Sub
        txtRecord.Text = i.ToString
        txtMiasto.Text = Trim(miasto(i))
        txtDlugStopien.Value = miastosd(i) : txtDlugMinuty.Value = miastomd(i)
        txtSzerStopien.Value = miastoss(i) : txtSzerMinuty.Value = miastoms(i)
    End Sub

    ' The shown record is written back in its place, coded as frmDane writes a new town. Its
    ' number is the list's selection: the check (SprawdzSkrajne) counts its towns in txtRecord.
    Private Sub cmdPopraw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPopraw.Click
        Dim i As Integer = lstMiasta.SelectedIndex + 1
        If i < 1 Or i > LastMiasta Or Trim(txtMiasto.Text) = "" Then Exit Sub
        Miasta.miasto = Trim(txtMiasto.Text) & Space(24 - Len(Trim(txtMiasto.Text)))
        Miasta.stopnieDlug = Mid(ng, (2 * Convert.ToByte(txtDlugStopien.Value)) + 1, 2)
        Miasta.minutyDlug = Mid(ng, (2 * Convert.ToByte(txtDlugMinuty.Value)) + 1, 2)
        Miasta.stopnieSzer = Mid(ng, (2 * Convert.ToByte(txtSzerStopien.Value)) + 1, 2)
        Miasta.minutySzer = Mid(ng, (2 * Convert.ToByte(txtSzerMinuty.Value)) + 1, 2)
        Miasta.tablica = miastotb(i) & Space(3 - Len(miastotb(i)))
        If miastaNum = 0 Then
            miastaNum = CByte(FreeFile())
            FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
        End If
        bkod = i - 1
        kodujMiasto()
        FilePut(miastaNum, Miasta, i)
        miasto(i) = Trim(txtMiasto.Text)
        miastosd(i) = txtDlugStopien.Value : miastomd(i) = txtDlugMinuty.Value
        miastoss(i) = txtSzerStopien.Value : miastoms(i) = txtSzerMinuty.Value
        lstMiasta.Items(i - 1) = Trim(miasto(i)) & "  " & miastosd(i) & "°" & Mid(ng, 2 * miastomd(i) + 1, 2) & "'E " & miastoss(i) & "°" & Mid(ng, 2 * miastoms(i) + 1, 2) & "'N"
    End Sub

    ' ZnajdzPanstwo sets Poland's bounds and, under forma "Miastapol", runs SprawdzSkrajne, which
    ' lists the towns lying outside them.
    Private Sub cmdSprawdz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSprawdz.Click
        Dim ptwPam As String = ptw
        ptw = "Polska" : ZnajdzPanstwo()
        ptw = ptwPam
        lblWynik.Text = If(Akcept, "Współrzędne wszystkich miejscowości leżą w granicach Polski", "Niektóre współrzędne leżą poza granicami Polski")
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
    End Sub

End Class
