Imports System.Globalization
Imports System.Threading
Imports ASTROLOG_5._0.Deklar

' The search and selection forms, driven through their dialogs as a user leaves them,
' with the year 2025 and the sample person Testowa Anna (27.09.1982 12:12 Wrocław).
Public Class SearchFormsTests
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        ' The angle constants the main window sets at its start.
        q = Math.PI / 180 : pi = Math.PI : pi2 = 2 * Math.PI
        ' The main window as it stands when its menus open these forms (its first load sets horoskop
        ' "menu").
        Forma(Of frmAstrolog)().Show() : Forma(Of frmAstrolog)().Timer1.Stop()
        unic = 1 : ved = False : helio = False : kopiuj = False : elekrok = 0 : bezdomA = "n"
    End Sub

    ' The program's default instance of a form (My.Forms), which its own code calls.
    Private Shared Function Forma(Of T)() As T
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(GetType(T).Name).GetValue(formy), T)
    End Function

    ' kopiuj keeps a result form from starting the main window's fade, whose end would run the
    ' search again from a timer tick.
    ' A button of a dialog whose main window is hidden in the test: its Click handler as the
    ' button raises it.
    Private Shared Sub Klik(ByVal forma As Form, ByVal handler As String)
        forma.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(forma, {forma, EventArgs.Empty})
    End Sub

    Private Shared Function Wiersze(ByVal tabela As DataGridView) As IEnumerable(Of DataGridViewRow)
        Return tabela.Rows.Cast(Of DataGridViewRow)()
    End Function

    ' Szukanie grup aspektów: Sun, Mars, Jupiter and Saturn with the major aspects over the first
    ' half of 2025, as mnuWielePlanet opens the dialog.
    <Fact>
    Public Sub SzukanieAspektowWieluPlanet_ListujeDatowaneAspektyIGrupy()
        ctr = 0 : lw = "f" : aw = "4" : horoskop = "wieleplanet"
        Dim dialog As frmSzukanie1 = Forma(Of frmSzukanie1)()
        dialog.Show()
        dialog.txtDataP.Value = New Date(2025, 1, 1) : dialog.txtDataK.Value = New Date(2025, 6, 30)
        dialog.chkGrupy.Checked = False
        kopiuj = True : Klik(dialog, "cmdOK_Click")
        Dim wynik As frmSzukacz = Forma(Of frmSzukacz)()
        wynik.szukajWieluplanet()
        ' The Sun's conjunction with Saturn of 12 March 2025 lies inside its one-degree window.
        Dim koniunkcja = Wiersze(wynik.dgvSzukPlanet).First(Function(r) CStr(r.Cells(4).Value) = "Słońce" And CStr(r.Cells(5).Value) = "Saturn" And CStr(r.Cells(6).Value) = Mid(kk, 1, 1))
        Assert.True(Date.ParseExact(CStr(koniunkcja.Cells(1).Value), "dd.MM.yyyy  HH:mm", Nothing) < New Date(2025, 3, 12, 12, 0, 0))
        Assert.True(Date.ParseExact(CStr(koniunkcja.Cells(2).Value), "dd.MM.yyyy  HH:mm", Nothing) > New Date(2025, 3, 12, 0, 0, 0))
        Assert.Equal(Color.Yellow, koniunkcja.Cells(5).Style.BackColor)
        Assert.Equal(wynik.dgvSzukPlanet.Rows.Count, CInt(lp))
        ' With orbuj the same pairs give the spans when two or more of them hold together.
        dialog.Show() : dialog.chkGrupy.Checked = True
        kopiuj = True : Klik(dialog, "cmdOK_Click")
        wynik.szukajWieluplanet()
        Assert.True(orbuj)
        Assert.NotEmpty(Wiersze(wynik.dgvSzukPlanet))
        Assert.All(Wiersze(wynik.dgvSzukPlanet), Sub(r) Assert.Contains(" ", Trim(CStr(r.Cells(6).Value))))
        Assert.Equal("SZUKANIE GRUP ASPEKTÓW WIELU PLANET", wynik.lblLeonowe.Text)
        wynik.Hide() : dialog.Hide()
    End Sub

    ' Planetarne figury efemerydalne: the inner planets to Saturn in January 2025, an hour a step.
    <Fact>
    Public Sub FiguryEfemerydalne_ListujaFiguryZDatami()
        Dim dialog As frmFiguryTranzytowe = Forma(Of frmFiguryTranzytowe)()
        dialog.Show()
        ' As mnuFiguryEfem leaves them.
        ctr = 0 : horoskop = "figuryEfem" : typ = 1 : lw = "f"
        dialog.optMiesiac.Checked = True
        dialog.txtRok.Value = 2025 : dialog.txtMiesiac.Value = 1
        kopiuj = True : Klik(dialog, "cmdOK_Click")
        Assert.True(pewu(8) And Not pewu(12) And Not pewu(13))
        Assert.Equal(5, CInt(cykl))
        Dim wynik As frmFigury = Forma(Of frmFigury)()
        wynik.obliczFigury()
        Assert.NotEmpty(Wiersze(wynik.dgvFigury))
        Assert.Equal(wynik.dgvFigury.Rows.Count, CInt(lp))
        For Each r As DataGridViewRow In Wiersze(wynik.dgvFigury)
            Dim od = Date.ParseExact(CStr(r.Cells(2).Value), "dd.MM.yyyy  HH:mm", Nothing)
            Dim doKonca = Date.ParseExact(CStr(r.Cells(3).Value), "dd.MM.yyyy  HH:mm", Nothing)
            Assert.InRange(od, New Date(2025, 1, 1), doKonca)
            Assert.InRange(doKonca, od, New Date(2025, 2, 1))
        Next
        Assert.Equal("FIGURY EFEMERYDALNE", wynik.lblFigury.Text)
        wynik.Hide() : dialog.Hide()
    End Sub

    Private Shared Sub BezPlanet(ByVal forma As Form)
        For Each pole As Reflection.PropertyInfo In forma.GetType().GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(w) w.Name.StartsWith("chkPlaneta"))
            CType(pole.GetValue(forma), CheckBox).Checked = False
        Next
    End Sub

    ' With no planet chosen the code gives no message: both searches run and find nothing.
    <Fact>
    Public Sub SzukanieBezPlanet_NieZnajdujeNiczego()
        ctr = 0 : lw = "f" : aw = "4" : horoskop = "wieleplanet"
        Dim dialog As frmSzukanie1 = Forma(Of frmSzukanie1)()
        dialog.Show()
        BezPlanet(dialog)
        dialog.txtDataP.Value = New Date(2025, 1, 1) : dialog.txtDataK.Value = New Date(2025, 1, 31)
        kopiuj = True : Klik(dialog, "cmdOK_Click")
        Dim wynik As frmSzukacz = Forma(Of frmSzukacz)()
        wynik.szukajWieluplanet()
        Assert.Empty(Wiersze(wynik.dgvSzukPlanet))
        wynik.Hide()
        Dim figury As frmFiguryTranzytowe = Forma(Of frmFiguryTranzytowe)()
        figury.Show()
        ctr = 0 : horoskop = "figuryEfem" : typ = 1 : lw = "f"
        BezPlanet(figury)
        figury.optMiesiac.Checked = True : figury.txtRok.Value = 2025 : figury.txtMiesiac.Value = 1
        kopiuj = True : Klik(figury, "cmdOK_Click")
        Dim lista As frmFigury = Forma(Of frmFigury)()
        lista.obliczFigury()
        Assert.Empty(Wiersze(lista.dgvFigury))
        lista.Hide() : figury.Close() : dialog.Close()
    End Sub

    ' Transits to a projected chart without its optional bodies (ir1 = 1), which closes the second
    ' list's 16: Chiron as the first planet moves the second choice to 0 and the form stays up.
    <Fact>
    Public Sub SzukanieChironDoProjektuBezCialDodatkowych()
        lw = "t" : aw = "4" : nieradixA = "Projekt" : ir1 = 1 : ip1 = 8 : wysChi = True
        Dim dialog As frmSzukanie = Forma(Of frmSzukanie)()
        dialog.Show()
        dialog.optPlatra16.Checked = True
        Assert.False(dialog.optPlarad16.Enabled)
        Assert.True(dialog.optPlarad0.Checked)
        dialog.Close() : ir1 = 0 : ip1 = 0 : nieradixA = ""
    End Sub

    ' The radix of Testowa Anna as person A (the program's czasgw and pozycjeTab).
    Private Shared Sub radixTestowej()
        yyA = 1982 : mmA = 9 : ddA = 27 : ggA = 12 : ffA = 12 : skdA = 0 : scA = "2"
        osobaA1 = "Testowa Anna" : osobaA2 = "27.09.1982 12:12"
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "2" : lm = 17.0333 : bm = 51.1
        lw = "g" : aw = "2" : horoskop = "gwiazdy133" : ctr = 1
        For i As Integer = 1 To 27 : pewu(i) = i <= 12 : Next
        czasgw() : pozycjeTab("")
        For i As Integer = 0 To 27 : sA(i) = If(i >= 1 And i <= 12, s(i), 1000) : Next
        For i As Integer = 0 To 135 : gwiazda(i) = False : Next
    End Sub

    ' Gwiazdy stałe 135: the table of stars with their aspects, a click selects a star for the radix.
    <Fact>
    Public Sub Gwiazdy135_ListujaGwiazdyIWybierajaKliknieciem()
        radixTestowej()
        Dim fo As frmGwiazdy133 = Forma(Of frmGwiazdy133)()
        kopiuj = True : fo.Show()
        Assert.Equal(135, fo.dgvTabela.Rows.Count)
        ' Regulus stood at about 29°35' Leo in 1982 (29°50' in 2000, less 18 years of precession); the Sun (4°) of Testowa Anna is in Libra.
        Dim regulus = Wiersze(fo.dgvTabela).First(Function(r) CStr(r.Cells(1).Value) = "Regulus")
        Assert.InRange(gwiazZod(CInt(regulus.Cells(0).Value)), 149.45, 149.75)
        ' Each aspect cell agrees with the distance from the radix body it stands under.
        For Each r As DataGridViewRow In Wiersze(fo.dgvTabela)
            Dim odl As Double = Math.Abs(sA(1) - gwiazZod(CInt(r.Cells(0).Value))) : If odl > 180 Then odl = 360 - odl
            Dim wAspekcie As Boolean = Enumerable.Range(0, 7).Any(Function(k) Math.Abs(odl - 30 * k) < 1)
            Assert.Equal(wAspekcie, CStr(r.Cells(5).Value) <> "")
        Next
        fo.dgvTabela.Rows(regulus.Index).Cells(1).Selected = True
        Dim klik = GetType(frmGwiazdy133).GetMethod("dgvTabela_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        klik.Invoke(fo, {fo.dgvTabela, New DataGridViewCellEventArgs(1, regulus.Index)})
        Assert.True(gwiazda(CInt(regulus.Cells(0).Value)))
        Assert.Equal(Color.Red, regulus.Cells(1).Style.BackColor)
        Assert.Equal("Regu", gw0(CInt(regulus.Cells(0).Value)))
        klik.Invoke(fo, {fo.dgvTabela, New DataGridViewCellEventArgs(1, regulus.Index)})
        Assert.False(gwiazda(CInt(regulus.Cells(0).Value)))
        fo.Hide()
    End Sub
End Class
