' Lays out two control groups by scaling stored layout tables and swaps the form's background
' image when the form is shown or hidden. Each Resize handler pairs its control array, by
' position, with a fixed index range of the kartaL, kartaT, kartaW, kartaH and kartaF tables. The
' scale factors skalaX and skalaY and the blokuj flag are shared with the rest of the class.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    Private Sub fraWarunki_Resize(sender As Object, e As EventArgs) Handles fraWarunki.Resize
        Dim kontrolki() As Control
        ' Position k in this array takes table entry k+47, so the 36 controls cover entries 47 to
        ' 82 and their order must match the tables.
        kontrolki = New Control() {fraPlaneta, fraDom, fraAspekty, fraZodiak, fraPlaneta2, lblData1, txtData1,
            lblData2, txtData2, lblCzas1, txtCzas1, lblCzas2, txtCzas2, lblEkliptyka1, txtEkliptykaStopnie1, lblStopnie1, txtEkliptykaMinuty1, lblMinuty1, txtEkliptykaZnak1,
            lblEkliptyka2, txtEkliptykaStopnie2, lblStopnie2, txtEkliptykaMinuty2, lblMinuty2, txtEkliptykaZnak2, lblImie1, txtImie1, lblNazwisko1, txtNazwisko1, lblMiasto1, txtMiasto1, lblPanstwo1, txtPanstwo1, lblPlec1, txtPlec1, cmdSzukaj}
        ' While blokuj is True, no control is moved, resized or refonted.
        If blokuj = True Then Exit Sub
        For i = 47 To 82
            kontrolki(i - 47).Left = kartaL(i) * skalaX
            kontrolki(i - 47).Top = kartaT(i) * skalaY
            kontrolki(i - 47).Width = kartaW(i) * skalaX
            kontrolki(i - 47).Height = kartaH(i) * skalaY
            ' Font size scales by skalaY alone, so for example kartaF(i) = 8 with skalaY = 1.5
            ' gives 12, keeping the font name, style and unit.
            kontrolki(i - 47).Font = New Font(kontrolki(i - 47).Font.Name, kartaF(i) * skalaY, kontrolki(i - 47).Font.Style, kontrolki(i - 47).Font.Unit)
        Next
    End Sub

    Private Sub panMiasta_Resize(sender As Object, e As EventArgs) Handles panMiasta.Resize
        Dim kontrolki() As Control
        ' The 78 controls here map to entries 83 to 160 by the same rule, position k taking entry
        ' k+83.
        kontrolki = New Control() {lblRecord, txtRecord, lblImie, txtImie, lblNazwisko, txtNazwisko, lblData, txtData, lblPlec, txtPlec, lblMiasto, txtMiejscowosc, lblPanstwo, txtPanstwo,
            lblWspolrzedne, txtWspolrzedne, txtStrefa,
            lblKomentarz, txtKomentarz, lblPlanety, lblPozycje, lblDomy, lblPlaneta1, txtPlaneta1, lblPlaneta2, txtPlaneta2, lblPlaneta3, txtPlaneta3, lblPlaneta4, txtPlaneta4, lblPlaneta5, txtPlaneta5, lblPlaneta6, txtPlaneta6, lblPlaneta7, txtPlaneta7, lblPlaneta8, txtPlaneta8, lblPlaneta9, txtPlaneta9, lblPlaneta10, txtPlaneta10, lblPlaneta11, txtPlaneta11,
            lblPlaneta12, txtPlaneta12, lblPlaneta13, txtPlaneta13, lblPlaneta14, txtPlaneta14, lblPlaneta15, txtPlaneta15, lblDom1, txtDom1, lblDom2, txtDom2, lblDom3, txtDom3, lblDom4, txtDom4, lblDom5, txtDom5, lblDom6, txtDom6,
            lblDom7, txtDom7, lblDom8, txtDom8, lblDom9, txtDom9, lblDom10, txtDom10, lblDom11, txtDom11, lblDom12, txtDom12, lblSystem, cboDomy}
        If blokuj = True Then Exit Sub
        For i = 83 To 160
            kontrolki(i - 83).Left = kartaL(i) * skalaX
            kontrolki(i - 83).Top = kartaT(i) * skalaY
            kontrolki(i - 83).Width = kartaW(i) * skalaX
            kontrolki(i - 83).Height = kartaH(i) * skalaY
            kontrolki(i - 83).Font = New Font(kontrolki(i - 83).Font.Name, kartaF(i) * skalaY, kontrolki(i - 83).Font.Style, kontrolki(i - 83).Font.Unit)
        Next
    End Sub

    Private Sub frmOsoby_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

        ' Each time the form loses activation, the current lupka value is copied into skalaFormy.
        skalaFormy = lupka

    End Sub

    Private Sub frmOsoby_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And forma = "Osoby" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo
            wejscie = False
            Exit Sub
        End If
        ' And binds tighter than Or, so a background of 64,64,64 alone clears the image, whatever
        ' lupka, forma and visibility are.
        If lupka = True And forma <> "Osoby" And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

End Class
