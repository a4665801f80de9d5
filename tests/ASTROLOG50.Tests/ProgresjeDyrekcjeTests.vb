' Progresje, Dyrekcje, Planetariusze (Solariusz, Lunariusz, the planets) and the stepping of a
' transit chart, clicked from a fresh start: the person picked from the Demo list of the data form,
' the date and town picked in frmMiastaDMR, and the chart, the table or the return drawn. No message
' box and no error may come up on the way.
Public MustInherit Class ProgresjeBaza
    Inherits TranzytKontaktBaza
    Implements IDisposable

    Protected ReadOnly komunikaty As New List(Of String)
    Protected ReadOnly bledy As New List(Of Exception)
    Private WithEvents odpowiedz As New Timer With {.Interval = 100, .Enabled = True}
    Private ReadOnly zapisz As Threading.ThreadExceptionEventHandler = Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then bledy.Add(e.Exception)

    Public Sub New()
        AddHandler Application.ThreadException, zapisz
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, zapisz
        odpowiedz.Dispose()
    End Sub

    ' A message box is answered and kept, so that the test ends and can say so.
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then komunikaty.Add(okno.Text & ": " & CStr(okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(okno))) : okno.Controls.OfType(Of Button).First().PerformClick()
        Next
    End Sub

    ' The menu item, then the person of the Demo list (by surname) and Wykreśl.
    Protected Shared Function Dane(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal nazwisko As String) As frmAstrolog
        Dim glowne = Start(pozycja)
        Dim fo = CType(Forma("frmDane"), frmDane)
        Assert.True(fo.Visible)
        Wybierz(fo.cboOsoby, nazwisko)
        fo.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Return glowne
    End Function

    ' The date and the town of the date form, then OK.
    Protected Shared Sub Data(ByVal chwila As DateTime, ByVal miasto As String)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        Wybierz(dmr.cboMiasta, miasto)
        dmr.Data.Value = chwila.Date : UstawCzas(dmr.Czas, chwila)
        dmr.cmdOK.PerformClick()
    End Sub

    ' A key pressed on the chart window.
    Protected Shared Sub Klawisz(ByVal wykres As frm1, ByVal znak As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(wykres, {New KeyPressEventArgs(znak)})
        Application.DoEvents()
    End Sub

    ' Krok ciągły for a while, then Zatrzymaj: the steps run inside the chart's paint (getCiagly),
    ' so the stop is clicked from a timer, as a user clicks it while the chart moves.
    Protected Shared Sub KrokCiagly(ByVal glowne As frmAstrolog, ByVal ms As Integer)
        Dim zatrzymaj As New Timer With {.Interval = ms}
        AddHandler zatrzymaj.Tick, Sub()
                                       zatrzymaj.Stop()
                                       Assert.Equal("Zatrzymaj", glowne.mnuCiagly.Text)
                                       glowne.mnuCiagly.PerformClick()
                                   End Sub
        glowne.mnuCiagly.PerformClick() : zatrzymaj.Start()
        Dim koniec As Date = Date.Now.AddMilliseconds(ms + 1500)
        Do While Date.Now < koniec
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
        zatrzymaj.Dispose()
    End Sub

    ' A table of frmPlanety's results (frmAspektyW or frmAspektyK), once the main window's fade has
    ' started its computation.
    Protected Shared Function Tabela(ByVal nazwa As String) As DataGridView
        Dim okno = Forma(nazwa)
        Dim tab = CType(okno.Controls.Find("dgvTabela", True)(0), DataGridView)
        Dim koniec As Date = Date.Now.AddSeconds(30)
        Do While tab.Rows.Count = 0 And Date.Now < koniec
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
        Assert.True(okno.Visible)
        Return tab
    End Function

    Protected Sub BezBledow()
        Assert.Empty(komunikaty)
        Assert.Empty(bledy)
    End Sub
End Class

Public Class ProgresjeTests
    Inherits ProgresjeBaza

    ' Sekundarne > Horoskop progresywny, Testowa Anna for 15.12.2025 12:00 in Warszawa: radix inside,
    ' the progressed chart outside; the secondary Sun is 16°56' Scorpio, as Progresje porównawcze
    ' gives it. "-" and Space step the date a month back, Krok once more, and the Sun goes back with it.
    <Fact>
    Public Sub SekundarneHoroskopProgresywnyKrokamiKlawiszy()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Warszawa")
        Dim wykres = Narysowany()
        Assert.Equal("o", lw) : Assert.Equal("2", aw) : Assert.Equal(2, CInt(typ))
        Assert.Equal(sA(1), s2(1))
        Assert.True(Roznica(s1(1), 210 + 16 + 56 / 60) < 2 / 60, "Słońce progresywne " & s1(1))
        Dim slonce As Double = s1(1)
        Klawisz(wykres, "-"c) : Klawisz(wykres, " "c)
        Assert.Equal(11, CInt(mpro))
        Assert.Equal("Krok: -1 mies.", glowne.mnuKrok.Text)
        Assert.True(Roznica(slonce - 30.4 / 365.25, s1(1)) < 0.005, "po kroku " & s1(1))
        glowne.mnuKrok.PerformClick() : Application.DoEvents()
        Assert.Equal(10, CInt(mpro)) : Assert.Equal(15, CInt(dpro))
        BezBledow()
        wykres.Hide()
    End Sub

    ' The same chart for 15.12.2025 12:00 in Białystok, a day's step back, Krok ciągły and
    ' Zatrzymaj: the date keeps its zone (CET), and the steps on to 03.12.2025 give the Moon of a
    ' chart drawn afresh for that date (in universal time its progressed moment was a minute later).
    <Fact>
    Public Sub SekundarneKrokCiaglyZachowujeStrefe()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Białystok")
        Dim wykres = Narysowany()
        Klawisz(wykres, "d"c) : Klawisz(wykres, "-"c)
        KrokCiagly(glowne, 3500)
        Assert.Equal("1", sc)
        Do While dpro > 3 : Klawisz(wykres, " "c) : Loop
        Dim ksiezyc As Double = s1(2)
        glowne.mnuNowy.PerformClick() : Application.DoEvents()
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Data(New DateTime(2025, 12, 3, 12, 0, 0), "Białystok")
        Narysowany()
        Assert.Equal(s1(2), ksiezyc, 6)
        BezBledow()
        wykres.Hide()
    End Sub

    ' Dyspozytorzy of the chart toolbar on the secondary progressed chart of Testowa Anna (15.12.2025
    ' 12:00, Białystok): both graphs, by signs and by houses, paint without an error. The error
    ' came back after each OK as the chart repainted: the chart is hidden at the first message, so
    ' that the test ends and says so.
    <Fact>
    Public Sub SekundarneDyspozytorzy()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Białystok")
        Dim wykres = Narysowany()
        Using wyjscie As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler wyjscie.Tick, Sub() If komunikaty.Count > 0 Then wykres.Hide()
            glowne.mnuDyspozytorzy.PerformClick() : Application.DoEvents()
        End Using
        Assert.Empty(komunikaty)
        Narysowany()
        Assert.Equal("dyspozytorzy", odkryj)
        BezBledow()
        wykres.Hide()
    End Sub

    ' Horoskop progresywny of Testowa Anna for 15.12.2025 12:00 in Białystok, Menu, Odtwórz
    ' horoskop ze spisu bieżącego and its entry: the progressed chart comes back, its planets and
    ' cusps at its moment in universal time (the entry was a radix of that moment in zone 1,
    ' computed anew, and matched neither ring).
    <Fact>
    Public Sub SekundarneOdtworzoneZeSpisuBiezacego()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Białystok")
        Narysowany()
        Dim planety = s1.Clone(), domy = xx1.Clone()
        Dim formularz = CType(Forma("frmDane"), frmDane)
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Wybierz(formularz.cboBiezacaPamiec, "Progresje sekundarne")
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal("0", sc)
        For i As Integer = 1 To 12
            Assert.True(Roznica(planety(i), s1(i)) < 0.01 And Roznica(domy(i), xx1(i)) < 0.01, i & ": " & s1(i) & " " & xx1(i))
        Next
        BezBledow()
    End Sub

    ' The same chart for Wrocław restored, then Menu and Horoskop progresywny for the
    ' record the data form holds, for the same date: the progressed ring is Anna's again, with the
    ' cusps of the first chart (her radix's sidereal time, kept in the record, lost its fraction).
    <Fact>
    Public Sub SekundarneOdtworzonegoRekorduTeSameDomy()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Wrocław")
        Narysowany()
        Dim domy = xx1.Clone()
        Dim formularz = CType(Forma("frmDane"), frmDane)
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Wybierz(formularz.cboBiezacaPamiec, "Progresje sekundarne")
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuHorProgSek.PerformClick() : Application.DoEvents()
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Wrocław")
        Narysowany()
        For i As Integer = 1 To 12
            Assert.True(Roznica(domy(i), xx1(i)) < 0.01, i & ": " & xx1(i) & " zamiast " & domy(i))
        Next
        BezBledow()
    End Sub

    ' The same chart for Wrocław drawn in the tropical zodiac, Ustawienia > the sidereal
    ' one (Lahiri), the chart again, then the first restored: it comes back sidereal, as the second
    ' (its record's zodiac was never read, so it came back tropical).
    <Fact>
    Public Sub SekundarneOdtworzoneWZodiakuUstawien()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Wrocław")
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuUstawieniaUzytkownika.PerformClick() : Application.DoEvents()
        Dim ustawienia = CType(Forma("frmUstawienia"), frmUstawienia)
        ustawienia.optSyderyczny.Checked = True : Application.DoEvents()
        ustawienia.cmdAkceptuj.PerformClick() : Application.DoEvents()
        Assert.True(ved)
        glowne.mnuHorProgSek.PerformClick() : Application.DoEvents()
        Dim formularz = CType(Forma("frmDane"), frmDane)
        Wybierz(formularz.cboOsoby, "Testowa") : formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Wrocław")
        Narysowany()
        Dim planety = s1.Clone()
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Wybierz(formularz.cboBiezacaPamiec, "Progresje sekundarne")
        Assert.EndsWith("[1]", formularz.cboBiezacaPamiec.Text)
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        For i As Integer = 1 To 12
            Assert.True(Roznica(planety(i), s1(i)) < 0.01, i & ": " & s1(i) & " zamiast " & planety(i))
        Next
        Assert.Empty(bledy)
    End Sub

    ' Tercjarne > Horoskop progresywny, Próbny Adam for 15.06.2025 in Kraków: the progressed moment
    ' is birth plus a day for each lunar month (27.32166 days) since birth, in universal time.
    <Fact>
    Public Sub TercjarneHoroskopProgresywny()
        Dane(Function(f) f.mnuHorProgTer, "Próbny")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Kraków")
        Narysowany()
        Assert.Equal("o", lw) : Assert.Equal("3", aw) : Assert.Equal(2, CInt(typ))
        Dim urodziny As New DateTime(1985, 12, 3, 2, 41, 0)
        Dim progresja As DateTime = urodziny.AddDays((New DateTime(2025, 6, 15, 12, 0, 0) - urodziny).TotalDays / 27.32166)
        Assert.StartsWith("Przeliczony czas progresji: " & Format(progresja, "dd.MM.yyyy"), kome1)
        Assert.NotEqual(sA(2), s1(2))
        BezBledow()
    End Sub

    ' Prymarne > Progresje wg Gouchona > Horoskop progresywny, Demowska Barbara for 15.06.2025 in
    ' Warszawa: the radix's RAMC moves by the Naibod arc (0.98556° a year); Space steps a month.
    <Fact>
    Public Sub GouchonHoroskopProgresywny()
        Dim glowne = Dane(Function(f) f.mnuProgPryHorGou, "Demowska")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Warszawa")
        Dim wykres = Narysowany()
        Assert.Equal("o", lw) : Assert.Equal("1", aw) : Assert.Equal(2, CInt(typ))
        Dim lata As Double = (New DateTime(2025, 6, 15, 12, 0, 0) - New DateTime(1987, 3, 12, 7, 23, 34)).TotalDays / 365.2422
        Assert.Equal(0.9855555 * lata, jepro, 2)
        Assert.True(Roznica(s1(14), sA(14)) > 30, "MC progresywne " & s1(14))
        Klawisz(wykres, " "c)
        Assert.Equal(7, CInt(mpro))
        Assert.Equal(0.9855555 * (lata + 30 / 365.2422), jepro, 2)
        BezBledow()
    End Sub

    ' Prymarne > Progresje wg Gouchona > Progresje okresowe, Testowa Anna: a table only (frmPlanety
    ' refuses the graph), the progressed aspects to the radix of 2025.
    <Fact>
    Public Sub GouchonProgresjeOkresowe()
        Dane(Function(f) f.mnuProgPryOkresGou, "Testowa")
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.True(planety.Visible)
        Assert.Equal("o", lw) : Assert.Equal("1", aw)
        planety.data.Value = New Date(2025, 1, 1)
        planety.cmdOk.PerformClick()
        Dim tab = Tabela("frmAspektyW")
        Assert.Equal("ASPEKTY PROGRESYWNE ", Forma("frmAspektyW").Controls("lblAspekt").Text)
        Assert.True(tab.Rows.Count > 0)
        Assert.EndsWith(".2025", tab.Rows(0).Cells(1).Value.ToString())
        BezBledow()
    End Sub

    ' Sekundarne > Progresje okresowe, Demowska Barbara: the table of the progressed aspects to the
    ' radix (not transits) of 2025.
    <Fact>
    Public Sub SekundarneProgresjeOkresoweTabela()
        Dane(Function(f) f.mnuProgSekOkres, "Demowska")
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.Equal("o", lw) : Assert.Equal("2", aw)
        planety.data.Value = New Date(2025, 1, 1)
        planety.cmdOk.PerformClick()
        Dim tab = Tabela("frmAspektyK")
        Assert.Equal("ASPEKTY PROGRESYWNE ", Forma("frmAspektyK").Controls("lblAspekt").Text)
        Assert.True(tab.Rows.Count > 0)
        BezBledow()
    End Sub

    ' Tercjarne > Progresje okresowe, Testowa Anna, as a graph: the curve of the progressed Sun over
    ' 2025 in frm1.
    <Fact>
    Public Sub TercjarneProgresjeOkresoweWykres()
        Dim glowne = Dane(Function(f) f.mnuProgTerOkres, "Testowa")
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.Equal("o", lw) : Assert.Equal("3", aw)
        planety.optPrezentacjaGraficzna.PerformClick()
        planety.data.Value = New Date(2025, 1, 1)
        planety.cmdOk.PerformClick()
        Dim wykres = Narysowany()
        Assert.True(grafik)
        Assert.Contains("PROGRESJE TERCJARNE OKRESOWE", glowne.Text)
        Dim barwne As Integer = 0
        Using obraz As New Bitmap(wykres.ClientSize.Width, wykres.ClientSize.Height)
            wykres.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            For px As Integer = 0 To obraz.Width - 1 Step 2
                For py As Integer = 0 To obraz.Height - 1 Step 2
                    If obraz.GetPixel(px, py).GetSaturation() > 0.5 Then barwne += 1
                Next
            Next
        End Using
        Assert.True(barwne > 100, "barwne " & barwne)
        BezBledow()
    End Sub

    ' Horoskop progresywny of Testowa Anna for 15.06.2025 12:00 in Wrocław, Do radixu, Krok (a
    ' month on), Horoskop: the progressed chart of 15.07 again, radix inside (the paint turned the chart
    ' into the base kind, Krok drew that with no Horoskop offered; Horoskop drew the progressed ring alone).
    <Fact>
    Public Sub SekundarneDoRadixuIHoroskop()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Wrocław")
        Narysowany()
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        glowne.mnuKrok.PerformClick() : Narysowany()
        Dim slonce As Double = s1(1)
        Assert.Equal(7, CInt(mpro)) : Assert.True(glowne.mnuHoroskop.Available)
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal("progrSek", horoskop) : Assert.Equal(2, CInt(typ))
        Assert.Equal(slonce, s1(1), 6) : Assert.Equal(sA(1), s2(1))
        Assert.True(glowne.mnuDoradixu.Available)
        BezBledow()
    End Sub
