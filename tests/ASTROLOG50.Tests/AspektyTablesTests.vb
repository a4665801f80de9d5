' The period aspect tables, the midpoints, the firdaria and the chart sets, driven with the
' sample person Testowa Anna (27.09.1982 12:12 Wrocław) and the year 2025.
Public Class AspektyTablesTests
    Implements IDisposable

    ' Each test closes the windows it opened, the main window last in the program's own state of a
    ' close without asking (wyraz1 "close"), and undoes its start-up mark.
    Public Sub Dispose() Implements IDisposable.Dispose
        forma = Nothing : odkryj = Nothing
        zamknijOkna(False)
        wyraz1 = "close"
        zamknijOkna(True)
        wyraz1 = Nothing : wyrazOpa = Nothing : sprawdz = False
    End Sub

    ' Closes the open windows (with the main window or without it); a child window that its parent
    ' already disposed is passed over.
    Private Shared Sub zamknijOkna(ByVal zGlownym As Boolean)
        For Each okno As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If zGlownym Or Not TypeOf okno Is frmAstrolog Then
                Try
                    okno.Close()
                Catch ex As ObjectDisposedException
                End Try
            End If
        Next
        Application.DoEvents()
    End Sub

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Formy(ByVal nazwa As String) As Object
        Dim typ = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim wszystkie = typ.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return wszystkie.GetType().GetProperty(nazwa).GetValue(wszystkie)
    End Function

    Private Shared obslugaPetli, wystartowany As Boolean
    ' Errors of the message loop (handlers of other windows) while a test runs.
    Private Shared ReadOnly bledyPetli As New List(Of Exception)

    ' The program's start-up loading (Roboczy.porownaj, Timer1_Tick's first call), with the data
    ' files beside the program (DataFilesTests.DaneObok), then the main window.
    Private Shared Sub startProgramu()
        ' Under Mono a closed window may still get a paint message; that error of the message loop
        ' would end the test host.
        If Not obslugaPetli Then
            AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then bledyPetli.Add(e.Exception)
            obslugaPetli = True
        End If
        ' Once a test run: porownaj keeps the town base open.
        If Not wystartowany Then
            DataFilesTests.DaneObok()
            Roboczy.porownaj()
            wystartowany = True
        End If
        ' The start-up is done: the fade of the main window does not run it again.
        sprawdz = True
        Formy("frmAstrolog").Show()
    End Sub

    ' The radix of Testowa Anna as person A by the program's own czasgw and pozycje (houses: equal
    ' cusps from Asc 250°).
    Private Shared Sub radixTestowej()
        yyA = 1982 : mmA = 9 : ddA = 27 : ggA = 12 : ffA = 12 : skdA = 0 : scA = "2" : mtA = "Wrocław"
        osobaA1 = "Testowa Anna" : osobaA2 = "27.09.1982 12:12" : osobaA3 = "Wrocław"
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "2" : lm = 17.0333 : bm = 51.1
        startProgramu()
        unic = 1 : ved = False : helio = False : bezdomA = "n" : lw = "r" : horoskop = "radix" : elekrok = 0
        czasgw() : pozycje("")
        For i As Integer = 0 To 27
            sA(i) = s(i)
        Next
        For i As Integer = 1 To 12
            xA(i) = 250 + 30 * (i - 1) - 360 * Int((250 + 30 * (i - 1)) / 360)
        Next
    End Sub

    ' Transits of the Sun over 2025 in the table layout, as frmPlanety.cmdOk leaves the globals.
    Private Shared Sub okresSlonca2025(ByVal uklad As Byte)
        radixTestowej()
        For i As Integer = 1 To 27
            pewu(i) = (i = 1)
        Next
        lw = "t" : horoskop = "tranzOkres" : okresowe = "t" : kw = uklad : rw = 2 : cykl = 4 : odkryj = ""
        yp = 2025 : mp = 1 : dp = 1 : yk = 2025 : mk = 12 : dk = 31
        y = 2025 : m = 1 : d = 1 : sc = "1"
        kopiuj = True
    End Sub

    Private Shared Function wierszDnia(ByVal tabela As DataGridView, ByVal kolumna As Integer, ByVal wzor As String) As DataGridViewRow
        Return tabela.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(kolumna).Value).StartsWith(wzor))
    End Function

    ' The dark pixels (every third) of the first page of frmDruk's printout in the print preview.
    Friend Shared Function ciemneWPodgladzie() As Integer
        Dim podglad As New Printing.PreviewPrintController
        Dim druk = CType(Formy("frmDruk"), frmDruk)
        druk.PrintDocument1.PrintController = podglad
        druk.PrintDocument1.Print()
        Dim strona = CType(podglad.GetPreviewPageInfo()(0).Image, Bitmap)
        Dim ciemne As Integer = 0
        For px As Integer = 0 To strona.Width - 1 Step 3
            For py As Integer = 0 To strona.Height - 1 Step 3
                If strona.GetPixel(px, py).GetBrightness() < 0.5 Then ciemne += 1
            Next
        Next
        Return ciemne
    End Function

    <Fact>
    Public Sub TranzytyOkresoweWierszowe_ListujaDatowaneAspekty()
        okresSlonca2025(1)
        Dim fo As New frmAspektyW()
        fo.Show() : Application.DoEvents()
        ' The solar return: the Sun conjunct its radix place at the end of September, a yellow cell.
        Dim wiersz = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(
            Function(r) CStr(r.Cells(1).Value) Like "2[5-9].09.2025" AndAlso r.Cells(2).Style.BackColor = Color.FromArgb(255, 255, 128))
        Assert.NotNull(wiersz)
        Assert.Equal(fo.dgvTabela.Rows.Count, CInt(wiersznum))
        ' Month separators and dates in order.
        Assert.Contains(fo.dgvTabela.Rows.Cast(Of DataGridViewRow)(), Function(r) r.DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224))
        Dim daty = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells(1).Value).Length = 10).Select(Function(r) Date.ParseExact(CStr(r.Cells(1).Value), "dd.MM.yyyy", Nothing)).ToList()
        Assert.True(daty.Count >= 10)
        Assert.Equal(daty.OrderBy(Function(z) z).ToList(), daty)
        Assert.All(daty, Sub(z) Assert.Equal(2025, z.Year))
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TranzytyOkresoweKolumnowe_PlanetyWKolumnach()
        okresSlonca2025(2)
        Dim fo As New frmAspektyK()
        fo.Show() : Application.DoEvents()
        ' Cell 1 is the radix Sun: the conjunction of the solar return is there.
        Dim wiersz = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(
            Function(r) CStr(r.Cells(0).Value) Like "2[5-9].09" AndAlso r.Cells(1).Style.BackColor = Color.FromArgb(255, 255, 128))
        Assert.NotNull(wiersz)
        Assert.Equal(29, fo.dgvTabela.Columns.Count)
        ' The Sun passes each of the 12 equal cusps once a year, in the cusp columns 17 to 28.
        For c As Integer = 17 To 28
            Assert.Equal(1, fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.Cells(c).Style.BackColor.IsEmpty))
        Next
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OkresOdwrocony_NieDajeWierszy()
        okresSlonca2025(1)
        yp = 2025 : mp = 6 : dp = 1 : yk = 2025 : mk = 3 : dk = 1
        Assert.Empty(frmAspektyW.szukajAspektow(False))
    End Sub

    <Fact>
    Public Sub WiekKoncowyMniejszy_KomunikatPlanet()
        ' Life years with the end age below the start age: frmPlanety gives its message and opens
        ' no table.
        radixTestowej()
        Dim komunikat As String = Nothing
        Dim zegar As New Timer With {.Interval = 200}
        AddHandler zegar.Tick, Sub()
                                   For Each okno As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If okno.Text = "Wybór okresu prezentacji tabelarycznej" Then
                                           komunikat = String.Join(" ", okno.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                           okno.Close()
                                       End If
                                   Next
                               End Sub
        Dim fo As New frmPlanety()
        grafik = False : lw = "t" : horoskop = "tranzOkres"
        fo.Show() : Application.DoEvents()
        fo.optWierszowa.Checked = True
        fo.optLataZycia.Checked = True
        fo.fraZakresCzasu.Enabled = True
        yp = 40 : yk = 30 : okresowe = ""
        zegar.Start()
        fo.cmdOk.PerformClick()
        zegar.Stop()
        ' Mono's message box draws its text itself: its caption shows the message was given.
        Assert.NotNull(komunikat)
        Assert.Equal("", okresowe)
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TabelaAspektowRoczna_SiatkaKolorow()
        radixTestowej()
        For i As Integer = 1 To 27
            pewu(i) = (i = 1)
        Next
        lw = "t" : horoskop = "aspektyGraficzne" : bw = "1" : odkryj = "" : orby = True
        y = 2025 : m = 1 : d = 1 : sc = "1"
        Dim fo = CType(Formy("frmAspektyG"), frmAspektyG)
        fo.Show() : Application.DoEvents()
        Assert.True(fo.dgvTabela1.Visible)
        Assert.Equal(51, fo.dgvTabela1.Columns.Count)
        ' The row of the Sun's conjunction to the radix Sun has its cell in the slot of 25
        ' September (the 4th slot of month IX, cell 2 + 35) gold.
        Dim koniunkcja = fo.dgvTabela1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells(37).Style.BackColor = Color.Gold).ToList()
        Assert.NotEmpty(koniunkcja)
        Assert.Equal(fo.dgvTabela1.Rows.Count, CInt(wiersznum))
        ' Each slot of a row is either empty or coloured with its orb.
        For Each r As DataGridViewRow In fo.dgvTabela1.Rows
            For c As Integer = 2 To 50
                Assert.Equal(r.Cells(c).Style.BackColor.IsEmpty, CStr(r.Cells(c).Value) = "")
            Next
        Next
        ' frmDruk.aspektyG prints the grid to the preview.
        Assert.True(ciemneWPodgladzie() > 500)
        ' The three-year view lists periods.
        bw = "3"
        fo.obliczAspektyGraficzne()
        Assert.True(fo.dgvTabela3.Visible)
        Assert.Contains(fo.dgvTabela3.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(2).Value) Like "*.09.2025 - *.09.2025*")
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub MidpunktyTranzytowe_ListujaAspekty()
        radixTestowej()
        horoskop = "tranzMid" : kontharm = "n"
        ypro = 2025 : mpro = 3 : dpro = 1 : gpro = 12 : fpro = 0 : sc = "1"
        Dim fo As New frmMidpunkty()
        fo.Show() : Application.DoEvents()
        Assert.True(fo.dgvTabela.Rows.Count > 0)
        Assert.Equal(fo.dgvTabela.Rows.Count, CInt(lp))
        For Each r As DataGridViewRow In fo.dgvTabela.Rows
            Dim orb = CStr(r.Cells(9).Value)
            Assert.True(CInt(orb.Split("°"c)(0)) * 60 + CInt(orb.Split("°"c)(1).TrimEnd("'"c)) <= 90)
            Assert.Contains(CStr(r.Cells(4).Value), {"A", "S"})
        Next
        ' kontharm "t" orders by planet.
        kontharm = "t"
        fo.obliczMidpunkty()
        Dim planety = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToList()
        Assert.Equal(planety.Distinct().Count(), planety.Select(Function(p, i) If(i = 0 OrElse planety(i - 1) <> p, p, Nothing)).Count(Function(p) p IsNot Nothing))
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Firdaria_ListujeOkresy()
        radixTestowej()
        Dim fo As New frmFirdaria()
        fo.Show() : Application.DoEvents()
        Assert.Equal(84, fo.dgvTabela.Rows.Count)
        ' Born by day: the Sun's 10 years come first, split into 7 from the Sun itself.
        Assert.Equal("Słońce", fo.dgvTabela.Rows(0).Cells(1).Value)
        Assert.Equal(Color.Gold, fo.dgvTabela.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal("27.09.1982 - 27.09.1992", fo.dgvTabela.Rows(0).Cells(4).Value)
        Assert.Equal("   Słońce - Wenus", fo.dgvTabela.Rows(2).Cells(1).Value)
        Assert.Equal("Wenus", fo.dgvTabela.Rows(8).Cells(1).Value)
        ' The nodes close the 75 years, then the cycle starts again.
        Assert.Equal("Węzeł południowy", fo.dgvTabela.Rows(57).Cells(1).Value)
        Assert.Equal("75,00", fo.dgvTabela.Rows(57).Cells(3).Value)
        Assert.Equal("Słońce", fo.dgvTabela.Rows(58).Cells(1).Value)
        ' By night the Moon leads.
        For i As Integer = 1 To 12
            xA(i) = xA(i) + 180 - 360 * Int((xA(i) + 180) / 360)
        Next
        fo.obliczFirdarie()
        Assert.Equal("Księżyc", fo.dgvTabela.Rows(0).Cells(1).Value)
        fo.Close() : Application.DoEvents()
    End Sub


    <Fact>
    Public Sub TranzytyPrecesyjneGwiazd_ListujaIDrukuja()
        ' Gwiazdy stałe / Tranzyty precesyjne gwiazd: frmDane.jeden opens frmAspektyW for the radix.
        radixTestowej()
        lw = "r" : horoskop = "gwiazdyPrecesja" : okresowe = "n" : kopiuj = False
        Dim urodzenie As Double = jd
        Dim fo = CType(Formy("frmAspektyW"), frmAspektyW)
        fo.Show() : Application.DoEvents()
        Assert.Equal("TRANZYTY PRECESYJNE GWIAZD", fo.lblAspekt.Text)
        Assert.Equal("27.09.1982 - 27.09.2082", fo.lblData.Text)
        Assert.True(fo.dgvTabela.Rows.Count >= 10)
        Assert.Equal(fo.dgvTabela.Rows.Count, CInt(wiersznum))
        ' jd is left at the birth moment, kept in jdpam.
        Assert.Equal(urodzenie, jd)
        Dim daty As New List(Of Date)
        For Each r As DataGridViewRow In fo.dgvTabela.Rows
            daty.Add(Date.ParseExact(CStr(r.Cells(1).Value), "dd.MM.yyyy", Nothing))
            ' One radix body in the column of its aspect, coloured as the aspect, and the star.
            Dim aspekty = Enumerable.Range(2, 7).Where(Function(c) CStr(r.Cells(c).Value) <> "").ToList()
            Assert.Single(aspekty)
            Assert.Equal(frmAspektyW.kolorAspektu(CShort(aspekty(0) - 2)), r.Cells(aspekty(0)).Style.BackColor)
            Assert.NotEqual("", CStr(r.Cells(9).Value))
        Next
        Assert.Equal(daty.OrderBy(Function(z) z).ToList(), daty)
        Assert.InRange(daty.First(), New Date(1982, 9, 27), New Date(2082, 9, 28))
        ' frmDruk.gwiazdyPrec prints the table to the preview.
        Assert.True(ciemneWPodgladzie() > 500)
        fo.Close() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Zestaw6Tabel_DoZestawienia()
        ' A set B of two tables (the yearly transits of the slow planets as a list, then as the
        ' colour grid), as frmZestaw and frmMiastaDMR leave it, run by steruj to the sheet.
        radixTestowej()
        horoskop = "zestaw" : zestaw = 2 : zestile = 2 : lupKopia = 0
        zest(0) = 0 : wyrazZest(0) = "B  tabela tranzytów rocznych planet wolnych"
        zest(1) = 2 : wyrazZest(1) = "B  tabela graficzna tranzytów rocznych"
        For p As Integer = 1 To 12
            pewuG(p) = (p = 8 Or p = 9)
        Next
        yzest = 2025 : mzest = 1 : dzest = 1 : gzest = 12 : fzest = 0 : skdzest = 0 : sczest = "1"
        lmzest = 17.0333 : bmzest = 51.1
        bitmapa1 = Nothing : bitmapa2 = Nothing
        steruj(Nothing)
        Dim arkusz = CType(Formy("frmZestawienie"), frmZestawienie)
        Dim koniec = Date.Now.AddMinutes(3)
        Do While Not arkusz.Visible And Date.Now < koniec
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
        Assert.True(arkusz.Visible)
        Assert.Equal(0, CInt(zestaw))
        Assert.NotNull(bitmapa1) : Assert.NotNull(bitmapa2)
        Assert.NotNull(arkusz.Pic1.Image) : Assert.NotNull(arkusz.Pic2.Image) : Assert.Null(arkusz.Pic3.Image)
        ' The copy of the list window is the window itself: its size.
        Dim lista = CType(Formy("frmAspektyW"), frmAspektyW)
        Assert.Equal(New Size(lista.Width, lista.Height), bitmapa1.Size)
        arkusz.Close() : Application.DoEvents()
    End Sub

End Class

' Tranzyty > Tabela aspektów do planet natalnych, clicked as the user clicks it.
Public Class TabelaAspektowDoPlanetTests
    Inherits ProgresjeBaza

    ' Demowska Barbara, the three tables in one run, each after a table of the other planets: the
    ' monthly one lists the light planets (Sun, Mercury to Ceres, without the Moon), the yearly and
    ' three-year ones the heavy planets (Jupiter to Eris).
    <Fact>
    Public Sub KazdaTabelaSwoichPlanet()
        Dim tabele As (Func(Of frmAstrolog, ToolStripMenuItem), String, String)() = {(Function(f) f.mnuMiesięczne, "2", "ACDEF"),
            (Function(f) f.mnuTrzyletnie, "3", "GHIJKL"), (Function(f) f.mnuMiesięczne, "2", "ACDEF"), (Function(f) f.mnuRoczne, "1", "GHIJKL")}
        For Each rodzaj In tabele
            Dim glowne = Start(rodzaj.Item1)
            WybierzOsobe("Demowska") : CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
            Dim siatka = CType(Forma("frmAspektyG").Controls.Find("dgvTabela" & rodzaj.Item2, True)(0), DataGridView)
            Dim planety = siatka.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Left(CStr(r.Cells(1).Value), 1)).Distinct().ToList()
            Assert.True(planety.Contains(Left(rodzaj.Item3, 1)) And planety.All(Function(p) rodzaj.Item3.Contains(p)), rodzaj.Item3 & ": " & String.Join("", planety))
            glowne.mnuMenu.PerformClick() : Application.DoEvents()
        Next
        BezBledow()
    End Sub
End Class
