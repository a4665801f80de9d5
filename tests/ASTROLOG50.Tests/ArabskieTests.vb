Imports System.Globalization
Imports System.Threading
Imports ASTROLOG_5._0.Deklar

' The table of Arabic parts (Punkty arabskie, horoskop "arabskieTab") for the sample
' person Testowa Anna (27.09.1982 12:12 Wrocław), and the day/night rule of obliczArabskie.
Public Class ArabskieTests
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
        Roboczy.porownaj()
        q = Math.PI / 180 : pi = Math.PI : pi2 = 2 * Math.PI
        Forma(Of frmAstrolog)().Show() : Forma(Of frmAstrolog)().Timer1.Stop()
        unic = 1 : ved = False : helio = False : kopiuj = False : bezdomA = "n"
    End Sub

    Private Shared Function Forma(Of T)() As T
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(GetType(T).Name).GetValue(formy), T)
    End Function

    Private Shared Function Kat(ByVal x As Double) As Double
        Return x - 360 * Math.Floor(x / 360)
    End Function

    ' The radix of Testowa Anna as memory A (czasgw, domy, pozycje as wprowadz computes it).
    Private Shared Sub radixTestowej()
        osobaA1 = "Testowa Anna" : osobaA2 = "27.09.1982 12:12"
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : sd = "Placidus"
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "1" : lm = 17 + 2 / 60 : bm = 51 + 7 / 60
        czasgw() : domy("") : pozycje("")
        For i As Integer = 0 To 27 : sA(i) = s(i) : Next
        For i As Integer = 1 To 12 : xA(i) = x(i) : Next
        horoskop = "arabskieTab"
        For i As Integer = 0 To 460 : arab(i) = False : Next
    End Sub

    ' Punkty arabskie: the catalogue read at start is listed with positions and aspects, a click
    ' selects a part for the radix and the print routine's cells are all filled.
    <Fact>
    Public Sub PunktyArabskie_ListujaPunktyIWybierajaKliknieciem()
        radixTestowej()
        Dim fo As frmArabskie = Forma(Of frmArabskie)()
        kopiuj = True : fo.Show()
        Assert.Equal("q", lw)
        Dim ile As Integer = Enumerable.Range(1, 460).Count(Function(i) ara(i) <> "")
        Assert.True(ile >= 40)
        Assert.Equal(ile, fo.dgvTabela.Rows.Count)
        Assert.Equal(ile, CInt(lp))
        ' A day birth (the Sun at 4° Libra above the Ascendant in Sagittarius): Fortune is Asc + Moon - Sun.
        Dim fortuna As DataGridViewRow = fo.dgvTabela.Rows(0)
        Assert.Equal("Fortuny (Szczęścia)", CStr(fortuna.Cells(1).Value))
        Assert.Equal("Asc + Księżyc - Słońce", CStr(fortuna.Cells(2).Value))
        Assert.Equal(Kat(xA(1) + sA(2) - sA(1)), arabZod(1), 6)
        Assert.Equal(Format(arabZod(1), "0.00"), CStr(fortuna.Cells(12).Value))
        For Each r As DataGridViewRow In fo.dgvTabela.Rows
            Dim nr As Integer = CInt(r.Cells(0).Value)
            For k As Integer = 0 To 29
                Assert.NotNull(r.Cells(k).Value)
            Next
            Dim odl As Double = Math.Abs(sA(1) - arabZod(nr)) : If odl > 180 Then odl = 360 - odl
            Dim wAspekcie As Boolean = Enumerable.Range(0, 7).Any(Function(k) Math.Abs(odl - 30 * k) < 1)
            Assert.Equal(wAspekcie, CStr(r.Cells(13).Value) <> "")
            Assert.Equal(wAspekcie, Enumerable.Range(0, 7).Any(Function(k) Left(arabPla(nr, k), 2) = "01"))
        Next
        Dim klik = GetType(frmArabskie).GetMethod("dgvTabela_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        klik.Invoke(fo, {fo.dgvTabela, New DataGridViewCellEventArgs(1, 0)})
        Assert.True(arab(1))
        Assert.Equal(Color.Red, fortuna.Cells(1).Style.BackColor)
        klik.Invoke(fo, {fo.dgvTabela, New DataGridViewCellEventArgs(1, 0)})
        Assert.False(arab(1))
        fo.Hide()
    End Sub

    ' obliczArabskie: an "R" part is reversed for a night birth only when dn is 45 ("urodzenie
    ' nocne: tak"); "S" never is; a "D" part at night and an "N" part by day keep the point.
    <Fact>
    Public Sub RegulaDzienNoc_OdwracaFormulyNocne()
        xA(1) = 100
        Dim kody = Function(kod As String, sl As Double, nocny As Byte) As String
                       ara(1) = kod : sA(1) = sl : dn = nocny
                       Dim wynik As String = ""
                       For par As Byte = 1 To 3
                           obliczArabskie(1, par) : wynik &= zecik.ToString & " "
                       Next
                       Return Trim(wynik)
                   End Function
        ' The Sun 300° from the Ascendant is above the horizon: a day birth.
        Assert.Equal("21 2 1", kody("210201R", 40, 45))
        ' The Sun 60° from the Ascendant is below it: a night birth.
        Assert.Equal("21 1 2", kody("210201R", 160, 45))
        Assert.Equal("21 2 1", kody("210201R", 160, 43))
        Assert.Equal("21 2 1", kody("210201S", 160, 45))
        Assert.Equal("21 21 21", kody("210201D", 160, 45))
        Assert.Equal("21 2 1", kody("210201N", 160, 45))
        Assert.Equal("21 21 21", kody("210201N", 40, 45))
        ' The form's own Fortune follows the same rule: by night Asc + Sun - Moon.
        sA(1) = 160 : sA(2) = 250 : dn = 45
        Dim noc As Double = CDbl(GetType(frmArabskie).GetMethod("punkt", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(New frmArabskie, {33}))
        Assert.Equal(Kat(100 + 160 - 250), Kat(noc), 6)
    End Sub
End Class
