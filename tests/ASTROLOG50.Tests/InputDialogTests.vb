' The place and date input dialogs, opened as the menus and forms open them, given a
' Polish town of Miasta.dat and a date in 2025, and confirmed with OK.
Public Class InputDialogTests
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
    End Sub

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Formy(ByVal nazwa As String) As Form
        Dim typ = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim wszystkie = typ.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return wszystkie.GetType().GetProperty(nazwa).GetValue(wszystkie)
    End Function

    ' The main window after the program's start-up loading (digit table ng, zone tables, towns).
    Private Shared Function glowne() As frmAstrolog
        Roboczy.porownaj()
        ' As the program's UnhandledException handler does: under Mono a closed dialog's window
        ' still gets paint messages, which reach the disposed form.
        Static odlaczone As Boolean
        If Not odlaczone Then AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        odlaczone = True
        Dim fa As frmAstrolog = Formy("frmAstrolog")
        fa.Show()
        ' A former test's dialog hid the menus and left its settings (bw ...): the way back to the
        ' menu shows the one and clears the other.
        wczytajMenu(1)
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

    ' As mnuTabelaryczne sets it; its own wczytajMenu(0) still stops at frmDane,
    ' so the globals are set here and frmMR is shown directly.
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

    ' The clock chart's "change of place" (mnuZmianaMiasta) redraws the clock for the new town.
    <Fact>
    Public Sub Miasto_ZmieniaMiejsceZegara()
        Dim fa = glowne()
        fa.mnuZegary.PerformClick()
        fa.mnuZmianaMiasta.PerformClick()
        Dim fo As frmMiasta = Formy("frmMiasta")
        Assert.True(fo.Visible)
        fo.cboMiasta.Text = "Kraków"
        fo.cmdOK.PerformClick()
        Assert.False(fo.Visible)
        Assert.Equal("Kraków", mt) : Assert.Equal("Kraków", osoba3)
        Assert.Equal(19 + 56 / 60, lm, 4) : Assert.Equal(50 + 4 / 60, bm, 4)
        Assert.True(pokazany("frm1"))
    End Sub

    ' Harmonic primary directions: the data form's harmonic diagram asks for the date of the
    ' directions, then the directed chart is drawn around the radix of Próbny Adam.
    <Fact>
    Public Sub DataDyrekcjiHarmonicznych_RysujeDyrekcje()
        Dim fa = glowne()
        fa.mnuDyrekPryHarm.PerformClick()
        Dim dane As frmDane = Formy("frmDane")
        dane.Show()
        dane.txtImie.Text = "Adam" : dane.txtNazwisko.Text = "Próbny"
        dane.Data.Value = New DateTime(1985, 12, 3) : dane.Czas.Value = New DateTime(1985, 12, 3, 3, 41, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 57 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 3 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        lm = 19 + 57 / 60 : bm = 50 + 3 / 60
        dane.cmdDiagramHarm.PerformClick()
        Dim fo As frmDMRP = Formy("frmDMRP")
        Assert.True(fo.Visible)
        fo.Data.Value = New Date(2025, 5, 15)
        fo.cmdOK.PerformClick()
        ' Shown while the main window was hidden, it has no window yet: Close disposes it at once.
        Assert.True(fo.IsDisposed)
        Assert.Equal(15, d) : Assert.Equal(5, m) : Assert.Equal(2025, y)
        Assert.Equal("Dyrekcje harmoniczne", nieradix) : Assert.Equal(2, CInt(typ))
        Assert.True(pokazany("frm1"))
    End Sub

    ' Agnihotra is drawn in frm1: the table walks the whole year, month by month, from the place
    ' of the dialog.
    <Fact>
    Public Sub Agnihotra_RysujeTabeleRoku()
        glowne().mnuAgnihotra.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = "Warszawa"
        fo.cmdOK.PerformClick()
        Assert.True(CType(Formy("frm1"), Form).Visible)
        Using obraz As New Bitmap(1270, 2000), graph As Graphics = Graphics.FromImage(obraz)
            glowka(graph)
        End Using
        ' Past December; the last row, 31 December in Warszawa: the Sun's centre rises at 7:52 and
        ' sets at 15:26 civil time.
        Assert.Equal(13, m)
        Assert.Equal("7:52 15:26", gw & ":" & fw & " " & gz & ":" & fz)
        Assert.True(pokazany("frm1"))
    End Sub

    ' Jałowy bieg Księżyca: Nowy on the table asks for the month and town again (it opened the
    ' data form), as for the other month tables.
    <Fact>
    Public Sub Nowy_JalowyBiegPytaOMiesiacIMiasto()
        Dim fa = glowne()
        fa.mnuPusty.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = "Warszawa" : fo.Data.Value = New Date(2025, 12, 1)
        fo.cmdOK.PerformClick()
        Dim tabela As frmLeonowe = Formy("frmLeonowe")
        Assert.True(tabela.Visible)
        ' The table is computed once the main window has faded in.
        Dim zegar = Stopwatch.StartNew()
        While tabela.dgvTabela.Rows.Count = 0 And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        Assert.Equal("JAŁOWY BIEG KSIĘŻYCA", tabela.lblLeonowe.Text)
        ' The first void of December 2025: from the Moon's square to Jupiter to its entry into Aries.
        Assert.StartsWith("01.12 19:16", CStr(tabela.dgvTabela.Rows(0).Cells(1).Value))
        fa.mnuNowy.PerformClick()
        Assert.True(pokazany("frmMiastaMR"))
        Assert.False(Formy("frmDane").Visible)
    End Sub

    ' Nowy on the table's toolbar asks for the place again; the table is then shown anew (under
    ' Mono a hidden window shown while the main window is hidden stayed hidden).
    <Fact>
    Public Sub Nowy_PytaOMiejsceIPokazujeTabeleZnowu()
        Dim fa = glowne()
        fa.mnuWZSlonce.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = "Kraków"
        fo.cmdOK.PerformClick()
        fa.mnuNowy.PerformClick()
        Dim wykres As Form = Formy("frm1")
        Assert.False(wykres.Visible)
        fo = Formy("frmMiastaMR")
        Assert.True(fo.Visible)
        fo.cboMiasta.Text = "Warszawa"
        fo.cmdOK.PerformClick()
        Assert.Equal("Warszawa", mt)
        Assert.True(wykres.Visible)
        Assert.True(pokazany("frm1"))
    End Sub

    ' Up on the month part at 12.2025 and Down at 01.2025, as Mono's DateTimePicker
    ' takes the keys, threw past the demo year's MaxDate; OK reads the month the box shows, in 2025.
    <Theory>
    <InlineData("mnuRetroPlanet", "frmMR")>
    <InlineData("mnuFazy", "frmMiastaMR")>
    <InlineData("mnuGwiazdSfer", "frmDMR")>
    <InlineData("mnuDyrekPryHarm", "frmDMRP")>
    Public Sub MiesiacZaKrancemRoku_BezWyjatku(ByVal pozycja As String, ByVal nazwa As String)
        Dim fa = glowne()
        CType(GetType(frmAstrolog).GetProperty(pozycja, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(fa), ToolStripMenuItem).PerformClick()
        Dim fo = Formy(nazwa), data As DateTimePicker = fo.Controls("Data")
        fo.Show()
        Dim klawisz = Sub(k As Keys) GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(data, {New KeyEventArgs(k)})
        ' The first part, then the month part after the day.
        klawisz(Keys.Right) : If nazwa.StartsWith("frmDMR") Then klawisz(Keys.Right)
        data.Value = New Date(2025, 12, 1) : klawisz(Keys.Up)
        Assert.Equal(1, data.Value.Month)
        data.Value = New Date(2025, 1, 1) : klawisz(Keys.Down)
        Assert.Equal(12, data.Value.Month)
        If nazwa = "frmMiastaMR" Then fo.Controls("cboMiasta").Text = "Warszawa"
        CType(fo.Controls("cmdOK"), Button).PerformClick()
        Assert.Equal(2025, y) : Assert.Equal(12, m)
    End Sub

End Class