End Class

Public Class DyrekcjeTests
    Inherits ProgresjeBaza

    ' Dyrekcje prymarne > Horoskop dyrekcyjny, Próbny Adam for 15.06.2025 in Kraków: every point
    ' moves by the arc of 1° a year; "3" and Space step three months on; Krok ciągły runs and stops.
    <Fact>
    Public Sub DyrekcyjnyPrymarnyKrokIKrokCiagly()
        Dim glowne = Dane(Function(f) f.mnuHorDyrekPry, "Próbny")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Kraków")
        Dim wykres = Narysowany()
        Assert.Equal("j", lw) : Assert.Equal("1", aw) : Assert.Equal(2, CInt(typ))
        Dim luk As Double = (New DateTime(2025, 6, 15, 12, 0, 0) - New DateTime(1985, 12, 3, 3, 41, 0)).TotalDays / 365.2422
        For Each k As Integer In {1, 2, 5, 10}
            Assert.True(Roznica(s1(k), sA(k) + luk) < 0.01, "punkt " & k & ": " & s1(k))
        Next
        Klawisz(wykres, "3"c) : Klawisz(wykres, " "c)
        Assert.Equal("Krok: 3 mies.", glowne.mnuKrok.Text)
        Assert.Equal(9, CInt(mpro))
        Assert.True(Roznica(s1(1), sA(1) + luk + 0.25) < 0.01, "po kroku " & s1(1))
        KrokCiagly(glowne, 2500)
        Assert.Equal("Krok ciągły", glowne.mnuCiagly.Text) : Assert.Equal(0, CInt(dyn))
        Assert.True(mpro = 12 Or ypro = 2025 And mpro > 9, "data " & dpro & "." & mpro & "." & ypro)
        Dim po As Integer = mpro
        Application.DoEvents() : Threading.Thread.Sleep(1500) : Application.DoEvents()
        Assert.Equal(po, CInt(mpro))
        BezBledow()
    End Sub

    ' Dyrekcje łuku solarnego > Horoskop dyrekcyjny, Demowska Barbara for 01.06.2025 in Gdańsk:
    ' every point moves by the same arc, the secondary progressed Sun's.
    <Fact>
    Public Sub DyrekcyjnyLukuSolarnego()
        Dane(Function(f) f.mnuHorDyrekSol, "Demowska")
        Data(New DateTime(2025, 6, 1, 12, 0, 0), "Gdańsk")
        Narysowany()
        Assert.Equal("j", lw) : Assert.Equal("2", aw)
        Dim luk As Double = s1(1) - sA(1) - 360 * Math.Floor((s1(1) - sA(1)) / 360)
        Assert.InRange(luk, 36.0, 40.0)
        For Each k As Integer In {2, 3, 10}
            Assert.True(Roznica(s1(k), sA(k) + luk) < 0.001, "punkt " & k & ": " & s1(k))
        Next
        BezBledow()
    End Sub

    ' Solariusz of Demowska Barbara, Nowy, Powróć do Menu, then Dyrekcje łuku solarnego > Horoskop
    ' dyrekcyjny for the person kept in the data form: the directed chart is headed by the radix it
    ' directs (its head and ring B read "Radix"), not by the return drawn before.
    <Fact>
    Public Sub DyrekcyjnyPoSolariuszu()
        Dim glowne = Dane(Function(f) f.mnuSolariusz, "Demowska")
        Narysowany()
        Assert.Equal("Solariusz", nieradix)
        glowne.mnuNowy.PerformClick() : Application.DoEvents()
        Dim formularz = CType(Forma("frmDane"), frmDane)
        formularz.cmdWyjscie.PerformClick() : Application.DoEvents()
        glowne.mnuHorDyrekSol.PerformClick() : Application.DoEvents()
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Data(New DateTime(2025, 6, 1, 12, 0, 0), "Gdańsk")
        Narysowany()
        Assert.Equal("j", lw) : Assert.Equal(1987, CInt(yyA))
        Assert.Equal("Radix", nieradix) : Assert.Equal("Radix", nieradixA)
        BezBledow()
    End Sub

    ' Dyrekcje prymarne > Dyrekcje okresowe (Testowa Anna) and Tranzyty do dyrekcji (Próbny Adam):
    ' the directed aspects to the radix, and the transits to the directed points, of 2025.
    <Fact>
    Public Sub DyrekcjeOkresoweTabela()
        Dane(Function(f) f.mnuDyrekOkres, "Testowa")
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.Equal("j", lw) : Assert.Equal("1", aw)
        planety.data.Value = New Date(2025, 1, 1)
        planety.cmdOk.PerformClick()
        Dim tab = Tabela("frmAspektyW")
        Assert.Equal("ASPEKTY DYREKCYJNE ", Forma("frmAspektyW").Controls("lblAspekt").Text)
        Assert.True(tab.Rows.Count > 0)
        BezBledow()
    End Sub

    <Fact>
    Public Sub TranzytyDoDyrekcjiTabela()
        Dane(Function(f) f.mnuTranzytyDoDyrekcji, "Próbny")
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.Equal("j", lw)
        planety.data.Value = New Date(2025, 1, 1)
        planety.cmdOk.PerformClick()
        Dim tab = Tabela("frmAspektyK")
        Assert.Equal("ASPEKTY TRANZYTOWE ", Forma("frmAspektyK").Controls("lblAspekt").Text)
        Assert.Equal(" DO DYREKCJI", Forma("frmAspektyK").Controls("lblAspekt1").Text)
        Assert.True(tab.Rows.Count > 0)
        BezBledow()
    End Sub

    ' Midpunkty dyrekcji prymarnych do radixu, Testowa Anna for 15.06.2025 in Wrocław: the
    ' table, to the radix already, offers Krok and no Do radixu (it left the table as it was, Krok then
    ' stepped no table, Nowy opened the data form of Horoskop dyrekcyjny under the table).
    <Fact>
    Public Sub MidpunktyDyrekcjiBezDoRadixu()
        Dim glowne = Dane(Function(f) f.mnuMidDyr, "Testowa")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Wrocław")
        Assert.True(Forma("frmMidpunkty").Visible)
        Assert.True(glowne.mnuKrok.Available) : Assert.False(glowne.mnuDoradixu.Available)
        BezBledow()
    End Sub
