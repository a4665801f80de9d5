' Scales the form's layout from stored per-control geometry, and switches the sky background on or
' off as the form is shown or hidden. Resizing does nothing until blokuj is cleared, and the 12
' zodiac option buttons read layout records 37 to 48.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    Dim blokuj As Boolean = True, skalaFormy, wejscie As Boolean
#Region "Konfiguracja formularza"
    ''' <summary>
    ''' Parallel arrays with 266 slots each, holding left, width, top, height and font size for one
    ''' control per index.
    ''' </summary>
    Dim kartaL(265), kartaW(265), kartaT(265), kartaH(265) As Integer, kartaF(265) As Single

    Private Sub fraZnaki_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraZnaki.Resize
        ' Array order matters: control i takes layout record i + 37.
        Dim wekKontrolki(11) As Control
        wekKontrolki(0) = optBaran
        wekKontrolki(1) = optByk
        wekKontrolki(2) = optBliźnięta
        wekKontrolki(3) = optRak
        wekKontrolki(4) = optLew
        wekKontrolki(5) = optPanna
        wekKontrolki(6) = optWaga
        wekKontrolki(7) = optSkorpion
        wekKontrolki(8) = optStrzelec
        wekKontrolki(9) = optKoziorożec
        wekKontrolki(10) = optWodnik
        wekKontrolki(11) = optRyby
        If blokuj = False Then
            For i As Int16 = 0 To 11
                ' For example, a stored left of 100 with skalaX at 1.5 gives 150.
                wekKontrolki(i).Left = kartaL(i + 37) * skalaX
                wekKontrolki(i).Top = kartaT(i + 37) * skalaY
                wekKontrolki(i).Width = kartaW(i + 37) * skalaX
                wekKontrolki(i).Height = kartaH(i + 37) * skalaY
                ' The font is rebuilt each time, and its size is scaled by skalaY only.
                wekKontrolki(i).Font = New Font(wekKontrolki(i).Font.Name, kartaF(i + 37) * skalaY, wekKontrolki(i).Font.Style, wekKontrolki(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub frmElekcja_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And forma = "Elekcja" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo
            wejscie = False
        ElseIf (lupka And forma <> "Elekcja" And Me.Visible = False) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub frmElekcja_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    Private Sub frmElekcja_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        elekrok = 0
        ' This assigns a comparison: liczSekundy becomes True only when iDruk(31) equals 1.
        liczSekundy = iDruk(31) = 1
    End Sub
#End Region
End Class
