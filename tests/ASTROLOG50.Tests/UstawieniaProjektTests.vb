' The user settings (frmUstawienia) and the projected chart (frmProjekt).
Public Class UstawieniaProjektTests

    Public Sub New()
        ' As the program's UnhandledException handler does: under Mono the closed settings form's
        ' window still gets messages, which reach the disposed form.
        AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
        FormyProgramu.Start()
    End Sub

    ' A click as the user gives it. The settings are an MDI child of the main window, which these
    ' tests do not show, and PerformClick acts only on a visible control.
    Private Shared Sub klik(ByVal kontrolka As Control)
        kontrolka.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(kontrolka, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' A change of house system is kept by Akceptuj (domy.txt, sysd, the houses of the next chart)
    ' and dropped by Anuluj.
    <Fact>
    Public Sub SystemDomowAkceptujIAnuluj()
        Dim plikDomy As String = IO.Path.Combine(Application.StartupPath, "domy.txt")
        IO.File.WriteAllText(plikDomy, "Placidus" & vbCrLf)
        ' The settings form is shown in the main window, as the menu shows it.
        FormyProgramu.Forma("frmAstrolog").Show()
        Dim u As frmUstawienia = FormyProgramu.Forma("frmUstawienia")
        u.Show() : Application.DoEvents()
        Assert.True(u.optPlacidus.Checked)
        klik(u.optKoch)
        klik(u.cmdAkceptuj)
        Assert.Equal("Koch", IO.File.ReadAllText(plikDomy).Trim())
        Assert.Equal("Koch", sysd)
        sd = "" : y = 2025 : m = 3 : d = 1 : g = 12 : f = 0 : sc = "1" : lm = 17 : bm = 51.1 : lw = "r" : typ = 1 : unic = 1
        czasgw() : domy("")
        Assert.Equal("Koch", sd)
        u = FormyProgramu.Forma("frmUstawienia")
        u.Show() : Application.DoEvents()
        klik(u.optCampanus)
        klik(u.cmdAnuluj)
        Assert.Equal("Koch", IO.File.ReadAllText(plikDomy).Trim())
        Assert.Equal("Koch", sysd)
        IO.File.WriteAllText(plikDomy, "Placidus" & vbCrLf) : sysd = "Placidus"
    End Sub

    ' A projected chart typed in (Testowa Anna, the bodies to the minute, no houses) is saved in
    ' osoby\Projekt.txt and comes back from the list into the fields.
    <Fact>
    Public Sub ProjektZapisanyWracaZListy()
        Dim plik As String = IO.Path.Combine(Application.StartupPath, "osoby", "Projekt.txt")
        Dim dawny() As Byte = If(IO.File.Exists(plik), IO.File.ReadAllBytes(plik), New Byte() {})
        IO.File.WriteAllBytes(plik, New Byte() {})
        Try
            FormyProgramu.Komunikaty.Tytuly.Clear()
            Dim glowne As frmAstrolog = FormyProgramu.Forma("frmAstrolog")
            glowne.Show() : Application.DoEvents()
            glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
            Dim p As frmProjekt = FormyProgramu.Forma("frmProjekt")
            Assert.True(p.Visible)
            p.txtImieNazwisko.Text = "Testowa Anna" : p.txtMiejscowosc.Text = "Wrocław"
            p.txtDzien.Text = "27" : p.txtMiesiac.Text = "09" : p.txtRok.Value = 1982
            p.txtGodzina.Text = "12" : p.txtMinuty.Text = "12" : p.txtSekundy.Text = "00"
            ' The positions typed in are those the program computes for her birth.
            y = 1982 : m = 9 : d = 27 : g = 12 : f = 12 : skd = 0 : sc = "1" : lm = 17 + 2 / 60 : bm = 51 + 7 / 60
            lw = "r" : typ = 1 : bw = "*" : unic = 1 : ved = False
            czasgw() : pozycje("")
            Dim cel(12) As Double
            Dim pola = {({1, 128}), ({2, 129}), ({3, 130}), ({4, 131}), ({5, 132}), ({7, 133}), ({8, 134}), ({9, 135}), ({10, 136}), ({11, 137})}
            For Each pole In pola
                Dim dl As Double = s(pole(0)) - 360 * Int(s(pole(0)) / 360)
                Dim st As Integer = Int(dl - 30 * Int(dl / 30)), mi As Integer = Int(60 * (dl - Int(dl)))
                cel(pole(0)) = 30 * Int(dl / 30) + st + mi / 60
                CType(p.fraPlanety.Controls("lst" & pole(1) & "s"), DomainUpDown).Text = st.ToString("00")
                CType(p.fraPlanety.Controls("lst" & pole(1) & "m"), DomainUpDown).Text = mi.ToString("00")
                CType(p.fraPlanety.Controls("lst" & pole(1) & "z"), DomainUpDown).SelectedIndex = Int(dl / 30)
            Next
            p.lblPlaneta6.Checked = False : p.lblPlaneta12.Checked = False
            p.cmdZapisz.PerformClick() : Application.DoEvents()
            Assert.Equal(182, CInt(FileLen(plik)))
            Assert.Contains("ZAPIS DANYCH DO BAZY PROJEKTOWANEJ", FormyProgramu.Komunikaty.Tytuly)
            p.cmdNowy.PerformClick()
            Assert.Equal("", p.lst128z.Text)
            Dim nr As Integer = p.cboProjekt.Items.Cast(Of Object)().ToList().FindIndex(Function(o) CStr(o).Contains("Testowa Anna"))
            Assert.True(nr >= 0)
            p.cboProjekt.SelectedIndex = -1 : p.cboProjekt.SelectedIndex = nr : Application.DoEvents()
            Assert.Equal(Mid(zzod, 7, 1), p.lst128z.Text)
            Assert.Equal(Mid(ng, 2 * CInt(Int(cel(7) - 30 * Int(cel(7) / 30))) + 1, 2), p.lst133s.Text)
        Finally
            IO.File.WriteAllBytes(plik, dawny)
            ' The main window closes as the program closes it itself (wyraz1 "close"), without the
            ' question it asks the user.
            wyraz1 = "close"
            FormyProgramu.Forma("frmAstrolog").Close()
        End Try
    End Sub

    ' Demowska Barbara with her Uran, Neptun and Pluton stored, in the Znajomi list, picked in
    ' Projektowany: her record fills the fields, and saved, each body keeps the sign in its box.
    <Fact>
    Public Sub ProjektZOsobyZInnegoSpisu()
        Dim znajomi As String = IO.Path.Combine(Application.StartupPath, "osoby", "Znajomi.dat")
        Dim plik As String = IO.Path.Combine(Application.StartupPath, "osoby", "Projekt.txt")
        Dim dawny() As Byte = If(IO.File.Exists(plik), IO.File.ReadAllBytes(plik), New Byte() {})
        Dim spisy As String = IO.File.ReadAllText("Spisy.txt")
        IO.File.Copy(IO.Path.Combine(Application.StartupPath, "osoby", "Demo.dat"), znajomi, True)
        Try
            y = 1987 : m = 3 : d = 12 : g = 7 : f = 23 : skd = 34 : sc = "1" : lm = 21 + 1 / 60 : bm = 52 + 14 / 60
            lw = "r" : typ = 1 : bw = "*" : unic = 1 : ved = False
            czasgw() : pozycje("")
            Dim n As Integer = FreeFile()
            FileOpen(n, znajomi, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            FileGet(n, objO, 2) : Osoby = objO
            x0 = s(9) : wyliczpozy(9) : x0 = s(10) : wyliczpozy(10) : x0 = s(11) : wyliczpozy(11)
            Osoby.uran = plan(9) : Osoby.neptun = plan(10) : Osoby.pluton = plan(11)
            FilePut(n, Osoby, 2) : FileClose(n)
            Dim glowne As frmAstrolog = FormyProgramu.Forma("frmAstrolog")
            glowne.Show() : glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
            Dim p As frmProjekt = FormyProgramu.Forma("frmProjekt")
            p.cboSpisy.SelectedIndex = p.cboSpisy.FindStringExact("Znajomi")
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.cboOsoby, {EventArgs.Empty})
            p.cboOsoby.SelectedIndex = p.cboOsoby.FindString("Demowska") : Application.DoEvents()
            Assert.Equal("Barbara Demowska", p.txtImieNazwisko.Text)
            Dim znaki As String = p.lst135z.Text & p.lst136z.Text & p.lst137z.Text
            p.cmdZapisz.PerformClick() : Application.DoEvents()
            For j As Integer = 1 To Len(znaki)
                Assert.Equal(InStr(zzod, Mid(znaki, j, 1)), CInt(Int(s(8 + j) / 30)) + 1)
            Next
        Finally
            IO.File.WriteAllBytes(plik, dawny) : IO.File.WriteAllBytes(znajomi, New Byte() {})
            IO.File.WriteAllText("Spisy.txt", spisy)
            wyraz1 = "close"
            FormyProgramu.Forma("frmAstrolog").Close()
        End Try
    End Sub

    ' Projektowany after the radix of Demowska Barbara, who has retrograde planets: the
    ' projected chart, her radix positions typed in, marks none "R" (the radix's ka stayed).
    <Fact>
    Public Sub ProjektPoRadixieBezRetrogradacji()
        Try
            Dim glowne As frmAstrolog = FormyProgramu.Forma("frmAstrolog")
            glowne.Show() : glowne.mnuRadix.PerformClick() : Application.DoEvents()
            Dim dane As frmDane = FormyProgramu.Forma("frmDane")
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
            dane.cboOsoby.SelectedIndex = dane.cboOsoby.FindString("Demowska")
            dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
            FormyProgramu.Forma("frm1").Refresh()
            Assert.Contains(CByte(1), ka)
            glowne.mnuMenu.PerformClick() : glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
            Projektowany("Demowska Barbara")
            Assert.Equal("Projekt", nieradix)
            Assert.DoesNotContain(CByte(1), ka)
        Finally
            ' The main window closes as the program closes it itself (wyraz1 "close"), without the
            ' question it asks the user.
            wyraz1 = "close"
            FormyProgramu.Forma("frmAstrolog").Close()
        End Try
    End Sub

    ' Radix of a person picked from the list, Projektowany (positions typed, chart drawn),
    ' Menu, Radix again: the list, read again, holds the three persons once, and a pick of Demowska
    ' Barbara fills the form with her data (frmProjekt's Load had zeroed the shared osobyWczyt).
    <Fact>
    Public Sub RadixPoProjektowanymWybieraOsobe()
        Try
            Dim rozwin = GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim glowne As frmAstrolog = FormyProgramu.Forma("frmAstrolog")
            glowne.Show() : glowne.mnuRadix.PerformClick() : Application.DoEvents()
            Dim dane As frmDane = FormyProgramu.Forma("frmDane")
            rozwin.Invoke(dane.cboOsoby, {EventArgs.Empty})
            dane.cboOsoby.SelectedIndex = dane.cboOsoby.FindString("Próbny")
            dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
            glowne.mnuMenu.PerformClick() : glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
            Projektowany("Próbny Adam")
            Assert.Equal("Projekt", nieradix)
            glowne.mnuMenu.PerformClick() : glowne.mnuRadix.PerformClick() : Application.DoEvents()
            dane = FormyProgramu.Forma("frmDane")
            rozwin.Invoke(dane.cboOsoby, {EventArgs.Empty})
            Assert.Equal(3, dane.cboOsoby.Items.Count)
            dane.cboOsoby.SelectedIndex = dane.cboOsoby.FindString("Demowska")
            Assert.Equal("Demowska", Trim(dane.txtNazwisko.Text))
            Assert.Equal("Barbara", Trim(dane.txtImie.Text))
        Finally
            wyraz1 = "close"
            FormyProgramu.Forma("frmAstrolog").Close()
        End Try
    End Sub

    ' Projektowany with Uran unticked (which unticks Neptun, Pluton, Ceres and Eris), the other
    ' bodies typed in: all five are left out of the projected chart (1000), none keeps an old place.
    <Fact>
    Public Sub ProjektBezUranaPomijaDalszeCiala()
        Try
            Dim glowne As frmAstrolog = FormyProgramu.Forma("frmAstrolog")
            glowne.Show() : glowne.mnuProjektowany.PerformClick() : Application.DoEvents()
            Dim p As frmProjekt = FormyProgramu.Forma("frmProjekt")
            p.lblPlaneta9.Checked = False
            s(1) = 184 : s(2) = 100 : s(3) = 190 : s(4) = 200 : s(5) = 250 : s(7) = 220 : s(8) = 205 : s(9) = 240 : s(10) = 265 : s(11) = 205
            Projektowany("Testowa Anna")
            Assert.Equal("Projekt", nieradix)
            For Each n In {9, 10, 11, 6, 12}
                Assert.Equal(1000.0, s(n))
            Next
        Finally
            wyraz1 = "close"
            FormyProgramu.Forma("frmAstrolog").Close()
        End Try
    End Sub

    ' Projektowany: the radix positions just drawn (s) typed in whole degrees of their signs for the
    ' person, Ceres and Eris left out, then OK.
    Private Shared Sub Projektowany(ByVal osoba As String)
        Dim p As frmProjekt = FormyProgramu.Forma("frmProjekt")
        p.txtImieNazwisko.Text = osoba
        For Each pole In {({1, 128}), ({2, 129}), ({3, 130}), ({4, 131}), ({5, 132}), ({7, 133}), ({8, 134}), ({9, 135}), ({10, 136}), ({11, 137})}
            CType(p.fraPlanety.Controls("lst" & pole(1) & "s"), DomainUpDown).Text = CInt(Int(s(pole(0)) Mod 30)).ToString("00")
            CType(p.fraPlanety.Controls("lst" & pole(1) & "m"), DomainUpDown).Text = "00"
            CType(p.fraPlanety.Controls("lst" & pole(1) & "z"), DomainUpDown).SelectedIndex = Int(s(pole(0)) / 30)
        Next
        p.lblPlaneta6.Checked = False : p.lblPlaneta12.Checked = False
        p.cmdOK.PerformClick() : Application.DoEvents()
    End Sub
End Class
