Imports System.Drawing.Printing

' The monthly calendar (frmKalendarz) and the table printouts of frmDruk, for March 2025 in
' Warszawa (universal time): total lunar eclipse 14.03, partial solar eclipse 29.03.
Public Class KalendarzDrukTests

    Public Sub New()
        FormyProgramu.Start()
        horoskop = "kalendarzBio" : zodtyp = "zmienny" : ved = False : y = 2025 : m = 3 : d = 1
        mt = "Warszawa" : lm = 21.0167 : bm = 52.2333 : sc = "0" : tetka = "0" : tetetka = "n" : unic = 1 : uniw = 1
    End Sub

    ' Minutes of day dzien's entry of kind rodzaj (TABKRODZ), -1 when the day has none.
    Private Shared Function wpis(ByVal dzien As Integer, ByVal rodzaj As Integer) As Integer
        For j As Integer = 1 To 12
            If TABKRODZ(dzien, j) = rodzaj And TABKDATA(dzien, j) <> "" Then Return 60 * CInt(Strings.Left(TABKDATA(dzien, j), 2)) + CInt(Strings.Right(TABKDATA(dzien, j), 2))
        Next
        Return -1
    End Function

    Private Shared Function strona(ByVal dokument As PrintDocument) As Bitmap
        Dim podglad As New PreviewPrintController
        dokument.PrintController = podglad
        dokument.Print()
        Return CType(podglad.GetPreviewPageInfo()(0).Image, Bitmap)
    End Function

    Private Shared Function ciemne(ByVal obraz As Bitmap) As Integer
        Dim n As Integer = 0
        For px As Integer = 0 To obraz.Width - 1 Step 3
            For py As Integer = 0 To obraz.Height - 1 Step 3
                If obraz.GetPixel(px, py).GetBrightness() < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    ' The biodynamic month: eclipses, Moon phases, perigee and apogee, culminations and the
    ' element of the Moon's sign, each on its day at its time (within 5 minutes).
    <Fact>
    Public Sub MiesiacBiodynamiczny()
        Dim f As New frmKalendarz()
        f.ObliczKalendarz()
        Dim oczekiwane = {({14, 1, 6 * 60 + 59}), ({29, 2, 10 * 60 + 47}), ({6, 4, 16 * 60 + 31}),
                          ({22, 6, 11 * 60 + 29}), ({1, 7, 21 * 60 + 17}), ({17, 8, 16 * 60 + 37}), ({30, 7, 5 * 60 + 26})}
        For Each o In oczekiwane
            Assert.InRange(wpis(o(0), o(1)), o(2) - 5, o(2) + 5)
        Next
        ' The eclipse days hold the eclipse in place of the full and the new Moon.
        Assert.Equal({-1, -1}, {wpis(14, 5), wpis(29, 3)})
        Assert.StartsWith("KALENDARZ BIODYNAMICZNY", f.lblKalendarz.Text)
        ' The Moon culminates about 50 minutes later each day, so one day of the month has none.
        Assert.Equal(100, CInt(tabKul(16, 1)))
        Assert.InRange(60 * tabKul(15, 1) + tabKul(15, 2), 23 * 60, 24 * 60)
        ' From Pisces (leaf) into Aries (fruit) on the 1st, into Taurus (root) on the 3rd.
        Assert.Equal({4, 1, 2}, {CInt(tabZna(0, 1)), CInt(tabZna(1, 1)), CInt(tabZna(3, 1))})
        ' The panel paints the weekday header in navy once the month is computed.
        Using obraz As New Bitmap(f.panKalendarz.Width, f.panKalendarz.Height)
            f.panKalendarz.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            Assert.Equal(Color.Navy.ToArgb(), obraz.GetPixel(6, 6).ToArgb())
        End Using
        ' Zoomed 1.5 times (columns 207 px): on the 7th (Friday) planting starts at 15:56 and the
        ' leaf follows the flower at 16:29, so 175 px into the column both bands show the later
        ' part.
        Dim sx = skalaX, sy = skalaY
        lupka = True : f.Text = "lupa" : f.Size = New Size(1485, 960) : f.panKalendarz.Size = New Size(1460, 900)
        Using obraz As New Bitmap(1460, 900)
            f.panKalendarz.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            lupka = False : skalaX = sx : skalaY = sy
            Assert.Equal({Color.Green.ToArgb(), Color.DeepSkyBlue.ToArgb()}, {obraz.GetPixel(831 + 175, 280).ToArgb(), obraz.GetPixel(831 + 175, 297).ToArgb()})
        End Using
        ' The table drawn on a page: the Moon does not set on the 5th, so its bar ends in its own
        ' cell and leaves the 6th blank up to the 6th's rise. The 7th, which starts planting, gets
        ' the legend's maximum-declination glyph.
        Using obraz As New Bitmap(1000, 600), wzor As New Bitmap(1000, 600)
            Using g1 = Graphics.FromImage(obraz), g2 = Graphics.FromImage(wzor)
                g1.Clear(Color.White) : g2.Clear(Color.White) : d = 1
                GetType(frmKalendarz).GetMethod("rysujTabele", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {g1})
                g2.DrawString("c", New Font("Astrolog1", 8), Brushes.Red, 606, 121)
            End Using
            Assert.Equal(Color.White.ToArgb(), obraz.GetPixel(440, 176).ToArgb())
            For px As Integer = 606 To 617
                For py As Integer = 121 To 134
                    Assert.Equal(wzor.GetPixel(px, py), obraz.GetPixel(px, py))
                Next
            Next
        End Using
    End Sub

    ' The printouts of a table: the calendar and the ephemeris of the month each make a page in
    ' the print preview.
    <Fact>
    Public Sub WydrukiTabelWPodgladzie()
        CType(FormyProgramu.Forma("frmKalendarz"), frmKalendarz).ObliczKalendarz()
        Dim druk = CType(FormyProgramu.Forma("frmDruk"), frmDruk)
        horoskop = "kalendarzBio"
        Assert.True(ciemne(strona(druk.PrintDocument1)) > 500)
        horoskop = "planetyTab" : y = 2025 : m = 3 : sc = "0"
        Dim tabela As Bitmap = strona(druk.PrintDocument1)
        Assert.True(ciemne(tabela) > 500)
    End Sub
