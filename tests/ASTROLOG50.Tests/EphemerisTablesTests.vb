Imports ASTROLOG_5._0.Deklar

' The ephemeris result tables (issue 10), filled as the input dialog leaves the globals: the
' year 2025 in Warszawa.
Public Class EphemerisTablesTests
    ' The program's default instance of a form (My.Forms), which its own code calls.
    Private Shared Function Forma(Of T)() As T
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(GetType(T).Name).GetValue(formy), T)
    End Function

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
        fo.Show()
        Application.DoEvents()
        ' The total lunar eclipses of 14 March 2025 (max 06:58 UT) and 7 September 2025 open
        ' the 20-year table.
        Assert.Equal("14.03.2025", fo.dgvTabela.Rows(0).Cells(1).Value)
        Assert.Equal("07.09.2025", fo.dgvTabela.Rows(1).Cells(1).Value)
        Assert.InRange(TimeSpan.Parse(CStr(fo.dgvTabela.Rows(0).Cells(2).Value)).TotalMinutes, 6 * 60 + 53, 6 * 60 + 63)
        Assert.Equal(Color.FromArgb(225, 142, 74), fo.dgvTabela.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal("całkowite", fo.colZac3.HeaderText)
        Assert.Equal(lpzac, fo.dgvTabela.Rows.Count)
        fo.Close()
    End Sub
End Class
