' Biorhythms: the curves of a sample person for a month of 2025.
Public Class BiorytmyTests
    Inherits TranzytKontaktBaza

    <Fact>
    Public Sub DrawsTheMonthCurvesOfASamplePerson()
        ' colour theme, ink and pen as the start-up settings give them
        skalaX = 1 : skalaY = 1 : skalaF = 1 : tlo = 1 : atrament = Color.Black : grubosc = 1 : pi = Math.PI : pi2 = 2 * Math.PI
        HarmontraTests.MiesiaceTestowe()
        Dim f As New frmBiorytmy()
        ' an error in Load would otherwise close every form (Application.Exit under Mono)
        Dim blad As String = ""
        Dim zapisz As Threading.ThreadExceptionEventHandler = Sub(s, a) If a.Exception.ToString().Contains("frmBiorytmy") Then blad = a.Exception.ToString()
        AddHandler Application.ThreadException, zapisz
        f.Show()
        Application.DoEvents()
        RemoveHandler Application.ThreadException, zapisz
        Assert.True(blad = "", blad)
        ' Testowa Anna 27.09.1982 12:12, Wrocław (zone 1)
        f.txtImie.Text = "Anna" : f.txtNazwisko.Text = "Testowa"
        f.Data.Value = New Date(1982, 9, 27)
        f.Czas.Value = New Date(1982, 9, 27, 12, 12, 0)
        f.txtStrefa.Text = "1"
        f.optIndywidualne.Checked = True
        bior = 1 : ybior = 2025 : mbior = 3
        Using obraz As New Bitmap(1270, 600), graph As Graphics = Graphics.FromImage(obraz)
            graph.Clear(Color.White)
            f.biorytmy(graph)
            ' the three sine curves rise and fall 120 units about the axis (y 191) within the month
            Dim wiersze As New HashSet(Of Integer)
            For x As Integer = 20 To 620
                For y As Integer = 60 To 320
                    Dim p As Color = obraz.GetPixel(x, y)
                    If p.R <> p.G Or p.G <> p.B Then wiersze.Add(y)
                Next
            Next
            Assert.True(wiersze.Min < 100 And wiersze.Max > 280, "curve rows " & wiersze.Min & "-" & wiersze.Max)
        End Using
        Assert.Equal("Testowa Anna", nazwimiebior)
        f.Close()
    End Sub

    ' Biocykle > Biorytmy of Testowa Anna for March 2025 right after a Radix of
    ' Demowska Barbara: the window title names Anna, whose curves are drawn, not the radix person.
    <Fact>
    Public Sub TytulNazywaOsobeBiorytmow()
        Dim glowne = Start(Function(f) f.mnuRadix)
        WybierzOsobe("Demowska") : CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        glowne.mnuMenu.PerformClick() : glowne.mnuBiorytmy.PerformClick() : Application.DoEvents()
        Dim okno = CType(Forma("frmBiorytmy"), frmBiorytmy)
        okno.DataAktualna.Value = New Date(2025, 3, 1)
        Wybierz(okno.cboOsoby, "Testowa")
        okno.cmdWykreslBiorytmy.PerformClick() : Narysowany()
        Assert.EndsWith("BIORYTMY   Anna Testowa", glowne.Text)
    End Sub

    ' Biocykle > Biorytmy, Testowa Anna picked, then the period changed to March 2025: the calendar
    ' of the period no longer writes the period's date into Anna's birth date, which the curves read.
    <Fact>
    Public Sub ZmianaOkresuZostawiaDateUrodzenia()
        Start(Function(f) f.mnuBiorytmy)
        Dim okno = CType(Forma("frmBiorytmy"), frmBiorytmy)
        Wybierz(okno.cboOsoby, "Testowa")
        okno.DataAktualna.Value = New Date(2025, 3, 1) : Application.DoEvents()
        Assert.Equal(New Date(1982, 9, 27), okno.Data.Value)
    End Sub

    ' Biocykle > Biorytmy, the birth date 1 March 1982 stepped one day down: the picker wraps to 31
    ' March and the handler carries it into February, with February's length.
    <Fact>
    Public Sub DzienWsteczZPierwszegoMarcaDajeKoniecLutego()
        Start(Function(f) f.mnuBiorytmy)
        Dim okno = CType(Forma("frmBiorytmy"), frmBiorytmy)
        okno.Data.Value = New Date(1982, 3, 2) : okno.Data.Value = New Date(1982, 3, 1)
        okno.Data.Value = New Date(1982, 3, 31)
        Assert.Equal(New Date(1982, 2, 28), okno.Data.Value)
    End Sub
End Class
