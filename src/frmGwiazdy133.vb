Partial Public Class frmGwiazdy133
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' The 135 fixed stars and nebulae of the long catalogue (wczytajGwiazdy) at the birth moment
    ''' of memory A, with their aspects to the radix bodies sA() (horoskop "gwiazdy133"). A click
    ''' on a row selects or frees the star (gwiazda(i), cells 0 and 1 red); mnuHoroskop then draws
    ''' the selection on the radix. frmDruk.gwiazdy135 prints the rows and labels.
    ''' </summary>
    Private Sub frmGwiazdy133_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmGwiazdy133 Then Me.MdiParent = frmAstrolog
        forma = "Gwiazdy133"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        obliczGwiazdy()
        menuHide() : frmAstrolog.mnuHoroskop.Visible = True : menuShow()
    End Sub

    Public Sub obliczGwiazdy()
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d, ga As Integer = g, fa As Integer = f, awa As String = aw
        Dim x1 As Double
        czasgw()
        y = ya : m = ma : d = da : g = ga : f = fa
        v = jd - 2451545 : tn = v / 36525
        lblOsoba.Text = Trim(osobaA1 & "  " & osobaA2)
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        aw = "2"
        wczytajGwiazdy()
        tau = tn
        precMeeus() : nutacja() : epsylon()
        For k As Short = 1 To 17 : dgvTabela.Columns(k + 4).HeaderText = Mid(pla, k, 1) : Next
        dgvTabela.Rows.Clear()
        For i As Short = 1 To 135
            ' The same reduction to the date as Proced.gwiazdy: proper motion, aberration, then
            ' precession and nutation in precel, which leaves the ecliptic longitude in pa(i).
            pde0 = 15 * Val(Mid(gw4, 10 * i - 9, 2)) + Val(Mid(gw4, 10 * i - 7, 2)) / 4 + Val(Mid(gw4, 10 * i - 5, 6)) / 240
            pdk0 = Val(Mid(gw5, 10 * i - 9, 2)) + Val(Mid(gw5, 10 * i - 7, 2)) / 60 + Val(Mid(gw5, 10 * i - 5, 5)) / 3600
            If Mid(gw5, 10 * i, 1) = "S" Then pdk0 = -pdk0
            pde0 = pde0 + tau * Val(Mid(gw6, 8 * i - 7, 8)) / 36000
            pdk0 = pdk0 + tau * Val(Mid(gw7, 8 * i - 7, 8)) / 36000
            aberracja()
            precel(i)
            gwiazZod(i) = pa(i) : gwiazDek(i) = pdk : gwiazRek(i) = pde
            Dim wiersz As Integer = dgvTabela.Rows.Add(i, Trim(Mid(gw1, 17 * i - 16, 17)), frmEfemerydy.pozycja(pa(i)), frmEfemerydy.stopnie(pdk), Trim(Mid(gw3, 9 * i - 8, 9)))
            For h As Short = 1 To 17
                Dim komorka As DataGridViewCell = dgvTabela.Rows(wiersz).Cells(h + 4)
                komorka.Value = ""
                If sA(h) >= 1000 Then Continue For
                ' Aspects are the multiples of 30 degrees with an orb of 1 degree, as in gwiazdyTab133.
                x1 = Math.Abs(sA(h) - gwiazZod(i)) : If x1 > 180 Then x1 = 360 - x1
                For r As Short = 0 To 6
                    If x1 > 30 * r - 1 And x1 < 30 * r + 1 Then
                        komorka.Value = Mid(kk, r + 1, 1)
                        If r = 0 Then
                            komorka.Style.BackColor = Color.FromArgb(255, 255, 128)
                        ElseIf r = 3 Or r = 5 Or r = 6 Then
                            komorka.Style.BackColor = Color.FromArgb(255, 128, 128)
                        Else
                            komorka.Style.BackColor = Color.FromArgb(128, 255, 128)
                        End If
                        Exit For
                    End If
                Next
            Next
            If gwiazda(i) Then zaznacz(wiersz, True)
        Next
        aw = awa
        lp = 135
    End Sub

    Private Sub zaznacz(ByVal wiersz As Integer, ByVal wybrana As Boolean)
        Dim nr As Short = CShort(dgvTabela.Rows(wiersz).Cells(0).Value)
        gwiazda(nr) = wybrana
        dgvTabela.Rows(wiersz).Cells(0).Style.BackColor = If(wybrana, Color.Red, Color.Empty)
        dgvTabela.Rows(wiersz).Cells(1).Style.BackColor = If(wybrana, Color.Red, Color.Empty)
        If wybrana Then
            ' The short labels of the radix and the magnifier, cut as mnuWczytajGwiazdy cuts them.
            gw0(nr) = Trim(dgvTabela.Rows(wiersz).Cells(1).Value.ToString)
            gwLupa(nr) = gw0(nr)
            If Len(gwLupa(nr)) > 9 Then gwLupa(nr) = Strings.Left(gw0(nr), 8)
            If Len(gw0(nr)) > 5 Then gw0(nr) = Strings.Left(gw0(nr), 4)
        End If
    End Sub

    ' Zapisz gwiazdy and Wczytaj gwiazdy read and mark this table: they stand in the menu while it
    ' is shown and leave with it (not for a copy, which has no MDI parent).
    Private Sub frmGwiazdy133_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, Me.FormClosed
        If Me.MdiParent Is Nothing Then Exit Sub
        Dim widoczne As Boolean = Me.Visible And Not TypeOf e Is FormClosedEventArgs
        frmAstrolog.mnuZapiszGwiazdy.Visible = widoczne
        frmAstrolog.mnuWczytajGwiazdy.Visible = widoczne
    End Sub

    Private Sub dgvTabela_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTabela.CellClick
        If e.RowIndex < 0 Then Exit Sub
        zaznacz(e.RowIndex, Not gwiazda(CShort(dgvTabela.Rows(e.RowIndex).Cells(0).Value)))
        dgvTabela.ClearSelection()
    End Sub

    ''' <summary>
    ''' Puts the selected stars (all stars in aspect when none is selected) with their places and
    ''' their aspects to the radix bodies into the editor.
    ''' </summary>
    Public Sub interpretujGwiazdy()
        Dim wybrane As Boolean = False
        For i As Short = 1 To 135 : wybrane = wybrane Or gwiazda(i) : Next
        linia1 = "                     G W I A Z D Y   S T A Ł E   R A D I X" & vbCrLf & vbCrLf
        linia1 &= lblOsoba.Text & vbCrLf & vbCrLf
        For Each w As DataGridViewRow In dgvTabela.Rows
            Dim nr As Short = CShort(w.Cells(0).Value)
            Dim aspekty As String = ""
            For h As Short = 1 To 17
                If w.Cells(h + 4).Value.ToString <> "" Then aspekty &= "  " & Trim(Mid(planetyy, 7 * h - 6, 7)) & " " & (30 * (InStr(kk, w.Cells(h + 4).Value.ToString) - 1)).ToString & "°"
            Next
            If (wybrane And gwiazda(nr)) Or (Not wybrane And aspekty <> "") Then
                linia1 &= w.Cells(1).Value.ToString & " (" & Trim(Mid(gw2, 4 * nr - 3, 4)) & ", " & w.Cells(4).Value.ToString & ")  " & w.Cells(2).Value.ToString & "  dekl. " & w.Cells(3).Value.ToString & vbCrLf
                If aspekty <> "" Then linia1 &= "   aspekty:" & aspekty & vbCrLf
                linia1 &= vbCrLf
            End If
        Next
        frmEdytor.Text = "Edytor   "
        frmEdytor.RichTextBox1.Text = linia1
        frmEdytor.Show()
    End Sub
End Class
