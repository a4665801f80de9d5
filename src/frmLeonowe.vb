Partial Public Class frmLeonowe
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' One window for the Moon tables of a month: Leo's lunar days, houses and bands
    ''' (horoskop Leondoby / Leondomy / Leonpasma, bw "Leonowe"; the same numbers that
    ''' Proced.Leonowe gives for one moment) and the nakshatra calendar of the Moon (cw "2") or,
    ''' for a year, of the Sun (cw "1").
    ''' </summary>
    Private Sub frmLeonowe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmLeonowe Then Me.MdiParent = frmAstrolog
        forma = "Leonowe"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' Lunar days, houses and bands are computed here; void Moon, nakshatras and aspect tables
        ' after the fade-in (frmAstrolog.Timer1_Tick), or here for a copy.
        If horoskop = "Leondoby" Then obliczDoby()
        If horoskop = "Leondomy" Then obliczDomy()
        If horoskop = "Leonpasma" Then obliczPasma()
        If kopiuj Then
            If horoskop = "nakshatry" Then obliczNakshatry()
            If Strings.Left(horoskop, 9) = "krysztaly" Then obliczAspekty()
            If horoskop = "pusty" Then obliczJałowy()
        Else
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        menuHide()
        frmAstrolog.mnuKontynuacja.Visible = True
        menuShow()
    End Sub

    Public Sub obliczDoby()
        lblLeonowe.Text = "DOBY KSIĘŻYCOWE"
        colLeon.HeaderText = "doba" : colCharakter.HeaderText = ""
        tabela(1)
    End Sub

    Public Sub obliczDomy()
        lblLeonowe.Text = "DOMY KSIĘŻYCOWE"
        colLeon.HeaderText = "dom" : colCharakter.HeaderText = "faza"
        tabela(2)
    End Sub

    Public Sub obliczPasma()
        lblLeonowe.Text = "PASMA POSADOWIENIA KSIĘŻYCA"
        colLeon.HeaderText = "pasmo" : colCharakter.HeaderText = ""
        WczytajPasma()
        tabela(3)
    End Sub

    Public Sub obliczNakshatry()
        Dim nazwy() As String = {"Ashwini", "Bharani", "Krittika", "Rohini", "Mrigashira", "Ardra", "Punarvasu", "Pushya", "Ashlesha", "Magha",
            "Purva Phalguni", "Uttara Phalguni", "Hasta", "Chitra", "Swati", "Vishaka", "Anurada", "Jyeshta", "Mula", "Purva Ashadha",
            "Uttara Ashadha", "Shravana", "Dhanishta", "Shatabhisha", "Purva Bhadrapada", "Uttara Bhadrapada", "Revati"}
        ' Rulers in the order Ketu, Venus, Sun, Moon, Mars, Rahu, Jupiter, Saturn, Mercury, as
        ' numbered in pla (Ketu is the descending node 18, Rahu the node 15).
        Dim wladcy() As Integer = {18, 4, 1, 2, 5, 15, 7, 8, 3}
        Dim jd0, jd1, t0, t1 As Double, k0, k1 As Integer
        Dim ksiezycowe As Boolean = cw <> "1"
        lblLeonowe.Text = If(ksiezycowe, "NAKSHATRY KSIĘŻYCA", "NAKSHATRY SŁOŃCA")
        If ayan = Nothing Then ayan = "L"
        okres(If(ksiezycowe, 1, 12), jd0, jd1)
        dgvNakshatry.Rows.Clear()
        dgvNakshatry.Visible = True : dgvTabela.Visible = False
        ' The sidereal longitude in padas of 3°20': four to a nakshatra, nine to a sign of the
        ' navamsa.
        t0 = jd0 : k0 = pada(t0, ksiezycowe)
        Do While t0 < jd1
            t1 = t0 : k1 = k0
            Do While k1 = k0 And t1 < jd1
                t1 = t1 + If(ksiezycowe, 1 / 24, 1)
                k1 = pada(t1, ksiezycowe)
            Loop
            If k1 <> k0 Then t1 = zmiana(t1 - If(ksiezycowe, 1 / 24, 1), t1, k0, Function(t) pada(t, ksiezycowe))
            Dim r As Integer = dgvNakshatry.Rows.Add((dgvNakshatry.Rows.Count + 1).ToString, nazwy(k0 \ 4), Mid(pla, wladcy((k0 \ 4) Mod 9), 1), "", "",
                czas(t0) & " - " & czas(t1), frmEfemerydy.pozycja(k0 * 10 / 3) & " - " & frmEfemerydy.pozycja((k0 + 1) * 10 / 3),
                ((k0 Mod 4) + 1).ToString, frmEfemerydy.pozycja(30 * (k0 Mod 12) + 15).Substring(7))
            dgvNakshatry.Rows(r).Cells(7).Style.BackColor = If(k0 Mod 4 = 0, Color.FromArgb(255, 255, 128), Color.Empty)
            t0 = t1 : k0 = k1
        Loop
        wiersznum = dgvNakshatry.Rows.Count
        lblAyanamsa.Text = "ayanamsa " & frmEfemerydy.pozycja(aya, False)
        lp = wiersznum
    End Sub

    ''' <summary>
    ''' Void-of-course Moon of the month m of year y (horoskop "pusty", bw "jałowy"): from the
    ''' last exact major aspect of the Moon to the Sun or a planet up to its entry into the next
    ''' sign, as badajJałowy prints it.
    ''' </summary>
    Public Sub obliczJałowy()
        Dim nazwyAsp() As String = {"koniunkcja", "sekstyl", "kwadratura", "trygon", "opozycja", "trygon", "kwadratura", "sekstyl"}
        Dim katy() As Integer = {0, 60, 90, 120, 180, 240, 270, 300}
        Dim planety() As Integer = {1, 3, 4, 5, 7, 8, 9, 10, 11}
        Dim nazwyPla() As String = {"Słońce", "", "Merkury", "Wenus", "Mars", "", "Jowisz", "Saturn", "Uran", "Neptun", "Pluton"}
        Dim jd0, jd1, t, ti, ta As Double, znak As Integer, ostatni As String
        lblLeonowe.Text = "JAŁOWY BIEG KSIĘŻYCA"
        colLeon.HeaderText = "okres biegu jałowego" : colCzas.HeaderText = "czas trwania"
        colPozycja.HeaderText = "znak Zodiaku" : colZakres.HeaderText = "ostatni aspekt" : colCharakter.HeaderText = ""
        colLeon.Width = 250 : colCzas.Width = 100
        okres(1, jd0, jd1)
        dgvTabela.Rows.Clear()
        dgvTabela.Visible = True : dgvNakshatry.Visible = False
        t = jd0 - 3
        Do While t < jd1
            ' The next sign ingress of the Moon.
            znak = CInt(Int(ksiezyc1(t) / 30))
            ti = t
            Do While CInt(Int(ksiezyc1(ti) / 30)) = znak
                ti = ti + 1 / 24
            Loop
            ti = zmiana(ti - 1 / 24, ti, znak, Function(x) CInt(Int(ksiezyc1(x) / 30)))
            ' Back from the ingress, hour by hour, to the last exact aspect.
            ta = 0 : ostatni = ""
            For krok As Integer = 1 To 72
                Dim tb As Double = ti - krok / 24
                Dim r0() As Double = roznice(tb, planety), r1() As Double = roznice(tb + 1 / 24, planety)
                For i As Integer = 0 To planety.Length - 1
                    For a As Integer = 0 To katy.Length - 1
                        Dim x0 As Double = r0(i) - katy(a), x1 As Double = r1(i) - katy(a)
                        x0 = x0 - 360 * Math.Round(x0 / 360) : x1 = x1 - 360 * Math.Round(x1 / 360)
                        If x0 < 0 And x1 >= 0 And x1 - x0 < 10 Then
                            Dim i0 As Integer = i, a0 As Integer = a
                            Dim tx As Double = zmiana(tb, tb + 1 / 24, 0, Function(x) If(kat180(roznice(x, planety)(i0) - katy(a0)) < 0, 0, 1))
                            If tx > ta Then ta = tx : ostatni = nazwyAsp(a) & " " & nazwyPla(planety(i) - 1)
                        End If
                    Next
                Next
                If ta > 0 Then Exit For
            Next
            If ta = 0 Then ta = ti
            If ti > jd0 And ta < jd1 Then
                Dim r As Integer = dgvTabela.Rows.Add((dgvTabela.Rows.Count + 1).ToString, czas(ta) & "  -  " & czas(ti),
                    trwanie(ti - ta), frmEfemerydy.pozycja(30 * znak + 15).Substring(7), ostatni)
                dgvTabela.Rows(r).DefaultCellStyle.BackColor = If(ti - ta > 0.5, Color.FromArgb(255, 128, 128), Color.FromArgb(255, 255, 128))
            End If
            t = ti + 1 / 1440
        Loop
        lp = dgvTabela.Rows.Count
        wiersznum = lp
        ' As badajJałowy leaves it: Kontynuacja and Nowy of this table read it.
        odkryj = "DKW"
    End Sub

    ''' <summary>Length of a period of dni days in hours and minutes, e.g. 52:42.</summary>
    Private Shared Function trwanie(ByVal dni As Double) As String
        Dim mn As Long = CLng(Int(dni * 1440 + 0.5))
        Return String.Format("{0}:{1:00}", mn \ 60, mn Mod 60)
    End Function

    Private Shared Function kat180(ByVal x As Double) As Double
        Return x - 360 * Math.Round(x / 360)
    End Function

    ''' <summary>The Moon's distance in longitude from each of the planets at t, 0..360.</summary>
    Private Function roznice(ByVal t As Double, ByVal planety() As Integer) As Double()
        Dim wynik(planety.Length - 1) As Double
        Dim ks As Double = ksiezyc1(t)
        jd = t : v = t - 2451545 : tn = v / 36525
        ipoz = 1 : slonce()
        For i As Integer = 0 To planety.Length - 1
            Dim nr As Integer = planety(i)
            If nr > 2 And nr < 11 Then WczytWspPlanet(CByte(nr))
            If nr = 11 Then obliczPlanetoidy() : s(11) = pa(7)
            wynik(i) = ks - s(nr) : wynik(i) = wynik(i) - 360 * Int(wynik(i) / 360)
        Next
        Return wynik
    End Function

    ''' <summary>
    ''' Aspect table of the years yp..yk (frmSzukanie): the moments at which the transiting
    ''' planet kszu makes an exact aspect (multiples of 30°) to the radix planet lszu
    ''' (krysztalyPla, sA) or house cusp lszu (krysztalyDom, xA), or enters the sign lszu
    ''' (krysztalyIng). "R" marks a retrograde transit.
    ''' </summary>
    Public Sub obliczAspekty()
        Dim nazwyAsp() As String = {"koniunkcja", "półsekstyl", "sekstyl", "kwadratura", "trygon", "kwinkunks", "opozycja"}
        Dim tla() As Color = {Color.FromArgb(255, 255, 128), Color.FromArgb(128, 255, 128), Color.FromArgb(128, 255, 128), Color.FromArgb(255, 128, 128),
            Color.FromArgb(128, 255, 128), Color.FromArgb(255, 128, 128), Color.FromArgb(255, 128, 128)}
        Dim ingres As Boolean = horoskop = "krysztalyIng"
        Dim cel As Double = If(ingres, 30 * (lszu - 1), If(horoskop = "krysztalyDom", xA(lszu), sA(lszu)))
        Dim krok As Double = If(kszu = 2, 1 / 12, 1)
        Dim t, tk, x0, x1 As Double
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d
        Cursor = Cursors.WaitCursor
        lblLeonowe.Text = If(ingres, "TABELA INGRESÓW PLANETARNYCH", "TABELA ASPEKTÓW EFEMERYDALNYCH")
        lblAspekt.Text = Mid(pla, kszu, 1) & If(ingres, "", " - " & Mid(pla, lszu, 1))
        lblOsoba.Text = If(ingres, "", osoba1 & "  " & osoba2 & "   " & osoba3)
        lblStrefa.Text = yp.ToString & " - " & yk.ToString & "   czas strefowy " & sc
        colCzas.HeaderText = "data i czas" : colPozycja.HeaderText = "pozycja planety"
        colZakres.HeaderText = If(ingres, "znak", "punkt radix i aspekt")
        dgvTabela.Rows.Clear()
        dgvTabela.Visible = True : dgvNakshatry.Visible = False
        y = yp : m = 1 : d = 1 : g = 0 : f = 0 : datajul() : t = jd - Val(sc) / 24
        y = yk + 1 : datajul() : tk = jd - Val(sc) / 24
        Do While t < tk
            For a As Integer = 0 To If(ingres, 0, 11)
                Dim kat As Double = 30 * a
                x0 = kat180(polozenie(t) - cel - kat) : x1 = kat180(polozenie(t + krok) - cel - kat)
                If Math.Sign(x0) <> Math.Sign(x1) And Math.Abs(x1 - x0) < 10 Then
                    Dim kk As Double = kat
                    Dim tx As Double = zmiana(t, t + krok, Math.Sign(x0), Function(x) Math.Sign(kat180(polozenie(x) - cel - kk)))
                    Dim wstecz As Boolean = kat180(polozenie(tx) - polozenie(tx - 1 / 24)) < 0
                    Dim nr As Integer = If(a > 6, 12 - a, a)
                    Dim r As Integer = dgvTabela.Rows.Add((dgvTabela.Rows.Count + 1).ToString, If(ingres, "ingres", nazwyAsp(nr)),
                        New Date(2000, 1, 1, 12, 0, 0).AddDays(tx - 2451545 + Val(sc) / 24).AddSeconds(30).ToString("dd.MM.yyyy HH:mm"),
                        If(wstecz, "R ", "") & frmEfemerydy.pozycja(polozenie(tx)),
                        If(ingres, frmEfemerydy.pozycja(cel + 15).Substring(7), frmEfemerydy.pozycja(cel) & " " & nazwyAsp(nr)))
                    dgvTabela.Rows(r).Cells(4).Style.BackColor = If(ingres, tla(0), tla(nr))
                End If
            Next
            t = t + krok
        Loop
        lp = dgvTabela.Rows.Count
        wiersznum = lp
        y = ya : m = ma : d = da
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Geocentric longitude of the planet kszu at the UT Julian day t.</summary>
    Private Function polozenie(ByVal t As Double) As Double
        jd = t : v = t - 2451545 : tn = v / 36525
        ipoz = 1 : slonce()
        If kszu = 2 Then ipoz = 2 : ksiezyc()
        If kszu > 2 And kszu < 11 And kszu <> 6 Then WczytWspPlanet(CByte(kszu))
        If kszu = 6 Or kszu > 10 Then obliczPlanetoidy() : s(6) = pa(1) : s(11) = pa(7) : s(12) = pa(6)
        Return s(kszu) - 360 * Int(s(kszu) / 360)
    End Function

    ''' <summary>
    ''' Rows of one Moon table for the month m of year y: each row runs from the moment the
    ''' number (lunar day 1, house 2, band 3) changes to the next change.
    ''' </summary>
    Private Sub tabela(ByVal rodzaj As Integer)
        Dim jd0, jd1, t0, t1, tp As Double, k0, k1 As Integer
        colLeon.Width = 60 : colCzas.Width = 250
        okres(1, jd0, jd1)
        dgvTabela.Rows.Clear()
        dgvTabela.Visible = True : dgvNakshatry.Visible = False
        ' The lunar day count needs the new Moon before the month.
        tp = If(rodzaj = 1, jd0 - 31, jd0)
        t0 = tp : k0 = numer(t0, rodzaj, 0)
        Do While t0 < jd1
            t1 = t0 : k1 = k0
            Do While k1 = k0 And t1 < jd1
                t1 = t1 + 1 / 48
                k1 = numer(t1, rodzaj, k0)
            Loop
            If k1 <> k0 Then
                Dim kk As Integer = k0
                t1 = zmiana(t1 - 1 / 48, t1, k0, Function(t) numer(t, rodzaj, kk))
            End If
            If t1 > jd0 Then
                Dim s0 As Double = ksiezyc1(Math.Max(t0, jd0)), s1 As Double = ksiezyc1(t1)
                Dim r As Integer = dgvTabela.Rows.Add((dgvTabela.Rows.Count + 1).ToString, If(k0 > 0, k0.ToString, ""),
                    czas(Math.Max(t0, jd0)) & " - " & czas(t1), frmEfemerydy.pozycja(s0) & " - " & frmEfemerydy.pozycja(s1),
                    If(rodzaj = 3, frmEfemerydy.pozycja(pasmo(k0 - 1), False) & " - " & frmEfemerydy.pozycja(pasmo(k0), False),
                       trwanie(t1 - Math.Max(t0, jd0))),
                    If(rodzaj = 2, If(k0 < 15, "przybywający", "ubywający"), ""))
                dgvTabela.Rows(r).DefaultCellStyle.BackColor = If(k0 Mod 2 = 0, Color.FromArgb(255, 255, 128), Color.FromArgb(128, 255, 128))
            End If
            t0 = t1 : k0 = k1
        Loop
        lp = dgvTabela.Rows.Count
        wiersznum = lp
    End Sub

    ''' <summary>Start and end (UT Julian days) of the months from m of year y, in the zone sc.</summary>
    Private Sub okres(ByVal miesiace As Integer, ByRef jd0 As Double, ByRef jd1 As Double)
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d
        Dim strefa As Double = If(sc = "m", lm / 15, Val(sc))
        d = 1 : datajul() : jd0 = jd - strefa / 24
        jd1 = jd0 + (New Date(ya, ma, 1).AddMonths(miesiace) - New Date(ya, ma, 1)).TotalDays
        y = ya : m = ma : d = da
        lblStrefa.Text = New Date(ya, ma, 1).ToString("MMMM yyyy", New Globalization.CultureInfo("pl-PL")) & "   " & mt &
            "   czas strefowy " & If(sc = "m", "miejscowy", sc)
        lblAyanamsa.Text = If(ved Or horoskop = "nakshatry", "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
    End Sub

    Private Function ksiezyc1(ByVal t As Double) As Double
        v = t - 2451545 : tn = v / 36525 : ipoz = 2 : ksiezyc()
        Return s(2)
    End Function

    Private Function slonce1(ByVal t As Double) As Double
        v = t - 2451545 : tn = v / 36525 : ipoz = 1 : slonce()
        Return s(1)
    End Function

    ''' <summary>Number 0..107 of the pada of the Moon (or the Sun) at t, sidereal.</summary>
    Private Function pada(ByVal t As Double, ByVal ksiezycowe As Boolean) As Integer
        Dim x As Double = If(ksiezycowe, ksiezyc1(t), slonce1(t))
        jd = t : ayanamsa()
        x = x - aya : x = x - 360 * Int(x / 360)
        Return CInt(Int(x * 0.3)) Mod 108
    End Function

    ''' <summary>
    ''' Lunar day (1: from the new Moon, one more at each moonrise), lunar house (by the Moon's
    ''' distance from the Sun, 8.5° growing by 0.5° to the full Moon and back, as in
    ''' Proced.Leonowe) or band (pasmo bounds of WczytajPasma) at t.
    ''' </summary>
    Private Function numer(ByVal t As Double, ByVal rodzaj As Integer, ByVal poprzedni As Integer) As Integer
        Dim sl As Double = If(rodzaj = 3, 0, slonce1(t)), ks As Double = ksiezyc1(t)
        Dim el As Double = ks - sl : el = el - 360 * Int(el / 360)
        If rodzaj = 3 Then
            For k As Integer = 1 To 28
                If ks < pasmo(k) Then Return k
            Next
            Return 28
        ElseIf rodzaj = 2 Then
            Dim suma As Double = 0, e As Double = If(el < 180, el, 360 - el)
            For k As Integer = 1 To 14
                suma = suma + 8 + 0.5 * k
                If suma > e Then Return If(el < 180, k, 29 - k)
            Next
            Return If(el < 180, 14, 15)
        End If
        ' A new Moon within the last half hour starts day 1; a moonrise in it adds a day.
        Dim elp As Double = ksiezyc1(t - 1 / 48) - slonce1(t - 1 / 48) : elp = elp - 360 * Int(elp / 360)
        ksiezyc1(t)
        If elp > 300 And el < 60 Then Return 1
        If poprzedni > 0 And wysokoscKsiezyca(t - 1 / 48) < 0.125 And wysokoscKsiezyca(t) >= 0.125 Then Return poprzedni + 1
        Return poprzedni
    End Function

    Private Function wysokoscKsiezyca(ByVal t As Double) As Double
        Dim l As Double = ksiezyc1(t) * q, b As Double = va(2) * q, kat As Double
        epsylon()
        Dim rekt As Double = Math.Atan2(Math.Sin(l) * Math.Cos(eps) - Math.Tan(b) * Math.Sin(eps), Math.Cos(l))
        Dim dekl As Double = Math.Asin(Math.Sin(b) * Math.Cos(eps) + Math.Cos(b) * Math.Sin(eps) * Math.Sin(l))
        kat = (280.46061837 + 360.98564736629 * (t - 2451545) + lm) * q - rekt
        Return Math.Asin(Math.Sin(bm * q) * Math.Sin(dekl) + Math.Cos(bm * q) * Math.Cos(dekl) * Math.Cos(kat)) / q
    End Function

    ''' <summary>Moment between ta and tb at which the number leaves k, to half a minute.</summary>
    Private Function zmiana(ByVal ta As Double, ByVal tb As Double, ByVal k As Integer, ByVal f As Func(Of Double, Integer)) As Double
        Do While tb - ta > 1 / 2880
            Dim tm As Double = (ta + tb) / 2
            If f(tm) = k Then ta = tm Else tb = tm
        Loop
        Return tb
    End Function

    ''' <summary>Zone date and time of the UT Julian day t, e.g. 03.01 14:25.</summary>
    Private Function czas(ByVal t As Double) As String
        Dim strefa As Double = If(sc = "m", lm / 15, Val(sc))
        Return New Date(2000, 1, 1, 12, 0, 0).AddDays(t - 2451545 + strefa / 24).AddSeconds(30).ToString("dd.MM HH:mm")
    End Function
End Class
