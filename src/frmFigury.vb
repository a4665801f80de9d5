Partial Public Class frmFigury
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Planetary figures of the period chosen in frmFiguryTranzytowe, one row per figure with the
    ''' moments it starts and ends (horoskop "figuryEfem" or "figuryTranzyt"). obliczFigury runs
    ''' at the end of the fade-in (frmAstrolog.Timer1) and after mnuKontynuacja; frmDruk.figury
    ''' prints the rows and labels.
    ''' </summary>
    Private Sub frmFigury_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmFigury Then Me.MdiParent = frmAstrolog
        forma = "Figury"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        colPlanetaRad.Visible = horoskop = "figuryTranzyt"
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        menuHide() : przyciski() : menuShow()
    End Sub

    Private Function dataJD(ByVal j As Double) As String
        Return New DateTime(2000, 1, 1, 12, 0, 0).AddMinutes(Math.Round((j - 2451545) * 1440)).ToString("dd.MM.yyyy  HH:mm")
    End Function

    Private Function planety(ByVal kody As String) As String
        Dim wynik As String = ""
        For i As Integer = 1 To Len(kody) \ 2
            Dim k As Integer = CInt(Val(Mid(kody, 2 * i - 1, 2)))
            If k > 0 Then wynik = wynik & " " & Trim(Mid(planetyy, 7 * k - 6, 7))
        Next
        Return Trim(wynik)
    End Function

    Public Sub obliczFigury()
        Dim gr As Graphics = Graphics.FromImage(New Bitmap(8, 8))
        Dim nazwa(1001), plan(1001), rad(1001) As String, pocz(1001), kon(1001) As Double
        Dim n, k, c, kroki As Integer, krok As Double
        Cursor = Cursors.WaitCursor
        dgvFigury.Rows.Clear()
        If horoskop = "figuryTranzyt" Then
            wyliczone = False
            ' With druknum1 at 0 hprint writes nothing to druk0.prn, which frm1 may hold open for
            ' reading since it last replayed a chart ("Bad file mode"), as frmZacmienia.
            Dim nr As Byte = druknum1 : druknum1 = 0
            szukanieFigur(gr)
            druknum1 = nr
            n = If(lp > 1000, lp, la)
            For k = 1 To Math.Min(n, 1000)
                nazwa(k) = wyrazPla(k) : plan(k) = wyrazTra(k) : rad(k) = wyrazRad(k)
                pocz(k) = data1(k) : kon(k) = If(data2(k) = 0, data1(k), data2(k))
            Next
        Else
            ' Steps as in szukanieFigur: a day through the year (cykl 4), an hour through the
            ' month (5) or a minute through the day (6), all in GMT.
            Dim start As New DateTime(yp, mp, dp)
            If cykl = 6 Then
                kroki = 1440 : krok = 1
            ElseIf cykl = 5 Then
                kroki = 24 * DateTime.DaysInMonth(yp, mp) : krok = 60
            Else
                kroki = If(DateTime.IsLeapYear(yp), 366, 365) : krok = 1440
            End If
            For a As Integer = 0 To kroki - 1
                Dim t As DateTime = start.AddMinutes(a * krok)
                y = t.Year : m = t.Month : d = t.Day : g = t.Hour : f = t.Minute : skd = 0 : sc = "0"
                czasgw()
                pozycje("pozy")
                For v As Short = 1 To 18 : s1(v) = s(v) : Next
                wh = 0
                aspekty()
                lp = n
                figuryPlanetarneDuze(gr)
                For c = 1 To l1
                    For k = 1 To n
                        If nazwa(k) = figpla(c) And plan(k) = figtra(c) And jd - kon(k) < 2 * krok / 1440 Then kon(k) = jd : Exit For
                    Next
                    If k = n + 1 Then
                        n += 1
                        If n > 1000 Then Exit For
                        nazwa(n) = figpla(c) : plan(n) = figtra(c) : rad(n) = "" : pocz(n) = jd : kon(n) = jd
                    End If
                Next
                If n > 1000 Then Exit For
            Next
            y = yp : m = mp : d = dp : g = 0 : f = 0
        End If
        Cursor = Cursors.Default
        If n > 1000 Then
            ' The same limit and message as the chart version in glowka1.
            frmAstrolog.mnuCzas.Text = "znalezione figury : " & Str(n)
            lp = 0
            MsgBox("Liczba figur planetarnych ograniczona jest do 1000." & vbCrLf & "Ogranicz liczbę planet, szukanych figur lub zakres czasu.", vbExclamation, "Szukanie figur planetarnych")
            Me.Close()
            frmFiguryTranzytowe.Show()
            Exit Sub
        End If
        lblFigury.Text = If(horoskop = "figuryTranzyt", "FIGURY TRANZYTOWE", "FIGURY EFEMERYDALNE")
        lblAspekty.Text = ""
        For k = 1 To 18
            If pewu(k) Then lblAspekty.Text &= Mid(pla, k, 1)
        Next
        lblCzas.Text = If(cykl = 6, dp.ToString("00") & "." & mp.ToString("00") & "." & yp.ToString, If(cykl = 5, mp.ToString("00") & "." & yp.ToString, "rok " & yp.ToString)) & " czas GMT"
        lblOsoba.Text = If(horoskop = "figuryTranzyt", Trim(osobaA1 & " " & osobaA2), "")
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        lblIleFigur.Text = "znalezione figury: " & n.ToString
        For k = 1 To n
            dgvFigury.Rows.Add(k.ToString, nazwa(k), dataJD(pocz(k)), dataJD(kon(k)), planety(plan(k)), planety(rad(k)))
            Dim dynamiczna As Boolean = InStr("krzyż półkrzyż trójkąt dynamiczny palec diabła twardy prostokąt bumerang", nazwa(k)) > 0
            dgvFigury.Rows(k - 1).DefaultCellStyle.BackColor = If(dynamiczna, If(k Mod 2 = 1, Color.FromArgb(255, 128, 128), Color.FromArgb(255, 92, 92)), If(k Mod 2 = 1, Color.FromArgb(128, 255, 128), Color.FromArgb(92, 255, 92)))
        Next
        lp = n
    End Sub
End Class