End Class

Public Class PlanetariuszeTests
    Inherits ProgresjeBaza

    ' Solariusz, Testowa Anna: the Sun back at its radix place on 26.09.2025 22:46 CEST; Następny
    ' and Poprzedni move it a year on and back.
    <Fact>
    Public Sub SolariuszNastepnyPoprzedni()
        Dim glowne = Dane(Function(f) f.mnuSolariusz, "Testowa")
        Narysowany()
        Assert.Equal("s", lw) : Assert.Equal(2025, ysol)
        Assert.StartsWith("26.09.2025  22:4", databiez)
        Assert.True(Roznica(s1(1), sA(1)) < 0.001, "Słońce " & s1(1))
        glowne.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.StartsWith("27.09.2026", databiez)
        Assert.True(Roznica(s1(1), sA(1)) < 0.001, "Słońce " & s1(1))
        glowne.mnuPoprzedni.PerformClick() : Application.DoEvents()
        glowne.mnuPoprzedni.PerformClick() : Application.DoEvents()
        Assert.StartsWith("26.09.2024", databiez)
        BezBledow()
    End Sub

    ' Lunariusz, Demowska Barbara: the Moon back at its radix place this month of 2025; Następny
    ' moves it to the next month's return.
    <Fact>
    Public Sub LunariuszNastepny()
        Dim glowne = Dane(Function(f) f.mnuLunariusz, "Demowska")
        Narysowany()
        Assert.Equal("l", lw)
        Assert.Equal(2025, CInt(y)) : Assert.Equal(Now.Month, CInt(m))
        Assert.True(Roznica(s1(2), sA(2)) < 0.01, "Księżyc " & s1(2))
        Dim pierwszy As New Date(y, m, d)
        glowne.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.InRange((New Date(y, m, d) - pierwszy).TotalDays, 25, 30)
        Assert.True(Roznica(s1(2), sA(2)) < 0.01, "Księżyc " & s1(2))
        BezBledow()
    End Sub

    ' Planetariusz > Mars, Próbny Adam: Mars back at its radix place, the first time in 2025 or
    ' later; Następny gives the next return, with Mars there again.
    <Fact>
    Public Sub PlanetariuszMarsaNastepny()
        Dim glowne = Dane(Function(f) f.mnuPlanetaMars, "Próbny")
        Narysowany()
        Assert.Equal("planetariusz", horoskop) : Assert.Equal("5", bw)
        Assert.True(y >= 2025)
        Assert.True(Roznica(s1(5), sA(5)) < 0.01, "Mars " & s1(5))
        Dim pierwszy As New Date(y, m, d)
        glowne.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.True(New Date(y, m, d) > pierwszy.AddDays(300), "następny " & databiez)
        Assert.True(Roznica(s1(5), sA(5)) < 0.01, "Mars " & s1(5))
        BezBledow()
    End Sub

    ' Do radixu of Anna's Solariusz: the return of 26.09.2025 22:46 round her radix, its
    ' moment in the head; Następny the next return recomputed, Poprzedni back, Horoskop the return.
    <Fact>
    Public Sub SolariuszDoRadixu()
        Dim glowne = Dane(Function(f) f.mnuSolariusz, "Testowa")
        Narysowany()
        Dim ksiezyc As Double = s1(2)
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        Assert.Equal("doradixu", horoskop) : Assert.Equal(sA(1), s2(1))
        Assert.StartsWith("26.09.2025  22:46", osoba2)
        glowne.mnuNastepny.PerformClick() : Narysowany()
        Assert.StartsWith("27.09.2026  04:36", osoba2)
        Assert.True(Roznica(s1(1), sA(1)) < 0.001, "Słońce " & s1(1))
        Assert.True(Roznica(s1(2), ksiezyc) > 1, "Księżyc " & s1(2))
        glowne.mnuPoprzedni.PerformClick() : Narysowany()
        Assert.StartsWith("26.09.2025  22:46", osoba2)
        Assert.True(Roznica(s1(2), ksiezyc) < 0.001, "Księżyc " & s1(2))
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.Equal("solariusz", horoskop) : Assert.Equal(1, CInt(typ))
        Assert.StartsWith("26.09.2025  22:46", databiez)
        BezBledow()
    End Sub

    ' Do radixu of Anna's Planetariusz of Merkury: Następny gives the next return round
    ' the radix, Poprzedni the one before it again, Mercury at its radix place.
    <Fact>
    Public Sub PlanetariuszDoRadixuPoprzedni()
        Dim glowne = Dane(Function(f) f.mnuPlanetaMerkury, "Testowa")
        Narysowany()
        glowne.mnuDoradixu.PerformClick() : Narysowany()
        glowne.mnuNastepny.PerformClick() : Narysowany()
        Assert.StartsWith("19.09.2026  07:42", osoba2)
        glowne.mnuPoprzedni.PerformClick() : Narysowany()
        Assert.StartsWith("26.09.2025  12:43", osoba2)
        Assert.True(Roznica(s1(3), sA(3)) < 0.01, "Merkury " & s1(3))
        BezBledow()
    End Sub

    ' Zestaw 6 on a Solariusz chart, Demowska Barbara, moved on to 2026 by Następny: the six returns
    ' of 2026 to 2031 on the sheet.
    <Fact>
    Public Sub Zestaw6Solariuszy()
        Dim glowne = Dane(Function(f) f.mnuSolariusz, "Demowska")
        Dim wykres = Narysowany()
        Assert.StartsWith("11.03.2025", databiez)
        glowne.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.Equal(2026, ysol)
        glowne.mnuZestaw6.PerformClick()
        Dim arkusz = CType(Forma("frmZestawienie"), frmZestawienie)
        Dim koniec As Date = Date.Now.AddSeconds(60)
        Do While Not arkusz.Visible And Date.Now < koniec
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
        Assert.True(arkusz.Visible)
        Assert.Equal(2031, ysol) : Assert.Equal(2031, CInt(y))
        Assert.True(Roznica(s(1), sA(1)) < 0.001, "Słońce " & s(1))
        Assert.NotNull(bitmapa6)
        ' Closing the sheet returns to the menu and closes the chart the set started from, which
        ' otherwise lay over the data form of the next job.
        arkusz.Close() : Application.DoEvents()
        Assert.Equal("menu", horoskop) : Assert.False(wykres.Visible)
        BezBledow()
    End Sub
