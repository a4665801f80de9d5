Imports System.Globalization
Imports System.IO
Imports System.Threading

' Ustawienia dialogs, Archiwizacja, Spis miejscowości polskich, screen copies and the Pomoc pages.
Public Class SettingsDialogsTests
    ' Answers a message box of the settings form with its first button, as a user confirming.
    Private WithEvents odpowiedz As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then okno.Controls.OfType(Of Button).OrderBy(Function(b) b.Left).First().PerformClick()
        Next
    End Sub
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        ' Under Mono a closed window may still get a paint message; the program drops that error
        ' (ApplicationEvents.vb), so the test host does too.
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        If Not sprawdz Then DataFilesTests.DaneObok() : Roboczy.porownaj() : sprawdz = True
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        skalaX = 1 : skalaY = 1 : skalaF = 1
    End Sub

    Private Shared Sub Czekaj()
        Application.DoEvents() : My.Forms.frmAstrolog.Timer1.Stop()
    End Sub

    ' The choice comes back to the settings form and Akceptuj keeps it (iDruk(7)).
    <Fact>
    Public Sub ObiektyShowsTheObjectsAndKeepsAtMostFour()
        Dim u As frmUstawienia = My.Forms.frmUstawienia
        u.Show() : Czekaj()
        u.cmdObiekty.PerformClick() : Czekaj()
        Dim f As frmObiekty = My.Forms.frmObiekty
        Assert.Equal(wysCer, f.chkCer.Checked) : Assert.Equal(wysChi, f.chkChi.Checked) : Assert.Equal(wysPkt, f.chkPkt.Checked)
        Dim przed As Byte = wyswietl
        For Each c As CheckBox In {f.chkCer, f.chkEri, f.chkCzK, f.chkChi, f.chkVtx}
            c.Checked = True
        Next
        f.cmdOK.PerformClick() : Czekaj()
        ' five of six: SprawdzObiekty warns, the choice is not taken and the dialog stays open
        Assert.Equal(przed, wyswietl)
        Assert.False(f.IsDisposed)
        f.chkCer.Checked = False
        f.cmdOK.PerformClick() : Czekaj()
        Assert.True(f.IsDisposed)
        Assert.True(u.Visible)
        Dim nowe As Byte = wyswietl
        Assert.NotEqual(przed, nowe)
        u.cmdAkceptuj.PerformClick() : Czekaj()
        Assert.Equal(nowe, wyswietl) : Assert.Equal(nowe, CByte(iDruk(7)))
    End Sub

    <Fact>
    Public Sub BarwyAndFormularzShowTheSchemeAndAnulujRestoresIt()
        Dim u As frmUstawienia = My.Forms.frmUstawienia
        u.Show() : Czekaj()
        Dim kolPrzed As Byte = kolform
        u.cmdEkran.PerformClick() : Czekaj()
        Dim b As frmBarwy = My.Forms.frmBarwy
        Assert.Equal(CInt(tlo), b.lstTlo.SelectedIndex)
        Assert.Equal(kolAsp, b.chkKolAsp.Checked)
        b.cmdOK.PerformClick() : Czekaj()
        Assert.True(b.IsDisposed)
        u.cmdFormularz.PerformClick() : Czekaj()
        Dim f As frmFormularz = My.Forms.frmFormularz
        f.opt4.Checked = True
        f.cmdOK.PerformClick() : Czekaj()
        Assert.Equal(4, CInt(kolform))
        Assert.True(u.Visible)
        u.cmdAnuluj.PerformClick() : Czekaj()
        Assert.Equal(kolPrzed, kolform)
    End Sub

    ' Ustawienia standardowe set the standard colours; Anuluj after Ekran gives back the user's.
    <Fact>
    Public Sub StandardoweAnulujRestoresTheUsersColours()
        tlo = 3 : kolAsp = False : wyraz = "nasze"
        Dim u As frmUstawienia = My.Forms.frmUstawienia
        u.Show() : Czekaj()
        Assert.Equal(1, CInt(tlo)) : Assert.True(kolAsp)
        u.cmdEkran.PerformClick() : Czekaj()
        My.Forms.frmBarwy.cmdOK.PerformClick() : Czekaj()
        u.cmdAnuluj.PerformClick() : Czekaj()
        Assert.Equal(3, CInt(tlo)) : Assert.False(kolAsp)
    End Sub

    <Fact>
    Public Sub ZakresShowsAndSavesTheOrbs()
        Dim plik As String = Application.StartupPath & "/Zakres/" & zakresdat & ".dat"
        File.Copy(plik, plik & ".kopia", True)
        Dim f As frmZakres = My.Forms.frmZakres
        f.Show() : Czekaj()
        f.cboRodzaj.SelectedIndex = 1 : f.cboAspekt.SelectedIndex = 3
        Assert.Equal(zasp(1, 2, 5, 4).ToString, f.grdZakres.Rows(1).Cells(4).Value)
        zasp(1, 2, 5, 4) = 11 : zasp(1, 5, 2, 4) = 11
        f.WypełnijTabelke()
        Assert.Equal("11", f.grdZakres.Rows(1).Cells(4).Value)
        f.cmdOK.PerformClick() : Czekaj()
        ' record of (table 1, aspect 4, body 2, body 5) in the order of sprawdzZakres
        Dim rek As Integer = 1 * 18 * 18 * 18 + 3 * 18 * 18 + 1 * 18 + 5
        Dim nr As Integer = FreeFile()
        FileOpen(nr, plik, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 2)
        FileGet(nr, objZ, rek)
        FileClose(nr)
        ZakresTab = objZ
        Assert.Equal(11, CInt(Val(ZakresTab.zakresAspektu)))
        File.Copy(plik & ".kopia", plik, True) : File.Delete(plik & ".kopia")
        My.Forms.frmUstawienia.Close()
    End Sub

    <Fact>
    Public Sub BackupCopiesTheDataFolders()
        Dim backup As String = Application.StartupPath & "/Backup"
        If Directory.Exists(backup) Then Directory.Delete(backup, True)
        My.Forms.frmAstrolog.mnuBackup.PerformClick() : Czekaj()
        Dim f As frmBackup = My.Forms.frmBackup
        Assert.True(f.Visible)
        f.cmdOK.PerformClick()
        Assert.True(File.Exists(backup & "/Zakres/zakres.txt"))
        Assert.True(Directory.Exists(backup & "/Osoby"))
        Assert.True(File.Exists(backup & "/miasta.dat"))
        Assert.Equal(FileLen(Application.StartupPath & "/Miasta.dat"), FileLen(backup & "/miasta.dat"))
        ' Wyjście (Close) is left out: under Mono the closed child still gets mouse messages.
        f.Hide()
        Directory.Delete(backup, True)
    End Sub

    <Fact>
    Public Sub MiastapolListsAndCorrectsATown()
        Dim plik As String = Application.StartupPath & "/Miasta.dat"
        Dim kopia As Byte() = File.ReadAllBytes(plik)
        My.Forms.frmAstrolog.mnuMiasta.PerformClick() : Czekaj()
        ' the fade that Load starts ends without the menu's orbit animation over the list
        Dim a As frmAstrolog = My.Forms.frmAstrolog, koniec As Date = Now.AddSeconds(20)
        a.Timer1.Start()
        Do While a.Timer1.Enabled And Now < koniec : Application.DoEvents() : Loop
        Assert.Equal(1.0, a.Opacity) : Assert.False(a.Timer2.Enabled)
        Dim f As frmMiastapol = My.Forms.frmMiastapol
        Assert.Equal(CInt(LastMiasta), f.lstMiasta.Items.Count)
        Dim i As Integer = Array.FindIndex(miasto, Function(m) m IsNot Nothing AndAlso Trim(m) = "Kraków")
        f.lstMiasta.SelectedIndex = i - 1
        Assert.Equal(i.ToString, f.txtRecord.Text)
        Dim min As Integer = CInt(f.txtSzerMinuty.Value)
        f.txtSzerMinuty.Value = (min + 1) Mod 60
        f.cmdPopraw.PerformClick()
        ' read back from the file through the program's own decoding
        miastoms(i) = 0 : miasto(i) = ""
        LastRecord = LastMiasta : TransformujMiasta()
        Assert.Equal("Kraków", Trim(miasto(i)))
        Assert.Equal(CByte((min + 1) Mod 60), miastoms(i))
        f.txtSzerMinuty.Value = min
        f.cmdPopraw.PerformClick()
        Assert.Equal(kopia, File.ReadAllBytes(plik))
        ' Wyjście (Close) is left out: under Mono the closed child still gets mouse messages.
        f.Hide()
    End Sub

    ' mnuKopia's capture (GetDecoratedFormImage) calls GetWindowDC, which Mono lacks: the copy is
    ' given here in the state mnuKopia leaves (kopia, bitmapka, kopiaHor, kopiaTyp, pic n - 1).
    <Fact>
    Public Sub CopiesListAndThumbnailsShowTheCopy()
        kopia = 1 : kopiaAkt = 1
        bitmapka(0) = New Bitmap(40, 30) : kopiaHor(1) = "Testowa Anna.png" : kopiaTyp(1) = 1
        My.Forms.frmMiniPoziom.pic0.BackgroundImage = bitmapka(0)
        My.Forms.frmTabelaKopii.Show()
        My.Forms.frmTabelaKopii.wczytajListe()
        Assert.Equal(1, My.Forms.frmTabelaKopii.grdKopie.Rows.Count)
        Assert.Equal("Testowa Anna.png", My.Forms.frmTabelaKopii.grdKopie.Rows(0).Cells(1).Value)
        My.Forms.frmMiniPoziom.Show() : Czekaj()
        forma = "Frm1"
        Dim klik = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        klik.Invoke(My.Forms.frmMiniPoziom.pic0, {EventArgs.Empty}) : Czekaj()
        Dim mala As frmMala = Application.OpenForms.OfType(Of frmMala)().Single()
        mala.picKopia.Refresh() : Czekaj()
        Assert.Same(bitmapka(0), mala.picKopia.Image)
        Assert.Equal("1   Testowa Anna.png", mala.Text)
        ' a copy window leaves forma to the chart, after which sciezkaPDF names mnuKopia's copy
        Assert.Equal("Frm1", forma)
        mala.Hide() : My.Forms.frmMiniPoziom.Hide() : My.Forms.frmTabelaKopii.Hide()
    End Sub

    <Fact>
    Public Sub PomocPagesOpen()
        Dim a As frmAstrolog = My.Forms.frmAstrolog
        Dim menu() As ToolStripMenuItem = {a.mnuSymbolikaPlanet, a.mnuZnakiZodiaku, a.mnuSymbolAspekty}
        Dim strony() As Form = {My.Forms.frmSymbolPlanety, My.Forms.frmSymbolZodiak, My.Forms.frmSymbolAspekty}
        Dim formy() As String = {"SymbolP", "SymbolZ", "SymbolA"}
        For i As Integer = 0 To 2
            menu(i).PerformClick() : Czekaj()
            Assert.Equal(formy(i), forma)
            Assert.True(strony(i).Visible)
            Assert.Equal("pomoc", horoskop)
            strony(i).Hide()
        Next
        a.mnuAbout.PerformClick() : Czekaj()
        Assert.True(My.Forms.frmOProgramie.Visible)
        ' over the menu's orbit panel, which would cover an MDI child
        Assert.False(My.Forms.frmOProgramie.IsMdiChild)
        Assert.StartsWith("wersja", My.Forms.frmOProgramie.lblWersja.Text)
        My.Forms.frmOProgramie.Hide()
    End Sub
End Class
