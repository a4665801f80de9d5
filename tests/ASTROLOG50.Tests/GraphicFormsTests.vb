' The orbits window (frmSfera), the step dialog (frmRamka) and the horary aspect choice
' (frmHorPlan), driven through the chart toolbar as the program joins them, in the year 2025.
Public Class GraphicFormsTests
    Implements IDisposable

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        If Not Deklar.sprawdz Then DataFilesTests.DaneObok() : Roboczy.porownaj() : Deklar.sprawdz = True
        CType(Okno("frmAstrolog"), Form).Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each okno As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf okno Is frmAstrolog And Not okno.IsDisposed Then okno.Close()
        Next
        forma = Nothing : odkryj = "" : grafik = False
        ' Under Mono a closed window (frm1) may still get a message.
        Try
            Application.DoEvents()
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Okno(ByVal nazwa As String) As Object
        Dim my = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy = my.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return formy.GetType().GetProperty(nazwa).GetValue(formy)
    End Function

    ' 15.05.2025 12:00 in Kraków, the spherical chart (lw "f") as frmSferyczne leaves it.
    Private Shared Sub UstawSfere()
        y = 2025 : m = 5 : d = 15 : g = 12 : f = 0 : skd = 0 : sc = "2" : lm = 19.95 : bm = 50.0667 : mt = "Kraków"
        lw = "f" : horoskop = "sfera" : odkryj = "" : bw = "*" : unic = 1 : ved = False
    End Sub

    ' Zmień krok: the dialog opens on the current unit, OK sets the step of the chart type, and the
    ' next step of the orbits window moves the date by it and draws the orbits again.
    <Fact>
    Public Sub ZmienKrokMovesOrbitsByNewStep()
        UstawSfere()
        wyraz = "helio" : lekkie = True
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        Dim wykres As frmSfera = Okno("frmSfera")
        ' As the Orbity items open it: the chart toolbar hidden first.
        astrolog.menuForm.Visible = False
        wykres.Show() : Application.DoEvents()
        Assert.True(grafik)
        Assert.True(astrolog.menuForm.Visible)
        Assert.Equal("Sfera", forma)
        kroksfe = 1 : jednsfe = "d" : jedsfe = "dzień" : krok = 1 : jedn = "d"
        astrolog.mnuZmiana.Enabled = True : astrolog.mnuZmiana.PerformClick()
        Dim ramka As frmRamka = Okno("frmRamka")
        Assert.True(ramka.Visible)
        Assert.True(ramka.optDzien.Checked)
        ramka.optMiesiac.Checked = True : ramka.nudKrok.Value = 2
        ramka.cmdOK.PerformClick()
        Assert.False(ramka.Visible)
        Assert.Equal(2, kroksfe) : Assert.Equal("m", jednsfe)
        Assert.Equal("Krok: 2 mies.", astrolog.mnuKrok.Text)
        Dim przed As Double = z(3)
        Using bmp As New Bitmap(10, 10), gr As Graphics = Graphics.FromImage(bmp)
            ZrobKrok(gr)
        End Using
        Assert.Equal(7, m) : Assert.Equal(15, d)
        ' Mercury moves about 4° a day round the Sun: two months move it far.
        Assert.True(Math.Abs(z(3) - przed) > 30, "Merkury " & przed & " -> " & z(3))
    End Sub

    ' A step of three years from the orbits window moves the date by three years, day and month
    ' kept.
    <Fact>
    Public Sub KrokOTrzyLataPrzesuwaRok()
        UstawSfere()
        wyraz = "helio" : lekkie = True
        Dim wykres As frmSfera = Okno("frmSfera")
        wykres.Show() : Application.DoEvents()
        krok = 3 : jedn = "r"
        Using bmp As New Bitmap(10, 10), gr As Graphics = Graphics.FromImage(bmp)
            ZrobKrok(gr)
        End Using
        Assert.Equal(2028, y) : Assert.Equal(5, m) : Assert.Equal(15, d)
    End Sub

    ' A second Orbity choice while the orbits are shown: the other set is drawn and the chart
    ' toolbar (Krok, Orbity, Powrót) stays.
    <Fact>
    Public Sub DrugiWyborOrbitZostawiaPasekWykresu()
        UstawSfere()
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        astrolog.mnuOrbityHelioLekkie.PerformClick() : Application.DoEvents()
        Dim wykres As frmSfera = Okno("frmSfera")
        Assert.True(wykres.Visible)
        astrolog.mnuOrbityGeoCiezkie.PerformClick() : Application.DoEvents()
        Assert.True(wykres.Visible)
        Assert.Equal("geo", wyraz) : Assert.False(lekkie)
        Assert.Contains("G E O C E N T R Y C Z N E", astrolog.Text)
        Assert.True(astrolog.menuForm.Visible And astrolog.mnuPowrot.Visible And astrolog.mnuOrbity.Visible)
    End Sub

    ' Orbity, heliocentric light planets: each body is drawn on its circle at its heliocentric
    ' longitude (Mercury on the first circle, the Earth on the third opposite the Sun's longitude).
    <Fact>
    Public Sub OrbityDrawsPlanetsAtTheirLongitudes()
        UstawSfere()
        wyraz = "helio" : lekkie = True : tlo = 1
        Dim wykres As frmSfera = Okno("frmSfera")
        wykres.Show() : Application.DoEvents()
        skalaX = 1 : skalaY = 1
        Using bmp As New Bitmap(1010, 738), gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.Black)
            rysujOrbity(gr)
            ' Five circles: Mercury, Venus, the Earth, Mars, Ceres; radius 330 k / 5.
            For Each pk As Double() In {New Double() {66, z(3)}, New Double() {198, s(1) + 180}}
                Dim px As Integer = CInt(360 - pk(0) * Math.Cos(pk(1) * Math.PI / 180) + 7)
                Dim py As Integer = CInt(360 + pk(0) * Math.Sin(pk(1) * Math.PI / 180) + 11)
                Dim kolor As Integer = bmp.GetPixel(px, py).ToArgb()
                Assert.NotEqual(Color.Black.ToArgb(), kolor) : Assert.NotEqual(Color.Gray.ToArgb(), kolor)
                ' The opposite point of the same circle has only the circle.
                Dim qx As Integer = CInt(360 + pk(0) * Math.Cos(pk(1) * Math.PI / 180) + 7)
                Dim qy As Integer = CInt(360 - pk(0) * Math.Sin(pk(1) * Math.PI / 180) + 11)
                Assert.NotEqual(kolor, bmp.GetPixel(qx, qy).ToArgb())
            Next
        End Using
    End Sub

    ' Wybór Aspektów of the horary chart: the boxes the horary table reads, and OK that draws the
    ' aspect table again.
    <Fact>
    Public Sub HorPlanChoiceRedrawsAspectTable()
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        horoskop = "horarna" : odkryj = "" : derel = 0 : aw = "h"
        astrolog.mnuWyborAspektow.Enabled = True : astrolog.mnuWyborAspektow.PerformClick()
        Dim plan As frmHorPlan = Okno("frmHorPlan")
        Assert.True(plan.Visible)
        Assert.True(plan.chkSłońce.Checked)
        Assert.False(plan.chkPółsekstyl.Checked)
        plan.chkSłońce.Checked = False : plan.chkPółsekstyl.Checked = True
        plan.cmdOK.PerformClick()
        Assert.False(plan.Visible)
        Assert.Equal("aspektyHor", odkryj)
        Assert.Equal("a", aw)
        Assert.False(plan.chkSłońce.Checked)
    End Sub

    ' Ustawienia wedyjskie: the dialog opens on wed(), Zapisz writes wedyjska.txt, the start-up
    ' reads it back, and the Vedic chart of Testowa Anna is drawn again in the chosen style.
    <Fact>
    Public Sub WedyjskaSavedChangesVedicChart()
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "2" : lm = 17.0333 : bm = 51.1 : mt = "Wrocław"
        lw = "r" : typ = 1 : horoskop = "wedyjska" : odkryj = "" : unic = 1 : sd = "Placidus"
        czasgw() : domy("") : pozycje("")
        wed(1) = 2 : wed(2) = 1 : wed(9) = 2 : stylWed = 2 : division = 1
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        astrolog.mnuUstawWed.Enabled = True : astrolog.mnuUstawWed.PerformClick()
        Dim ustaw As frmWedyjska = Okno("frmWedyjska")
        Assert.True(ustaw.Visible)
        Assert.True(ustaw.optS.Checked) : Assert.True(ustaw.optDevisional.Checked)
        Assert.False(ustaw.cboDashas.Enabled)
        ustaw.optN.Checked = True : ustaw.optDashas.Checked = True : ustaw.cboDashas.SelectedIndex = 6
        ustaw.cmdOK.PerformClick()
        Assert.Equal("1,3,", Strings.Left(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "wedyjska.txt")), 4))
        wed(1) = 2 : wed(2) = 1 : wed(9) = 2
        wczytajUstawWed()
        Assert.Equal(1, CInt(wed(1))) : Assert.Equal(3, CInt(wed(2))) : Assert.Equal(6, CInt(wed(9)))
        Assert.Equal(1, CInt(stylWed)) : Assert.Equal(6, CInt(dashas))
    End Sub

    ' Astrokartografia, a click on the map: the strip under it shows the houses, the planets and
    ' the small wheel of the clicked point, the Ascendant on the left (Testowa Anna, Kraków).
    <Fact>
    Public Sub AstropasWheelShowsClickedPoint()
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "2" : lm = 19.95 : bm = 50.0667
        lw = "v" : horoskop = "astrokar" : unic = 1 : sd = "Placidus" : tlo = 1 : kolor = 1
        czasgw() : domy("") : pozycje("")
        For Each nazwa As String In {"frmAstropas", "frmAstropasH"}
            Dim pas As frmAstropas = Okno(nazwa)
            pas.Show() : Application.DoEvents()
            pas.lblMiasta2.Visible = False : pas.lblKolko.Visible = True
            Dim w As Integer = pas.lblKolko.Width, h As Integer = pas.lblKolko.Height
            Using bmp As New Bitmap(w, h)
                pas.lblKolko.DrawToBitmap(bmp, New Rectangle(0, 0, w, h))
                Dim r As Double = Math.Min(w, h) / 2 - 6 - 8
                ' The Sun, drawn at its longitude counted from the Ascendant on the left.
                Dim kat As Double = Math.PI + (s(1) - x(1)) * Math.PI / 180
                Dim kolor1 As Color = bmp.GetPixel(CInt(w / 2 + r * Math.Cos(kat)), CInt(h / 2 - r * Math.Sin(kat)))
                Assert.True(kolor1.R > 200 And kolor1.B < 100, nazwa & " " & kolor1.ToString)
            End Using
        Next
        Assert.Equal(514, CType(Okno("frmAstropasH"), frmAstropas).lblMiasta3.Top)
    End Sub

    Private Shared Sub Czekaj(ByVal ms As Integer)
        Dim koniec As Date = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < koniec
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Taniec planet, the Earth and Venus: Start draws the lines with the date running on, Stop
    ' halts it; the dance of 8 years stops by itself at its end.
    <Fact>
    Public Sub TaniecRunsAndStops()
        y = 2025 : m = 1 : d = 1 : g = 0 : f = 0 : sc = "0" : unic = 1 : tlo = 1
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        astrolog.mnuTaniec.Enabled = True : astrolog.mnuTaniec.PerformClick()
        Dim taniec As frmTaniec = Okno("frmTaniec")
        Assert.Equal("taniec", horoskop)
        taniec.cboPlaneta1.SelectedIndex = 0 : taniec.cboPlaneta2.SelectedIndex = 3
        taniec.cmdStart.PerformClick()
        Czekaj(400)
        taniec.cmdStart.PerformClick()
        Assert.False(taniec.tmrTaniec.Enabled)
        Dim data As String = taniec.lblData.Text
        Assert.NotEqual("01.01.2025", data)
        Czekaj(100)
        Assert.Equal(data, taniec.lblData.Text)
        Assert.Equal(1, CInt(kszu)) : Assert.Equal(4, CInt(lszu))
        Dim od As New Date(y, m, d)
        taniec.nudLata.Value = 1 : taniec.cmdStart.PerformClick()
        Czekaj(3000)
        Assert.False(taniec.tmrTaniec.Enabled)
        Assert.InRange((New Date(y, m, d) - od.AddYears(1)).TotalDays, 0, 4)
    End Sub

    ' Animacja Układu Słonecznego: Start moves the date a day a frame, Stop halts it.
    <Fact>
    Public Sub AnimacjaRunsAndStops()
        Dim astrolog As frmAstrolog = Okno("frmAstrolog")
        astrolog.mnuAnimacjaUkładuSłonecznego.Enabled = True : astrolog.mnuAnimacjaUkładuSłonecznego.PerformClick()
        Dim anim As frmAnimacja = Okno("frmAnimacja")
        Assert.Equal(Date.Today, New Date(y, m, d))
        Dim z3 As Double = z(3)
        anim.cmdStart.PerformClick()
        Czekaj(400)
        anim.cmdStart.PerformClick()
        Assert.False(anim.tmrAnimacja.Enabled)
        Dim dni As Double = (New Date(y, m, d) - Date.Today).TotalDays
        Assert.True(dni >= 2, "dni " & dni)
        Assert.NotEqual(z3, z(3))
        Czekaj(100)
        Assert.Equal(dni, (New Date(y, m, d) - Date.Today).TotalDays)
    End Sub

    ' Szukanie czasu: Próbny Adam (03.12.1985 03:41, Kraków), the Sun's MC line passes Kraków at its
    ' true noon, about 11:29 CET, and its IC line twelve hours later; each planet has its four lines.
    <Fact>
    Public Sub AstrokanCFindsSunNoonOverKrakow()
        y = 1985 : m = 12 : d = 3 : g = 3 : f = 41 : skd = 0 : sc = "1" : lm = 19 + 57 / 60 : bm = 50 + 3 / 60 : mt = "Kraków"
        l1m = 19 : l2m = 57 : dg = "E" : b1m = 50 : b2m = 3 : sg = "N"
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1 : ved = False : sd = "Placidus"
        Using szukanie As New frmAstrokanC()
            szukanie.szukaj(lm, bm)
            Assert.Equal(40, szukanie.lstCzasy.Items.Count)
            Dim mc As Date = Date.ParseExact(Mid(szukanie.lstCzasy.Items(0), Len("Słońce MC   ") + 1), "dd.MM.yyyy HH:mm", Nothing)
            Assert.True(mc > New Date(1985, 12, 3, 11, 20, 0) And mc < New Date(1985, 12, 3, 11, 40, 0), mc.ToString())
            Assert.StartsWith("Słońce IC   03.12.1985 23:", szukanie.lstCzasy.Items(1))
        End Using
    End Sub
    ' Szukanie miast: Próbny Adam's Jupiter IC line crosses eastern Poland; the search runs while
    ' the map's print script (druk0.prn) is open for reading, as after a repaint of the map.
    <Fact>
    Public Sub AstrokanMListsTownsOnJupiterIC()
        y = 1985 : m = 12 : d = 3 : g = 3 : f = 41 : skd = 0 : sc = "1" : lm = 19 + 57 / 60 : bm = 50 + 3 / 60 : mt = "Kraków"
        lw = "v" : horoskop = "astrokar" : bw = "astrokar" : unic = 1 : ved = False : sd = "Placidus"
        Dim skrypt As String = IO.Path.Combine(Application.StartupPath, "druk0.prn")
        Dim bylo As Boolean = IO.File.Exists(skrypt)
        If Not bylo Then IO.File.WriteAllText(skrypt, "")
        If druknum1 > 0 Then FileClose(druknum1) Else druknum1 = FreeFile()
        FileOpen(druknum1, skrypt, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Dim szukanie As frmAstrokanM = Okno("frmAstrokanM")
        szukanie.Show() : Application.DoEvents()
        For i As Integer = 0 To szukanie.lstLinia.Items.Count - 1 : szukanie.lstLinia.SetSelected(i, True) : Next
        szukanie.cmdSzukaj.PerformClick()
        FileClose(druknum1)
        If Not bylo Then IO.File.Delete(skrypt)
        Assert.Contains("Zamość   Jowisz IC   0,01°", szukanie.lstMiasta.Items.Cast(Of String)())
        Assert.DoesNotContain(szukanie.lstMiasta.Items.Cast(Of String)(), Function(w) w.StartsWith("Szczecin"))
    End Sub
    ' Rektyfikacja własna: +10 moves the birth time of Demowska Barbara by ten minutes, shows the
    ' new time and Ascendant, and hands the redraw to frm1's rectification loop (gFlag 2).
    <Fact>
    Public Sub RektyfikacjaStepsBirthTime()
        y = 1987 : m = 3 : d = 12 : g = 7 : f = 23 : skd = 0 : sc = "1" : lm = 21 : bm = 52.25 : mt = "Warszawa"
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1 : ved = False : sd = "Placidus" : liczSekundy = False
        czasgw() : domy("") : pozycje("")
        Dim asc As Double = x(1)
        rektkol = True : aw = "r" : gFlag = 1
        Dim rekt As frmRektyfikacja = Okno("frmRektyfikacja")
        rekt.Show() : Application.DoEvents()
        Assert.Equal("12.03.1987  07:23", rekt.lblCzas.Text)
        rekt.cmdPlus10.PerformClick()
        Assert.Equal(33, CInt(f)) : Assert.Equal(2, CInt(gFlag))
        Assert.Equal("12.03.1987  07:33", rekt.lblCzas.Text)
        Assert.True(x(1) - asc > 1 And x(1) - asc < 5, "Asc " & asc & " -> " & x(1))
        Assert.Equal("Asc  " & frmEfemerydy.pozycja(x(1)), rekt.lblAsc.Text)
        rekt.cmdExit.PerformClick()
        Assert.False(rektkol)
    End Sub
End Class
