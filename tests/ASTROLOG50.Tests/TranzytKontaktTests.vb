Imports System.Globalization
Imports System.Threading

' Tranzyty > Horoskop tranzytowy, Horoskop > Kontaktowy > Po krótszym łuku and the plain Zegar,
' clicked from a fresh start and driven through their forms to the chart drawn in frm1. Each job
' has its class, so that each starts from the program's start.
Public MustInherit Class TranzytKontaktBaza
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        DataFilesTests.DaneObok()
    End Sub

    Protected Shared Function Forma(ByVal nazwa As String) As Form
        Dim mp As Type = GetType(frmAstrolog).Assembly.GetType("ASTROLOG_5._0.My.MyProject")
        Dim formy As Object = mp.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Return CType(formy.GetType().GetProperty(nazwa).GetValue(formy), Form)
    End Function

    ' A time set in the time box of the date form (frmMiastaDMR). Its Czas_ValueChanged takes a
    ' change of one minute across the hour (59 to 00) or of one hour across midnight as a step of
    ' the box's arrows and carries it on, and the box opens on the clock's time: at a clock's minute
    ' 59, 12:00 set at once became 13:00. The time goes through 12:30 of its day first, which is no
    ' such step from any time, nor to any.
    Protected Shared Sub UstawCzas(ByVal czas As DateTimePicker, ByVal chwila As DateTime)
        czas.Value = chwila.Date.AddHours(12).AddMinutes(30) : czas.Value = chwila
    End Sub

    Protected Shared Function Roznica(ByVal a As Double, ByVal b As Double) As Double
        Dim r As Double = Math.Abs(a - b) Mod 360
        Return Math.Min(r, 360 - r)
    End Function

    ' The main window after its start, then the menu item clicked.
    Protected Shared Function Start(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem)) As frmAstrolog
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        glowne.Show()
        Dim zegar = Stopwatch.StartNew()
        While Not Deklar.sprawdz And zegar.ElapsedMilliseconds < 30000
            Application.DoEvents() : Thread.Sleep(10)
        End While
        pozycja(glowne).PerformClick() : Application.DoEvents()
        Return glowne
    End Function

    ' A person of the Demo list picked in the data form, as the user picks it.
    Protected Shared Sub WybierzOsobe(ByVal nazwisko As String)
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Dim i As Integer = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(nazwisko))
        ' The loaded list stands on its first person already: a click on it picks it again.
        If dane.cboOsoby.SelectedIndex = i Then
            GetType(ComboBox).GetMethod("OnSelectedIndexChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Else
            dane.cboOsoby.SelectedIndex = i
        End If
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
    End Sub

    ' An entry of a list picked as the user picks it: the list drops down (its DropDown event loads
    ' it), the entry starting with the text is chosen (another one first if it is already shown).
    Protected Shared Sub Wybierz(ByVal lista As ComboBox, ByVal poczatek As String)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {EventArgs.Empty})
        Dim i As Integer = lista.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(poczatek))
        If lista.SelectedIndex = i Then lista.SelectedIndex = (i + 1) Mod lista.Items.Count
        lista.SelectedIndex = i
        lista.DroppedDown = False : Application.DoEvents()
    End Sub

    Protected Shared Function Narysowany() As frm1
        Dim f = CType(Forma("frm1"), frm1)
        Assert.True(f.Visible)
        f.Refresh() : Application.DoEvents()
        Return f
    End Function

    ' The colour the screen shows at a point of a control: a window left by a closed form lies over
    ' it as a black rectangle.
    Protected Shared Function NaEkranie(ByVal kontrolka As Control) As Color
        Application.DoEvents() : Thread.Sleep(300) : Application.DoEvents()
        Using bmp As New Bitmap(1, 1), gr As Graphics = Graphics.FromImage(bmp)
            gr.CopyFromScreen(kontrolka.PointToScreen(New Point(kontrolka.Width \ 2, kontrolka.Height \ 2)), Point.Empty, New Size(1, 1))
            Return bmp.GetPixel(0, 0)
        End Using
    End Function
End Class

