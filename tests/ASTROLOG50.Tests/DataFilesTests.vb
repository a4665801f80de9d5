Imports System.IO
Imports System.Globalization
Imports System.Threading

' The data files shipped beside the program (src/Data), read through the code that reads them.
' Polish letters in the Random files go through the ANSI code page of the culture (Asc, Chr,
' FileGet): the program runs under a Polish culture, as on Polish Windows (README).
Public Class DataFilesTests
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DaneObok()
    End Sub

    ' Under dotnet test, Application.StartupPath is the test host's folder, not the test output
    ' folder that the build fills with the data files (src/Data): once a test host, what earlier
    ' tests left there is removed (all but the host's own files) and the data files are copied in.
    Private Shared obok As Boolean
    Public Shared Sub DaneObok()
        Dim zrodlo As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        If obok OrElse zrodlo = Application.StartupPath Then Exit Sub
        Dim hosta = {".dll", ".exe", ".pdb", ".config", ".json"}
        For Each plik As String In Directory.GetFiles(Application.StartupPath, "*", SearchOption.AllDirectories)
            If Not hosta.Contains(Path.GetExtension(plik)) Then File.Delete(plik)
        Next
        For Each folder As String In Directory.GetDirectories(Application.StartupPath)
            If Directory.GetFiles(folder, "*", SearchOption.AllDirectories).Length = 0 Then Directory.Delete(folder, True)
        Next
        For Each plik As String In Directory.GetFiles(zrodlo, "*", SearchOption.AllDirectories)
            If hosta.Contains(Path.GetExtension(plik)) Then Continue For
            Dim cel As String = Application.StartupPath & plik.Substring(zrodlo.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(cel))
            File.Copy(plik, cel, True)
        Next
        obok = True
    End Sub

    ' Start-up loading reads the list name (Spisy.txt), the orb set named in Zakres\zakres.txt and
    ' the town base Miasta.dat, decoded by TransformujMiasta into the arrays the town lists show.
    <Fact>
    Public Sub StartUpLoadsListOrbsAndTowns()
        Roboczy.porownaj()
        Assert.Equal("Demo", spistemat(0))
        Assert.Equal("standard", zakresdat)
        Assert.Equal(8, zasp(0, 1, 2, 1))
        Assert.Equal(7, zasp(4, 3, 9, 4))
        Assert.Equal(41, LastMiasta)
        Dim miasta = Enumerable.Range(1, LastMiasta).ToDictionary(Function(i) Trim(miasto(i)),
            Function(i) $"{miastosd(i)} {miastomd(i)} {miastoss(i)} {miastoms(i)} {Trim(miastotb(i))}")
        Assert.Equal("17 2 51 7 1", miasta("Wrocław"))
        Assert.Equal("21 1 52 14 3", miasta("Warszawa"))
        Assert.Equal("19 56 50 4 141", miasta("Kraków"))
        Assert.Equal("19 28 51 46 3", miasta("Łódź"))
    End Sub

    ' osoby\Demo.dat: the three sample persons in the OsobyInfo records the lists read, in the
    ' order frmDane's Demo check accepts when the list keeps file order.
    <Fact>
    Public Sub DemoListHoldsTheThreeSamplePersons()
        Dim plik As String = Application.StartupPath & "\osoby\Demo.dat"
        Assert.Equal(3 * 270, FileLen(plik))
        Dim nr As Integer = FreeFile()
        FileOpen(nr, plik, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 270)
        Dim linie As New List(Of String)
        For rekord As Integer = 1 To 3
            FileGet(nr, objO, rekord)
            Osoby = CType(objO, OsobyInfo)
            linie.Add(Trim(Osoby.nazwisko) & "  " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) & "  " & Trim(Osoby.miasto) &
                $" {Trim(Osoby.panstwo)} {Val(Osoby.stopnieDlug)}°{Val(Osoby.minutyDlug)}{Osoby.dlugGeog} {Val(Osoby.stopnieSzer)}°{Val(Osoby.minutySzer)}{Osoby.szerGeog} {Trim(Osoby.strefa)} {Osoby.plec}{Osoby.sysdom}{Osoby.koment}{Osoby.uni}")
        Next
        FileClose(nr)
        Assert.Equal({"Testowa  Anna  27.09.1982 12:12:00  Wrocław Polska 17°2E 51°7N 1 kPn1",
                      "Demowska  Barbara  12.03.1987 07:23:34  Warszawa Polska 21°1E 52°14N 1 kPn1",
                      "Próbny  Adam  03.12.1985 03:41:00  Kraków Polska 19°56E 50°4N 1 mPn1"}, linie)
    End Sub

    ' Planetki.dat (block 0 Earth and the bodies' blocks) for the radix of Testowa Anna,
    ' 27.09.1982 11:12 UT: Ceres, Chiron and Pluto within a few degrees of an ephemeris.
    <Fact>
    Public Sub PlanetkiGivesCeresChironAndPlutoForARadix()
        Roboczy.porownaj()
        horoskop = "radix" : lw = "r" : bw = "" : helio = False
        wysCer = True : wysChi = True : wysEri = True
        jd = 2445239.9667
        ' pi, pi2 and q (degrees to radians) are start-up values that no code of the program sets yet.
        If q = 0 Then pi = Math.PI : pi2 = 2 * Math.PI : q = Math.PI / 180
        obliczPlanetoidy()
        Assert.InRange(s(6), 239.0, 245.0)
        Assert.InRange(s(17), 57.0, 63.0)
        Assert.InRange(s(11), 204.5, 207.5)
        Assert.False(Double.IsNaN(s(12)))
    End Sub

    ' zegar.txt gives the clock town; zakres.dat the orbs of the dynamic ephemeris aspects.
    <Fact>
    Public Sub ClockTownAndEphemerisOrbsAreRead()
        lw = "r" : horoskop = "zegar"
        zegczas()
        Assert.Equal("Warszawa", mt)
        Assert.Equal("Polska", ptw)
        Assert.Equal(21 + 1 / 60, lm, 6)
        Assert.Equal(52 + 14 / 60, bm, 6)
        Assert.Equal(2025, y)
        zakres()
        Assert.Equal(8, zasp(0, 1, 1, 1))
        Assert.Equal(5, zasp(2, 4, 6, 3))
        Assert.Equal(0.0F, kondom)
    End Sub

    ' zakres.dat: the points past 18 take their orbs from 13 in the slice of every chart type.
    <Fact>
    Public Sub EphemerisOrbsOfPointsPast18FillEachSlice()
        zakres()
        For d As Integer = 0 To 4
            Assert.True(zasp(d, 13, 4, 3) > 0)
            Assert.Equal(zasp(d, 13, 4, 3), zasp(d, 19, 4, 3))
        Next
    End Sub

    ' The icon drawn in the chart headers (hIkona) and an interpretation text that frmEdytor opens
    ' for a sample chart.
    <Fact>
    Public Sub IconAndInterpretationTextLoad()
        Using obraz As New Bitmap(64, 64), graph As Graphics = Graphics.FromImage(obraz)
            hIkona(0, 0, 32, graph)
        End Using
        horoskop = "radix" : osobaA1 = "Jan Kowalski" : odkryj = ""
        Dim f As New frmEdytor()
        f.Show()
        Application.DoEvents()
        Assert.Equal("Opis w tej wersji jest pusty." & vbCrLf, f.RichTextBox1.Text)
        f.Close()
    End Sub

    ' The PDF printer: the program's SetDefaultPrinter through WScript.Network and CUPS.
    <Fact>
    Public Sub PdfQueueBecomesTheDefaultPrinter()
        Assert.True(frmAstrolog.SetDefaultPrinter("PDF"))
        Assert.Equal("PDF", New Drawing.Printing.PrinterSettings().PrinterName)
    End Sub
End Class
