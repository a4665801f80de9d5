' Zegar (the clock of zegar.txt, Warszawa) after another job: its head names the
' clock, not the chart or the person the job before left (podglowka prints nieradix, then osoba1).
Public Class ZegarTests
    Inherits TranzytKontaktBaza

    ' Anna's radix from the Demo list, Menu, then Zegar.
    <Fact>
    Public Sub ZegarPoRadixieNazywaSiebie()
        Dim glowne = Start(Function(f) f.mnuRadix)
        WybierzOsobe("Testowa")
        CType(Forma("frmDane"), frmDane).cmdWykreslHoroskop.PerformClick() : Application.DoEvents()
        Narysowany()
        Assert.Equal("Anna Testowa", Trim(osoba1))
        glowne.mnuMenu.PerformClick() : Application.DoEvents()
        glowne.mnuZegary.PerformClick() : Application.DoEvents()
        Narysowany().Hide()
        Assert.Equal("Zegar astrologiczny", nieradix)
        Assert.Equal("", Trim(osoba1))
        Assert.Equal("Warszawa", mt)
    End Sub
End Class
