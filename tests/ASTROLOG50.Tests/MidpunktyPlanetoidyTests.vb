Imports System.Threading

' The chart kinds of the menus Midpunkty, Planetoidy, Astrologia Tradycyjna and Astrokartografia,
' clicked from a fresh start: a sample person picked from the Demo list of the data form, Wykreśl,
' then the form the kind asks next (a moment, a year, a period), as a user goes through them.
Public MustInherit Class WykresDemoBaza
    Inherits TranzytKontaktBaza
    Implements IDisposable

    ' The message boxes the program gave (title and text), each answered with its last button (OK
    ' or Nie), and the faults that reached the message loop.
    Protected Shared ReadOnly komunikaty As New List(Of String)
    Protected Shared ReadOnly bledy As New List(Of Exception)
    Private WithEvents odpowiedz As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private ReadOnly zapisz As ThreadExceptionEventHandler = Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then bledy.Add(e.Exception)

    Public Sub New()
        komunikaty.Clear() : bledy.Clear()
        AddHandler Application.ThreadException, zapisz
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, zapisz
        odpowiedz.Stop()
    End Sub

    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then
                Dim tekst = okno.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(p) p.FieldType Is GetType(String)).Select(Function(p) CStr(p.GetValue(okno)))
                komunikaty.Add(okno.Text & ": " & String.Join(" ", tekst))
                okno.Controls.OfType(Of Button).Last().PerformClick()
            End If
        Next
    End Sub

    Protected Shared Sub Czekaj(Optional ByVal razy As Integer = 20)
        For i As Integer = 1 To razy
            Application.DoEvents() : Thread.Sleep(20)
        Next
    End Sub

    ' The menu item, then the person picked from the Demo list (the list drops down, the entry is
    ' chosen) and Wykreśl.
    Protected Shared Sub Osoba(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal nazwisko As String)
        Wybierz(pozycja, nazwisko)
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Czekaj()
    End Sub

    Protected Shared Sub Wybierz(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal nazwisko As String)
        Start(pozycja)
        Dim dane = CType(Forma("frmDane"), frmDane)
        Assert.True(dane.Visible)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Dim nr As Integer = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(nazwisko))
        If dane.cboOsoby.SelectedIndex = nr Then dane.cboOsoby.SelectedIndex = (nr + 1) Mod dane.cboOsoby.Items.Count
        dane.cboOsoby.SelectedIndex = nr
        dane.cboOsoby.DroppedDown = False : Czekaj()
        Assert.Equal(nazwisko, dane.txtNazwisko.Text)
    End Sub

    ' The moment in the date form: Warszawa, 15.12.2025 12:00 CET.
    Protected Shared Sub Chwila()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick() : Czekaj()
    End Sub

    ' The period form with what it offers (the table of 2025), then the table of the period.
    Protected Shared Function Okres() As frmAspektyW
        Dim planety = CType(Forma("frmPlanety"), frmPlanety)
        Assert.True(planety.Visible)
        planety.cmdOk.PerformClick()
        Dim tabela = CType(Forma("frmAspektyW"), frmAspektyW)
        Dim zegar = Stopwatch.StartNew()
        While tabela.dgvTabela.Rows.Count = 0 And zegar.ElapsedMilliseconds < 30000
            Czekaj(5)
        End While
        Return tabela
    End Function

    ' The aspect of a cell of the period table: the moving body, the aspect (multiple of 30°) and
    ' the rest of the cell (the target's symbols), read back through the program's symbol strings.
    Protected Shared Function Komorka(ByVal wyraz As String, ByRef j As Integer, ByRef k As Integer) As String
        wyraz = wyraz.TrimStart(""""c, " "c)
        j = InStr(pla4, Left(wyraz, 1)) : k = InStr(kk4, Mid(wyraz, 2, 1)) - 1
        Return Mid(wyraz, 3)
    End Function

    ' Positions on a day of the period table, at noon, as the table computes them.
    Protected Shared Sub PozycjeDnia(ByVal dzien As String)
        frmAspektyW.pozycjeNa(Date.ParseExact(dzien, "dd.MM.yyyy", Nothing).AddHours(12))
    End Sub

    Protected Shared Function Odstep(ByVal a As Double, ByVal b As Double, ByVal kat As Double) As Double
        Return Math.Abs(Roznica(a, b) - kat)
    End Function

    Protected Shared Function Srodek(ByVal a As Double, ByVal b As Double) As Double
        Dim r As Double = b - a - 360 * Math.Floor((b - a + 180) / 360)
        Return a + r / 2 - 360 * Math.Floor((a + r / 2) / 360)
    End Function
End Class

' Midpunkty > Radixowe: the table of the radix midpoints at once, with no moment asked.
Public Class MidpunktyRadixoweTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub MidpunktyRadixoweRysujaTabele()
        Osoba(Function(f) f.mnuMidpunktyRad, "Demowska")
        Assert.False(CType(Forma("frmMiastaDMR"), Form).Visible)
        Narysowany()
        Assert.Equal("m", lw) : Assert.Equal("1", aw)
        ' midpunkty offers the sorting of the table once it has drawn it.
        Assert.True(My.Forms.frmAstrolog.mnuMidpunktySort.Visible)
        Assert.Empty(komunikaty) : Assert.Empty(bledy)
    End Sub

    ' A person not of the Demo list (Testowa Anna a day later): the program's Demo message, no table.
    <Fact>
    Public Sub InnaDataDajeKomunikatDemo()
        Wybierz(Function(f) f.mnuMidpunktyRad, "Testowa")
        Dim dane = CType(Forma("frmDane"), frmDane)
        dane.Data.Value = New DateTime(1982, 9, 28)
        dane.cmdWykreslHoroskop.PerformClick() : Czekaj()
        Assert.Contains(komunikaty, Function(k) k.Contains("w wersji Demo"))
        Assert.False(CType(Forma("frm1"), Form).Visible)
    End Sub
End Class

' Midpunkty > Tranzyty okresowe do midpunktów radix: the period table of the transits to the radix
' midpoints of Testowa Anna in 2025.
Public Class MidpunktyOkresoweTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub TranzytyDoMidpunktowListujaPary()
        Osoba(Function(f) f.mnuMidpunktyTra, "Testowa")
        Dim tabela = Okres()
        Assert.Equal(" DO MIDPUNKTÓW RADIXU", tabela.lblAspekt1.Text)
        Dim wiersz = tabela.dgvTabela.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value).Length = 10)
        Dim j, k As Integer
        Dim para As String = Komorka(CStr(wiersz.Cells(2).Value), j, k)
        ' The cell ends with the pair of radix bodies whose midpoint the transit reaches.
        Assert.Equal(2, para.Length)
        Dim a As Integer = InStr(pla4, Left(para, 1)), b As Integer = InStr(pla4, Right(para, 1))
        PozycjeDnia(CStr(wiersz.Cells(1).Value))
        Assert.True(Odstep(s(j), Srodek(sA(a), sA(b)), 30 * k) < 1, "tranzyt " & s(j) & " do midpunktu " & Srodek(sA(a), sA(b)))
        Assert.Empty(bledy)
    End Sub
End Class

' Midpunkty > Midpunkty tranzytowe / progresji / dyrekcji do radixu: the moment of the date form,
' the table of the aspects to the radix midpoints.
Public Class MidpunktyTranzytoweTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub MidpunktyTranzytoweDoRadixu()
        Osoba(Function(f) f.mnuMidTra, "Testowa")
        Chwila()
        Dim tabela = CType(Forma("frmMidpunkty"), frmMidpunkty)
        Assert.True(tabela.Visible)
        Assert.EndsWith("data: 15.12.2025 12:00", tabela.lblOsoba.Text)
        Dim wiersz = tabela.dgvTabela.Rows(0)
        Dim para() As String = CStr(wiersz.Cells(1).Value).Split("/"c)
        Dim j As Integer = InStr(pla4, CStr(wiersz.Cells(2).Value))
        Dim kat As Integer = CInt(CStr(wiersz.Cells(3).Value).TrimEnd("°"c))
        frmAspektyW.pozycjeNa(New Date(2025, 12, 15, 12, 0, 0))
        Assert.True(Odstep(s(j), Srodek(sA(InStr(pla4, para(0))), sA(InStr(pla4, para(1)))), kat) <= 1.5)
        ' The planet's sign (zzod4) of its position.
        Assert.Equal(Mid(zzod4, Int(s(j) / 30) + 1, 1), CStr(wiersz.Cells(5).Value))
        ' The table was made while the window loaded; no fault reached the message loop.
        Czekaj()
        Assert.Empty(bledy)
    End Sub
End Class

Public Class MidpunktyProgresjiTests
    Inherits WykresDemoBaza

    ' Secondary progressions to 15.12.2025: a day for a year, the progressed Sun 43 degrees on.
    <Fact>
    Public Sub MidpunktyProgresjiLiczaProgresje()
        Osoba(Function(f) f.mnuMidPro, "Testowa")
        Chwila()
        Dim tabela = CType(Forma("frmMidpunkty"), frmMidpunkty)
        Assert.True(tabela.Visible)
        Assert.Equal("PROGRESJE SEKUNDARNE DO MIDPUNKTÓW RADIXU", tabela.lblAspekt.Text)
        Assert.Equal(2025, CInt(ypro))
        Assert.True(tabela.dgvTabela.Rows.Count > 0)
        frmAspektyW.pozycjeNa(New Date(2025, 12, 15, 12, 0, 0))
        Assert.True(Roznica(s(1), sA(1) + 42) < 1.5, "Słońce progresywne " & s(1))
    End Sub
End Class

Public Class MidpunktyDyrekcjiTests
    Inherits WykresDemoBaza

    ' Primary directions to 15.12.2025: every body moved by the same arc, near a degree a year.
    <Fact>
    Public Sub MidpunktyDyrekcjiLiczaDyrekcje()
        Osoba(Function(f) f.mnuMidDyr, "Demowska")
        Chwila()
        Dim tabela = CType(Forma("frmMidpunkty"), frmMidpunkty)
        Assert.True(tabela.Visible)
        Assert.Equal("DYREKCJE PRYMARNE DO MIDPUNKTÓW RADIXU", tabela.lblAspekt.Text)
        Assert.True(tabela.dgvTabela.Rows.Count > 0)
        frmAspektyW.pozycjeNa(New Date(2025, 12, 15, 12, 0, 0))
        Dim luk As Double = s(1) - sA(1) - 360 * Math.Floor((s(1) - sA(1)) / 360)
        Assert.InRange(luk, 37.0, 40.0)
        Assert.True(Roznica(s(2) - sA(2), luk) < 0.001)
    End Sub
End Class

' Planetoidy > Radix: the six planetoids of Demowska Barbara round her radix.
Public Class PlanetoidyRadixTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub PlanetoidyRadixRysujaPlanetoidy()
        Osoba(Function(f) f.mnuPlanetoidyRad, "Demowska")
        Narysowany()
        Assert.Equal(2, CInt(typ))
        ' The outer ring holds the planetoids (Ceres ... Eris), the inner one radix A.
        For p As Integer = 1 To 6
            Assert.Equal(pa(p), s1(p))
        Next
        Assert.Equal(sA(1), s2(1))
        ' Chiron in March 1987 stood in Gemini.
        Assert.Equal(3, Int(s1(5) / 30) + 1)
        Assert.Equal("&RST1,", planetoidy)
        Assert.Empty(komunikaty)
    End Sub
End Class

' Planetoidy > Tranzyty planetoid: the planetoids of the moment round the radix.
Public Class TranzytyPlanetoidTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub TranzytyPlanetoidWChwili()
        Osoba(Function(f) f.mnuTranPlanetoid, "Demowska")
        Chwila()
        Narysowany()
        Assert.Equal(2, CInt(typ))
        Assert.Equal(2025, CInt(y))
        ' Chiron in December 2025 near 23° Aries, not its place of 1987.
        Assert.True(Roznica(s1(5), 23) < 3, "Chiron " & s1(5))
        Assert.Equal(sA(1), s2(1))
    End Sub
End Class

' Planetoidy > Tranzyty do planetoid: the period table of the transits to the radix planetoids.
Public Class TranzytyDoPlanetoidTests
    Inherits WykresDemoBaza

    <Fact>
    Public Sub TranzytyDoPlanetoidListujaPlanetoidy()
        Osoba(Function(f) f.mnuTrandoPlanetoid, "Demowska")
        Dim tabela = Okres()
        Assert.Equal(" DO PLANETOID RADIXU", tabela.lblAspekt1.Text)
        Dim wiersz = tabela.dgvTabela.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value).Length = 10)
        Dim j, k As Integer
        Dim cel As Integer = InStr(planetoidy, Komorka(CStr(wiersz.Cells(2).Value), j, k))
        Assert.InRange(cel, 1, 6)
        PozycjeDnia(CStr(wiersz.Cells(1).Value))
        Dim planetoida As Double = sA(Choose(cel, 6, 25, 26, 27, 17, 12))
        Assert.True(Odstep(s(j), planetoida, 30 * k) < 1, "tranzyt " & s(j) & " do " & planetoida)
    End Sub
End Class