End Class

' Closes the message boxes a job ends with, keeping their titles (a modal box would stop the test).
Friend Class ZamykaczKomunikatow
    Implements IDisposable
    Public ReadOnly Tytuly As New List(Of String)
    Private WithEvents zegar As New Timer With {.Interval = 100}
    Public Sub New()
        zegar.Start()
    End Sub
    Private Sub zegar_Tick(sender As Object, e As EventArgs) Handles zegar.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If okno.GetType().Name.Contains("MessageBox") Then Tytuly.Add(okno.Text) : okno.Close()
        Next
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        zegar.Stop() : zegar.Dispose()
    End Sub
End Class

' The program's default form instances (My.Forms), as its own code reaches them.
Friend NotInheritable Class FormyProgramu
    Private Shared zaladowane As Boolean
    ' For the whole run: the main window, once shown, asks before it closes at the end.
    Friend Shared Komunikaty As ZamykaczKomunikatow

    ' The data files beside the test host and the program's start-up loading, once (sprawdz, as
    ' after the first fade-in of the main window).
    Shared Sub Start()
        If zaladowane Then Exit Sub
        DataFilesTests.DaneObok()
        If Not Deklar.sprawdz Then Roboczy.porownaj() : Deklar.sprawdz = True
        Komunikaty = New ZamykaczKomunikatow
        zaladowane = True
    End Sub

    Shared Function Forma(ByVal nazwa As String) As Form
        Dim typ = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim wszystkie = typ.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(wszystkie.GetType().GetProperty(nazwa).GetValue(wszystkie), Form)
    End Function
End Class
