Partial Public Class frmEfemerydy
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Positions of the planets at 0h UT on each day of month m of year y (lw "f", aw "1",
    ''' horoskop "planetyTab"). mnuNastepny / mnuPoprzedni close it, step m and show it again.
    ''' </summary>
    Private Sub frmEfemerydy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmEfemerydy Then Me.MdiParent = frmAstrolog
        forma = "Efemerydy"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj = False Then
            ' Poprzedni / Następny step the month of the table that odkryj names.
            odkryj = "efemerydy"
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        obliczEfemerydy()
        menuHide() : przyciski() : menuShow()
    End Sub

    Public Sub obliczEfemerydy()
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d, ga As Integer = g, fa As Integer = f, sca As String = sc
        Dim pewuA(27) As Boolean
        Dim miesiace() As String = {"styczeń", "luty", "marzec", "kwiecień", "maj", "czerwiec", "lipiec", "sierpień", "wrzesień", "październik", "listopad", "grudzień"}
        Cursor = Cursors.WaitCursor
        Array.Copy(pewu, pewuA, 28)
        For i As Integer = 1 To 12 : pewu(i) = True : Next
        lblData.Text = miesiace(ma - 1) & " " & ya.ToString
        lblAyanamsa.Text = ""
        dgvTabela.Rows.Clear()
        ' Days past the month end roll into the next month in datajul, so the count comes from
        ' the calendar.
        For dz As Integer = 1 To Date.DaysInMonth(ya, ma)
            y = ya : m = ma : d = dz : g = 0 : f = 0 : skd = 0 : sc = "0"
            datajul()
            uni()
            pozycjeTab("")
            If ved And dz = 1 Then lblAyanamsa.Text = "ayanamsa " & pozycja(aya, False)
            Dim r As Integer = dgvTabela.Rows.Add()
            dgvTabela.Rows(r).Cells(0).Value = dz.ToString
            For i As Integer = 1 To 12
                ' Against the day before, kept by pozycjeTab in w(), a smaller longitude is
                ' retrograde motion.
                If s(i) < 1000 Then dgvTabela.Rows(r).Cells(i).Value = pozycja(s(i)) &
                    If(i > 2 And ((s(i) - w(i) + 540) Mod 360) - 180 < 0, " R", "")
            Next
        Next
        Array.Copy(pewuA, pewu, 28)
        y = ya : m = ma : d = da : g = ga : f = fa : sc = sca
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Zodiac position as degrees and minutes in the sign, e.g. 15°30' Ryb.</summary>
    Friend Shared Function pozycja(ByVal x As Double, Optional ByVal znak As Boolean = True) As String
        Dim znaki() As String = {"Bar", "Byk", "Bli", "Rak", "Lew", "Pan", "Wag", "Sko", "Str", "Koz", "Wod", "Ryb"}
        Dim mn As Long = CLng(Int((x - 360 * Int(x / 360)) * 60 + 0.5)) Mod 21600
        If Not znak Then Return String.Format("{0}°{1:00}'", mn \ 60, mn Mod 60)
        Return String.Format("{0:00}°{1:00}' {2}", (mn \ 60) Mod 30, mn Mod 60, znaki(CInt(mn \ 1800)))
    End Function

    ''' <summary>Signed angle as degrees, minutes and seconds, e.g. -5°03'12".</summary>
    Friend Shared Function stopnie(ByVal x As Double) As String
        Dim sk As Long = CLng(Int(Math.Abs(x) * 3600 + 0.5))
        Return String.Format("{0}{1}°{2:00}'{3:00}""", If(x < 0, "-", "+"), sk \ 3600, (sk \ 60) Mod 60, sk Mod 60)
    End Function

    ''' <summary>Hours as hours, minutes and seconds, e.g. 13h05m09s.</summary>
    Friend Shared Function godziny(ByVal x As Double) As String
        Dim sk As Long = CLng(Int((x - 24 * Int(x / 24)) * 3600 + 0.5)) Mod 86400
        Return String.Format("{0:00}h{1:00}m{2:00}s", sk \ 3600, (sk \ 60) Mod 60, sk Mod 60)
    End Function
End Class
