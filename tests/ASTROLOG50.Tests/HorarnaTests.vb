Imports System.Globalization
Imports System.Threading

' Horoskop > Horarny: the horary form (frmHorarna) draws the horary chart on frm1, in 2025.
Public Class HorarnaTests
    Implements IDisposable

    ' Answers each message box with its button and keeps its title.
    Private Shared ReadOnly komunikaty As New List(Of String)
    Private WithEvents odpowiedz As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then komunikaty.Add(okno.Text) : okno.Controls.OfType(Of Button).First().PerformClick()
        Next
    End Sub

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        DataFilesTests.DaneObok() : Roboczy.porownaj() : sprawdz = True
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each okno As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) Not TypeOf o Is frmAstrolog).ToList()
            okno.Hide()
        Next
        forma = Nothing : odkryj = Nothing
    End Sub

    Private Shared Sub Czekaj()
        For i As Integer = 1 To 20
            Application.DoEvents() : Thread.Sleep(20)
        Next
        My.Forms.frmAstrolog.Timer1.Stop()
    End Sub

    ' A question asked on 15.06.2025 14:00 in Wrocław, picked from the town list: Wykreśl Horoskop
    ' computes and draws the chart on frm1.
    <Fact>
    Public Sub WykreslDrawsHoraryChart()
        iDruk(9) = 0 : komunikaty.Clear()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        hor.txtPytanie.Text = "Czy dostanę tę pracę?"
        hor.Data.Value = New Date(2025, 6, 15) : hor.Czas.Value = New Date(2025, 6, 15, 14, 0, 0)
        hor.cboMiasta.Focus()
        hor.cboMiasta.DroppedDown = True : Czekaj() : hor.cboMiasta.DroppedDown = False
        Dim wroclaw As Integer = hor.cboMiasta.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString.StartsWith("Wrocław"))
        hor.cboMiasta.Text = hor.cboMiasta.Items(wroclaw).ToString : Czekaj()
        hor.cmdWykreslHoroskop.PerformClick() : Czekaj()
        ' No error box (Błąd nr 91 from frm1's Paint), and the Sun of 15.06.2025 stands at 24° Gemini.
        Assert.Empty(komunikaty)
        Assert.True(My.Forms.frm1.Visible)
        Assert.InRange(s(1), 84.0, 85.0)
    End Sub

    ' Aspekty on frm1 after the chart: the aspect table searches the applying dates of each
    ' pair (Sun-Mercury too, whose step rate is their synodic period) and draws with no error box.
    <Fact>
    Public Sub AspektyDrawsHoraryAspectTable()
        WykreslDrawsHoraryChart()
        My.Forms.frmAstrolog.mnuAspekty.PerformClick() : Czekaj()
        Assert.Empty(komunikaty)
        Assert.Equal("aspektyHor", odkryj)
        Assert.Equal(0, konty)
    End Sub

    ' Gdańsk 15.12.2025 23:18 as the run's first chart: "ocena siły wg Lilly" of the planets
    ' (druk0.prn, column 49) are those of this chart with the rulership table read at the start
    ' (single, with Ceres and Eris). Each row's mutual reception reads the signs of the rows below it
    ' too, which were 0 (an empty second rulership) before the fix: Sun, Mercury, Venus, Mars, Saturn
    ' and Uranus had 5 too many, the Moon 5 by sign instead of 4 by exaltation with Uranus.
    <Fact>
    Public Sub OcenaSilyPierwszegoWykresu()
        iDruk(9) = 0
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        hor.txtPytanie.Text = "Czy dostanę tę pracę?"
        hor.Data.Value = New Date(2025, 12, 15) : hor.Czas.Value = New Date(2025, 12, 15, 12, 30, 0)
        hor.Czas.Value = New Date(2025, 12, 15, 23, 18, 0)
        hor.cboMiasta.DroppedDown = True : Czekaj() : hor.cboMiasta.DroppedDown = False
        hor.cboMiasta.Text = hor.cboMiasta.Items.Cast(Of Object).First(Function(o) o.ToString.StartsWith("Gdańsk")).ToString : Czekaj()
        hor.cmdWykreslHoroskop.PerformClick() : Czekaj()
        My.Forms.frm1.Refresh() : Czekaj()
        Dim oceny As New List(Of Integer)
        Using plik As New IO.FileStream(IO.Path.Combine(Application.StartupPath, "druk0.prn"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), czytnik As New IO.StreamReader(plik, Text.Encoding.Default)
            For Each w As String() In czytnik.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(z) z.Split(","c))
                If w(0) = "print" AndAlso w(2) = "Arial" AndAlso Val(w(3)) = 8.5 AndAlso Val(w(8)) = 343 Then oceny.Add(CInt(w(1).Replace("~", "")))
            Next
        End Using
        Assert.Equal({0, 5, -4, -3, 4, 13, 13, 11, 2, 18, 4, -2}, oceny.Take(12))
    End Sub

    ' 5.11.2025 12:00 in Wrocław with the Egyptian terms: the Sun at 13° Scorpio is in Mercury's
    ' term (11° to 19°), Venus's ends at 11° (it was taken up to 15°).
    <Fact>
    Public Sub SkorpionWTermachEgipskich()
        Dim bylo As Boolean = terEgip
        terEgip = True
        Try
            My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
            Dim hor As frmHorarna = My.Forms.frmHorarna
            hor.txtPytanie.Text = "Czy dostanę tę pracę?"
            hor.Data.Value = New Date(2025, 11, 5) : hor.Czas.Value = New Date(2025, 11, 5, 12, 0, 0)
            hor.cboMiasta.DroppedDown = True : Czekaj() : hor.cboMiasta.DroppedDown = False
            hor.cboMiasta.Text = hor.cboMiasta.Items.Cast(Of Object).First(Function(o) o.ToString.StartsWith("Wrocław")).ToString : Czekaj()
            hor.cmdWykreslHoroskop.PerformClick() : Czekaj()
            Assert.InRange(s(1), 221.0, 225.0)
            Dim ho = CType(GetType(frmHorarna).GetField("ho", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(hor), Integer())
            Assert.Equal(3, ho(1))
        Finally
            terEgip = bylo
        End Try
    End Sub

    ' A town typed into the list (no "[n]" at its end) and Enter: no entry is picked and the form
    ' goes on (an ArgumentException before); a pick from the list then fills the place.
    <Fact>
    Public Sub EnterPoWpisanymMiescie()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        Dim klawisz = Sub(znak As Char) GetType(ComboBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(hor.cboMiasta, {New KeyPressEventArgs(znak)})
        klawisz("G"c) : hor.cboMiasta.Text = "Gdańsk" : klawisz(ChrW(13)) : Czekaj()
        hor.cboMiasta.Text = hor.cboMiasta.Items.Cast(Of Object).First(Function(o) o.ToString.StartsWith("Gdańsk")).ToString : Czekaj()
        Assert.Equal({"Gdańsk", "18"}, {hor.txtMiasto.Text, hor.txtDlugStopien.Text})
    End Sub

    ' 29.02.2024 picked in the date picker: the form keeps its year 2025, so the day becomes the
    ' 28th (New Date(2025, 2, 29) threw before).
    <Fact>
    Public Sub DzienPrzestepnyWKalendarzu()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        hor.Data.Value = New Date(2024, 2, 29) : Czekaj()
        Assert.Equal(New Date(2025, 2, 28), hor.Data.Value.Date)
    End Sub

    ' The message frame resized twice at the scale 1.5: the label takes its designer top 14 and
    ' font 12 times the scale each time (they were scaled again, the font from the label's top).
    <Fact>
    Public Sub KomunikatSkalowanyOdBazy()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        Dim bylo As Single() = {skalaX, skalaY}
        skalaX = 1.5 : skalaY = 1.5
        Try
            hor.fraKomunikat.Width += 10 : hor.fraKomunikat.Width += 10
            Assert.Equal({21.0F, 18.0F}, {hor.lblKomunikat.Top, hor.lblKomunikat.Font.Size})
        Finally
            skalaX = bylo(0) : skalaY = bylo(1) : hor.fraKomunikat.Width -= 20
        End Try
    End Sub

    ' With seconds counted, a second stepped back from 1.01.2025 00:00:00 (the picker shows
    ' 00:00:59) beeps and stays at 00:00:00 (it went to 00:00:59 before).
    <Fact>
    Public Sub CofniecieSekundyONowyRok()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Dim hor As frmHorarna = My.Forms.frmHorarna
        Dim bylo As Boolean = liczSekundy
        liczSekundy = True
        ' The pickers take a change of one unit as a step: the values in between are no step.
        Try
            hor.Data.Value = New Date(2025, 6, 15) : hor.Data.Value = New Date(2025, 1, 1)
            hor.Czas.Value = New Date(2025, 1, 1, 12, 30, 30) : hor.Czas.Value = New Date(2025, 1, 1, 0, 0, 0) : Czekaj()
            hor.Czas.Value = New Date(2025, 1, 1, 0, 0, 59) : Czekaj()
            Assert.Equal(New Date(2025, 1, 1, 0, 0, 0), hor.Data.Value.Date + hor.Czas.Value.TimeOfDay)
        Finally
            liczSekundy = bylo
            hor.Data.Value = New Date(2025, 6, 15) : hor.Czas.Value = New Date(2025, 6, 15, 12, 30, 30) : Czekaj()
        End Try
    End Sub
End Class
