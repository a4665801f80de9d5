Imports System.Globalization
Imports System.Threading

' Zestaw 6: the sets of charts and tables that steruj runs entry by entry onto the frmZestawienie
' sheet, with the sample persons Testowa Anna (27.09.1982 12:12 Wrocław) and Demowska Barbara
' (12.03.1987 07:23:34 Warszawa) and the year 2025, as frmZestaw, frmDane and frmMiastaDMR leave them.
Public Class ZestawTests
    Implements IDisposable

    Private Shared ReadOnly bledyPetli As New List(Of Exception)
    Private Shared obslugaPetli As Boolean

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        ' Under Mono a closed window may still get a paint message (the program drops that error).
        If Not obslugaPetli Then
            AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then bledyPetli.Add(e.Exception)
            obslugaPetli = True
        End If
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        sprawdz = True
        My.Forms.frmAstrolog.Show()
        Application.DoEvents()
    End Sub

    ' Closes the windows the set left open, the main window last, without asking.
    Public Sub Dispose() Implements IDisposable.Dispose
        forma = Nothing : odkryj = Nothing : zestaw = 0
        For Each okno As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) Not TypeOf o Is frmAstrolog).ToList()
            Try
                okno.Close()
            Catch ex As ObjectDisposedException
            End Try
        Next
        Application.DoEvents()
        wyraz1 = "close"
        My.Forms.frmAstrolog.Close()
        Application.DoEvents()
        wyraz1 = Nothing : wyrazOpa = Nothing : sprawdz = False
    End Sub

    ' Person A Testowa Anna, person B Demowska Barbara, the date of the set 01.01.2025 12:00 in
    ' Wrocław, and the set's entries (the letter of the set and the entry numbers of frmZestaw).
    Private Shared Sub ustawZestaw(ByVal nrZestawu As Byte, ByVal litera As String, ByVal ParamArray numery() As Short)
        yyA = 1982 : mmA = 9 : ddA = 27 : ggA = 12 : ffA = 12 : skdA = 0 : scA = "2"
        b1mA = 51 : b2mA = 6 : sgA = "N" : l1mA = 17 : l2mA = 2 : dgA = "E"
        osobaA1 = "Testowa Anna" : osobaA2 = "27.09.1982 12:12" : osobaA3 = "Wrocław"
        yyB = 1987 : mmB = 3 : ddB = 12 : ggB = 7 : ffB = 23 : skdB = 34 : scB = "1"
        b1mB = 52 : b2mB = 14 : sgB = "N" : l1mB = 21 : l2mB = 1 : dgB = "E"
        osobaB1 = "Demowska Barbara" : osobaB2 = "12.03.1987 07:23:34" : osobaB3 = "Warszawa"
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "2" : lm = 17.0333 : bm = 51.1
        czasgw() : pozycje("")
        For i As Integer = 0 To 27
            sA(i) = s(i)
        Next
        For i As Integer = 1 To 12
            xA(i) = 250 + 30 * (i - 1) - 360 * Int((250 + 30 * (i - 1)) / 360)
        Next
        yzest = 2025 : mzest = 1 : dzest = 1 : gzest = 12 : fzest = 0 : skdzest = 0 : sczest = "1"
        lmzest = 17.0333 : bmzest = 51.1 : osoba1zest = Nothing : osoba2zest = "01.01.2025" : osoba3zest = "Wrocław"
        horoskop = "zestaw" : zestaw = nrZestawu : zestile = CByte(numery.Length) : lupKopia = 0
        For i As Integer = 0 To numery.Length - 1
            zest(i) = numery(i) : wyrazZest(i) = litera & "  "
        Next
        For p As Integer = 1 To 12
            pewuG(p) = p >= 7
        Next
        zestpla = 1 : zestpla1 = 1 : zestpla2 = 1
        bitmapa1 = Nothing : bitmapa2 = Nothing : bitmapa3 = Nothing
        bitmapa4 = Nothing : bitmapa5 = Nothing : bitmapa6 = Nothing
    End Sub

    ' Runs the set as frmMiastaDMR's OK does and waits for the sheet.
    Private Shared Function uruchom() As frmZestawienie
        steruj(Nothing)
        Dim arkusz = My.Forms.frmZestawienie
        Dim koniec = Date.Now.AddSeconds(40)
        Do While Not arkusz.Visible And Date.Now < koniec
            Application.DoEvents() : Thread.Sleep(20)
        Loop
        Return arkusz
    End Function

    ' Checks the sheet at the end of a set of two entries: both pictures kept, the third box empty.
    Private Shared Sub arkuszDwochObrazow(ByVal arkusz As frmZestawienie)
        Assert.Empty(bledyPetli)
        Assert.True(arkusz.Visible)
        Assert.Equal(0, CInt(zestaw))
        Assert.NotNull(bitmapa1) : Assert.NotNull(bitmapa2) : Assert.Null(bitmapa3)
        Assert.NotNull(arkusz.Pic1.Image) : Assert.NotNull(arkusz.Pic2.Image) : Assert.Null(arkusz.Pic3.Image)
    End Sub

    ' Set A draws its period charts in frm1 (graf, whose label 13 hands on to grafzestaw): the
    ' yearly transits of the slow planets and the transits of the chosen planet, whose labels stack
    ' in graf's label loop.
    <Fact>
    Public Sub ZestawA_WykresyOkresoweNaArkusz()
        ustawZestaw(1, "A", 0, 2)
        arkuszDwochObrazow(uruchom())
        ' The plot spans the window (its scales are set): coloured curves in the right half of the copy.
        Dim barwne As Integer = 0
        For px As Integer = bitmapa1.Width \ 2 To bitmapa1.Width - 1 Step 2
            For py As Integer = 0 To bitmapa1.Height - 1 Step 2
                If bitmapa1.GetPixel(px, py).GetSaturation() > 0.5 Then barwne += 1
            Next
        Next
        Assert.True(barwne > 300, "barwne " & barwne)
    End Sub

    ' Set C draws its charts in frmLupa, which hands each drawn chart on to grafzestaw: the radix
    ' and the profection of the set's year.
    <Fact>
    Public Sub ZestawC_HoroskopyLupyNaArkusz()
        ustawZestaw(3, "C", 0, 12)
        arkuszDwochObrazow(uruchom())
        ' The copies show the charts on the magnifier's light background, not a black window.
        For Each kopia1 As Bitmap In {bitmapa1, bitmapa2}
            Dim czarne As Integer = 0, wszystkie As Integer = 0
            For px As Integer = 0 To kopia1.Width - 1 Step 4
                For py As Integer = 0 To kopia1.Height - 1 Step 4
                    wszystkie += 1
                    If kopia1.GetPixel(px, py).GetBrightness() < 0.1 Then czarne += 1
                Next
            Next
            Assert.True(czarne < wszystkie \ 2, "czarne " & czarne & " / " & wszystkie)
        Next
        Assert.Equal(CShort(((2025 - 1982 + 1) Mod 12)), domprof)
        Assert.False(lupa)
    End Sub

    ' Set E in frmLupa: the radix of person 1 and the transit contact chart (kontakt's transit pass).
    <Fact>
    Public Sub ZestawE_KontaktTranzytowyNaArkusz()
        ustawZestaw(5, "E", 0, 7)
        arkuszDwochObrazow(uruchom())
        Assert.Equal("kontaktKrotTra", horoskop)
    End Sub

    ' A mixed set (Zestaw 6): a period chart of set A in frm1, then the radix of set C in frmLupa.
    ' At the sheet both drawing windows are closed.
    <Fact>
    Public Sub Zestaw6_MieszanyZamykaOknaRysunkow()
        ustawZestaw(6, "A", 0, 0)
        wyrazZest(1) = "C  "
        Dim arkusz = uruchom()
        Assert.Empty(bledyPetli)
        Assert.True(arkusz.Visible)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is frm1 OrElse TypeOf o Is frmLupa)
    End Sub

    ' Set B: the transits' table of the year and their aspect grid (frmAspektyG), then the tables of
    ' the secondary progressions and of the primary directions (frmAspektyW): each panel is the
    ' picture of its own table, so the grid's full red cells stand in panel 2 alone.
    <Fact>
    Public Sub ZestawB_KazdyPanelZeSwojejTabeli()
        ustawZestaw(6, "B", 0, 2, 3, 6)
        Dim arkusz = uruchom()
        Assert.Empty(bledyPetli)
        Assert.Equal(0, CInt(zestaw))
        Dim czerwone = Function(obraz As Bitmap) As Integer
                           Dim ile As Integer = 0
                           For px As Integer = 0 To obraz.Width - 1 Step 2
                               For py As Integer = 0 To obraz.Height - 1 Step 2
                                   Dim c = obraz.GetPixel(px, py)
                                   If c.R > 200 And c.G < 60 And c.B < 60 Then ile += 1
                               Next
                           Next
                           Return ile
                       End Function
        Assert.True(czerwone(bitmapa2) > 100, "siatka " & czerwone(bitmapa2))
        For Each obraz As Bitmap In {bitmapa1, bitmapa3, bitmapa4}
            Assert.Equal(0, czerwone(obraz))
        Next
    End Sub

End Class

' Zestaw 6 on the Solariusz chart, clicked as the user clicks it (ProgresjeBaza's helpers).
Public Class Zestaw6SolariuszyTests
    Inherits ProgresjeBaza

    ' Solariusz of Demowska Barbara and Zestaw 6, the sheet closed, then a new Solariusz and
    ' Zestaw 6 again in the same run: each series draws its six returns, 2025 to 2030.
    <Fact>
    Public Sub DwaZestawy6WJednymPrzebiegu()
        For seria As Integer = 1 To 2
            Dim glowne = Dane(Function(f) f.mnuSolariusz, "Demowska")
            Narysowany()
            Assert.Equal(2025, ysol)
            glowne.mnuZestaw6.PerformClick()
            Dim arkusz = CType(Forma("frmZestawienie"), frmZestawienie)
            Dim koniec As Date = Date.Now.AddSeconds(60)
            Do While Not arkusz.Visible And Date.Now < koniec
                Application.DoEvents() : Threading.Thread.Sleep(20)
            Loop
            Assert.True(arkusz.Visible, "seria " & seria)
            Assert.Equal(2030, ysol)
            arkusz.Close() : Application.DoEvents()
        Next
        BezBledow()
    End Sub
End Class
