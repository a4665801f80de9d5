Imports System.IO
Imports System.Threading

' Lists, towns, files and the settings dialogs on a fresh copy: each
' job clicked from the program's start through its own handlers. The data files are the copies
' beside the test host (DataFilesTests.DaneObok); what a test adds there it takes away again.
Public Class SpisyPlikiTests
    Inherits TranzytKontaktBaza

    ' Answers each message box with its first button (Tak / OK), as a user confirming, or with its
    ' last (Nie) when its title stands in nieDla, and keeps its title and buttons.
    Private Shared ReadOnly komunikaty As New List(Of String)
    Private Shared ReadOnly nieDla As New List(Of String)
    Private WithEvents odpowiedz As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then
                komunikaty.Add(okno.Text & ": " & String.Join(" ", okno.Controls.OfType(Of Button).Select(Function(c) c.Text)))
                Dim przyciski = okno.Controls.OfType(Of Button).OrderBy(Function(b) b.Left)
                If nieDla.Remove(okno.Text) Then przyciski.Last().PerformClick() Else przyciski.First().PerformClick()
            End If
        Next
    End Sub

    Public Sub New()
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
    End Sub

    Private Shared Sub Czekaj()
        For i As Integer = 1 To 10
            Application.DoEvents() : Thread.Sleep(20)
        Next
        CType(Forma("frmAstrolog"), frmAstrolog).Timer1.Stop()
    End Sub

    Private Shared Function Plik(ByVal nazwa As String) As String
        Return Path.Combine(Application.StartupPath, nazwa)
    End Function

    ' The list of a combo box as the program fills it on its drop-down, then the item picked (its
    ' selection raised again when the drop-down left it selected).
    Private Shared Sub Wybierz(ByVal lista As ComboBox, ByVal poczatek As String)
        Dim zdarzenie = Function(nazwa As String) GetType(ComboBox).GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        zdarzenie("OnDropDown").Invoke(lista, {EventArgs.Empty})
        Dim i As Integer = lista.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(poczatek))
        If lista.SelectedIndex = i Then zdarzenie("OnSelectedIndexChanged").Invoke(lista, {EventArgs.Empty}) Else lista.SelectedIndex = i
        Czekaj()
    End Sub

    ' An event of a control as the focus raises it (OnEnter, OnLeave).
    Private Shared Sub Zdarzenie(ByVal c As Control, ByVal nazwa As String)
        GetType(Control).GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' On a fresh copy the collective list stands among the lists of the
    ' data form; a person typed in is saved into it (Zapisz Dane) and deleted again (Usuń Dane).
    <Fact>
    Public Sub ZbiorczyPrzyjmujeIUsuwaOsobe()
        Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Dim zbiorczy As String = Plik("osoby/zbiorczy.dat"), przed As Byte() = File.ReadAllBytes(zbiorczy)
        Assert.Contains("zbiorczy", dane.cboSpisy.Items.Cast(Of String))
        dane.cboSpisy.SelectedItem = "zbiorczy" : Czekaj()
        Assert.Equal("zbiorczy", spistemat(0))
        dane.txtImie.Text = "Jan" : dane.txtNazwisko.Text = "Nowak" : dane.txtPlec.Text = "m"
        dane.Data.Value = New DateTime(1990, 5, 15) : dane.Czas.Value = New DateTime(1990, 5, 15, 10, 30, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 56 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 4 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "2" : dane.cboDomy.Text = "Placidus"
        dane.cmdZapiszOsobe.PerformClick() : Czekaj()
        Assert.Equal(przed.Length + 270, CInt(FileLen(zbiorczy)))
        Wybierz(dane.cboOsoby, "Nowak")
        Assert.Equal("Jan", dane.txtImie.Text)
        dane.cmdUsunOsobe.PerformClick() : Czekaj()
        Assert.Contains("Usunięcie danych horoskopowych: OK", komunikaty)
        Assert.Equal(przed, File.ReadAllBytes(zbiorczy))
        dane.Hide()
    End Sub

    ' The collective list as shipped (Anna, Barbara, Adam), changed by zmiana, in
    ' Spisy > Dane horoskopowe (chosen anew from another list, out of any search an earlier test
    ' left) for the length of test; the list as it was before, in its grid and out of any search,
    ' after it.
    Private Shared Sub ZeZbiorczym(ByVal zmiana As Action(Of Byte()), ByVal test As Action(Of frmOsoby))
        Start(Function(f) f.mnuOsoby)
        Dim o = CType(Forma("frmOsoby"), frmOsoby)
        Dim zbiorczy As String = Plik("osoby/zbiorczy.dat"), przed As Byte() = File.ReadAllBytes(zbiorczy)
        Dim dane As Byte() = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "osoby/zbiorczy.dat"))
        zmiana(dane) : File.WriteAllBytes(zbiorczy, dane)
        If SelNum > 0 Then FileClose(SelNum) : SelNum = 0
        Try
            If o.cboSpisy.Text = "zbiorczy" Then Wybierz(o.cboSpisy, "Demo")
            Wybierz(o.cboSpisy, "zbiorczy")
            test(o)
        Finally
            If SelNum > 0 Then FileClose(SelNum) : SelNum = 0
            o.optPrzeglądaj.Checked = True
            File.WriteAllBytes(zbiorczy, przed)
            Wybierz(o.cboSpisy, "zbiorczy") : o.Hide()
        End Try
    End Sub

    ' A search for women finds Anna and Barbara; the status line names the current
    ' row's person, Anna, with her number.
    <Fact>
    Public Sub WyszukaniKobietyPasekPierwszejOsoby()
        ZeZbiorczym(Sub(dane)
                    End Sub,
                    Sub(o)
                        o.optWyszukaj.Checked = True : o.opt11.Checked = True
                        o.txtPlec1.Text = "k"
                        o.cmdSzukaj.PerformClick() : Czekaj()
                        Assert.Equal(2, o.dgvOsoby.Rows.Count)
                        Assert.StartsWith("Testowa   Anna", o.ToolStripOsoby.Text)
                        Assert.EndsWith("[1]", o.ToolStripOsoby.Text)
                    End Sub)
    End Sub

    ' After Odtwórz the same list picked again in the drop-down (as Windows reports a re-pick):
    ' in search mode a search for women then finds Anna and Barbara; in browsing, after a second
    ' Odtwórz, the grid shows the whole list.
    <Fact>
    Public Sub TenSamSpisPoOdtworzeniuWyszukiwania()
        Dim ponownie = Sub(o As frmOsoby) GetType(ComboBox).GetMethod("OnSelectedIndexChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.cboSpisy, {EventArgs.Empty})
        ZeZbiorczym(Sub(dane)
                    End Sub,
                    Sub(o)
                        o.optWyszukaj.Checked = True
                        o.cmdOdtworz.PerformClick() : Czekaj()
                        ponownie(o)
                        o.opt11.Checked = True : o.txtPlec1.Text = "k"
                        o.cmdSzukaj.PerformClick() : Czekaj()
                        Assert.Equal({"Anna", "Barbara"}, o.dgvOsoby.Rows.Cast(Of DataGridViewRow).Select(Function(w) CStr(w.Cells(1).Value)))
                        o.cmdOdtworz.PerformClick() : Czekaj()
                        o.optPrzeglądaj.Checked = True : Czekaj()
                        ponownie(o)
                        Assert.Equal({"Anna", "Barbara", "Adam"}, o.dgvOsoby.Rows.Cast(Of DataGridViewRow).Select(Function(w) CStr(w.Cells(1).Value)))
                    End Sub)
    End Sub

    ' Sun at 100° with the Moon at 282° (Anna, an opposition), 145° (Barbara, no
    ' aspect) and 103° (Adam, a conjunction); a search for the Sun in any aspect to the Moon with
    ' an orb of 5° finds Anna and Adam.
    <Fact>
    Public Sub DowolnyAspektZnajdujeOpozycje()
        ZeZbiorczym(Sub(dane)
                        For Each r As Integer In {0, 1, 2}
                            Text.Encoding.ASCII.GetBytes("100.00" & {"282.00", "145.00", "103.00"}(r)).CopyTo(dane, 270 * r + 130)
                        Next
                    End Sub,
                    Sub(o)
                        o.optWyszukaj.Checked = True : o.opt7.Checked = True
                        o.optPlaneta1.Checked = True : o.optPlaneta2a.Checked = True : o.optDowolny.Checked = True
                        o.txtOrb.Value = 5
                        o.cmdSzukaj.PerformClick() : Czekaj()
                        Assert.Equal({"Anna", "Adam"}, o.dgvOsoby.Rows.Cast(Of DataGridViewRow).Select(Function(w) CStr(w.Cells(1).Value)))
                    End Sub)
    End Sub

    ' Obraz of Anna's radix lands in Obrazy/ under the chart's name, and the name the print
    ' handlers give the PDF of the same chart lies in Obrazy_pdf/.
    <Fact>
    Public Sub ObrazIPdfLezaWSwoichFolderach()
        Dim glowne = Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Wybierz(dane.cboOsoby, "Testowa")
        dane.cmdWykreslHoroskop.PerformClick() : Czekaj()
        Assert.True(CType(Forma("frm1"), frm1).Visible, String.Join(" | ", komunikaty) & " " & dane.txtImie.Text)
        zapisPDF = True
        glowne.mnuObraz.PerformClick() : Czekaj()
        Dim obraz As String = Plik("Obrazy/Radix Testowa Anna 27-09-1982 12-12 Wrocław.png")
        Assert.True(File.Exists(obraz), String.Join(", ", komunikaty))
        File.Delete(obraz)
        pdf = True : sciezkaPDF()
        Assert.Equal(Plik("Obrazy_pdf/Radix Testowa Anna 27-09-1982 12-12 Wrocław.pdf"), sciezynka)
        pdf = False
        ' Obraz PDF printed to the PDF queue; then Drukarka under the magnifier prints landscape.
        zapisPDF = False
        glowne.imgPDF.PerformClick() : Czekaj()
        Dim poziomo As Boolean
        AddHandler CType(Forma("frm1"), frm1).PrintDocument1.PrintPage, Sub(s, e) poziomo = CType(s, Printing.PrintDocument).PrinterSettings.DefaultPageSettings.Landscape
        lupka = True
        glowne.imgDruk.PerformClick() : Czekaj()
        lupka = False
        Assert.True(poziomo)
    End Sub

    ' The number of the last record (3, Próbny Adam) typed into the navigator's record
    ' box is taken when the box is left.
    <Fact>
    Public Sub NumerOstatniegoRekorduWpisany()
        ZeZbiorczym(Sub(dane)
                    End Sub,
                    Sub(o)
                        o.BindingNavigatorCurrentIndex.Text = "3"
                        GetType(ToolStripControlHost).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.BindingNavigatorCurrentIndex, {EventArgs.Empty})
                        Assert.Equal("Adam", o.txtImie.Text)
                    End Sub)
    End Sub

    ' Horoskop > Horarny, a question asked in Wrocław in 2025 is saved (Zapisz Dane) into
    ' osoby\Horarne.txt and deleted again (Usuń Dane).
    <Fact>
    Public Sub HorarnyZapisujeIUsuwaPytanie()
        iDruk(9) = 0
        Start(Function(f) f.mnuHorarny) : Czekaj()
        Dim hor = CType(Forma("frmHorarna"), frmHorarna)
        hor.txtPytanie.Text = "Czy dostanę tę pracę?"
        hor.Data.Value = New Date(2025, 6, 15) : hor.Czas.Value = New Date(2025, 6, 15, 14, 0, 0)
        Wybierz(hor.cboMiasta, "Wrocław")
        hor.cmdZapiszOsobe.PerformClick() : Czekaj()
        Assert.Equal(179L, FileLen(Plik("osoby/Horarne.txt")))
        Assert.EndsWith("Czy dostanę tę pracę?   [1]", hor.cboHorarne.Text)
        hor.cmdUsunOsobe.PerformClick() : Czekaj()
        Assert.Equal(0L, FileLen(Plik("osoby/Horarne.txt")))
        Assert.Contains("Usunięcie danych horarnych: OK", komunikaty)
        hor.Hide()
    End Sub

    ' A town typed by hand after Nowe Miasto: leaving its name offers the new town (the
    ' coordinate boxes are empty); answered Nie, the coordinates typed and the latitude left find
    ' the zone table of the nearest listed town (Warszawa: table 3, zone 1). Zapisz Miasto adds it,
    ' Usuń Miasto deletes it again and leaves Miasta.dat as it was.
    <Fact>
    Public Sub MiastoDopisaneIUsunieteZostawiaMiastaDat()
        Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Dim przed As Byte() = File.ReadAllBytes(Plik("Miasta.dat"))
        dane.cmdNoweMiasto.PerformClick() : Czekaj()
        dane.txtMiasto.Text = "Testowo"
        nieDla.Add("WPROWADZANIE NOWEJ MIEJSCOWOŚCI")
        Zdarzenie(dane.txtMiasto, "OnLeave")
        Assert.DoesNotContain("WPROWADZANIE NOWEJ MIEJSCOWOŚCI", nieDla)
        dane.txtDlugStopien.Text = "21" : Zdarzenie(dane.txtDlugStopien, "OnLeave")
        dane.txtDlugMinuty.Text = "31"
        dane.txtSzerStopien.Text = "52" : Zdarzenie(dane.txtSzerStopien, "OnLeave")
        Zdarzenie(dane.txtSzerMinuty, "OnEnter") : dane.txtSzerMinuty.Text = "14" : Zdarzenie(dane.txtSzerMinuty, "OnLeave")
        Assert.Equal("3", dane.txtTablica.Text) : Assert.Equal("1", dane.txtStrefa.Text)
        dane.cmdZapiszMiasto.PerformClick() : Czekaj()
        Assert.Equal(przed.Length + 35, CInt(FileLen(Plik("Miasta.dat"))))
        Wybierz(dane.cboMiasta, "Testowo")
        dane.cmdUsunMiasto.PerformClick() : Czekaj()
        Assert.Contains("Usunięcie miejscowości ze spisu miast polskich: OK", komunikaty)
        Assert.Equal(przed, File.ReadAllBytes(Plik("Miasta.dat")))
        dane.Hide()
    End Sub

    ' "nieznany" gives noon with no houses; "komputera" the computer's date and time in the
    ' clock town of zegar.txt (Warszawa).
    <Fact>
    Public Sub NieznanyIKomputeraWypelniajaFormularz()
        Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        ' Typed at a minute 59 (the form's time after Nowe Dane at hh:59): noon all the same.
        dane.Czas.Value = Today.AddHours(10).AddMinutes(59) : g = 10 : f = 59
        dane.cmdCzasNieokreślony.PerformClick()
        Assert.Equal(12, dane.Czas.Value.Hour) : Assert.Equal(0, dane.Czas.Value.Minute)
        Assert.Equal("Bez domów", dane.cboDomy.Text)
        dane.cmdCzasZegarowy.PerformClick()
        Assert.Equal(Today, dane.Data.Value.Date)
        Assert.True(Math.Abs((dane.Czas.Value.TimeOfDay - Now.TimeOfDay).TotalMinutes) < 2, dane.Czas.Value.ToString)
        Assert.Equal("Warszawa", dane.txtMiasto.Text)
        Assert.Equal("1", dane.txtStrefa.Text)
        dane.Hide()
    End Sub

    ' Spisy > Dane horoskopowe on the collective list: Zmień on Próbny Adam with a comment, then
    ' Potwierdź.
    Private Function ZmienAdamaZKomentarzem() As frmOsoby
        Start(Function(f) f.mnuOsoby)
        Dim o = CType(Forma("frmOsoby"), frmOsoby)
        o.cboSpisy.SelectedItem = "zbiorczy" : Czekaj()
        o.dgvOsoby.CurrentCell = o.dgvOsoby.Rows(2).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.dgvOsoby, {New DataGridViewCellEventArgs(1, 2)})
        Czekaj()
        o.cmdZmien.PerformClick()
        o.txtKomentarz.Text = "urodzony w nocy"
        o.cmdOK.PerformClick() : Czekaj()
        Return o
    End Function

    ' The comment is written in koment\ under the person's name; only its file name is
    ' cleaned of * / ?.
    <Fact>
    Public Sub KomentarzZmianyWFolderzeKoment()
        Dim o = ZmienAdamaZKomentarzem()
        Dim kom As String = Plik("koment/Próbny Adam 03-12-1985 03-41-00 Kraków")
        Assert.True(File.Exists(kom), String.Join(", ", Directory.GetFiles(Plik("koment"))))
        Assert.Equal("urodzony w nocy", File.ReadAllLines(kom)(0))
        File.Delete(kom)
        o.Hide()
    End Sub

    ' Barbara's record marks a comment whose file is missing; choosing her, then Adam,
    ' still reads Adam's record from the open list.
    <Fact>
    Public Sub KomentarzBezPlikuNieZamykaSpisu()
        ZeZbiorczym(Sub(dane) dane(270 + 268) = AscW("t"c),
                    Sub(o)
                        For Each w As Integer In {1, 2}
                            o.dgvOsoby.CurrentCell = o.dgvOsoby.Rows(w).Cells(1)
                            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.dgvOsoby, {New DataGridViewCellEventArgs(1, w)})
                        Next
                        Assert.Equal("Adam", o.txtImie.Text)
                    End Sub)
    End Sub

    ' After Zmień the rebuilt grid keeps its country column, the planets in their own.
    <Fact>
    Public Sub PoZmianieSiatkaMaKolumnePanstwa()
        Dim o = ZmienAdamaZKomentarzem()
        Dim wiersz = o.dgvOsoby.Rows(2)
        Assert.Equal("Kraków", wiersz.Cells("miejscowość").Value)
        Assert.Equal("Polska", wiersz.Cells("państwo").Value)
        Assert.Equal(Osoby.slonce, wiersz.Cells("Słońce").Value)
        File.Delete(Plik("koment/Próbny Adam 03-12-1985 03-41-00 Kraków"))
        o.Hide()
    End Sub

    ' A search by first name that finds no one, then the navigator's first record.
    <Fact>
    Public Sub PustyWynikWyszukiwaniaIPierwszyRekord()
        ZeZbiorczym(Sub(dane)
                    End Sub,
                    Sub(o)
                        o.optWyszukaj.Checked = True : o.opt9.Checked = True
                        o.txtImie1.Text = "Zenon"
                        o.cmdSzukaj.PerformClick() : Czekaj()
                        Assert.Equal(0, o.dgvOsoby.Rows.Count)
                        o.BindingNavigatorMoveFirstIndex.PerformClick()
                        Assert.Equal("", o.txtRecord.Text)
                    End Sub)
    End Sub

    ' Spis miejscowości polskich, Sprawdź spis and then Popraw write the town shown
    ' (Elbląg, record 5), not the last one the check counted.
    <Fact>
    Public Sub PoprawPoSprawdzeniuPiszeWybranaMiejscowosc()
        Start(Function(f) f.mnuMiasta) : Czekaj()
        Dim przed As Byte() = File.ReadAllBytes(Plik("Miasta.dat"))
        Dim spis = CType(Forma("frmMiastapol"), frmMiastapol)
        spis.lstMiasta.SelectedIndex = Array.FindIndex(miasto, Function(n) n IsNot Nothing AndAlso Trim(n) = "Elbląg") - 1
        spis.txtSzerMinuty.Value = 11
        spis.cmdSprawdz.PerformClick()
        Assert.Equal(CInt(LastMiasta).ToString, spis.txtRecord.Text)
        spis.cmdPopraw.PerformClick()
        Dim po As Byte() = File.ReadAllBytes(Plik("Miasta.dat"))
        Dim zmienione = Enumerable.Range(0, po.Length).Where(Function(i) po(i) <> przed(i)).Select(Function(i) i \ 35 + 1).Distinct().ToList()
        Assert.Equal({5}, zmienione)
        LastRecord = LastMiasta : TransformujMiasta()
        Assert.Equal("Elbląg", Trim(miasto(5))) : Assert.Equal(11, CInt(miastoms(5)))
        File.WriteAllBytes(Plik("Miasta.dat"), przed)
        spis.Hide()
    End Sub

    ' On a fresh copy, what Archiwizacja put in Backup\ is read back by Wczytanie z folderu
    ' Backup (the settings file ustaw.txt among them), the files of the moment kept in Kopia\.
    ' With no Backup\, the towns file copied to Kopia\ is open again on a number of its own.
    <Fact>
    Public Sub WczytanieZBackupOdtwarzaZarchiwizowane()
        Dim glowne = Start(Function(f) f.mnuBackup) : Czekaj()
        CType(Forma("frmBackup"), frmBackup).cmdOK.PerformClick()
        File.WriteAllText(Plik("zegar.txt"), "Kraków,p,19,56,E,50,4,N,1,141,Polska")
        glowne.mnuTransfer4.PerformClick() : Czekaj()
        Assert.Contains("Kopiowanie archiwizacyjnych plików z folderu Backup Astrologa: OK", komunikaty)
        Assert.StartsWith("Warszawa,", File.ReadAllText(Plik("zegar.txt")))
        Assert.Equal(File.ReadAllText(Plik("Backup/ustaw.txt")), File.ReadAllText(Plik("ustaw.txt")))
        Assert.True(File.Exists(Plik("Kopia/ustaw.txt")))
        Assert.Equal("Demo", Trim(File.ReadAllLines(Plik("Kopia/spisy.txt"))(0)))
        Directory.Delete(Plik("Backup"), True) : Directory.Delete(Plik("Kopia"), True)
        glowne.mnuTransfer4.PerformClick() : Czekaj()
        Assert.NotEqual(BazaNum, miastaNum)
        LastRecord = LastMiasta : TransformujMiasta() : Assert.Equal("Elbląg", Trim(miasto(5)))
        Directory.Delete(Plik("Kopia"), True)
    End Sub

    ' Ustawienia > Zakres aspektów, an orb typed into a cell and Enter keeps the grid: the
    ' orb and its mirrored pair take the value; OK writes the set.
    <Fact>
    Public Sub ZakresEnterPrzyjmujeOrb()
        Start(Function(f) f.mnuUstawieniaUzytkownika) : Czekaj()
        Dim zbior As String = Plik("Zakres/" & zakresdat & ".dat"), przed As Byte() = File.ReadAllBytes(zbior)
        CType(Forma("frmUstawienia"), frmUstawienia).cmdZakres.PerformClick() : Czekaj()
        Dim z = CType(Forma("frmZakres"), frmZakres)
        z.grdZakres.CurrentCell = z.grdZakres.Rows(1).Cells(4)
        z.grdZakres.BeginEdit(True)
        z.grdZakres.EditingControl.Text = "6"
        ' the Enter key, as the grid takes it from the edited cell
        GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(z.grdZakres, {Keys.Enter})
        Czekaj()
        Assert.Equal(6, CInt(zasp(0, 2, 5, 1))) : Assert.Equal(6, CInt(zasp(0, 5, 2, 1)))
        Assert.Equal("6", z.grdZakres.Rows(4).Cells(1).Value)
        z.cmdOK.PerformClick() : Czekaj()
        Assert.NotEqual(przed, File.ReadAllBytes(zbior))
        File.WriteAllBytes(zbior, przed)
    End Sub

    ' Ustawienia > władztwo Definiowane opens the rulership table; Anuluj gives back the
    ' settings form and the rulership chosen before.
    <Fact>
    Public Sub WladztwoDefiniowaneOtwieraIAnulujWraca()
        Start(Function(f) f.mnuUstawieniaUzytkownika) : Czekaj()
        Dim u = CType(Forma("frmUstawienia"), frmUstawienia)
        Dim przed As Short = iDruk(9)
        u.optDefiniowane.PerformClick() : Czekaj()
        Dim w = CType(Forma("frmWładztwo"), frmWładztwo)
        Assert.True(w.Visible)
        Assert.Equal(3, CInt(iDruk(9)))
        Assert.Equal(Mid(pla, 1, 1), w.txtDS14.Text)
        w.cmdAnuluj.PerformClick() : Czekaj()
        Assert.True(u.Visible)
        Assert.Equal(przed, iDruk(9))
    End Sub

    ' In the custom rulership table the Sun, holding sign 1 in its row-1 slot (set through
    ' the second column), is refused by the empty first-column box of sign 1.
    <Fact>
    Public Sub WladztwoWlasneNieDajeZnakuDwukrotnie()
        Start(Function(f) f.mnuUstawieniaUzytkownika) : Czekaj()
        CType(Forma("frmUstawienia"), frmUstawienia).optDefiniowane.PerformClick() : Czekaj()
        Dim w = CType(Forma("frmWładztwo"), frmWładztwo)
        w.optPlaneta1.Checked = True : w.optPlaneta0.Checked = True
        For Each pole In {w.txtDS14, w.txtDS10, w.txtDS21, w.txtDS20}
            If pole.Text <> "" Then Zdarzenie(pole, "OnClick")
        Next
        Zdarzenie(w.txtDS21, "OnClick") : Zdarzenie(w.txtDS20, "OnClick") : Zdarzenie(w.txtDS21, "OnClick")
        Assert.Equal(Mid(pla, 1, 1), w.txtDS20.Text)
        Zdarzenie(w.txtDS10, "OnClick") : Czekaj()
        Assert.Equal("", w.txtDS10.Text)
        Assert.Equal(0, CInt(ds(2, 1)))
        w.cmdAnuluj.PerformClick() : Czekaj()
    End Sub

    ' The printed person list (Spisy > Dane horoskopowe, Druk) shows the names in its
    ' cells: the column of the surnames holds ink in each of the three rows.
    <Fact>
    Public Sub DrukSpisuPokazujeNazwiska()
        Start(Function(f) f.mnuOsoby) : Czekaj()
        Dim druk = CType(Forma("frmDruk"), frmDruk)
        Dim podglad As New Printing.PreviewPrintController
        wierszPocz = 0 : nrStrony = 0
        druk.PrintDocument1.PrintController = podglad
        druk.PrintDocument1.Print()
        Dim strona As Bitmap = CType(podglad.GetPreviewPageInfo()(0).Image, Bitmap)
        ' the surname column: x(2)..x(3), rows of 20 from y0 = 40
        For w As Integer = 1 To 3
            Dim tusz As Integer = 0
            For px As Integer = 122 To 218
                For py As Integer = 42 + 20 * w To 58 + 20 * w
                    If strona.GetPixel(px, py).GetBrightness() < 0.5 Then tusz += 1
                Next
            Next
            Assert.True(tusz > 20, "wiersz " & w & ": " & tusz)
        Next
    End Sub

    ' The comment added by Zmień shows when Adam is chosen again in the grid; Usuń
    ' of Adam then deletes his comment file.
    <Fact>
    Public Sub KomentarzZmianyWidacPoPonownymWyborze()
        Dim o = ZmienAdamaZKomentarzem()
        For Each w As Integer In {0, 2}
            o.dgvOsoby.CurrentCell = o.dgvOsoby.Rows(w).Cells(1)
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.dgvOsoby, {New DataGridViewCellEventArgs(1, w)})
        Next
        Assert.Equal("Adam", o.txtImie.Text)
        Assert.Equal("urodzony w nocy", Trim(o.txtKomentarz.Text))
        o.cmdUsun.PerformClick()
        o.cmdOK.PerformClick() : Czekaj()
        Assert.False(File.Exists(Plik("koment/Próbny Adam 03-12-1985 03-41-00 Kraków")))
        o.Hide()
    End Sub

    ' Usuń of Barbara from the collective list, then the list printed: the two
    ' persons left, with no row read past the grid.
    <Fact>
    Public Sub DrukPoUsunieciuOsoby()
        Start(Function(f) f.mnuOsoby)
        Dim o = CType(Forma("frmOsoby"), frmOsoby)
        Dim zbiorczy As String = Plik("osoby/zbiorczy.dat"), przed As Byte() = File.ReadAllBytes(zbiorczy)
        o.cboSpisy.SelectedItem = "zbiorczy" : Czekaj()
        o.dgvOsoby.CurrentCell = o.dgvOsoby.Rows(1).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.dgvOsoby, {New DataGridViewCellEventArgs(1, 1)})
        o.cmdUsun.PerformClick()
        o.cmdOK.PerformClick() : Czekaj()
        Assert.Equal(przed.Length - 270, CInt(FileLen(zbiorczy)))
        Dim druk = CType(Forma("frmDruk"), frmDruk)
        wierszPocz = 0 : nrStrony = 0
        druk.PrintDocument1.PrintController = New Printing.PreviewPrintController
        druk.PrintDocument1.Print()
        Assert.Equal(2, CInt(ij))
        File.WriteAllBytes(zbiorczy, przed)
        o.Hide()
    End Sub
End Class
