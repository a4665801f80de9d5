Imports System.Globalization
Imports System.Threading

' Windows under Mono: the horary form's Load runs once, a screen copy is a free window, the
' world map lies where the pointer reads it, Koniec shows the archive form.
Public Class MonoOknaTests
    ' Answers each message box with its button and counts the boxes shown.
    Private Shared ReadOnly komunikaty As New HashSet(Of Form)
    Private WithEvents odpowiedz As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private Sub odpowiedz_Tick(sender As Object, e As EventArgs) Handles odpowiedz.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then komunikaty.Add(okno) : okno.Controls.OfType(Of Button).First().PerformClick()
        Next
    End Sub
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        If Not sprawdz Then DataFilesTests.DaneObok() : Roboczy.porownaj() : sprawdz = True
        My.Forms.frmAstrolog.Show() : My.Forms.frmAstrolog.Timer1.Stop()
        skalaX = 1 : skalaY = 1 : skalaF = 1
    End Sub

    Private Shared Sub Czekaj()
        For i As Integer = 1 To 20
            Application.DoEvents() : Thread.Sleep(20)
        Next
        My.Forms.frmAstrolog.Timer1.Stop()
    End Sub

    ' Horoskop > Horarny with a rulership other than the traditional one: the suggestion shows once.
    <Fact>
    Public Sub HorarnySuggestsTheTraditionalRulershipOnce()
        iDruk(9) = 1 : komunikaty.Clear()
        My.Forms.frmAstrolog.mnuHorarny.PerformClick() : Czekaj()
        Assert.True(My.Forms.frmHorarna.IsMdiChild)
        Assert.Equal(1, komunikaty.Count)
        My.Forms.frmHorarna.Hide()
    End Sub

    ' Kopia of the Moon phases table: the copy is a free window beside the table, an MDI child.
    <Fact>
    Public Sub KopiaIsAFreeWindow()
        lpzac = 0 : kopiuj = True : iDruk(36) = 0
        Dim tabela As frmFazy = My.Forms.frmFazy
        tabela.Show() : Czekaj()
        Assert.True(tabela.IsMdiChild)
        horoskop = "fazy" : odkryj = "fazy"
        My.Forms.frmAstrolog.mnuKopia.PerformClick() : Czekaj()
        Dim kopia1 As frmFazy = Application.OpenForms.OfType(Of frmFazy)().Single(Function(f) f IsNot tabela)
        Assert.False(kopia1.IsMdiChild)
        Assert.True(kopia1.Visible)
        Assert.StartsWith(kopia.ToString & "   ", kopia1.Text)
        kopia1.Hide() : tabela.Hide()
    End Sub

    ' Astrokartografia, Świat: the map is drawn at its offset (67, 60), where astroMove
    ' reads the pointer (x1 = 321 for 0°), so the meridian of 0° lies at 67 + 7 + 321 (Testowa Anna).
    <Fact>
    Public Sub WorldMapLiesWherePointerReadsIt()
        y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "1" : lm = 17 + 2 / 60 : bm = 51 + 7 / 60
        lw = "v" : horoskop = "astrokar" : astromapa = "Świat" : unic = 1 : sd = "Placidus" : tlo = 1 : orient = False : drukuj = False
        czasgw() : domy("") : pozycje("")
        Using bmp As New Bitmap(1000, 600), gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
            glowka2(gr)
            Dim ciemne As Integer = 0
            For wiersz As Integer = 100 To 440
                If bmp.GetPixel(67 + 7 + 321, wiersz).GetBrightness() < 0.5 Then ciemne += 1
            Next
            Assert.True(ciemne > 100, ciemne.ToString)
        End Using
    End Sub

    ' Koniec, answered that the data are to be archived first: the archive form shows in the main
    ' window (it faded out with the main window) and lists the data folders to copy.
    <Fact>
    Public Sub KoniecZArchiwizacjaPokazujeArchiwum()
        komunikaty.Clear() : wyrazOpa = ""
        ' As at the end of the main window's fade-in, which the test does not wait for.
        My.Forms.frmAstrolog.menuAstrolog2.Enabled = True
        My.Forms.frmAstrolog.mnuExit.PerformClick() : Czekaj()
        Assert.Equal(1, komunikaty.Count)
        Dim archiwum As frmBackup = My.Forms.frmBackup
        Assert.True(archiwum.Visible And archiwum.IsMdiChild)
        Assert.Equal(1.0, My.Forms.frmAstrolog.Opacity)
        Assert.Equal("backup", wyrazOpa)
        Assert.Contains("Osoby", archiwum.lstFoldery.CheckedItems.Cast(Of String))
        archiwum.Hide() : wyrazOpa = ""
    End Sub
