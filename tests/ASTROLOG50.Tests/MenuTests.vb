Imports System.Globalization
Imports System.Threading

' The two menu bars of the main window: items clicked through the program's own menus open the
' window of their job (the handlers joined by their Handles clauses).
Public Class MenuTests
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
    End Sub

    ' The program's default instance of a form (My.Forms), the one its own code calls.
    Private Shared Function Forma(ByVal nazwa As String) As Form
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(nazwa).GetValue(formy), Form)
    End Function

    ' The menu item reached by its texts, as the user opens the menus.
    Private Shared Function Pozycja(ByVal pasek As MenuStrip, ByVal sciezka As String) As ToolStripMenuItem
        Dim elementy As ToolStripItemCollection = pasek.Items
        Dim el As ToolStripMenuItem = Nothing
        For Each tekst As String In sciezka.Split(">"c)
            el = elementy.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = tekst.Trim())
            elementy = el.DropDownItems
        Next
        Return el
    End Function

    <Fact>
    Public Sub MenuItemsOpenTheirWindows()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.Show()
        ' Start-up loading runs at the end of the window's fade-in (Timer1).
        Dim zegar = Stopwatch.StartNew()
        While Not Deklar.sprawdz And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        ' Each window once: a hidden window is shown again only through its own return path.
        Dim proby = {
            ({"2", "Spisy > Dane horoskopowe", "frmOsoby"}),
            ({"1", "Horoskop > Kontaktowy > Trzech osób", "frmDane"}),
            ({"1", "Horoskop > Efemerydalny", "frmMiastaDMR"}),
            ({"1", "Horoskop > Projektowany", "frmProjekt"}),
            ({"1", "Efemerydy > Zaćmienia > Zaćmienie Słońca w znaku > Barana", "frmMiastaMR"}),
            ({"1", "Efemerydy > Efemerydy planetarne > Tabelaryczne", "frmMR"}),
            ({"1", "Efemerydy > Szukanie aspektu", "frmSzukanie"}),
            ({"2", "Biocykle > Biorytmy", "frmBiorytmy"}),
            ({"2", "Spisy > Spisy tematyczne", "frmBazy"}),
            ({"2", "Ustawienia > Ustawienia Użytkownika", "frmUstawienia"}),
            ({"2", "Zestaw 6", "frmZestaw"}),
            ({"2", "Spisy > Spis miejscowości polskich", "frmMiastapol"}),
            ({"2", "Spisy > Spis sporządzonych kopii ekranowych i horoskopów", "frmTabelaKopii"}),
            ({"2", "Pomoc > Symbolika planet", "frmSymbolPlanety"}),
            ({"2", "Pomoc > Informacja o programie", "frmOProgramie"})}
        For Each proba As String() In proby
            Dim pasek As MenuStrip = If(proba(0) = "1", glowne.menuAstrolog1, glowne.menuAstrolog2)
            Pozycja(pasek, proba(1)).PerformClick()
            Application.DoEvents()
            Dim okno As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.GetType().Name = proba(2) And o.Visible)
            Assert.True(okno IsNot Nothing, proba(1) & " nie otwiera " & proba(2))
            okno.Hide()
            glowne.Show()
            Application.DoEvents()
        Next
        ' The main window closes as the program closes it itself (wyraz1 "close"), without the
        ' question it asks the user.
        wyraz1 = "close"
        glowne.Close()
    End Sub
End Class
