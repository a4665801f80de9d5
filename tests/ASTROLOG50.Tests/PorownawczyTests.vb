Imports System.Globalization
Imports System.Threading

' Horoskop > Porównawczy: two persons are entered through the memory panel of the data form
' (Dane A, Dane B, Wprowadź dane) and the bi-wheel is drawn.
Public Class PorownawczyTests
    <Fact>
    Public Sub DaneAiBZPaneluPamieciDajaHoroskopPorownawczy()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
        Dim glowne = My.Forms.frmAstrolog
        glowne.Show()
        Dim zegar = Stopwatch.StartNew()
        While Not sprawdz And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Thread.Sleep(10)
        End While
        glowne.menuAstrolog1.Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Horoskop").DropDownItems.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Porównawczy").PerformClick()
        Application.DoEvents()
        Dim f As frmDane = My.Forms.frmDane
        ' Each person as the user picks it: the list drops down (its DropDown event), an entry is
        ' chosen, it goes to memory.
        For Each osoba As String() In {({"A", "Demowska"}), ({"B", "Próbny"})}
            If osoba(0) = "B" Then f.optPamiecB.Checked = True
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cboOsoby, {EventArgs.Empty})
            f.cboOsoby.SelectedIndex = f.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(osoba(1)))
            f.cboOsoby.DroppedDown = False : Application.DoEvents()
            Assert.Equal("Wprowadź dane " & osoba(0), f.cmdWprowadzDane.Text)
            f.cmdWprowadzDane.PerformClick() : Application.DoEvents()
        Next
        Assert.Contains("Demowska", f.txtPamiecA.Text) : Assert.Contains("Próbny", f.txtPamiecB.Text)
        f.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Assert.True(My.Forms.frm1.Visible)
        Assert.Equal("partner", horoskop)
        Assert.Equal(1987, CInt(yyA)) : Assert.Equal(1985, CInt(yyB))
        wyraz1 = "close" : glowne.Close()
    End Sub

    ' Anna (A) and Barbara (B) as the first chart of the run, then Zegar, Menu
    ' and the comparison again: the list of A starts under the head (its zone line) at the same
    ' row both times (drukujPlanety starts it from ow; the chart's record in druk0.prn), and the
    ' grid of aspects labels all its rows.
    <Fact>
    Public Sub ListyPozycjiPodGlowkaNiezaleznieOdZadaniaPrzed()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
        Dim glowne = My.Forms.frmAstrolog
        glowne.Show()
        Dim zegar = Stopwatch.StartNew()
        While Not sprawdz And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Thread.Sleep(10)
        End While
        Dim wiersze As New List(Of Single)
        For Each poZegarze As Boolean In {False, True}
            If poZegarze Then glowne.mnuZegary.PerformClick() : Application.DoEvents() : glowne.mnuMenu.PerformClick() : Application.DoEvents()
            glowne.mnuPorównawczy.PerformClick() : Application.DoEvents()
            Dim f As frmDane = My.Forms.frmDane
            For Each osoba As String() In {({"A", "Testowa"}), ({"B", "Demowska"})}
                If osoba(0) = "A" Then f.optPamiecA.Checked = True Else f.optPamiecB.Checked = True
                GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cboOsoby, {EventArgs.Empty})
                Dim i As Integer = f.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(osoba(1)))
                ' The loaded list stands on Anna already: another entry first, then hers.
                If f.cboOsoby.SelectedIndex = i Then f.cboOsoby.SelectedIndex = i + 1
                f.cboOsoby.SelectedIndex = i
                f.cboOsoby.DroppedDown = False : Application.DoEvents()
                f.cmdWprowadzDane.PerformClick() : Application.DoEvents()
            Next
            f.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
            ' The repaint replays the chart from druk0.prn, which the full draw wrote.
            My.Forms.frm1.Refresh() : Application.DoEvents()
            Dim zapis As String()
            Using plik As New IO.FileStream(IO.Path.Combine(Application.StartupPath, "druk0.prn"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), czytnik As New IO.StreamReader(plik, Text.Encoding.Default)
                zapis = czytnik.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
            Dim y As Func(Of String, Single) = Function(p) CSng(Val(zapis.First(Function(w) w.StartsWith(p)).Split(","c).Last()))
            Assert.True(y("print,A~-~") > y("print,czas~"), "lista A na y " & y("print,A~-~") & ", strefa na y " & y("print,czas~"))
            wiersze.Add(y("print,A~-~"))
            ' The grid of aspects between A and B heads its column and its row 17 (Chiron) with the
            ' point's symbol (pla) as the others: the row no longer moves down without its label.
            Assert.Equal(2, zapis.Count(Function(w) w.StartsWith("print,4,Astrolog1")))
            glowne.mnuMenu.PerformClick() : Application.DoEvents()
        Next
        Assert.Equal(wiersze(0), wiersze(1))
        wyraz1 = "close" : glowne.Close()
    End Sub
End Class