Public Class HoroskopTranzytowyTests
    Inherits TranzytKontaktBaza

    ' Testowa Anna typed into the data form, Wykreśl, then 15.12.2025 12:00 CET in Warszawa: radix A
    ' in the inner ring (s2), the planets of that moment in the outer one (s1).
    <Fact>
    Public Sub HoroskopTranzytowyRysujeRadixITranzyty()
        Start(Function(f) f.mnuHoroskopTranzytowy)
        Dim dane = CType(Forma("frmDane"), frmDane)
        dane.txtImie.Text = "Anna" : dane.txtNazwisko.Text = "Testowa"
        dane.Data.Value = New DateTime(1982, 9, 27) : dane.Czas.Value = New DateTime(1982, 9, 27, 12, 12, 0)
        dane.txtMiasto.Text = "Wrocław" : dane.txtPanstwo.Text = "Polska"
        dane.txtDlugStopien.Value = 17 : dane.txtDlugMinuty.Value = 2 : dane.txtWE.Text = "E"
        dane.txtSzerStopien.Value = 51 : dane.txtSzerMinuty.Value = 7 : dane.txtNS.Text = "N"
        dane.txtStrefa.Text = "1" : dane.cboDomy.Text = "Placidus"
        lm = 17 + 2 / 60 : bm = 51 + 7 / 60
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal(2, CInt(typ))
        Assert.Equal("Tranzyty", nieradix)
        Assert.Equal(1982, CInt(yyA))
        Assert.Equal(sA(1), s2(1))
        Assert.True(Roznica(s1(1), 263.7) < 1, "Słońce tranzytowe " & s1(1))
        wykres.Hide()
    End Sub

End Class

Public Class KontaktPunktyTests
    Inherits TranzytKontaktBaza

    ' Demowska Barbara as A and Próbny Adam as B through the memory panel, Wykreśl, Kraków as the
    ' place: every point drawn is the middle of the shorter arc between A's and B's (kontakt).
    <Fact>
    Public Sub KontaktowyRysujePunktyKontaktu()
        Start(Function(f) f.mnuPoKrotszymLuku)
        Dim dane = CType(Forma("frmDane"), frmDane)
        For Each osoba As String() In {({"A", "Demowska"}), ({"B", "Próbny"})}
            If osoba(0) = "B" Then dane.optPamiecB.Checked = True
            Wybierz(dane.cboOsoby, osoba(1))
            dane.cmdWprowadzDane.PerformClick() : Application.DoEvents()
        Next
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim miasta = CType(Forma("frmMiasta"), frmMiasta)
        Assert.True(miasta.Visible)
        miasta.cboMiasta.Text = "Kraków" : miasta.cmdOK.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.Equal("k", lw)
        Assert.Equal("Kraków", mt)
        For k As Integer = 1 To 5
            Dim srodek As Double = (sA(k) + sB(k)) / 2
            If Math.Abs(sA(k) - sB(k)) > 180 Then srodek += 180
            Assert.True(Roznica(s1(k), srodek) < 0.01, "punkt " & k & ": " & s1(k) & " zamiast " & srodek)
        Next
        wykres.Hide()
    End Sub

End Class

Public Class ZegarMiejsceTests
    Inherits TranzytKontaktBaza

    ' Zegar: the chart of the present moment (year 2025) in the town kept in zegar.txt.
    <Fact>
    Public Sub ZegarCzytaMiejsceIChwile()
        Start(Function(f) f.mnuZegary)
        Dim wykres = Narysowany()
        Assert.Equal("Warszawa", mt)
        Assert.Equal(2025, CInt(y))
        Assert.Equal(Now.Month, CInt(m))
        Assert.True(Math.Abs(lm - (21 + 1 / 60)) < 0.000001, "długość " & lm)
        Assert.StartsWith(Format(Now.Day, "00") & "." & Format(Now.Month, "00") & ".2025", databiez)
        wykres.Hide()
    End Sub
End Class

' Krok ciągły on a transit chart steps on, date after date, until Zatrzymaj (it
' stepped once and then stood still).
Public Class KrokCiaglyTranzytowTests
    Inherits ProgresjeBaza

    ' Testowa Anna's transits for 21.03.2025 in Gdańsk, Krok ciągły for 4.5 s: a day a second.
    <Fact>
    Public Sub KrokCiaglyIdzieDzienPoDniu()
        Dim glowne = Dane(Function(f) f.mnuHoroskopTranzytowy, "Testowa")
        Data(New DateTime(2025, 3, 21, 12, 0, 0), "Gdańsk")
        Narysowany()
        Dim przed As New Date(2025, m, d)
        KrokCiagly(glowne, 4500)
        Assert.True((New Date(2025, m, d) - przed).Days >= 3, przed & " - " & databiez)
        BezBledow()
    End Sub
End Class
