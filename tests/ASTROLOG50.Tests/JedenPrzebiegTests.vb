' One run of the program, many jobs one after another, each window shown as the user
' reaches it (under Mono a form shown again stayed hidden behind a black window).
Public Class JedenPrzebiegTests
    Inherits SzukanieAspektuBaza

    ' Faults the clicks raise (the "Zamknięcie programu Astrolog" question of the program); the
    ' closed-window paint error is dropped as the program drops it (ApplicationEvents.vb).
    Private ReadOnly bledy As New List(Of Exception)
    ' Message boxes, answered and counted.
    Private ReadOnly komunikaty As New ZamykaczKomunikatow

    Public Sub New()
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then bledy.Add(e.Exception)
    End Sub

    Private Shared Function Pokazany(Of T As Form)(ByVal nazwa As String) As T
        Dim okno = CType(Forma(nazwa), T)
        Assert.True(okno.Visible, nazwa)
        Assert.True(okno.IsMdiChild, nazwa)
        Return okno
    End Function

    ' Radix (Anna), Menu, Radix (Barbara), Nowy, Radix (Adam), Menu, Horoskop tranzytowy, Menu,
    ' Efemerydy > Szukanie aspektu, Inny Aspekt, Anuluj, Tabela aspektów do planet natalnych >
    ' Roczne, Menu, Biorytmy, Menu, Edytor, Zamknij, Projektowany.
    <Fact>
    Public Sub KolejneZadaniaJednegoPrzebieguPokazujaSwojeOkna()
        Dim glowne = Start(Function(f) f.mnuRadix)
        Dim dane = Pokazany(Of frmDane)("frmDane")
        WybierzOsobe("Testowa") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.True(Roznica(sA(1), 184.02) < 1, "Słońce Anny " & sA(1))

        glowne.mnuMenu.PerformClick() : Application.DoEvents()
        Assert.True(glowne.menuAstrolog1.Visible, "menu po Menu")
        Assert.Equal(1010, glowne.Width)
        glowne.mnuRadix.PerformClick() : Application.DoEvents()
        dane = Pokazany(Of frmDane)("frmDane")
        WybierzOsobe("Demowska") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.True(Roznica(sA(1), 351.15) < 1, "Słońce Barbary " & sA(1))

        glowne.mnuNowy.PerformClick() : Application.DoEvents()
        dane = Pokazany(Of frmDane)("frmDane")
        Assert.False(Forma("frm1").Visible, "wykres po Nowy")
        WybierzOsobe("Próbny") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.True(Roznica(sA(1), 250.88) < 1, "Słońce Adama " & sA(1))

        ' Adam's transits on 15.12.2025 12:00 CET in Warszawa.
        glowne.mnuMenu.PerformClick() : glowne.mnuHoroskopTranzytowy.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim dmr = Pokazany(Of frmMiastaDMR)("frmMiastaDMR")
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick()
        Narysowany()
        Assert.True(Roznica(s1(1), 263.7) < 1, "Słońce tranzytowe " & s1(1))
        Assert.Equal(sA(1), s2(1))

        ' The next conjunction of the Sun and the Moon from 15.12.2025: the new Moon of 20.12.2025.
        glowne.mnuMenu.PerformClick() : glowne.mnuAspektyEfem.PerformClick() : Application.DoEvents()
        Dim szukanie = Pokazany(Of frmSzukanie)("frmSzukanie")
        szukanie.optPlatra0.Checked = True : szukanie.optPlarad1.Checked = True : szukanie.optAspekt0.Checked = True
        szukanie.cmdOK.PerformClick() : Application.DoEvents()
        dmr = Pokazany(Of frmMiastaDMR)("frmMiastaDMR")
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick()
        Narysowany()
        Assert.Equal(New Date(2025, 12, 20), New Date(y, m, d))
        Assert.True(Roznica(s(1), s(2)) < 0.1, "Słońce " & s(1) & " Księżyc " & s(2))
        glowne.mnuInnyAspekt.PerformClick() : Application.DoEvents()
        szukanie = Pokazany(Of frmSzukanie)("frmSzukanie")
        Assert.False(Forma("frm1").Visible, "wykres po Inny Aspekt")
        szukanie.cmdAnuluj.PerformClick() : Application.DoEvents()

        ' The yearly grid of Adam's transits to his natal planets.
        glowne.mnuRoczne.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim tabela = Pokazany(Of frmAspektyG)("frmAspektyG")
        Assert.True(tabela.dgvTabela1.Visible, "tabela roczna")
        Assert.NotEmpty(tabela.dgvTabela1.Rows)
        Assert.Contains("Próbny", tabela.lblOsobaA.Text)

        glowne.mnuMenu.PerformClick() : glowne.mnuBiorytmy.PerformClick() : Application.DoEvents()
        Dim biorytmy = Pokazany(Of frmBiorytmy)("frmBiorytmy")
        Assert.False(glowne.Panel1.Visible, "animacja orbit nad biorytmami")
        Assert.False(glowne.Timer2.Enabled, "animacja orbit")
        biorytmy.cmdWyjscie.PerformClick() : Application.DoEvents()

        glowne.mnuEdytor.PerformClick() : Application.DoEvents()
        Dim edytor = CType(Forma("frmEdytor"), frmEdytor)
        Assert.True(edytor.Visible, "edytor")
        edytor.mnuFileExit.PerformClick() : Application.DoEvents()
        Assert.True(glowne.Visible, "okno główne po Zamknij")
        Assert.True(glowne.menuAstrolog1.Visible And glowne.menuAstrolog2.Visible, "menu po Zamknij")

        glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
        Dim projekt = Pokazany(Of frmProjekt)("frmProjekt")
        Assert.Equal(Point.Empty, projekt.Location)
        Assert.Empty(bledy)
        Assert.Empty(komunikaty.Tytuly)
        projekt.Hide()
    End Sub

    ' After a first chart: Zegar tranzytowy, Midpunkty tranzytowe, Firdaria and the primary
    ' progressions of Próbny Adam each show their forms (the main window stayed black).
    <Fact>
    Public Sub PoWykresiePokazujaSieFormyKolejnychZadan()
        Dim glowne = Start(Function(f) f.mnuRadix)
        WybierzOsobe("Próbny") : Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuZegarTranzytowy.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWyjscie.PerformClick() : Application.DoEvents()

        glowne.mnuMidTra.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim dmr = Pokazany(Of frmMiastaDMR)("frmMiastaDMR")
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : dmr.cmdOK.PerformClick() : Application.DoEvents()
        Assert.True(komunikaty.Tytuly.Count = 0, String.Join("|", komunikaty.Tytuly))
        Assert.NotEmpty(Pokazany(Of frmMidpunkty)("frmMidpunkty").dgvTabela.Rows)

        ' Born at night: the Moon rules Adam's first period, from his birth for 9 years.
        glowne.mnuMenu.PerformClick() : glowne.mnuFirdaria.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim okres = Pokazany(Of frmFirdaria)("frmFirdaria").dgvTabela.Rows(0)
        Assert.Equal("Księżyc", Trim(CStr(okres.Cells(1).Value)))
        Assert.StartsWith("03.12.1985 - 03.12.1994", CStr(okres.Cells(4).Value))

        ' The first primary direction of the table is that of the birth itself (arc 0).
        glowne.mnuMenu.PerformClick() : glowne.mnuProgPryZodiakalne.PerformClick() : Application.DoEvents()
        Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim progresje = Pokazany(Of frmProgresje)("frmProgresje")
        progresje.cmdZaznacz.PerformClick() : progresje.cmdOk.PerformClick() : Application.DoEvents()
        Assert.NotEmpty(progresje.dgvTabela.Rows)
        Assert.StartsWith("03.12.1985", Trim(CStr(progresje.dgvTabela.Rows(0).Cells(1).Value)))
        Assert.Empty(bledy)
        progresje.Hide()
    End Sub

    ' Nowy after the table of Mars's aspects to Barbara's Sun: the search form, hidden by its OK,
    ' shows again with its choice, and its OK gives the same table.
    <Fact>
    Public Sub NowyPokazujeZnowuUkrytyFormularzWyboru()
        Dim szukanie = Wybierz(Function(f) f.mnuTabAspPla, Function(o) o.optPlatra4)
        szukanie.txtDataP.Value = 2025 : szukanie.txtDataK.Value = 2025
        For proba As Integer = 1 To 2
            szukanie.cmdOK.PerformClick()
            Dim tabela = Pokazany(Of frmLeonowe)("frmLeonowe")
            Dim zegar = Stopwatch.StartNew()
            While tabela.dgvTabela.Rows.Count < 5 And zegar.ElapsedMilliseconds < 30000
                Application.DoEvents() : Threading.Thread.Sleep(20)
            End While
            Assert.StartsWith("29.01.2025", CStr(tabela.dgvTabela.Rows(0).Cells(2).Value))
            CType(Forma("frmAstrolog"), frmAstrolog).mnuNowy.PerformClick() : Application.DoEvents()
            szukanie = Pokazany(Of frmSzukanie)("frmSzukanie")
            Assert.True(szukanie.optPlatra4.Checked)
        Next
    End Sub

    ' Nowy on the yearly table of transits to the natal planets, then Barbara: her table fills the
    ' main window from its corner as Adam's did (Mono placed each new table 22 px lower and to the
    ' right, cut off under scroll bars).
    <Fact>
    Public Sub TabelaPoNowyOdRoguOkna()
        Dim glowne = Start(Function(f) f.mnuRoczne)
        WybierzOsobe("Próbny") : Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Assert.Equal(Point.Empty, Pokazany(Of frmAspektyG)("frmAspektyG").Location)
        glowne.mnuNowy.PerformClick() : Application.DoEvents()
        WybierzOsobe("Demowska") : Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim tabela = Pokazany(Of frmAspektyG)("frmAspektyG")
        Assert.Contains("Demowska", tabela.lblOsobaA.Text)
        Assert.Equal(Point.Empty, tabela.Location)
        Assert.Empty(bledy)
    End Sub

    ' Osobowości planetarnej (Mars): the data form shows without the main menu's orbit animation
    ' over it, and draws the chart of the planet chosen.
    <Fact>
    Public Sub OsobowoscPlanetarnaBezAnimacjiOrbit()
        Dim glowne = Start(Function(f) f.mnuPersonaMars)
        Dim dane = Pokazany(Of frmDane)("frmDane")
        Assert.False(glowne.Panel1.Visible, "animacja orbit")
        Assert.False(glowne.Timer2.Enabled, "animacja orbit")
        WybierzOsobe("Próbny") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal("5", bewu)
        Assert.Contains("OSOBOWOŚCI PLANETARNEJ - MARS", glowne.Text)
        Assert.Empty(bledy)
    End Sub

    ' Osobowości planetarnej (Mars) of Anna after a job that keeps its charts out of the current
    ' list (Horoskop tranzytowy, left at its data form), then Odtwórz horoskop ze spisu bieżącego:
    ' the Persona entry is in the list (blokspis) and comes back as Mars's persona chart (its record
    ' kept "Persona" alone: error 5).
    <Fact>
    Public Sub OsobowoscPlanetarnaOdtworzonaZeSpisuBiezacego()
        Dim glowne = Start(Function(f) f.mnuHoroskopTranzytowy)
        Pokazany(Of frmDane)("frmDane").cmdWyjscie.PerformClick() : Application.DoEvents()
        glowne.mnuPersonaMars.PerformClick() : Application.DoEvents()
        WybierzOsobe("Testowa") : Pokazany(Of frmDane)("frmDane").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Dim dane = Pokazany(Of frmDane)("frmDane")
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboBiezacaPamiec, {EventArgs.Empty})
        dane.cboBiezacaPamiec.SelectedIndex = dane.cboBiezacaPamiec.Items.Count - 1
        Assert.Equal("Persona Mars", dane.txtImie.Text)
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal(5, CInt(lszu))
        Assert.Empty(komunikaty.Tytuly)
        Assert.Empty(bledy)
    End Sub

    ' Radix of Testowa Anna restored from the current list, Menu, Zaćmienia Słońca from
    ' January 2025 in Białystok and the chart of the first: its toolbar offers Do radixu and Tabela,
    ' which leads back to the eclipses, as in a run with no restore (the data form's pick in the
    ' current list held for the eclipse: Powrót led to the data form).
    <Fact>
    Public Sub ZacmieniePoOdtworzeniuWracaDoTabeli()
        Dim glowne = Start(Function(f) f.mnuRadix)
        Dim dane = Pokazany(Of frmDane)("frmDane")
        WybierzOsobe("Testowa") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        TranzytKontaktBaza.Wybierz(dane.cboBiezacaPamiec, "Radix") : dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuZacSlonca.PerformClick() : Application.DoEvents()
        Dim mr = Pokazany(Of frmMiastaMR)("frmMiastaMR")
        mr.cboMiasta.Text = "Białystok" : mr.Data.Value = New Date(2025, 1, 1) : mr.cmdOK.PerformClick()
        Dim zegar = Stopwatch.StartNew()
        While glowne.Timer1.Enabled And zegar.ElapsedMilliseconds < 60000
            Application.DoEvents() : Threading.Thread.Sleep(5)
        End While
        Dim lista = Pokazany(Of frmZacmienia)("frmZacmienia")
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista.dgvTabela, {New DataGridViewCellEventArgs(1, 0)})
        glowne.mnuHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal("Tabela", glowne.mnuPowrot.Text) : Assert.True(glowne.mnuDoradixu.Visible)
        glowne.mnuPowrot.PerformClick() : Application.DoEvents()
        Assert.False(dane.Visible)
        Pokazany(Of frmZacmienia)("frmZacmienia")
        Assert.Empty(bledy)
    End Sub
End Class
