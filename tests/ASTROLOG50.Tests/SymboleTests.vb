' The start-up symbol strings of the font Astrolog4 (pla4, zzod4, kk4) and the
' month names (miesiac), read by the tables of the transit and ephemeris jobs.
Public Class SymboleTests
    Inherits TranzytKontaktBaza

    ' Efemerydy > Tabela retrogradacji for 2025: each planet's row (Mercury to Pluto) is named by
    ' its own symbol, so the rows can be told apart; Mercury is retrograde in the middle of March.
    <Fact>
    Public Sub TabelaRetrogradacjiNazywaKazdePlanete()
        Start(Function(f) f.mnuRetroPlanet)
        Dim mr = CType(Forma("frmMR"), frmMR)
        Assert.True(mr.Visible)
        mr.Data.Value = New Date(2025, 1, 1)
        mr.cmdOK.PerformClick() : Application.DoEvents()
        Dim tabela = CType(Forma("frmAspektyG"), frmAspektyG).dgvTabela2
        Dim marzec = tabela.Rows.Cast(Of DataGridViewRow)().Skip(2 * 9).Take(9).ToList()
        Assert.Equal("03", CStr(marzec(0).Cells(0).Value))
        Dim nazwy = marzec.Skip(1).Select(Function(r) CStr(r.Cells(1).Value)).ToList()
        Assert.All(nazwy, Sub(n) Assert.Equal(1, Len(Trim(n))))
        Assert.Equal(8, nazwy.Distinct().Count())
        Assert.Equal(Mid(pla4, 3, 1), nazwy(0))
        Assert.Equal("R", CStr(marzec(1).Cells(20 + 1).Value))
    End Sub
End Class
