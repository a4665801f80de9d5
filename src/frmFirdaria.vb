Partial Public Class frmFirdaria
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmFirdaria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmFirdaria Then Me.MdiParent = frmAstrolog
        forma = "Firdaria"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        obliczFirdarie()
        menuHide() : przyciski() : menuShow()
    End Sub

    ''' <summary>
    ''' The firdaria of the radix person A: the periods of the planets in the day order (Sun, Venus,
    ''' Mercury, Moon, Saturn, Jupiter, Mars; with the Sun below the horizon the night order from
    ''' the Moon) and of the two lunar nodes, 75 years in all, and again from the 75th year. A
    ''' planet's period (gold row) is split into 7 equal parts in the Chaldean order from its ruler.
    ''' The table has the 84 rows that frmDruk.firdaria prints.
    ''' </summary>
    Public Sub obliczFirdarie()
        Dim nazwy() As String = {"Saturn", "Jowisz", "Mars", "Słońce", "Wenus", "Merkury", "Księżyc"}
        Dim lata() As Double = {11, 12, 7, 10, 8, 13, 9}
        Dim dzienne() As Short = {3, 4, 5, 6, 0, 1, 2}
        Dim nocne() As Short = {6, 0, 1, 2, 3, 4, 5}
        Dim porzadek() As Short
        Dim urodzenie As Date = New Date(yyA, mmA, ddA, ggA, ffA, 0)
        Dim wiek As Double = 0
        Dim nr As Short = 0
        Dim dzien As Boolean = frmAspektyG.domRadix(sA(1)) >= 7

        lblOsoba.Text = Trim(osobaA1)
        lblUrodzenie.Text = Trim(osobaA2) & "  " & Trim(osobaA3) & IIf(dzien, "  (urodzenie dzienne)", "  (urodzenie nocne)")
        If dzien Then porzadek = dzienne Else porzadek = nocne
        dgvTabela.Rows.Clear()
        Do While dgvTabela.Rows.Count < 84
            For Each p As Short In porzadek
                If dgvTabela.Rows.Count >= 84 Then Exit For
                nr += 1
                dodajWiersz(nr.ToString, nazwy(p), wiek, lata(p), urodzenie, True)
                For q As Short = 0 To 6
                    If dgvTabela.Rows.Count >= 84 Then Exit For
                    dodajWiersz("", "   " & nazwy(p) & " - " & nazwy((p + q) Mod 7), wiek + q * lata(p) / 7, lata(p) / 7, urodzenie, False)
                Next
                wiek += lata(p)
            Next
            For Each wezel As String In {"Węzeł północny", "Węzeł południowy"}
                If dgvTabela.Rows.Count >= 84 Then Exit For
                nr += 1
                dodajWiersz(nr.ToString, wezel, wiek, IIf(wezel = "Węzeł północny", 3, 2), urodzenie, True)
                wiek += IIf(wezel = "Węzeł północny", 3, 2)
            Next
        Loop
    End Sub

    ' The date that many years after the birth: whole calendar years and the fraction in days.
    Private Shared Function poLatach(ByVal urodzenie As Date, ByVal lata As Double) As Date
        Return urodzenie.AddYears(Int(lata)).AddDays((lata - Int(lata)) * 365.2422)
    End Function

    Private Sub dodajWiersz(ByVal lp As String, ByVal wladca As String, ByVal od As Double, ByVal ile As Double, ByVal urodzenie As Date, ByVal glowny As Boolean)
        dgvTabela.Rows.Add(lp, wladca, Format(od, "0.00"), Format(od + ile, "0.00"),
                           Format(poLatach(urodzenie, od), "dd.MM.yyyy") & " - " & Format(poLatach(urodzenie, od + ile), "dd.MM.yyyy"))
        If glowny Then dgvTabela.Rows(dgvTabela.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
    End Sub

End Class
