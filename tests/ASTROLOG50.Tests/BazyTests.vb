Imports System.IO

' Spisy tematyczne: create a list, copy a person into it, delete the list.
Public Class BazyTests
    ' Answers each message box with its first button (Tak / OK), as a user confirming.
    Private WithEvents odpowiedz As New Timer With {.Interval = 100}
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then
                okno.Controls.OfType(Of Button).OrderBy(Function(b) b.Left).First().PerformClick()
            End If
        Next
    End Sub

    <Fact>
    Public Sub CreatesAListCopiesAPersonIntoItAndDeletesIt()
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        Dim osoby As String = Application.StartupPath & "/osoby/"
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        skalaX = 1 : skalaY = 1 : skalaF = 1
        ' the lists of a fresh copy (Demo, zbiorczy, Znajomi), with the collective list chosen as
        ' the current one in the data form: the demo refuses every action while Demo is current or
        ' stands in pane A or B
        Assert.Equal({"Demo", "zbiorczy", "Znajomi"}, spistemat.Skip(1).Take(spistem))
        spistemat(0) = "zbiorczy"
        Dim f As frmBazy = My.Forms.frmBazy
        ' an error in Load would otherwise close every form (Application.Exit under Mono)
        Dim blad As String = ""
        Dim zapisz As Threading.ThreadExceptionEventHandler = Sub(s, a) If a.Exception.ToString().Contains("frmBazy") Then blad = a.Exception.ToString()
        AddHandler Application.ThreadException, zapisz
        f.Show()
        Application.DoEvents()
        RemoveHandler Application.ThreadException, zapisz
        Assert.True(blad = "", blad)
        odpowiedz.Start()

        f.optSpisB.Checked = True
        f.cboSpisB.Text = "Znajomi"
        f.cmdUtworzSpis.PerformClick()
        f.txtSpisB.Text = "Próbna"
        f.cmdPotwierdz.PerformClick()
        Assert.True(File.Exists(osoby & "Próbna.dat"))
        Assert.Equal("Próbna", spistemat(4))

        f.cboSpisB.Text = "Próbna"
        f.optSpisA.Checked = True
        f.cmdKopiujRekord.PerformClick()
        f.numOd.Value = 1 : f.numDo.Value = 1
        f.cmdZaznacz.PerformClick()
        f.cmdPotwierdz.PerformClick()
        Assert.Equal(270L, FileLen(osoby & "Próbna.dat"))

        f.optSpisB.Checked = True
        f.cmdUsunSpis.PerformClick()
        f.txtSpisB.Text = "Próbna"
        f.cmdPotwierdz.PerformClick()
        Assert.False(File.Exists(osoby & "Próbna.dat"))
        Assert.Equal(3, CInt(spistem))
        odpowiedz.Stop()
        f.Close()
        My.Forms.frmAstrolog.Timer1.Stop() : My.Forms.frmAstrolog.Hide()
    End Sub

    ' The collective list in pane A sorted by surname, then a click on its first row, the current
    ' one: that row's person, Demowska Barbara, is shown, not the one of the row her record number names.
    <Fact>
    Public Sub PoSortowaniuKlikBiezacegoWierszaPokazujeJegoOsobe()
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        spistemat(0) = "zbiorczy"
        Dim f As frmBazy = My.Forms.frmBazy
        f.Show() : Application.DoEvents()
        f.dgvSpisA.Sort(f.dgvSpisA.Columns("nazwiskoA"), System.ComponentModel.ListSortDirection.Ascending)
        f.dgvSpisA.CurrentCell = f.dgvSpisA.Rows(0).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgvSpisA, {New DataGridViewCellEventArgs(1, 0)})
        Assert.Equal("Demowska", f.txtNazwiskoA.Text)
        f.Close()
        My.Forms.frmAstrolog.Timer1.Stop() : My.Forms.frmAstrolog.Hide()
    End Sub

    ' A person picked in Horoskop > Radix, Spisy tematyczne closed with Zamknij, then
    ' Radix again: the next person picked fills the data form from the reopened list.
    <Fact>
    Public Sub PoZamknieciuSpisowOsobaWypelniaDane()
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        glowne.Show()
        While Not sprawdz
            Application.DoEvents()
        End While
        Dim wybierz = Sub(nazwisko As String)
                          glowne.mnuRadix.PerformClick() : Application.DoEvents()
                          GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
                          dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(nazwisko))
                      End Sub
        wybierz("Demowska")
        Assert.Equal("Warszawa", dane.txtMiasto.Text)
        glowne.mnuBazy.PerformClick() : Application.DoEvents()
        My.Forms.frmBazy.cmdZamknij.PerformClick() : Application.DoEvents()
        wybierz("Testowa")
        Assert.Equal("Wrocław", dane.txtMiasto.Text)
        dane.Hide() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' The collective list chosen in the data form, Zmień of Adam confirmed in Spisy >
    ' Dane horoskopowe, Menu, Radix: a new person typed in is saved without the list dropped down.
    ' Spisy tematyczne then shows the comment saved with him.
    <Fact>
    Public Sub PoZmianieWSpisieNowaOsobaZapisana()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        Dim zbiorczy As String = Application.StartupPath & "/osoby/zbiorczy.dat", przed As Byte() = Radix(zbiorczy)
        dane.cboSpisy.SelectedItem = "zbiorczy" : dane.cmdWyjscie.PerformClick() : Application.DoEvents()
        Dim o = SpisyAdam()
        o.cmdZmien.PerformClick() : o.cmdOK.PerformClick() : Application.DoEvents()
        glowne.mnuMenu.PerformClick() : glowne.mnuRadix.PerformClick() : Application.DoEvents()
        dane.txtKomentarz.Text = "Kolega"
        NowakJanZapisany(dane)
        Assert.Equal(przed.Length + 270, CInt(FileLen(zbiorczy)))
        glowne.mnuBazy.PerformClick() : Application.DoEvents()
        Dim f As frmBazy = My.Forms.frmBazy, ostatni As Integer = f.dgvSpisA.Rows.Count - 1
        f.dgvSpisA.CurrentCell = f.dgvSpisA.Rows(ostatni).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgvSpisA, {New DataGridViewCellEventArgs(1, ostatni)})
        Assert.Equal("Nowak", f.txtNazwiskoA.Text) : Assert.Equal("Kolega", f.txtKomentarzA.Text)
        f.Close()
        For Each k As String In Directory.GetFiles(Application.StartupPath & "/koment") : File.Delete(k) : Next
        odpowiedz.Stop()
        File.WriteAllBytes(zbiorczy, przed)
        dane.Hide() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' Adam of the collective list read into the data form's drop-down, Usuń of Adam
    ' confirmed in Spisy > Dane horoskopowe, Menu, Radix: the drop-down is read again without him, and
    ' a new person typed in is saved.
    <Fact>
    Public Sub PoUsunieciuWSpisieListaOsobWczytanaOdNowa()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        Dim zbiorczy As String = Application.StartupPath & "/osoby/zbiorczy.dat", przed As Byte() = Radix(zbiorczy)
        dane.cboSpisy.SelectedItem = "zbiorczy"
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Assert.Contains(dane.cboOsoby.Items.Cast(Of Object), Function(x) x.ToString().StartsWith("Próbny"))
        dane.cmdWyjscie.PerformClick() : Application.DoEvents()
        Dim o = SpisyAdam()
        o.cmdUsun.PerformClick() : o.cmdOK.PerformClick() : Application.DoEvents()
        Assert.Equal(przed.Length - 270, CInt(FileLen(zbiorczy)))
        glowne.mnuMenu.PerformClick() : glowne.mnuRadix.PerformClick() : Application.DoEvents()
        Assert.DoesNotContain(dane.cboOsoby.Items.Cast(Of Object), Function(x) x.ToString().StartsWith("Próbny"))
        NowakJanZapisany(dane)
        Assert.Equal(przed.Length, CInt(FileLen(zbiorczy)))
        odpowiedz.Stop()
        File.WriteAllBytes(zbiorczy, przed)
        dane.Hide() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' Nowak Jan saved, Demowska picked, then Nowak Jan typed in again born a year later and
    ' the date correction confirmed: Nowak's record takes the new date, Demowska's stays as it was.
    <Fact>
    Public Sub KorektaDatyZmieniaZnalezionaOsobe()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        Dim zbiorczy As String = Application.StartupPath & "/osoby/zbiorczy.dat", przed As Byte() = Radix(zbiorczy)
        dane.cboSpisy.SelectedItem = "zbiorczy"
        NowakJanZapisany(dane)
        Dim poZapisie As Byte() = File.ReadAllBytes(zbiorczy), n As Integer = przed.Length
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("Demowska"))
        dane.txtImie.Text = "Jan" : dane.txtNazwisko.Text = "Nowak" : dane.txtPlec.Text = "m"
        dane.Data.Value = New DateTime(1981, 5, 12) : dane.Czas.Value = New DateTime(1981, 5, 12, 10, 30, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 56 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 4 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cmdZapiszOsobe.PerformClick() : Application.DoEvents()
        Dim po As Byte() = File.ReadAllBytes(zbiorczy)
        Assert.Equal(poZapisie.Take(n), po.Take(n))
        Assert.NotEqual(poZapisie.Skip(n), po.Skip(n))
        odpowiedz.Stop()
        File.WriteAllBytes(zbiorczy, przed)
        dane.Hide() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' Adam of the collective list given a comment, then Zmień: first name Ewa and the city left
    ' empty, OK refused, the city typed back, OK: Adam's comment file gives way to Ewa's.
    <Fact>
    Public Sub KorektaPoUzupelnieniuMiastaZamieniaKomentarz()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        Dim zbiorczy As String = Application.StartupPath & "/osoby/zbiorczy.dat", przed As Byte() = Radix(zbiorczy)
        Dim koment As String = Application.StartupPath & "/koment/"
        dane.cboSpisy.SelectedItem = "zbiorczy" : dane.cmdWyjscie.PerformClick() : Application.DoEvents()
        Dim o = SpisyAdam()
        o.cmdZmien.PerformClick() : o.txtKomentarz.Text = "uwagi" : o.cmdOK.PerformClick()
        o.cmdZmien.PerformClick() : o.txtImie.Text = "Ewa" : o.txtMiejscowosc.Text = "" : o.cmdOK.PerformClick()
        o.txtMiejscowosc.Text = "Kraków" : o.cmdOK.PerformClick() : Application.DoEvents()
        Dim pliki = Directory.GetFiles(koment, "Próbny *").Select(Function(p) Path.GetFileName(p)).ToList()
        pliki.ForEach(Sub(p) File.Delete(koment & p))
        odpowiedz.Stop()
        File.WriteAllBytes(zbiorczy, przed)
        Assert.Equal({"Próbny Ewa 03-12-1985 03-41-00 Kraków"}, pliki)
        o.Close() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' Znajomi, empty, chosen in the data form, then Spisy > Dane horoskopowe: the message that
    ' the list is empty comes once, not again on each repaint of the wheel that closing it causes.
    <Fact>
    Public Sub PustySpisZglaszanyRaz()
        Dim glowne = My.Forms.frmAstrolog, pytania As Integer, t As New Timer With {.Interval = 100}
        Radix(Application.StartupPath & "/osoby/zbiorczy.dat")
        My.Forms.frmDane.cboSpisy.SelectedItem = "Znajomi" : My.Forms.frmDane.cmdWyjscie.PerformClick()
        Application.DoEvents() : odpowiedz.Stop()
        ' the messages are answered and counted; from the second on the wheel is hidden, which
        ' ends the loop a user could not leave
        AddHandler t.Tick, Sub()
                               For Each okno In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToList()
                                   pytania += 1
                                   If pytania > 1 Then My.Forms.frmOsoby.panKolko.Hide()
                                   okno.Controls.OfType(Of Button).First().PerformClick()
                               Next
                           End Sub
        t.Start() : glowne.mnuOsoby.PerformClick()
        Dim zegar = Stopwatch.StartNew()
        While zegar.ElapsedMilliseconds < 2000
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        t.Stop()
        Assert.Equal(1, pytania)
        My.Forms.frmOsoby.Close() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' Znajomi holding Testowa Anna, the collective list empty, Usuń of Anna confirmed in Spisy >
    ' Dane horoskopowe and from the collective list too: Anna leaves Znajomi, the collective list stays.
    <Fact>
    Public Sub UsuniecieZPustegoZbiorczegoUsuwaZeSpisu()
        Dim glowne = My.Forms.frmAstrolog, dane = My.Forms.frmDane
        Dim zbiorczy As String = Application.StartupPath & "/osoby/zbiorczy.dat", przed As Byte() = Radix(zbiorczy)
        Dim znajomi As String = Application.StartupPath & "/osoby/Znajomi.dat"
        File.WriteAllBytes(znajomi, przed.Take(270).ToArray()) : File.WriteAllBytes(zbiorczy, {})
        dane.cboSpisy.SelectedItem = "Znajomi" : dane.cmdWyjscie.PerformClick() : Application.DoEvents()
        glowne.mnuOsoby.PerformClick() : Application.DoEvents()
        Dim o = My.Forms.frmOsoby
        o.cmdUsun.PerformClick() : o.cmdOK.PerformClick() : Application.DoEvents()
        Assert.Equal(0L, FileLen(znajomi))
        Assert.True(File.Exists(zbiorczy))
        odpowiedz.Stop()
        File.WriteAllBytes(zbiorczy, przed)
        o.Close() : glowne.Timer1.Stop() : glowne.Hide()
    End Sub

    ' The start and Horoskop > Radix, the answering of message boxes on; the list file as it was.
    Private Function Radix(ByVal zbiorczy As String) As Byte()
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        Dim przed As Byte() = File.ReadAllBytes(zbiorczy)
        My.Forms.frmAstrolog.Show()
        While Not sprawdz
            Application.DoEvents()
        End While
        odpowiedz.Start()
        My.Forms.frmAstrolog.mnuRadix.PerformClick() : Application.DoEvents()
        Return przed
    End Function

    ' Spisy > Dane horoskopowe with Próbny Adam, the third row, clicked.
    Private Shared Function SpisyAdam() As frmOsoby
        My.Forms.frmAstrolog.mnuOsoby.PerformClick() : Application.DoEvents()
        Dim o = My.Forms.frmOsoby
        o.dgvOsoby.CurrentCell = o.dgvOsoby.Rows(2).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.dgvOsoby, {New DataGridViewCellEventArgs(1, 2)})
        Return o
    End Function

    ' Nowak Jan 12.05.1980 10:30 Kraków typed into the data form, then Zapisz Dane.
    Private Shared Sub NowakJanZapisany(ByVal dane As frmDane)
        dane.txtImie.Text = "Jan" : dane.txtNazwisko.Text = "Nowak" : dane.txtPlec.Text = "m"
        dane.Data.Value = New DateTime(1980, 5, 12) : dane.Czas.Value = New DateTime(1980, 5, 12, 10, 30, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 56 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 4 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        dane.cmdZapiszOsobe.PerformClick() : Application.DoEvents()
    End Sub
End Class