End Class

' Derywacja, Horoskop, Derywacja: the dialog, shown again, lies in front of the chart.
Public Class DerywacjaPonownieTests
    Inherits EfemerydyBaza

    <Fact>
    Public Sub DrugaDerywacjaPrzedWykresem()
        RadixAnny()
        Dim radix() As Double = xx1.Clone()
        Dim glowne = CType(Forma("frmAstrolog"), frmAstrolog)
        Dim fo = CType(Forma("frmDerywacje"), frmDerywacje)
        For Each numer As Integer In {7, 4}
            glowne.mnuDerywacja.PerformClick()
            Assert.Equal(fo.BackColor.ToArgb(), NaEkranie(fo).ToArgb())
            fo.cboDom.SelectedIndex = numer - 1 : fo.cmdOK.PerformClick()
            Narysowany()
            Assert.Equal(radix(numer), xx1(1))
            glowne.mnuHoroskop.PerformClick() : Narysowany()
        Next
    End Sub
End Class

' Progresje > Sekundarne > Horoskop progresywny, Zmień krok twice: the dialog, shown again, lies in
' front of the chart, and its OK gives the toolbar back.
Public Class ZmianaKrokuPonownieTests
    Inherits ProgresjeBaza

    <Fact>
    Public Sub DrugaZmianaKrokuPrzedWykresem()
        Dim glowne = Dane(Function(f) f.mnuHorProgSek, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Białystok")
        Narysowany()
        Dim fo = CType(Forma("frmRamka"), frmRamka)
        For Each krok As Integer In {2, 3}
            glowne.mnuZmiana.PerformClick()
            Assert.Equal(fo.BackColor.ToArgb(), NaEkranie(fo).ToArgb())
            fo.nudKrok.Value = krok : fo.cmdOK.PerformClick() : Application.DoEvents()
        Next
        Assert.Equal("Krok: 3 mies.", glowne.mnuKrok.Text)
        Assert.True(glowne.mnuMenu.Enabled)
        BezBledow()
    End Sub
End Class

' Tranzyty > Horoskop tranzytowy, Wybór planet twice: the dialog, shown again, lies in front of
' the chart, and its OK draws the chart with the planets kept.
Public Class WyborPlanetPonownieTests
    Inherits ProgresjeBaza

    <Fact>
    Public Sub DrugiWyborPlanetPrzedWykresem()
        Dim glowne = Dane(Function(f) f.mnuHoroskopTranzytowy, "Testowa")
        Data(New DateTime(2025, 12, 15, 12, 0, 0), "Warszawa")
        Narysowany()
        Dim fo = CType(Forma("frmDynam"), frmDynam)
        For Each planeta As Integer In {10, 9}
            glowne.mnuWyborPlanet.PerformClick()
            Assert.Equal(fo.BackColor.ToArgb(), NaEkranie(fo.lblDynam).ToArgb())
            fo.lstPlanety.SetItemChecked(planeta - 1, False) : fo.cmdOK.PerformClick() : Narysowany()
        Next
        Assert.False(WybranaPlaneta(tpd, 9) Or WybranaPlaneta(tpd, 10))
        Assert.True(glowne.mnuMenu.Enabled)
        BezBledow()
    End Sub
End Class

' Dyrekcje prymarne > Horoskop dyrekcyjny, Wektor twice: the dialog, shown again, lies in front of
' the chart, and its OK draws the chart with the new arc.
Public Class WektorPonownieTests
    Inherits ProgresjeBaza

    <Fact>
    Public Sub DrugiWektorPrzedWykresem()
        Dim glowne = Dane(Function(f) f.mnuHorDyrekPry, "Próbny")
        Data(New DateTime(2025, 6, 15, 12, 0, 0), "Kraków")
        Narysowany()
        Dim fo = CType(Forma("frmWektor"), frmWektor)
        For Each luk As Decimal In {1.5D, 2D}
            glowne.mnuWektor.PerformClick()
            Assert.Equal(fo.BackColor.ToArgb(), NaEkranie(fo).ToArgb())
            fo.nudWektor.Value = luk : fo.cmdOK.PerformClick() : Narysowany()
        Next
        Assert.Equal(2.0F, iws)
        BezBledow()
    End Sub
End Class
