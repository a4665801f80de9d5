Partial Public Class frmArabskie
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' The Arabic parts of the catalogue (ara, arapkt, read at start from PunktyArabskie.txt) for the
    ''' radix of memory A, with their aspects to the radix bodies sA() (horoskop "arabskieTab",
    ''' lw "q"). A click on a row selects or frees the part (arab(i), cells 0 and 1 red);
    ''' mnuHoroskop then draws the selection on the radix. frmDruk.arabskie prints the rows and
    ''' labels.
    ''' </summary>
    Private Sub frmArabskie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmArabskie Then Me.MdiParent = frmAstrolog
        forma = "Arabskie"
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
        lw = "q"
        obliczPunkty()
        menuHide() : frmAstrolog.mnuHoroskop.Visible = True : menuShow()
    End Sub

    Public Sub obliczPunkty()
        Dim x1 As Double, k1, k2, k3 As Integer
        lblOsoba.Text = Trim(osobaA1 & "  " & osobaA2)
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        ' The Sun below the horizon (houses 1 to 6) makes a night birth, as obliczArabskie takes it.
        lblNocne.Text = If(sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360) < 180, If(dn = 45, "urodzenie nocne (formuły odwrócone)", "urodzenie nocne (formuły nieodwrócone)"), "")
        For k As Short = 1 To 17 : dgvTabela.Columns(k + 12).HeaderText = Mid(pla, k, 1) : Next
        dgvTabela.Rows.Clear()
        For i As Short = 1 To 460
            If ara(i) = "" Then Continue For
            ' The point, the added and the subtracted point, the last two by the day/night rule.
            obliczArabskie(i, 1) : k1 = zecik
            obliczArabskie(i, 2) : k2 = zecik
            obliczArabskie(i, 3) : k3 = zecik
            arabZod(i) = punkt(k1) + punkt(k2) - punkt(k3)
            arabZod(i) = arabZod(i) - 360 * Int(arabZod(i) / 360)
            ' Cells 3 to 10 (the sources AB to PZ) stay empty; the position keeps its separators
            ' at characters 4 and 8, which the printout drops.
            Dim mn As Long = CLng(Int(arabZod(i) * 60 + 0.5)) Mod 21600
            Dim wiersz As Integer = dgvTabela.Rows.Add(i, arapkt(i), nazwa(k1) & " + " & nazwa(k2) & " - " & nazwa(k3), "", "", "", "", "", "", "", "",
                String.Format("{0:00}° {1}  {2:00}'", (mn \ 60) Mod 30, Mid(frmEfemerydy.pozycja(arabZod(i)), 8, 3), mn Mod 60), Format(arabZod(i), "0.00"))
            For r As Short = 0 To 6 : arabPla(i, r) = "" : Next
            For h As Short = 1 To 17
                Dim komorka As DataGridViewCell = dgvTabela.Rows(wiersz).Cells(h + 12)
                komorka.Value = ""
                If sA(h) >= 1000 Then Continue For
                ' Aspects are the multiples of 30 degrees with an orb of 1 degree, as in arabskieTab460.
                x1 = Math.Abs(sA(h) - arabZod(i)) : If x1 > 180 Then x1 = 360 - x1
                For r As Short = 0 To 6
                    If x1 > 30 * r - 1 And x1 < 30 * r + 1 Then
                        komorka.Value = Mid(kk, r + 1, 1)
                        arabPla(i, r) &= Mid(ng, 2 * h + 1, 2)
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
            If arab(i) Then zaznacz(wiersz, True)
        Next
        lp = dgvTabela.Rows.Count
    End Sub

    ''' <summary>
    ''' Longitude of a point code of ara (the codes obliczArabskie names): 1 to 14 the radix
    ''' bodies, 21 to 32 the cusps, 33 Fortune and 34 Spirit, 41 to 52 the rulers of the houses,
    ''' 61 to 72 the dispositors of the bodies, 73 and 74 the rulers of Asc and MC, 94 to 97
    ''' 19° Aries, 3° Taurus, 10° Gemini and 15° Cancer.
    ''' </summary>
    Private Function punkt(ByVal kod As Integer) As Double
        Select Case kod
            Case 1 To 14 : Return sA(kod)
            Case 21 To 32 : Return xA(kod - 20)
            Case 33, 34
                ' Fortune is Asc + Moon - Sun, reversed for a night birth with dn 45 as the "R"
                ' parts are; the Spirit the other way round.
                Dim noc As Boolean = dn = 45 And sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360) < 180
                Return xA(1) + If(noc Xor kod = 34, sA(1) - sA(2), sA(2) - sA(1))
            Case 41 To 52 : Return sA(wladca(xA(kod - 40)))
            Case 61 To 72 : Return sA(wladca(sA(kod - 60)))
            Case 73 : Return sA(wladca(xA(1)))
            Case 74 : Return sA(wladca(xA(10)))
            Case 94 To 97 : Return {19, 33, 70, 105}(kod - 94)
        End Select
        Return 0
    End Function

    Private Function nazwa(ByVal kod As Integer) As String
        Select Case kod
            Case 1 To 14 : Return Trim(Mid(planetyy, 7 * kod - 6, 7))
            Case 21 : Return "Asc"
            Case 30 : Return "MC"
            Case 22 To 32 : Return "dom " & (kod - 20).ToString
            Case 33 : Return "Fortuna"
            Case 34 : Return "Duch"
            Case 41 To 52 : Return "władca " & (kod - 40).ToString
            Case 61 To 72 : Return "dysp. " & Trim(Mid(planetyy, 7 * (kod - 60) - 6, 7))
            Case 73 : Return "władca Asc"
            Case 74 : Return "władca MC"
            Case 94 To 97 : Return {"19° Bar", "3° Byk", "10° Bli", "15° Rak"}(kod - 94)
        End Select
        Return ""
    End Function

    ' The ruler of the sign of a longitude in the rulership table ds, row 1 before row 2, as
    ' animodar reads it.
    Private Function wladca(ByVal x As Double) As Integer
        Dim znak As Integer = Int((x - 360 * Int(x / 360)) / 30) + 1
        For r As Integer = 1 To 2
            For i As Integer = 1 To 12
                If ds(r, i) = znak Then Return i
            Next
        Next
        Return 0
    End Function

    Private Sub zaznacz(ByVal wiersz As Integer, ByVal wybrany As Boolean)
        arab(CShort(dgvTabela.Rows(wiersz).Cells(0).Value)) = wybrany
        dgvTabela.Rows(wiersz).Cells(0).Style.BackColor = If(wybrany, Color.Red, Color.Empty)
        dgvTabela.Rows(wiersz).Cells(1).Style.BackColor = If(wybrany, Color.Red, Color.Empty)
    End Sub

    ' Zapisz gwiazdy and Wczytaj gwiazdy read and mark this table: they stand in the menu while it
    ' is shown and leave with it (not for a copy, which has no MDI parent).
    Private Sub frmArabskie_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, Me.FormClosed
        If Me.MdiParent Is Nothing Then Exit Sub
        Dim widoczne As Boolean = Me.Visible And Not TypeOf e Is FormClosedEventArgs
        frmAstrolog.mnuZapiszGwiazdy.Visible = widoczne
        frmAstrolog.mnuWczytajGwiazdy.Visible = widoczne
    End Sub

    Private Sub dgvTabela_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTabela.CellClick
        If e.RowIndex < 0 Then Exit Sub
        zaznacz(e.RowIndex, Not arab(CShort(dgvTabela.Rows(e.RowIndex).Cells(0).Value)))
        lblFormuła.Text = dgvTabela.Rows(e.RowIndex).Cells(1).Value.ToString & ":  " & dgvTabela.Rows(e.RowIndex).Cells(2).Value.ToString
        dgvTabela.ClearSelection()
    End Sub
End Class
