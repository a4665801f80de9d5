' Tranzyty > Szukanie aspektu do planety radix and Tabela aspektów do
' planety radix, clicked from a fresh start: the data form, then frmSzukanie (planet, aspect),
' then the place and start of the search or the table of the chosen years.
Public MustInherit Class SzukanieAspektuBaza
    Inherits TranzytKontaktBaza

    ' Demowska Barbara from the Demo list, Wykreśl, and in frmSzukanie the transiting planet
    ' button in conjunction with the radix Sun.
    Protected Shared Function Wybierz(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal planeta As Func(Of frmSzukanie, RadioButton)) As frmSzukanie
        Start(pozycja)
        WybierzOsobe("Demowska")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim okno = CType(Forma("frmSzukanie"), frmSzukanie)
        Assert.True(okno.Visible)
        planeta(okno).Checked = True
        okno.optPlarad0.Checked = True
        okno.optAspekt0.Checked = True
        Return okno
    End Function
End Class

Public Class SzukanieAspektuTests
    Inherits SzukanieAspektuBaza

    ' The transiting Sun to Barbara's radix Sun (21°09' Pisces) from 1 March 2025 in Gdańsk:
    ' her solar return, on 11 March 2025, the transit and radix rings drawn.
    <Fact>
    Public Sub SzukanieAspektuZnajdujeTranzytDoSlonca()
        Wybierz(Function(f) f.mnuSzukAspPla, Function(o) o.optPlatra0).cmdOK.PerformClick() : Application.DoEvents()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Gdańsk" : dmr.txtDlugStopien.Value = 18 : dmr.txtDlugMinuty.Value = 39
        dmr.txtSzerStopien.Value = 54 : dmr.txtSzerMinuty.Value = 21 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 3, 1) : UstawCzas(dmr.Czas, New DateTime(2025, 3, 1, 0, 0, 0))
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal(1, CInt(kszu)) : Assert.Equal(1, CInt(lszu))
        Assert.Equal(2, CInt(typ))
        Assert.Equal(2025, CInt(y)) : Assert.Equal(3, CInt(m))
        Assert.InRange(CInt(d), 10, 12)
        Assert.True(Roznica(s(1), sA(1)) < 0.1, "Słońce " & s(1) & " radix " & sA(1))
        Assert.StartsWith(Format(CInt(d), "00") & ".03.2025", osoba2)
        wykres.Hide()
    End Sub
End Class

Public Class TabelaAspektowTests
    Inherits SzukanieAspektuBaza

    ' Mars to Barbara's radix Sun over 2025: the table lists its aspects in date order, the
    ' first the trine of 29 January from retrograde Mars in Cancer.
    <Fact>
    Public Sub TabelaAspektowDoPlanetyRadixListujeAspektyRoku()
        Dim szukanie = Wybierz(Function(f) f.mnuTabAspPla, Function(o) o.optPlatra4)
        szukanie.txtDataP.Value = 2025 : szukanie.txtDataK.Value = 2025
        szukanie.cmdOK.PerformClick()
        Dim tabela = CType(Forma("frmLeonowe"), frmLeonowe)
        Dim zegar = Stopwatch.StartNew()
        While tabela.dgvTabela.Rows.Count < 5 And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Threading.Thread.Sleep(20)
        End While
        Assert.Equal(5, CInt(kszu)) : Assert.Equal(1, CInt(lszu))
        Assert.Equal("TABELA ASPEKTÓW EFEMERYDALNYCH", tabela.lblLeonowe.Text)
        Dim wiersze = tabela.dgvTabela.Rows.Cast(Of DataGridViewRow)().ToList()
        Assert.InRange(wiersze.Count, 5, 9)
        Assert.StartsWith("29.01.2025", CStr(wiersze(0).Cells(2).Value))
        Assert.Equal("trygon", CStr(wiersze(0).Cells(1).Value))
        Assert.StartsWith("R ", CStr(wiersze(0).Cells(3).Value))
        Assert.All(wiersze, Sub(r) Assert.EndsWith("2025", Mid(CStr(r.Cells(2).Value), 1, 10)))
        tabela.Close()
    End Sub
End Class
