' Issue 9: the place and date input dialogs, opened as the menus and forms open them, given a
' Polish town of Miasta.dat and a date in 2025, and confirmed with OK.
Public Class InputDialogTests

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Formy(ByVal nazwa As String) As Form
        Dim typ = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim wszystkie = typ.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return wszystkie.GetType().GetProperty(nazwa).GetValue(wszystkie)
    End Function

    ' The main window after the program's start-up loading (digit table ng, zone tables, towns).
    Private Shared Function glowne() As frmAstrolog
        Roboczy.porownaj()
        Dim fa As frmAstrolog = Formy("frmAstrolog")
        fa.Show()
        ' A former test's dialog hid the menus; the program shows them again on its way back.
        frmMenuShow()
        For Each okno In fa.MdiChildren
            okno.Close()
        Next
        Return fa
    End Function

    Private Shared Function pokazany(ByVal nazwa As String) As Boolean
        Dim fo = Formy(nazwa)
        pokazany = fo.Visible
        fo.Hide()
    End Function

    <Fact>
    Public Sub FazyKsiezyca_MiastoIMiesiac_OtwierajaTabeleFaz()
        glowne().mnuFazy.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        Assert.True(fo.Visible)
        fo.cboMiasta.Text = "Warszawa"
        fo.Data.Value = New Date(2025, 3, 1)
        fo.cmdOK.PerformClick()
        Assert.False(fo.Visible)
        Assert.True(pokazany("frmFazy"))
        ' Warszawa 21°01' E 52°14' N, zone table 3, from the first of March 2025.
        Assert.Equal("Warszawa", mt) : Assert.Equal("Warszawa", osoba3) : Assert.Equal("3", tetka)
        Assert.Equal(21 + 1 / 60, lm, 4) : Assert.Equal(52 + 14 / 60, bm, 4)
        Assert.Equal(2025, y) : Assert.Equal(3, m) : Assert.Equal(1, d) : Assert.Equal(3, mp)
    End Sub

    ' The result follows horoskop as the menu item set it.
    <Theory>
    <InlineData("mnuZacKsiezyca", "frmZacmienia")>
    <InlineData("mnuDomyLeona", "frmLeonowe")>
    Public Sub MiastoIMiesiac_OtwierajaWidokWedlugHoroskopu(ByVal pozycja As String, ByVal wynik As String)
        Dim fa = glowne()
        CType(GetType(frmAstrolog).GetProperty(pozycja, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(fa), ToolStripMenuItem).PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = "Warszawa"
        fo.Data.Value = New Date(2025, 6, 1)
        fo.cmdOK.PerformClick()
        Assert.True(pokazany(wynik))
        Assert.Equal(6, m)
    End Sub

    ' An entry picked from the list, "name  dd°mm' E dd°mm' N  [n]", names record n of the base.
    <Fact>
    Public Sub WpisZeSpisuMiast_WskazujeRekordBazy()
        glowne().mnuZacSlonca.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = Trim(miasto(15)) & "  " & miastosd(15) & "°" & miastomd(15) & "' E " & miastoss(15) & "°" & miastoms(15) & "' N  [15]"
        fo.cmdOK.PerformClick()
        Assert.True(pokazany("frmZacmienia"))
        Assert.Equal(Trim(miasto(15)), mt)
        Assert.Equal(miastosd(15) + miastomd(15) / 60, lm, 4)
    End Sub

    <Fact>
    Public Sub MiesiacIRok_OtwierajaRetrogradacje()
        glowne()
        ' As mnuRetroPlanet sets it.
        horoskop = "retroPlanet" : tabele = 1 : ctr = 1 : bw = "2"
        Dim fo As frmMR = Formy("frmMR")
        fo.Show()
        fo.Data.Value = New Date(2025, 5, 1)
        fo.cmdOK.PerformClick()
        Assert.True(pokazany("frmAspektyG"))
        Assert.Equal(2025, y) : Assert.Equal(5, m) : Assert.Equal(1, d)
    End Sub

    ' As mnuTabelaryczne sets it; its own wczytajMenu(0) still stops at frmDane (not this issue's).
    <Fact>
    Public Sub MiesiacIRok_OtwierajaTabeleEfemeryd()
        glowne()
        horoskop = "planetyTab" : tabele = 1 : lw = "f" : aw = "1" : sc = "0"
        Dim fo As frmMR = Formy("frmMR")
        fo.Show()
        fo.Data.Value = New Date(2025, 7, 1)
        fo.cmdOK.PerformClick()
        Assert.True(pokazany("frmEfemerydy"))
        Assert.Equal(7, m)
    End Sub

    <Fact>
    Public Sub Data_OtwieraWspolrzedneSferyczneGwiazd()
        glowne().mnuGwiazdSfer.PerformClick()
        Dim fo As frmDMR = Formy("frmDMR")
        Assert.True(fo.Visible)
        fo.Data.Value = New Date(2025, 5, 15)
        fo.cmdOK.PerformClick()
        Assert.True(pokazany("frmGwiazdy"))
        Assert.Equal(15, d) : Assert.Equal(5, m) : Assert.Equal(2025, y)
    End Sub

    ' mnuRelokacja keeps the residence Wrocław in mer, l1r... and the radix sidereal time in lcrad.
    <Fact>
    Public Sub Relokacja_PrzesuwaCzasGwiazdowyODlugosc()
        glowne()
        horoskop = "radix" : lw = "r" : aw = "" : derel = 1
        mt = "Wrocław" : mer = mt : lm = 17 + 2 / 60 : lr = lm : lcrad = 100
        Dim fo As frmRelokacja = Formy("frmRelokacja")
        fo.Show()
        fo.cboMiasta.Text = "Warszawa"
        fo.cmdOK.PerformClick()
        Assert.False(fo.Visible)
        Assert.Equal("l", aw) : Assert.Equal(1, CInt(derel)) : Assert.Equal("Warszawa", mt)
        Assert.Equal(100 - (17 + 2 / 60) + (21 + 1 / 60), lc, 4)
    End Sub

End Class
