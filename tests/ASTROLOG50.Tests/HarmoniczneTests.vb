' Harmoniczne (natal, transit and direction charts, the periodic graphs) and Biocykle (Cykl Jonasa,
' Human Design), clicked from a fresh start and driven through the data form with a person of the
' Demo list, as the user picks it there.
Public MustInherit Class HarmoniczneBaza
    Inherits TranzytKontaktBaza

    ' The person as the user picks it from the list: the list drops down (its DropDown event loads
    ' it and selects the first entry), the entry is chosen and fills the form.
    Friend Shared Function Osoba(ByVal nazwisko As String) As frmDane
        Dim dane = CType(Forma("frmDane"), frmDane)
        GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Dim nr As Integer = dane.cboOsoby.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(nazwisko))
        If dane.cboOsoby.SelectedIndex = nr Then
            GetType(ComboBox).GetMethod("OnSelectedIndexChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dane.cboOsoby, {EventArgs.Empty})
        Else
            dane.cboOsoby.SelectedIndex = nr
        End If
        dane.cboOsoby.DroppedDown = False : Application.DoEvents()
        Assert.Equal(nazwisko, dane.txtNazwisko.Text)
        Return dane
    End Function

    ' Harmoniczne, then an item of the harmonic menu bar, a person and Wykreśl.
    Protected Shared Function Harmoniczny(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal nazwisko As String, ByVal harmoniczna As Integer) As frmAstrolog
        Dim glowne = Start(Function(f) f.mnuHarmon)
        pozycja(glowne).PerformClick() : Application.DoEvents()
        Dim dane = Osoba(nazwisko)
        dane.txtHarmon1.Value = harmoniczna
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Return glowne
    End Function
End Class

Public Class HoroskopHarmonicznyTests
    Inherits HarmoniczneBaza

    ' Horoskop harmoniczny of Testowa Anna, harmonic 2 by "< 1" (each longitude times 2): her Sun of
    ' 4°01' Libra becomes 8°02' Aries; the harmonic menu bar is written in gold as the main bars.
    <Fact>
    Public Sub HarmonicznaDwaMnozyPozycje()
        Dim glowne = Start(Function(f) f.mnuHarmon)
        Assert.Equal(Color.Gold, glowne.mnuRadixHarm.ForeColor)
        glowne.mnuRadixHarm.PerformClick() : Application.DoEvents()
        Dim dane = Osoba("Testowa")
        dane.txtHarmon1.Value = 2
        dane.optPrzez.PerformClick()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.Equal("h", lw)
        Assert.Equal("Harmoniczna", nieradix)
        Assert.True(Roznica(s(1), 2 * sAhar(1)) < 0.0001, "Słońce " & s(1))
        Assert.True(Roznica(s(1), 8.03) < 0.1, "Słońce " & s(1))
        wykres.Hide()
    End Sub
End Class

Public Class TranzytowyHarmonicznyTests
    Inherits HarmoniczneBaza

    ' Tranzytowy horoskop harmoniczny of Próbny Adam, harmonic 2: the moment is asked (Warszawa,
    ' 15.12.2025 12:00), then radix and transits are folded into 0-180°: the transit Sun of 263.7°
    ' lies at 83.7°.
    <Fact>
    Public Sub TranzytyHarmoniczneLiczaChwile()
        Harmoniczny(Function(f) f.mnuTranHarm, "Próbny", 2)
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        Assert.True(dmr.Visible)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal("Tranzyty harmoniczne", nieradix)
        Assert.Equal(2, CInt(typ))
        Assert.True(Roznica(sA(1), sAhar(1) Mod 180) < 0.0001, "Słońce radix " & sA(1))
        Assert.True(Roznica(sB(1), 83.7) < 1, "Słońce tranzytowe " & sB(1))
        wykres.Hide()
    End Sub

    ' The same by "< 1" (each longitude times 2): the head names the harmonic transits, not the
    ' Radix the person's pick left (the transit Sun of 263.7° lies at 167.4°); the transit cusps 1
    ' and 10 are its Asc and MC, and a radix without houses stays without them.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TranzytyHarmoniczneRazyNazywajaWykres(ByVal bezDomow As Boolean)
        Dim glowne = Start(Function(f) f.mnuHarmon)
        glowne.mnuTranHarm.PerformClick() : Application.DoEvents()
        Dim dane = Osoba("Próbny")
        dane.txtHarmon1.Value = 2
        dane.optPrzez.PerformClick()
        dane.cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim dmr = CType(Forma("frmMiastaDMR"), frmMiastaDMR)
        dmr.txtMiasto.Text = "Warszawa" : dmr.txtDlugStopien.Value = 21 : dmr.txtDlugMinuty.Value = 1
        dmr.txtSzerStopien.Value = 52 : dmr.txtSzerMinuty.Value = 13 : dmr.txtStrefa.Text = "1"
        dmr.Data.Value = New DateTime(2025, 12, 15) : UstawCzas(dmr.Czas, New DateTime(2025, 12, 15, 12, 0, 0))
        If bezDomow Then bezdomA = "t"
        dmr.cmdOK.PerformClick()
        Dim wykres = Narysowany()
        Assert.Equal("Tranzyty harmoniczne", nieradix)
        Assert.True(Roznica(s(1), 167.4) < 1, "Słońce tranzytowe " & s(1))
        Assert.True(Roznica(x(1), s(13)) + Roznica(x(10), s(14)) < 0.0001, "Asc " & x(1) & ", MC " & x(10))
        Assert.Equal(bezDomow, bezdomA = "t")
        wykres.Hide()
    End Sub
End Class

Public Class DyrekcjaHarmonicznaTests
    Inherits HarmoniczneBaza

    ' Dyrekcyjny prymarny horoskop harmoniczny of Testowa Anna, harmonic 2: the direction date is
    ' asked (15.12.2025); every point moves by one degree a year of life (43.2° for the Sun) and
    ' is folded into 0-180°, so the outer ring differs from the natal one.
    <Fact>
    Public Sub DyrekcjaPytaODateIPrzesuwaPozycje()
        Harmoniczny(Function(f) f.mnuDyrekPryHarm, "Testowa", 2)
        Dim dmrp = CType(Forma("frmDMRP"), frmDMRP)
        Assert.True(dmrp.Visible)
        dmrp.Data.Value = New DateTime(2025, 12, 15)
        dmrp.cmdOK.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.Equal("Dyrekcje harmoniczne", nieradix)
        Dim luk As Double = (New DateTime(2025, 12, 15) - New DateTime(1982, 9, 27, 10, 12, 0)).TotalDays / 365.2422
        Assert.True(Roznica(sB(1), (sAhar(1) + luk) Mod 180) < 0.01, "Słońce dyrekcyjne " & sB(1) & ", łuk " & luk)
        Assert.True(Roznica(sB(1), sA(1)) > 40, "Słońce natalne " & sA(1))
        wykres.Hide()
    End Sub
End Class

Public Class OkresoweHarmoniczneTests
    Inherits HarmoniczneBaza

    ' The options form of a periodic harmonic kind, its graphic presentation over 12 years from the
    ' year it offers, then OK: frm1 draws the curves of the chosen planets (from Jupiter on) over
    ' those years.
    Private Shared Sub Wykres(ByVal pozycja As Func(Of frmAstrolog, ToolStripMenuItem), ByVal nazwisko As String)
        Harmoniczny(pozycja, nazwisko, 2)
        Dim h = CType(Forma("frmHarmontra"), frmHarmontra)
        Assert.True(h.Visible)
        h.optPrezentacjaGraficzna.Checked = True : h.optPrezentacjaGraficzna.PerformClick()
        h.opt12letni.Checked = True : h.opt12letni.PerformClick()
        Dim rok As Integer = h.DataP.Value.Year
        h.cmdOk.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal(rok, CInt(ytd))
        Assert.Equal(rok + 11, CInt(yk))
        Assert.Equal(7, CInt(pew))
        Dim krzywa = Enumerable.Range(0, 577).Select(Function(o) t(pew, o)).ToList()
        Assert.True(krzywa.Max() - krzywa.Min() > 10, "Jowisz " & krzywa.Min() & " - " & krzywa.Max())
    End Sub

    <Fact>
    Public Sub OkresoweTranzytyHarmoniczneRysujaKrzywe()
        Wykres(Function(f) f.mnuTranOkresHarm, "Testowa")
        Assert.Equal("t", lw)
    End Sub

    <Fact>
    Public Sub OkresoweDyrekcjeHarmoniczneRysujaKrzywe()
        Wykres(Function(f) f.mnuDyrekOkresPryHarm, "Próbny")
        Assert.Equal("j", lw)
    End Sub
End Class

Public Class CyklJonasaTests
    Inherits HarmoniczneBaza

    ' Biocykle > Cykl Jonasa of Testowa Anna: the year 2025 of the days on which the Moon stands to
    ' the Sun as at her birth; the table ends at the first such day of the next year. Następny and
    ' Poprzedni step a year.
    <Fact>
    Public Sub CyklJonasaSzukaKataUrodzeniaIKrokuje()
        Dim glowne = Start(Function(f) f.mnuJonas)
        Osoba("Testowa").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim wykres = Narysowany()
        Assert.Equal("jonas", odkryj)
        Assert.Equal(2025, CInt(yp))
        Dim kat As Double = (sA(2) - sA(1) + 360) Mod 360
        Assert.True(Math.Abs((s(2) - s(1) + 360) Mod 360 - kat) < 0.1, "kąt " & (s(2) - s(1)) & " zamiast " & kat)
        Assert.Equal(2026, CInt(y)) : Assert.Equal(1, CInt(m))
        glowne.mnuNastepny.PerformClick() : Application.DoEvents()
        Assert.Equal(2026, CInt(yp)) : Assert.Equal(2027, CInt(y))
        glowne.mnuPoprzedni.PerformClick() : Application.DoEvents()
        Assert.Equal(2025, CInt(yp)) : Assert.Equal(2026, CInt(y))
        wykres.Hide()
    End Sub
End Class

Public Class HumanDesignTests
    Inherits HarmoniczneBaza

    ' Biocykle > Human Design of Demowska Barbara: her birth (Sun 351.1°, gate 22) and the design
    ' moment 88° of the Sun earlier (15.12.1986, Sun 263.1°, gate 11) fill the two tables.
    <Fact>
    Public Sub HumanDesignLiczyBramyUrodzeniaIWcielenia()
        Start(Function(f) f.mnuBiorezonans)
        Osoba("Demowska").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim hd = CType(Forma("frmBiorezonans"), frmBiorezonans)
        Assert.True(hd.Visible)
        Assert.StartsWith("12.03.1987", hd.lblData.Text)
        Assert.StartsWith("15.12.1986", hd.lblDataW.Text)
        Assert.Equal("22", Trim(hd.dgvTabela2.Rows(0).Cells(3).Value.ToString()))
        Assert.Equal("11", Trim(hd.dgvTabela1.Rows(0).Cells(3).Value.ToString()))
        Assert.Contains("22", hd.txtBramy.Text)
        hd.Hide()
    End Sub

    ' Demowska's throat centre is defined and joined to the solar plexus (gates 12 and 22)
    ' with the sacral centre open, so her type is Manifestor.
    <Fact>
    Public Sub HumanDesignRozpoznajeManifestora()
        Start(Function(f) f.mnuBiorezonans)
        Osoba("Demowska").cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Dim hd = CType(Forma("frmBiorezonans"), frmBiorezonans)
        Assert.Equal("MANIFESTOR", hd.txtTyp.Text)
        hd.Hide()
    End Sub
End Class
