' The chart toolbar's dialogs, opened again over the chart in the same run, lie in
' front of it.

' Horoskop > Horarny (Gdańsk, 15.12.2025 12:00), Wybór aspektów, OK (the aspect table), Horoskop,
' Wybór aspektów: the aspect choice, shown again, lies in front of the chart.
Public Class WyborAspektowPonownieTests
    Inherits EfemerydyBaza

    <Fact>
    Public Sub DrugiWyborAspektowPrzedWykresem()
        ' The traditional rulership, set after the start has read the settings: no suggestion box.
        Dim glowne = Start(Function(f)
                               iDruk(9) = 0
                               Return f.mnuHorarny
                           End Function)
        Dim hor = CType(Forma("frmHorarna"), frmHorarna)
        hor.txtPytanie.Text = "Czy dostanę tę pracę?"
        hor.Data.Value = New Date(2025, 12, 15) : hor.Czas.Value = New Date(2025, 12, 15, 12, 0, 0)
        Wybierz(hor.cboMiasta, "Gdańsk")
        hor.cmdWykreslHoroskop.PerformClick() : Narysowany()
        Dim fo = CType(Forma("frmHorPlan"), frmHorPlan)
        For i As Integer = 1 To 2
            glowne.mnuWyborAspektow.PerformClick()
            Assert.Equal(fo.BackColor.ToArgb(), NaEkranie(fo).ToArgb())
            fo.cmdOK.PerformClick() : Narysowany()
            Assert.Equal("aspektyHor", odkryj)
            glowne.mnuHoroskop.PerformClick() : Narysowany()
        Next
    End Sub

    ' The lot L of 15.12.2025 23:18 in Gdańsk (Asc + Sun - Moon, a night chart) stays 06°55' Scorpio
    ' after Wybór aspektów, OK (the table ASPEKTY HORARNE) and Horoskop: the table's searches
    ' compute the lot of other moments.
    <Fact>
    Public Sub LosPoTabeliAspektow()
        Dim glowne = Start(Function(f)
                               iDruk(9) = 0
                               Return f.mnuHorarny
                           End Function)
        Dim hor = CType(Forma("frmHorarna"), frmHorarna)
        hor.txtPytanie.Text = "Czy dostanę tę pracę?"
        ' The time goes through 12:30: the form starts at the clock's time, and from hour 0 it takes
        ' a step to 23 h for an hour back, to the day before.
        hor.Data.Value = New Date(2025, 12, 15) : hor.Czas.Value = New Date(2025, 12, 15, 12, 30, 0)
        hor.Czas.Value = New Date(2025, 12, 15, 23, 18, 0)
        Wybierz(hor.cboMiasta, "Gdańsk")
        hor.cmdWykreslHoroskop.PerformClick() : Narysowany()
        Assert.InRange(s(0), 216.9, 216.95)
        glowne.mnuWyborAspektow.PerformClick()
        CType(Forma("frmHorPlan"), frmHorPlan).cmdOK.PerformClick() : Narysowany()
        glowne.mnuHoroskop.PerformClick() : Narysowany()
        Assert.InRange(s(0), 216.9, 216.95)
    End Sub

    ' The same chart drawn again after the aspect table: the wheel's point 18, the south node
    ' (glyph "3"), stays opposite the north node at 13°01' Virgo, as on the first drawing, and not
    ' on the lot L, which the table of positions reads in slot 18.
    <Fact>
    Public Sub WezelPoludniowyPoTabeliAspektow()
        LosPoTabeliAspektow()
        Assert.True(Roznica(s1(18), s1(15) + 180) < 0.01, "Węzeł południowy " & s1(18))
    End Sub
End Class
