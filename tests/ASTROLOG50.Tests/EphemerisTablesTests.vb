Imports ASTROLOG_5._0.Deklar

' The ephemeris result tables, filled as the input dialog leaves the globals: the
' year 2025 in Warszawa.
Public Class EphemerisTablesTests
    ' The program's default instance of a form (My.Forms), which its own code calls.
    Private Shared Function Forma(Of T)() As T
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(GetType(T).Name).GetValue(formy), T)
    End Function

    Public Sub New()
        Tablice()
    End Sub

    ' The start-up loading, with the data files beside the program as the start finds them.
    Private Shared wczytane As Boolean
    Private Shared Sub Tablice()
        If wczytane Then Exit Sub
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        wczytane = True
    End Sub

    ' The main window shown after the table, as the menu handlers show it: the table, an MDI child
    ' of it, is shown with it (its Load computes the table).
    Private Shared Sub Glowne()
        Dim glowne As frmAstrolog = Forma(Of frmAstrolog)()
        glowne.Show() : glowne.Timer1.Stop()
    End Sub

    Private Shared Sub Warszawa(ByVal rok As Integer, ByVal miesiac As Integer, ByVal dzien As Integer)
        q = Math.PI / 180 : pi = Math.PI : pi2 = 2 * Math.PI
        ng = String.Concat(Enumerable.Range(0, 100).Select(Function(i) i.ToString("00")))
        y = rok : m = miesiac : d = dzien : g = 12 : f = 0 : skd = 0
        mt = "Warszawa" : ptw = "Polska"
        l1m = 21 : l2m = 1 : dg = "E" : b1m = 52 : b2m = 14 : sg = "N"
        lm = 21 + 1 / 60 : bm = 52 + 14 / 60
        sc = "0" : tetka = "0" : tetetka = "n" : unic = 0 : ved = False : kopiuj = False
    End Sub

    <Fact>
    Public Sub ZacmieniaKsiezyca2025()
        Warszawa(2025, 1, 1)
        horoskop = "zacma" : odkryj = "zacma" : lw = "f" : aw = "6" : bw = "" : zw = "6"
        Dim fo As frmZacmienia = Forma(Of frmZacmienia)()
        fo.Show() : Glowne()
        Application.DoEvents()
        ' The total lunar eclipses of 14 March 2025 (max 06:58 UT) and 7 September 2025 open
        ' the 20-year table.
        Assert.Equal("14.03.2025", fo.dgvTabela.Rows(0).Cells(1).Value)
        Assert.Equal("07.09.2025", fo.dgvTabela.Rows(1).Cells(1).Value)
        Assert.InRange(TimeSpan.Parse(CStr(fo.dgvTabela.Rows(0).Cells(2).Value)).TotalMinutes, 6 * 60 + 53, 6 * 60 + 63)
        Assert.Equal(Color.FromArgb(225, 142, 74), fo.dgvTabela.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal("całkowite", fo.colZac3.HeaderText)
        Assert.Equal(lpzac, fo.dgvTabela.Rows.Count)
        ' Kontynuacja: the next 20 years from 1 January.
        y = yk + 1 : m = 1 : d = 1
        fo.obliczZacmienia()
        Assert.EndsWith("2045", CStr(fo.dgvTabela.Rows(0).Cells(1).Value))
        fo.Close()
    End Sub

    <Fact>
    Public Sub FazyKsiezyca2025()
        Warszawa(2025, 1, 1)
        horoskop = "fazy" : odkryj = "fazy" : lw = "f" : aw = "10" : bw = ""
        Dim fo As frmFazy = Forma(Of frmFazy)()
        fo.Show() : Glowne()
        Application.DoEvents()
        ' The new Moon of 29 January 2025, 12:36 UT.
        Dim now = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "nów")
        Assert.StartsWith("29.01.2025  12:3", CStr(now.Cells(1).Value))
        Assert.InRange(fo.dgvTabela.Rows.Count, 48, 51)
        ' Kontynuacja: the next year from 1 January.
        y = yk + 1 : m = 1 : d = 1
        fo.obliczfazy()
        Assert.EndsWith("2026", CStr(fo.dgvTabela.Rows(0).Cells(1).Value).Substring(0, 10))
        fo.Close()
    End Sub

    <Fact>
    Public Sub EfemerydyMiesiaca()
        Warszawa(2025, 3, 1)
        horoskop = "planetyTab" : lw = "f" : aw = "1"
        Dim fo As New frmEfemerydy()
        fo.obliczEfemerydy()
        Assert.Equal(31, fo.dgvTabela.Rows.Count)
        Assert.Equal("marzec 2025", fo.lblData.Text)
        ' The Moon, new on 28 February 2025 at 9° Pisces, stands in late Pisces on 1 March.
        Assert.EndsWith("Ryb", CStr(fo.dgvTabela.Rows(0).Cells(2).Value))
        Assert.EndsWith("Bar", CStr(fo.dgvTabela.Rows(2).Cells(2).Value))
    End Sub

    <Fact>
    Public Sub WspolrzedneSferyczne()
        Warszawa(2025, 6, 21)
        horoskop = "sfera" : lw = "f" : grafik = False
        Dim fo As New frmSferyczne()
        fo.sferaTab()
        Assert.Equal(12, fo.dgvSferaHelio.Rows.Count)
        Assert.Equal(12, fo.dgvSferaGeo.Rows.Count)
        ' The Moon is 0.0024 to 0.0028 au from the Earth.
        Assert.InRange(CDbl(fo.dgvSferaGeo.Rows(1).Cells(6).Value), 0.0024, 0.0028)
        Assert.Equal(" ", fo.dgvSferaHelio.Rows(1).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub TattwyDzienne()
        Warszawa(2025, 6, 21)
        horoskop = "tattwydzienne" : sc = "2"
        Dim fo As New frmTattwy()
        fo.obliczTattwy()
        ' Sixty periods of 24 minutes from sunrise, five to a row.
        Assert.Equal(12, fo.dgvTabela.Rows.Count)
        Assert.Equal(11, lp)
        Dim p1 = TimeSpan.Parse(CStr(fo.dgvTabela.Rows(0).Cells(1).Value).Substring(0, 5))
        Dim p2 = TimeSpan.Parse(CStr(fo.dgvTabela.Rows(0).Cells(2).Value).Substring(0, 5))
        Assert.InRange((p2 - p1).TotalMinutes, 23, 25)
        Assert.Equal(Color.White, fo.dgvTabela.Rows(0).Cells(1).Style.ForeColor)
    End Sub

    ' Tattwy dzienne printed in black and white (frmDruk.tattwyDzienne to the print preview): the
    ' cells are not filled, so the page stays mostly white.
    <Fact>
    Public Sub TattwyDzienneDrukCzarnoBialy()
        Warszawa(2025, 6, 21)
        horoskop = "tattwydzienne" : sc = "2" : wydruk_mono = True
        Forma(Of frmTattwy)().obliczTattwy()
        ' at most a twentieth of the sampled pixels of the page are dark
        Assert.InRange(AspektyTablesTests.ciemneWPodgladzie(), 1, 5370)
    End Sub

    <Fact>
    Public Sub GodzinyPlanetarne()
        Warszawa(2025, 1, 1)
        horoskop = "godzinaplanetarna" : sc = "1"
        pla = "ABCDEFGHIJKLMNO"
        Dim fo As New frmGodzPlanet()
        fo.obliczGodziny()
        ' A day row and a night row for each of the 31 days.
        Assert.Equal(62, fo.dgvTabela.Rows.Count)
        ' 1 January 2025 is a Wednesday: its first hour is Mercury's (3rd in pla), the next the
        ' Moon's, and the night opens with the Sun's.
        Assert.Equal("C", fo.dgvTabela.Rows(0).Cells(1).Value)
        Assert.Equal("B", fo.dgvTabela.Rows(0).Cells(2).Value)
        Assert.Equal("A", fo.dgvTabela.Rows(1).Cells(1).Value)
        ' Thursday 2 January opens with Jupiter (7th).
        Assert.Equal("G", fo.dgvTabela.Rows(2).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub GwiazdySferyczne()
        Warszawa(2025, 1, 1)
        horoskop = "gwiazdySfer" : lw = "g" : aw = "0" : g = 0
        Dim fo As New frmGwiazdy()
        fo.obliczGwiazdy()
        Assert.Equal(135, fo.dgvGwiazdy.Rows.Count)
        ' Sirius, at J2000 06h45m09s -16°42'58", has moved to about 06h46m13s -16°45' in 2025.
        Dim syriusz = fo.dgvGwiazdy.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "Sirius")
        Assert.StartsWith("06h46m", CStr(syriusz.Cells(4).Value))
        Assert.StartsWith("-16°4", CStr(syriusz.Cells(6).Value))
        Assert.EndsWith("Rak", CStr(syriusz.Cells(5).Value))
    End Sub

    <Fact>
    Public Sub PasmaKsiezyca()
        Warszawa(2025, 1, 1)
        horoskop = "Leonpasma" : bw = "Leonowe" : sc = "1"
        Dim fo As New frmLeonowe()
        fo.obliczPasma()
        ' The Moon crosses all 28 bands in a sidereal month of 27.3 days.
        Assert.InRange(fo.dgvTabela.Rows.Count, 30, 34)
        For i = 1 To fo.dgvTabela.Rows.Count - 1
            Assert.Equal(CInt(fo.dgvTabela.Rows(i - 1).Cells(1).Value) Mod 28 + 1, CInt(fo.dgvTabela.Rows(i).Cells(1).Value))
        Next
        Assert.Equal(lp, fo.dgvTabela.Rows.Count)
    End Sub

    <Fact>
    Public Sub NakshatryKsiezyca()
        Warszawa(2025, 1, 1)
        horoskop = "nakshatry" : cw = "2" : sc = "1" : ayan = "L"
        Dim fo As New frmLeonowe()
        fo.obliczNakshatry()
        ' About 108 padas of 3°20' in a sidereal month, each following the one before.
        Assert.InRange(fo.dgvNakshatry.Rows.Count, 118, 126)
        Assert.Equal(wiersznum, fo.dgvNakshatry.Rows.Count)
        For i = 1 To fo.dgvNakshatry.Rows.Count - 1
            Assert.Equal(CInt(fo.dgvNakshatry.Rows(i - 1).Cells(7).Value) Mod 4 + 1, CInt(fo.dgvNakshatry.Rows(i).Cells(7).Value))
        Next
    End Sub

    <Fact>
    Public Sub JalowyBiegKsiezyca()
        Warszawa(2025, 1, 1)
        horoskop = "pusty" : bw = "jałowy" : sc = "1"
        Dim fo As New frmLeonowe()
        fo.obliczJałowy()
        ' One period before each of the 13 or 14 sign ingresses of the month, the next in the
        ' next sign.
        Assert.InRange(fo.dgvTabela.Rows.Count, 13, 15)
        Dim znaki() As String = {"Bar", "Byk", "Bli", "Rak", "Lew", "Pan", "Wag", "Sko", "Str", "Koz", "Wod", "Ryb"}
        For i = 1 To fo.dgvTabela.Rows.Count - 1
            Dim z0 = Array.IndexOf(znaki, CStr(fo.dgvTabela.Rows(i - 1).Cells(3).Value))
            Assert.Equal((z0 + 1) Mod 12, Array.IndexOf(znaki, CStr(fo.dgvTabela.Rows(i).Cells(3).Value)))
            Assert.NotEqual("", CStr(fo.dgvTabela.Rows(i).Cells(4).Value))
        Next
    End Sub

    <Fact>
    Public Sub TabelaIngresow()
        Warszawa(2023, 1, 1)
        horoskop = "krysztalyIng" : lw = "t" : sc = "0" : kszu = 11 : lszu = 11 : yp = 2023 : yk = 2024
        Dim fo As New frmLeonowe()
        fo.obliczAspekty()
        ' Pluto crossed into Aquarius on 23 March 2023, back on 11 June 2023, again on 21 January
        ' 2024, back on 1 September 2024 and for good on 19 November 2024 (near its stations
        ' Pluto moves a few arc seconds a day, so a day either way).
        Dim daty = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Date.ParseExact(CStr(r.Cells(2).Value), "dd.MM.yyyy HH:mm", Nothing)).ToArray()
        Dim znane() As Date = {#3/23/2023 12:00#, #6/11/2023 12:00#, #1/21/2024 12:00#, #9/1/2024 12:00#, #11/19/2024 12:00#}
        Assert.Equal(5, daty.Length)
        For i = 0 To 4
            Assert.InRange((daty(i) - znane(i)).TotalDays, -1.6, 1.6)
        Next
        Assert.StartsWith("R ", CStr(fo.dgvTabela.Rows(1).Cells(3).Value))
        Assert.DoesNotContain("R", CStr(fo.dgvTabela.Rows(2).Cells(3).Value))
        Assert.Equal(5, lp)
        ' Saturn entered Aries on 25 May 2025, 03:35 UT, went back across 0° on 1 September.
        Tablice()
        kszu = 8 : lszu = 1 : yp = 2025 : yk = 2025
        fo.obliczAspekty()
        Assert.StartsWith("25.05.2025 03:", CStr(fo.dgvTabela.Rows(0).Cells(2).Value))
        Assert.StartsWith("01.09.2025", CStr(fo.dgvTabela.Rows(1).Cells(2).Value))
        Assert.StartsWith("R ", CStr(fo.dgvTabela.Rows(1).Cells(3).Value))
    End Sub

    <Fact>
    Public Sub DobyIDomyKsiezycowe()
        Tablice()
        Warszawa(2025, 3, 1)
        horoskop = "Leondoby" : bw = "Leonowe" : sc = "1"
        Dim fo As New frmLeonowe()
        fo.obliczDoby()
        ' The new Moon of 29 March 2025, 10:58 UT, starts lunar day 1; each moonrise the next.
        Dim doba1 = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().Last(Function(r) CStr(r.Cells(1).Value) = "1")
        Assert.InRange(TimeSpan.Parse(CStr(doba1.Cells(2).Value).Substring(6, 5)).TotalMinutes, 11 * 60 + 48, 12 * 60 + 8)
        Assert.StartsWith("29.03", CStr(doba1.Cells(2).Value))
        Assert.Equal("2", CStr(fo.dgvTabela.Rows(doba1.Index + 1).Cells(1).Value))
        ' Lunar houses: the 15th opens at the full Moon of 14 March 2025, 06:55 UT.
        horoskop = "Leondomy"
        fo.obliczDomy()
        Dim dom15 = fo.dgvTabela.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "15")
        Assert.InRange(TimeSpan.Parse(CStr(dom15.Cells(2).Value).Substring(6, 5)).TotalMinutes, 7 * 60 + 45, 8 * 60 + 5)
        Assert.StartsWith("14.03", CStr(dom15.Cells(2).Value))
        Assert.Equal("ubywający", dom15.Cells(5).Value)
    End Sub
End Class

Public Class TattwyDzienneKontynuacjaTests
    Inherits EfemerydyBaza

    ' Astrolog. Wedyjska > Tattwy dzienne, 15.12.2025 Warszawa, then Kontynuacja twice: the next
    ' day each time.
    <Fact>
    Public Sub KontynuacjaKroczyDzien()
        Dim glowne = Start(Function(f) f.mnuTattwyDzienne)
        Warszawa(New DateTime(2025, 12, 15))
        Rozjasnienie()
        Assert.Equal("15.12.2025", CType(Forma("frmTattwy"), frmTattwy).lblData.Text)
        glowne.mnuKontynuacja.PerformClick() : Rozjasnienie()
        Assert.Equal("16.12.2025", CType(Forma("frmTattwy"), frmTattwy).lblData.Text)
        glowne.mnuKontynuacja.PerformClick() : Rozjasnienie()
        Assert.Equal("17.12.2025", CType(Forma("frmTattwy"), frmTattwy).lblData.Text)
    End Sub
End Class
