' Efemerydy > Zaćmienia > Zaćmienie Słońca w znaku, and the chart toolbar's Relokacja, as a user
' reaches them from the menus.
Public Class ZacmieniaRelokacjaTests
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
    End Sub

    ' A default form instance of the program (its My.Forms), as the program's own code reaches it.
    Private Shared Function Formy(ByVal nazwa As String) As Form
        Dim typ = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim wszystkie = typ.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return wszystkie.GetType().GetProperty(nazwa).GetValue(wszystkie)
    End Function

    ' The main window after the program's start-up loading; a closed dialog's window still gets
    ' paint messages under Mono, which the program drops as these tests do.
    Private Shared Function glowne() As frmAstrolog
        Roboczy.porownaj()
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        Dim fa As frmAstrolog = Formy("frmAstrolog")
        fa.Show()
        Return fa
    End Function

    ' Leo: the total eclipses of 12.08.2026 and 2.08.2027 and the partial ones of 23.07.2036 and
    ' 21.08.2036; the grid, zac and lpzac keep the same rows, as frmDruk.zacma and a click read them.
    <Fact>
    Public Sub ZacmieniaSlonca_WZnakuLwa()
        glowne().mnuLwa.PerformClick()
        Dim fo As frmMiastaMR = Formy("frmMiastaMR")
        fo.cboMiasta.Text = "Warszawa"
        fo.Data.Value = New Date(2025, 1, 1)
        fo.cmdOK.PerformClick()
        Application.DoEvents()
        Dim tabela As frmZacmienia = Formy("frmZacmienia")
        Dim wiersze = tabela.dgvTabela.Rows.Cast(Of DataGridViewRow)().ToList()
        Assert.Equal({"12.08.2026", "02.08.2027", "23.07.2036", "21.08.2036"}, wiersze.Select(Function(r) CStr(r.Cells(1).Value)))
        Assert.All(wiersze, Sub(r) Assert.EndsWith("Lew", CStr(r.Cells(6).Value)))
        Assert.Equal("4", CStr(wiersze(3).Cells(0).Value))
        Assert.Equal(4, CInt(lpzac))
        jd = zac(1, 2) : datakal(2)
        Assert.Equal("02.08.2027", String.Format("{0:00}.{1:00}.{2}", d, m, y))
        tabela.Close()
    End Sub

    ' The box holds the towns and starts from the chart's place when Relokacja opens it.
    <Fact>
    Public Sub Relokacja_OtwieraSpisOdMiejscaHoroskopu()
        Dim fa = glowne()
        horoskop = "radix" : lw = "r" : aw = ""
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : mt = "Wrocław"
        fa.mnuRelokacja.PerformClick()
        Dim fo As frmRelokacja = Formy("frmRelokacja")
        Assert.True(fo.Visible)
        Assert.Equal(CInt(LastMiasta), fo.cboMiasta.Items.Count)
        Assert.Equal("Wrocław", fo.cboMiasta.Text)
        fo.cmdExit.PerformClick()
    End Sub
End Class

' Radix, Relokacja, Radix, Relokacja in a run: the dialog, shown again, lies in front of the chart
' and relocates it.
Public Class RelokacjaPonownieTests
    Inherits EfemerydyBaza

    <Fact>
    Public Sub DrugaRelokacjaPrzedWykresem()
        For Each nowe As String In {"Gdańsk", "Kraków"}
            RadixAnny()
            CType(Forma("frmAstrolog"), frmAstrolog).mnuRelokacja.PerformClick()
            Dim fo = CType(Forma("frmRelokacja"), frmRelokacja)
            Assert.Equal(fo.cboMiasta.BackColor.ToArgb(), NaEkranie(fo.cboMiasta).ToArgb())
            Wybierz(fo.cboMiasta, nowe) : fo.cmdOK.PerformClick()
            Narysowany()
        Next
        Assert.Equal(19 + 56 / 60, lm, 3)
    End Sub
End Class

' Relokacja of Testowa Anna to Kraków: the houses are those of her birth's moment at Kraków (the
' radix of that moment typed with Kraków's place into the data form, drawn after it), the planets
' stay.
Public Class RelokacjaDomyTests
    Inherits EfemerydyBaza

    <Fact>
    Public Sub RelokacjaLiczyDomyNowegoMiejsca()
        RadixAnny()
        Dim planety = s.Take(11).ToArray(), asc = x(1)
        CType(Forma("frmAstrolog"), frmAstrolog).mnuRelokacja.PerformClick()
        Dim fo = CType(Forma("frmRelokacja"), frmRelokacja)
        Wybierz(fo.cboMiasta, "Kraków") : fo.cmdOK.PerformClick()
        Narysowany()
        Dim domy = {x(1), x(10)}
        Assert.Equal(planety, s.Take(11).ToArray())
        Assert.True(Roznica(asc, domy(0)) > 0.5, "Asc " & domy(0))
        Start(Function(f) f.mnuRadix)
        Dim dane = CType(Forma("frmDane"), frmDane)
        dane.txtImie.Text = "Anna" : dane.txtNazwisko.Text = "Testowa"
        dane.Data.Value = New DateTime(1982, 9, 27) : dane.Czas.Value = New DateTime(1982, 9, 27, 12, 12, 0)
        dane.txtMiasto.Text = "Kraków" : dane.txtDlugStopien.Value = 19 : dane.txtDlugMinuty.Value = 56
        dane.txtSzerStopien.Value = 50 : dane.txtSzerMinuty.Value = 4 : dane.txtStrefa.Text = "1"
        lm = 19 + 56 / 60 : bm = 50 + 4 / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal(x(1), domy(0), 3) : Assert.Equal(x(10), domy(1), 3)
    End Sub
End Class
