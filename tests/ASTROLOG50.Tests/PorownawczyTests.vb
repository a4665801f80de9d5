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
End Class
