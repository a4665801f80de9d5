' Repositions and rescales the panB controls from stored size arrays whenever the panel resizes,
' and turns the form's sky background image on or off as visibility changes. Each resize rebuilds
' every control's bounds and font from the karta arrays, scaled by skalaX and skalaY.
Partial Public Class frmBazy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blokuj starts True, so resizing does nothing until it is cleared.
    ''' </summary>
    Dim blokuj As Boolean = True, skalaFormy, wejscie As Boolean
    'przywracanie rozmiarow
    Dim kartaL(265), kartaW(265), kartaT(265), kartaH(265) As Integer
    Dim kartaF(265) As Single

    Private Sub panB_Resize(sender As Object, e As EventArgs) Handles panB.Resize

        ' Array order must match the slot offset: control i reads slot i+55, so txtKomentarzB
        ' (i=22) reads slot 77.
        Dim etykiety As System.Windows.Forms.Control() = {Me.lblRekordB, Me.txtRecordB, Me.lblImieB, Me.txtImieB, Me.lblNazwiskoB, Me.txtNazwiskoB, Me.lblDataB, Me.txtDataB, Me.lblCzasB, Me.txtCzasB, Me.lblPlecB, Me.txtPlecB, Me.lblMiastoB, Me.txtMiastoB, Me.lblPanstwoB, Me.txtPanstwoB, Me.lblWspolrzedneB, Me.txtDlugoscB, Me.txtSzerokoscB, Me.lblStrefaB, Me.txtStrefaB, Me.lblKomentarzB, Me.txtKomentarzB}

        If blokuj = True Then Exit Sub

        ' Unless the dark-gray background is chosen, the image is dropped during the loop and
        ' restored after it.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            panB.BackColor = Color.MidnightBlue
            panB.BackgroundImage = Nothing
        End If

        For i As Int16 = 0 To 22

            etykiety(i).Left = Me.kartaL(i + 55) * skalaX
            etykiety(i).Top = Me.kartaT(i + 55) * skalaY
            etykiety(i).Width = Me.kartaW(i + 55) * skalaX
            etykiety(i).Height = Me.kartaH(i + 55) * skalaY
            ' Font size scales by the vertical factor only. For example, a stored 10 with skalaY
            ' 1.5 gives 15.
            etykiety(i).Font = New Font(etykiety(i).Font.Name, Me.kartaF(i + 55) * skalaY, etykiety(i).Font.Style, etykiety(i).Font.Unit)

        Next

        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then panB.BackgroundImage = My.Resources.niebo_blue

    End Sub

    Private Sub frmBazy_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible = True And forma = "Bazy" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo_blue
            wejscie = False
        ElseIf (lupka = True And forma <> "Bazy" And Me.Visible = False) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If

    End Sub

    Private Sub frmBazy_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

End Class
