' The magnifier (frmLupa) of a chart drawn for Próbny Adam (03.12.1985 03:41 Kraków).
Public Class LupaTests

    Private Shared Function jasneInne(ByVal obraz As Bitmap, ByVal tlo As Color) As Integer
        Dim n As Integer = 0
        For px As Integer = 0 To obraz.Width - 1 Step 2
            For py As Integer = 30 To obraz.Height - 1 Step 2
                If obraz.GetPixel(px, py).ToArgb() <> tlo.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ' The chart of frm1, as frmDane's Wykreśl draws it, then the magnifier: its wheel, planets and
    ' header, and the same drawing as a landscape page in the print preview.
    <Fact>
    Public Sub LupaRysujeHoroskopIDrukujeDoPodgladu()
        FormyProgramu.Start()
        ' The radix of Próbny Adam as the chart path leaves it for the magnifier: positions s1, cusps
        ' xx1 (Placidus) and the aspect table.
        lw = "r" : typ = 1 : horoskop = "radix" : bw = "*" : unic = 1 : sd = "Placidus" : bezdom1 = "n" : aw = ""
        osobaA1 = "Próbny Adam" : osobaA2 = "03.12.1985 03:41" : osobaA3 = "Kraków" : mt = "Kraków" : daneImie = "Adam"
        y = 1985 : m = 12 : d = 3 : g = 3 : f = 41 : skd = 0 : sc = "1" : lm = 19 + 57 / 60 : bm = 50 + 3 / 60
        czasgw() : domy("") : pozycje("") : aspekty()
        For i As Integer = 1 To 20 : s1(i) = s(i) : Next
        For i As Integer = 1 To 12 : xx1(i) = x(i) : Next
        For i As Integer = 1 To 20
            For j As Integer = 1 To 20 : tabAsp(i, j) = av(i, j) : Next
        Next
        linasp = 1 : tlo = 1 : kolor = 1 : atrament = Color.Black : wf = 9 : skalaX = 1 : skalaY = 1 : skalaF = 1
        Dim lupa As frmLupa = FormyProgramu.Forma("frmLupa")
        lupa.Show() : Application.DoEvents()
        Assert.True(Deklar.lupa)
        Using obraz As New Bitmap(lupa.ClientSize.Width, lupa.ClientSize.Height)
            lupa.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            Assert.True(jasneInne(obraz, lupa.BackColor) > 2000, "ekran " & jasneInne(obraz, lupa.BackColor))
        End Using
        Dim podglad As New Printing.PreviewPrintController
        lupa.PrintDocument1.PrintController = podglad
        lupa.PrintDocument1.Print()
        Dim strony = podglad.GetPreviewPageInfo()
        Assert.Single(strony)
        Dim strona As Bitmap = CType(strony(0).Image, Bitmap)
        Assert.True(jasneInne(strona, Color.White) > 2000, "druk " & jasneInne(strona, Color.White))
        lupa.Close()
    End Sub
End Class

' The magnifier of Anna's radix (Testowa Anna 27.09.1982 12:12 Wrocław), as the
' chart's toolbar opens it, with its aspect table (Tabelka): every row names its aspect, the
' semi-squares (13) and sesquiquadrates (15) of the aspect lines too.
Public Class LupaTabelaTests
    Inherits TranzytKontaktBaza

    <Fact>
    Public Sub TabelaAspektowMaZnakWKazdymWierszu()
        Dim glowne = Start(Function(f) f.mnuRadix)
        WybierzOsobe("Testowa")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.imgLupa.PerformClick() : Application.DoEvents()
        Dim lupa = CType(Forma("frmLupa"), frmLupa)
        lupa.mnuTabelkaTak.PerformClick() : Application.DoEvents()
        Assert.Contains(tabas.Take(lp + 1).Skip(1), Function(k) k = 13 Or k = 15)
        Assert.All(lupa.dgvTabela.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.Equal(1, Len(CStr(r.Cells(2).Value))))
        lupa.Close()
    End Sub

    ' The magnifier's printer button with "Zapis do pliku PDF" ticked writes the chart to
    ' its PDF file; the next print, with the box unticked, goes to the printer, not to that file.
    <Fact>
    Public Sub DrukPoZapisieDoPdfIdzieNaDrukarke()
        Dim glowne = Start(Function(f) f.mnuRadix)
        WybierzOsobe("Testowa")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.imgLupa.PerformClick() : Application.DoEvents()
        Dim lupa = CType(Forma("frmLupa"), frmLupa)
        zapisPDF = True
        Using New ZamykaczKomunikatow
            lupa.imgDruk.PerformClick()
        End Using
        zapisPDF = False
        Dim plik = sciezynka
        Assert.True(IO.File.Exists(plik), plik)
        IO.File.Delete(plik)
        lupa.imgDruk.PerformClick()
        Assert.False(IO.File.Exists(plik), plik)
        lupa.Close()
    End Sub
End Class
