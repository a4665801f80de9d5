' Start-up loading (Roboczy.porownaj) and the single-chart path: frmDane, jeden, frm1.
' Reference positions: Sun and Moon (apparent, of date) from an independent ephemeris.
Public Class RadixTests
    ' The program reads its files beside itself (Application.StartupPath), which under the test
    ' host is the host's folder: the series files the build copies to the test's output folder are
    ' put there first, as an installation holds them.
    Private Shared Sub Start()
        If Deklar.sprawdz Then Exit Sub
        For Each plik As String In {"vsop87d.txt", "ksiezyc.txt", "pluton.txt", "Planetki.dat", "Astrolog.ico"}
            If IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, plik)) Then
                IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, plik), IO.Path.Combine(Application.StartupPath, plik), True)
            End If
        Next
        Roboczy.porownaj() : Deklar.sprawdz = True
    End Sub

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Forma(ByVal nazwa As String) As Object
        Dim my = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy = my.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return formy.GetType().GetProperty(nazwa).GetValue(formy)
    End Function

    Private Shared Function Roznica(ByVal a As Double, ByVal b As Double) As Double
        Dim r As Double = Math.Abs(a - b) Mod 360
        Return Math.Min(r, 360 - r)
    End Function

    <Fact>
    Public Sub StartupLoadsTablesAndSettings()
        Start()
        ' The demo year is read from ng; zone and day names by slot.
        Assert.Equal("2025", Mid(ng, 41, 2) & Mid(ng, 51, 2))
        Assert.Equal(" 30", Mid(nd, 7, 2) & "0")
        Assert.Equal("środkowoeuropejski", Trim(Mid(czs, 20, 19)))
        Assert.Equal("poniedziałek", Mid(dzienTyg, 13, 12))
        ' Series: Earth L0 leading term, the last Neptune term, Moon and Pluto tables.
        Assert.Equal(175347045.673, tabplan1(1, 1), 3)
        Assert.NotEqual(0.0, tabplan1(8, 1))
        Assert.Equal(6288774, tabksie5(1))
        Assert.Equal(-19799805, tabplut4(1))
        Assert.True(zasp(0, 1, 2, 1) > 0)
        Assert.False(String.IsNullOrEmpty(sysd))
        Assert.False(String.IsNullOrEmpty(spistemat(0)))
    End Sub

    ' The computation of wprowadz: czasgw, domy, pozycje. Testowa Anna, 27.09.1982 12:12 CET, Wrocław.
    <Fact>
    Public Sub RadixPositionsMatchEphemeris()
        Start()
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1 : sd = "Placidus"
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "1"
        lm = 17 + 2 / 60 : bm = 51 + 7 / 60
        czasgw() : domy("") : pozycje("")
        Assert.True(Roznica(s(1), 184.02) < 1, "Słońce " & s(1))
        Assert.True(Roznica(s(2), 298.93) < 1, "Księżyc " & s(2))
        ' Placidus: MC and Ascendant are cusps 10 and 1, the other cusps follow in order.
        Assert.Equal(medc, x(10), 6)
        Assert.Equal(ascendent, x(1), 6)
        For i As Integer = 1 To 12
            Dim nast As Double = x(i Mod 12 + 1) - x(i)
            If nast < 0 Then nast += 360
            Assert.True(nast > 0 And nast < 90, "dom " & i)
        Next
        ' szul: the Ascendant's degree rises at the present sidereal angle, the Descendant's sets.
        Dim ramc As Double = lc
        xad = ascendent : szul()
        Assert.True(Roznica(y1, ramc) < 0.01, "wschód " & y1)
        xad = ascendent + 180 : szul()
        Assert.True(Roznica(z1, ramc) < 0.01, "zachód " & z1)
        ' The aspects of the table: Sun and Moon stand about 115° apart, a trine (code 5).
        aspekty()
        Assert.Equal(5, CInt(av(1, 2)))
        Assert.Equal(av(1, 2), av(2, 1))
    End Sub

    <Fact>
    Public Sub HouseSystemsKeepAscendantAndMC()
        Start()
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1
        y = 1985 : m = 12 : d = 3 : g = 3 : f = 41 : skd = 0 : sc = "1"
        lm = 19 + 57 / 60 : bm = 50 + 3 / 60
        For Each system As String In {"Koch", "Regiomontanus", "Campanus", "Topocentryczne", "Alcabitius", "Porfiriusz"}
            sd = system
            czasgw() : domy("")
            Assert.Equal(ascendent, x(1), 6)
            Assert.Equal(medc, x(10), 6)
            Assert.True(Roznica(x(7), x(1) + 180) < 0.000001, system)
        Next
        sd = "Równe od Asc" : czasgw() : domy("")
        Assert.Equal("a", bezdom)
        Assert.True(Roznica(x(2), x(1) + 30) < 0.000001)
    End Sub

    ' Polish civil time: winter CET, summer CEST and the hour skipped in spring.
    <Fact>
    Public Sub ZoneTableGivesPolishTime()
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : TabeleStref()
        Assert.Equal("1", sc)
        y = 1987 : m = 7 : d = 1 : TabeleStref()
        Assert.Equal("2", sc)
        y = 2025 : m = 3 : d = 30 : g = 2 : f = 30 : TabeleStref()
        Assert.Equal("?", sc)
        Assert.Equal(3, mtab1)
        Assert.Equal(10, mtab2)
    End Sub

    ' Próbny Adam typed in by hand: Wykreśl in frmDane draws the radix in frm1.
    <Fact>
    Public Sub TypedPersonDrawsRadixInFrm1()
        Start()
        Dim glowne As frmAstrolog = Forma("frmAstrolog")
        glowne.Show()
        horoskop = "radix" : ctr = 1 : lw = "r" : blokspis = False : horoskopbiezacy = False : aw = ""
        Dim dane As frmDane = Forma("frmDane")
        WpiszProbnego(dane)
        Dim wykres As frm1 = Forma("frm1")
        Assert.True(wykres.Visible)
        Assert.True(Roznica(sA(1), 250.88) < 1, "Słońce " & sA(1))
        Assert.True(Roznica(sA(2), 133.53) < 1, "Księżyc " & sA(2))
        Assert.Contains("HOROSKOP RADIX", glowne.Text)
        wykres.Refresh() : Application.DoEvents()
        ' The chart drawn is kept in the list of the session (Biezacy.dat) and read back from it.
        Assert.EndsWith("[" & BiezacyRecord & "]", dane.cboBiezacaPamiec.Items(dane.cboBiezacaPamiec.Items.Count - 1).ToString())
        sbf = BiezacyRecord : s(1) = 0 : s(2) = 0
        wykreslbiezacy()
        Assert.True(Roznica(s(1), 250.88) < 1 And Roznica(s(2), 133.53) < 1)
        wykres.Hide()
    End Sub
    ' Próbny Adam typed into the data form, then Wykreśl.
    Private Shared Sub WpiszProbnego(ByVal dane As frmDane)
        dane.Show() : Application.DoEvents()
        dane.txtImie.Text = "Adam" : dane.txtNazwisko.Text = "Próbny"
        dane.Data.Value = New DateTime(1985, 12, 3) : dane.Czas.Value = New DateTime(1985, 12, 3, 3, 41, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 57 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 3 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        ' Leaving the coordinate fields (txtSzerMinuty_Leave) keeps the place in lm and bm.
        lm = 19 + 57 / 60 : bm = 50 + 3 / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
    End Sub

    ' Kalendarz tranzytowy: the data form hands the person on to the place and month of the
    ' calendar (frmMiastaMR, which opens frmKalendarz).
    <Fact>
    Public Sub TransitCalendarOpensFromTheDataForm()
        Start()
        Forma("frmAstrolog").Show()
        horoskop = "kalendarzTranzyt" : ctr = 0 : aw = "16" : blokspis = True : horoskopbiezacy = False
        WpiszProbnego(Forma("frmDane"))
        Assert.True(CType(Forma("frmMiastaMR"), Form).Visible)
        Assert.False(CType(Forma("frm1"), Form).Visible)
    End Sub

    ' A searched aspect heads its chart (aspklik): "SZUKANY ASPEKT", the aspect and the two planets.
    <Fact>
    Public Sub SearchedAspectHeaderIsWritten()
        Start()
        horoskop = "szukAspPla" : typ = 1 : kszu = 1 : lszu = 2 : ld = 4 : orient = False : drukuj = False
        Using obraz As New Bitmap(800, 200), graph As Graphics = Graphics.FromImage(obraz)
            graph.Clear(Color.White)
            szukanyAspekt(graph)
            Dim ink As Integer = 0
            For px As Integer = 0 To 799
                For py As Integer = 20 To 45
                    If obraz.GetPixel(px, py).GetBrightness() < 0.6 Then ink += 1
                Next
            Next
            Assert.True(ink > 50, "ink " & ink)
        End Using
    End Sub
    ' Leaving the main menu stops its orbit animation, whose ticks set the scales frm1 draws with.
    <Fact>
    Public Sub LeavingMenuStopsOrbitAnimation()
        Start()
        Dim glowne As frmAstrolog = Forma("frmAstrolog")
        glowne.Timer2.Start()
        frmMenuHide()
        Assert.False(glowne.Timer2.Enabled)
    End Sub

    ' Positions of a sample person, computed as wprowadz computes them (czasgw, domy, pozycje).
    Private Shared Sub Osoba(ByVal rok As Integer, ByVal mies As Integer, ByVal dzien As Integer, ByVal godz As Integer, ByVal min As Integer, ByVal dl As Double, ByVal szer As Double)
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1 : sd = "Placidus"
        y = rok : m = mies : d = dzien : g = godz : f = min : skd = 0 : sc = "1" : lm = dl : bm = szer
        czasgw() : domy("") : pozycje("")
    End Sub

    ' The triple chart (glowka3): Anna (A), Barbara (B) and Adam (C); tabela3 writes the aspects of
    ' C to A and then of C to B, the last one left in av. Sun of Adam (250.9°) and Sun of Barbara
    ' (351.5°) stand 100.6° apart: the 100° aspect, code 18.
    <Fact>
    Public Sub TripleChartTableHoldsCrossAspects()
        Start()
        Osoba(1982, 9, 27, 12, 12, 17 + 2 / 60, 51 + 7 / 60)
        Array.Copy(s, sA, 21) : Array.Copy(w, wA, 21) : Array.Copy(ka, kaA, 21) : Array.Copy(x, xA, 13) : bezdomA = bezdom
        Osoba(1987, 3, 12, 7, 23, 21 + 1 / 60, 52 + 14 / 60)
        Array.Copy(s, sB, 21) : Array.Copy(w, wB, 21) : Array.Copy(ka, kaB, 21) : Array.Copy(x, xB, 13) : bezdomB = bezdom
        Osoba(1985, 12, 3, 3, 41, 19 + 57 / 60, 50 + 3 / 60)
        Array.Copy(s, s3, 21) : Array.Copy(w, w3, 21) : Array.Copy(ka, kka3, 21) : Array.Copy(x, xx3, 13) : bezdom3 = bezdom
        horoskop = "potrojny" : lw = "3" : typ = 4 : nieradixA = "" : nieradixB = "" : nieradix3 = ""
        orient = False : drukuj = False : odkryj = "" : AktForm = 1 : skalaX = 1 : skalaY = 1 : druknum1 = 0
        Using obraz As New Bitmap(1200, 900), graph As Graphics = Graphics.FromImage(obraz)
            graph.Clear(Color.White)
            glowka3(graph)
            Assert.Equal(1, l)
            Assert.True(h1 >= 10 And h2 >= 10, h1 & " " & h2)
            Assert.True(Math.Abs(Roznica(s3(1), s1(1)) - 100.6) < 0.5)
            Assert.Equal(18, CInt(av(1, 1)))
            ' The grid of C against A, right of the first one.
            Dim ink As Integer = 0
            For px As Integer = 330 To 600
                For py As Integer = 680 To 890
                    If obraz.GetPixel(px, py).GetBrightness() < 0.6 Then ink += 1
                Next
            Next
            Assert.True(ink > 500, "ink " & ink)
        End Using
    End Sub

    ' A radix drawn with its figures (glowka1, odkryj "figury"): Sun 10°, Mercury 145°, Venus 235°
    ' form a palec diabła (two sesquiquadrates on a square), a minor figure, l0 15.
    <Fact>
    Public Sub RadixListsMinorFigure()
        Start()
        lw = "r" : typ = 1 : horoskop = "radix" : bezdom = "" : orient = False : drukuj = False : druknum1 = 0
        For i As Integer = 1 To 20 : s(i) = 1000 : w(i) = 0 : Next
        s(1) = 10 : s(3) = 145 : s(4) = 235
        zapTyp() : aspekty()
        Assert.Equal(15, CInt(av(1, 3)))
        odkryj = "figury" : gFlag = 1 : li = 0 : l0 = 0
        Using obraz As New Bitmap(1200, 900), graph As Graphics = Graphics.FromImage(obraz)
            glowka1(graph)
        End Using
        Assert.Equal(15, CInt(l0))
        Assert.Equal({1, 3, 4}, {CInt(fig(1)), CInt(fig(2)), CInt(fig(3))})
        odkryj = ""
    End Sub
End Class
