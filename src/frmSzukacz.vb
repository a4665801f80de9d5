Partial Public Class frmSzukacz
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Private Structure Okres
        Dim p1, p2, asp As Short
        Dim pocz, kon As Double
    End Structure

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Result of "Szukanie grup aspektów" (horoskop "wieleplanet"): the times when the planet
    ''' pairs chosen in frmSzukanie1 are in aspect within the orb, or, with orbuj set, the times
    ''' when several pairs are in aspect together. szukajWieluplanet runs at the end of the
    ''' fade-in (frmAstrolog.Timer1); frmDruk.wieleplanet prints the rows and labels.
    ''' </summary>
    Private Sub frmSzukacz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmSzukacz Then Me.MdiParent = frmAstrolog
        forma = "Szukacz"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        colGrupa.Visible = orbuj
        colPlaneta1.Visible = Not orbuj
        colPlaneta2.Visible = Not orbuj
        colAspekt.HeaderText = If(orbuj, "powiąz.pl", "aspekt")
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        menuHide() : przyciski() : menuShow()
    End Sub

    ' Aspect codes of the pairs at moment t: r for 30*(r-1) degrees within the orb, 0 for none.
    Private Function kody(ByVal t As Double, ByVal pary As List(Of Short())) As Short()
        Dim wynik(pary.Count - 1) As Short
        jd = t
        pozycje("pozy")
        For n As Integer = 0 To pary.Count - 1
            Dim p1 As Short = pary(n)(0), p2 As Short = pary(n)(1)
            If s(p1) >= 1000 Or s(p2) >= 1000 Then Continue For
            Dim odl As Double = Math.Abs(s(p1) - s(p2))
            If odl > 180 Then odl = 360 - odl
            For r As Short = 1 To 7
                If frmSzukanie1.aspekty(r) And Math.Abs(odl - 30 * (r - 1)) <= frmSzukanie1.orbWiele Then wynik(n) = r : Exit For
            Next
        Next
        Return wynik
    End Function

    Private Function dataJD(ByVal j As Double) As String
        Return New DateTime(2000, 1, 1, 12, 0, 0).AddMinutes(Math.Round((j - 2451545) * 1440)).ToString("dd.MM.yyyy  HH:mm")
    End Function

    Private Function przedzial(ByVal dni As Double) As String
        Dim t As TimeSpan = TimeSpan.FromMinutes(Math.Round(dni * 1440))
        Return If(t.Days > 0, t.Days.ToString & "d ", "") & t.Hours.ToString & "h " & t.Minutes.ToString("00") & "m"
    End Function

    Public Sub szukajWieluplanet()
        Dim jda As Double = jd
        Dim pary As New List(Of Short())
        Dim okresy As New List(Of Okres)
        Dim krok, t, a, b As Double
        Cursor = Cursors.WaitCursor
        For i As Short = 1 To 17
            For j As Short = i + 1 To 17
                If pewuEfem(i) And pewuEfem(j) Then pary.Add(New Short() {i, j, 0})
            Next
        Next
        ' The step keeps the fastest chosen body inside half the orb window: the Moon moves up to
        ' 15 degrees a day, Mercury about 2.2.
        krok = Math.Min(1, frmSzukanie1.orbWiele / If(pewuEfem(2), 30, 4.4))
        t = frmSzukanie1.jdOd
        Do
            Dim teraz() As Short = kody(t, pary)
            For n As Integer = 0 To pary.Count - 1
                Dim p As Short() = pary(n)
                Dim k As Short = teraz(n)
                If k <> p(2) Then
                    ' The change lies between the previous step and t: halving finds it to the
                    ' minute, as konplan narrows an aspect.
                    Dim tc As Double = t
                    If t > frmSzukanie1.jdOd Then
                        a = t - krok : b = t
                        Do While b - a > 1 / 1440
                            If kody((a + b) / 2, pary)(n) = p(2) Then a = (a + b) / 2 Else b = (a + b) / 2
                        Loop
                        tc = b
                    End If
                    If p(2) > 0 Then okresy.Add(New Okres With {.p1 = p(0), .p2 = p(1), .asp = p(2), .kon = tc})
                    p(2) = k
                    If k > 0 Then okresy.Add(New Okres With {.p1 = p(0), .p2 = p(1), .asp = -k, .pocz = tc, .kon = 0})
                End If
            Next
            If t >= frmSzukanie1.jdDo Then Exit Do
            t = Math.Min(t + krok, frmSzukanie1.jdDo)
        Loop
        ' Each open entry (asp below 0) is closed by the next entry of the same pair, or by the
        ' end of the period.
        Dim lista As New List(Of Okres)
        For n As Integer = 0 To okresy.Count - 1
            If okresy(n).asp < 0 Then
                Dim o As Okres = okresy(n)
                o.asp = -o.asp : o.kon = frmSzukanie1.jdDo
                For n2 As Integer = n + 1 To okresy.Count - 1
                    If okresy(n2).asp > 0 And okresy(n2).p1 = o.p1 And okresy(n2).p2 = o.p2 Then o.kon = okresy(n2).kon : Exit For
                Next
                lista.Add(o)
            End If
        Next
        lista.Sort(Function(x, z) x.pocz.CompareTo(z.pocz))
        dgvSzukPlanet.Rows.Clear()
        If Not orbuj Then
            For Each o As Okres In lista
                Dim w As Integer = dgvSzukPlanet.Rows.Add(0, dataJD(o.pocz), dataJD(o.kon), "", Trim(Mid(planetyy, 7 * o.p1 - 6, 7)), Trim(Mid(planetyy, 7 * o.p2 - 6, 7)), Mid(kk, o.asp, 1), przedzial(o.kon - o.pocz))
                dgvSzukPlanet.Rows(w).Cells(0).Value = w + 1
                dgvSzukPlanet.Rows(w).Cells(5).Style.BackColor = If(o.asp = 1, Color.Yellow, If(o.asp = 4 Or o.asp = 6 Or o.asp = 7, Color.Red, Color.Lime))
                If o.asp = 4 Or o.asp = 6 Or o.asp = 7 Then dgvSzukPlanet.Rows(w).Cells(5).Style.ForeColor = Color.White
            Next
        Else
            ' Between two neighbouring starts or ends the set of pairs in aspect stays the same;
            ' neighbouring spans with the same set are joined, and a set of two or more pairs is
            ' a group.
            Dim granice As New List(Of Double)
            For Each o As Okres In lista : granice.Add(o.pocz) : granice.Add(o.kon) : Next
            granice.Sort()
            Dim poprzedni As String = "", pocz As Double, grupa As String = "", pol As String = "", ile As Integer
            For n As Integer = 0 To granice.Count - 2
                If granice(n + 1) - granice(n) < 0.5 / 1440 Then Continue For
                Dim srodek As Double = (granice(n) + granice(n + 1)) / 2
                Dim zbior As String = "", planety As String = "", powiazania As String = ""
                Dim liczba As Integer = 0
                For Each o As Okres In lista
                    If o.pocz < srodek And o.kon > srodek Then
                        zbior &= o.p1 & "-" & o.p2 & "-" & o.asp & " "
                        powiazania &= Mid(pla, o.p1, 1) & Mid(kk, o.asp, 1) & Mid(pla, o.p2, 1) & " "
                        If InStr(planety, " " & Trim(Mid(planetyy, 7 * o.p1 - 6, 7)) & " ") = 0 Then planety &= " " & Trim(Mid(planetyy, 7 * o.p1 - 6, 7)) & " "
                        If InStr(planety, " " & Trim(Mid(planetyy, 7 * o.p2 - 6, 7)) & " ") = 0 Then planety &= " " & Trim(Mid(planetyy, 7 * o.p2 - 6, 7)) & " "
                        liczba += 1
                    End If
                Next
                If zbior <> poprzedni Then
                    If ile > 1 Then dodajGrupe(pocz, granice(n), grupa, pol, ile)
                    poprzedni = zbior : pocz = granice(n) : grupa = Replace(Trim(planety), "  ", " ") : pol = Trim(powiazania) : ile = liczba
                End If
            Next
            If ile > 1 And granice.Count > 0 Then dodajGrupe(pocz, granice(granice.Count - 1), grupa, pol, ile)
        End If
        lp = dgvSzukPlanet.Rows.Count
        lblLeonowe.Text = If(orbuj, "SZUKANIE GRUP ASPEKTÓW WIELU PLANET", "SZUKANIE ASPEKTÓW WIELU PLANET")
        lblCzas.Text = dataJD(frmSzukanie1.jdOd).Substring(0, 10) & " - " & dataJD(frmSzukanie1.jdDo - 1).Substring(0, 10) & "  czas GMT"
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        jd = jda
        Cursor = Cursors.Default
    End Sub

    Private Sub dodajGrupe(ByVal pocz As Double, ByVal kon As Double, ByVal grupa As String, ByVal pol As String, ByVal ile As Integer)
        Dim w As Integer = dgvSzukPlanet.Rows.Add(0, dataJD(pocz), dataJD(kon), grupa, "", "", pol, przedzial(kon - pocz))
        dgvSzukPlanet.Rows(w).Cells(0).Value = w + 1
        ' Groups of three or more pairs are marked blue.
        If ile > 2 Then dgvSzukPlanet.Rows(w).Cells(3).Style.BackColor = Color.Blue : dgvSzukPlanet.Rows(w).Cells(3).Style.ForeColor = Color.White
    End Sub
End Class