End Class

Public Class ProgresjePrymarneTests
    Inherits ProgresjeBaza

    ' Prymarne > Progresje Mundane, Demowska Barbara: frmProgresje opens headed by its kind and lists
    ' the primary progressions of the Sun and the Moon.
    <Fact>
    Public Sub ProgresjeMundaneListuja()
        Dane(Function(f) f.mnuProgPryRzeczywiste, "Demowska")
        Dim progresje = CType(Forma("frmProgresje"), frmProgresje)
        Assert.True(progresje.Visible)
        Assert.Equal("PROGRESJE PRYMARNE MUNDANE", progresje.lblProgresje.Text)
        progresje.chkPlaneta0.Checked = True : progresje.chkPlaneta1.Checked = True
        progresje.cmdOk.PerformClick() : Application.DoEvents()
        Assert.True(progresje.dgvTabela.Rows.Count > 10)
        Assert.StartsWith("26.03.1987", progresje.dgvTabela.Rows(0).Cells(1).Value.ToString())
        BezBledow()
    End Sub

    ' Radix of Testowa Anna, Nowy, Radix of Próbny Adam, Menu, Horoskop > Odtwórz horoskop
    ' ze spisu bieżącego, Anna's Radix entry, then Menu, Prymarne > zodiakalne for the record the data
    ' form holds: the Sun's and the Moon's table is the one of Anna picked from the list (it took the
    ' sidereal time, the moment and the declinations of Adam's chart, computed last).
    <Fact>
    Public Sub ZodiakalneOdtworzonegoRadixuJakZeSpisu()
        Dim glowne = Dane(Function(f) f.mnuRadix, "Testowa")
        Narysowany()
        Dim formularz = CType(Forma("frmDane"), frmDane)
        glowne.mnuNowy.PerformClick() : Application.DoEvents()
        Wybierz(formularz.cboOsoby, "Próbny") : formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        glowne.mnuMenu.PerformClick() : glowne.mnuSpisBiezacy.PerformClick() : Application.DoEvents()
        Wybierz(formularz.cboBiezacaPamiec, "Radix  Testowa")
        formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Dim tabela = Function(osoba As String)
                         glowne.mnuMenu.PerformClick() : glowne.mnuProgPryZodiakalne.PerformClick() : Application.DoEvents()
                         If osoba <> "" Then Wybierz(formularz.cboOsoby, osoba)
                         formularz.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
                         Dim progresje = CType(Forma("frmProgresje"), frmProgresje)
                         progresje.chkPlaneta0.Checked = True : progresje.chkPlaneta1.Checked = True
                         progresje.cmdOk.PerformClick() : Application.DoEvents()
                         Assert.True(progresje.dgvTabela.Rows.Count > 10)
                         Return String.Join(vbLf, progresje.dgvTabela.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells(1).Value & " " & w.Cells(2).Value & " " & w.Cells(3).Value))
                     End Function
        Dim odtworzone As String = tabela("")
        Assert.Equal(tabela("Testowa"), odtworzone)
        BezBledow()
    End Sub

    ' Prymarne > Progresje Mundane of Demowska Barbara in the house system picked in the data form,
    ' one promissor and the opposition only: the arc of the row with the given symbols (promissor,
    ' aspect, significator), in either of the arc column's forms.
    Private Shared Function LukOpozycji(ByVal system As String, ByVal planeta As Func(Of frmProgresje, CheckBox), ByVal symbole As String) As Double
        Start(Function(f) f.mnuProgPryRzeczywiste)
        Dim fo = CType(Forma("frmDane"), frmDane)
        Wybierz(fo.cboOsoby, "Demowska") : Wybierz(fo.cboDomy, system)
        fo.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim progresje = CType(Forma("frmProgresje"), frmProgresje)
        planeta(progresje).Checked = True : progresje.optOpozycja.Checked = True
        progresje.chkKierunekPlus.Checked = True : progresje.chkKierunekMinus.Checked = True
        progresje.cmdOk.PerformClick() : Application.DoEvents()
        Dim wiersz = progresje.dgvTabela.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(w) CStr(w.Cells(2).Value) = symbole)
        Assert.True(wiersz IsNot Nothing, system & ": brak " & symbole)
        Dim tekst As String = CStr(wiersz.Cells(3).Value).Replace(" ", "")
        progresje.Close() : Application.DoEvents()
        Dim czesci = tekst.Substring(1).Split("°"c, "'"c, Chr(34))
        Dim luk As Double = If(czesci.Length > 1, CDbl(czesci(0)) + CDbl(czesci(1)) / 60 + CDbl(czesci(2)) / 3600, CDbl(czesci(0)))
        Return If(tekst.StartsWith("-"), -luk, luk)
    End Function

    ' Koch, the Moon opposite the Ascendant is the Moon directed to the Descendant, west of
    ' the meridian: the arc from its oblique descension to the Descendant's (RAMC + 270), -29°07' as
    ' in Placidus. The oblique ascension was taken for every aspect point (-88°50').
    <Fact>
    Public Sub KochOpozycjaAscendentuToDescendent()
        Dim luk As Double = LukOpozycji("Koch", Function(p) p.chkPlaneta1, "BuM")
        Dim od As Double = rekA(2) + Math.Asin(Math.Tan(ygrekA(2) * q) * Math.Tan(bm * q)) / q
        Assert.True(Roznica(od - lcrad - 270, luk) < 0.01, "łuk " & luk)
        BezBledow()
    End Sub

    ' Alcabitius, the Sun opposite the Moon (in the quadrant from the IC to the Descendant):
    ' opposite quadrants are equally wide, so the Moon's opposition point lies opposite it in right
    ' ascension, and the arc is RA Sun - RA Moon - 180 = 34°43'. The quadrant was picked wrongly, and
    ' then the Moon's distance from the IC was taken unfolded (-39°41').
    <Fact>
    Public Sub AlcabitiusOpozycjaKsiezyca()
        Dim luk As Double = LukOpozycji("Alcabitius", Function(p) p.chkPlaneta0, "AuB")
        Assert.True(Roznica(rekA(1) - rekA(2) - 180, luk) < 0.01, "łuk " & luk)
        BezBledow()
    End Sub
End Class

Public Class KrokTranzytowTests
    Inherits ProgresjeBaza

    ' Horoskop tranzytowy, Testowa Anna, 15.12.2025 12:00 in Gdańsk: the toolbar offers the steps;
    ' "-" and Space step a day back, "5" and Space five days more, Krok five more, and the transiting
    ' Sun goes back with the date; Krok ciągły runs and stops.
    <Fact>
    Public Sub KlawiszeKrokIKrokCiagly()
        Dim glowne = Dane(Function(f) f.mnuHoroskopTranzytowy, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Gdańsk")
        Dim wykres = Narysowany()
        Assert.True(glowne.mnuKrok.Visible And glowne.mnuCiagly.Visible And glowne.mnuZmiana.Visible And glowne.mnuStopnie.Visible)
        Assert.Equal("n", okresowe)
        Dim slonce As Double = s1(1)
        Klawisz(wykres, "-"c) : Klawisz(wykres, " "c)
        Assert.Equal(14, CInt(d))
        Klawisz(wykres, "5"c) : Klawisz(wykres, " "c)
        Assert.Equal(9, CInt(d))
        glowne.mnuKrok.PerformClick() : Application.DoEvents()
        Assert.Equal("Krok: -5 dni", glowne.mnuKrok.Text)
        Assert.Equal(4, CInt(d)) : Assert.StartsWith("04.12.2025", databiez)
        Assert.True(Roznica(slonce - 11 * 1.0165, s1(1)) < 0.05, "Słońce " & s1(1))
        KrokCiagly(glowne, 2500)
        Assert.Equal("Krok ciągły", glowne.mnuCiagly.Text) : Assert.Equal(0, CInt(dyn))
        Assert.True(m = 11 Or d < 4, "data " & databiez)
        BezBledow()
    End Sub
End Class
