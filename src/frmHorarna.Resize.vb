' Rescales the controls inside the form's group boxes whenever one of them is resized. It uses
' each control's base position, size and font size from the karta arrays, multiplied by the scale
' factors skalaX and skalaY. Each frame owns a fixed, contiguous block of slots, and the order of
' controls in its local array must match that block. Nothing is rescaled while blokuj is True, so
' the base values must be filled before it is cleared. The code also swaps the sky background on
' visibility changes and fills the country field from the country list.
Option Explicit On

Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    Dim wejscie As Boolean
    Dim blokuj As Boolean = True
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Indices run from 0 to 265. Slots 16–27 belong to fraDaneOsob, 28–50 to fraDaneMiast, 51–52
    ''' to fraMiasto and 53–56 to fraWładztwo.
    ''' </summary>
    Dim kartaL(265), kartaW(265), kartaT(265), kartaH(265) As Integer  'tablice współrzędnych wszystkich obrazów ekranowych aplikacji
    Dim kartaF(265) As Single  'rozmiary czcionek
    ' bazowe położenie, rozmiar i czcionka lblKomunikat, zapamiętane przy pierwszym Resize
    Dim komBaza As Boolean
    Dim komL As Integer, komT As Integer, komW As Integer, komH As Integer
    Dim komF As Single

    Private Sub fraDaneMiast_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDaneMiast.Resize
        Dim kontrolki As Control()
        kontrolki = New System.Windows.Forms.Control() {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, _
        txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, lblStrefa, txtStrefa, txtCzasStrefowy, lblTablica, txtTablica, fraKomunikat, cboPanstwo, cmdInfo}
        ' Control b maps to slot b + 28, so the 23 controls fill slots 28 to 50. For example, a
        ' base Left of 100 with skalaX 1.5 gives Left 150.
        If blokuj = False Then
            For b As Short = 0 To 22
                kontrolki(b).Left = CInt(kartaL(b + 28) * skalaX)
                kontrolki(b).Top = CInt(kartaT(b + 28) * skalaY)
                kontrolki(b).Width = CInt(kartaW(b + 28) * skalaX)
                kontrolki(b).Height = CInt(kartaH(b + 28) * skalaY)
                kontrolki(b).Font = New System.Drawing.Font(kontrolki(b).Font.Name, kartaF(b + 28) * skalaY, kontrolki(b).Font.Style, kontrolki(b).Font.Unit)
            Next
            ' Done after the loop so these three boxes take their neighbours' scaled heights
            ' rather than their own slot values, keeping each row even.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If
    End Sub

    Private Sub fraDaneOsob_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDaneOsob.Resize
        Dim kontrolki As Control()
        kontrolki = New System.Windows.Forms.Control() {lblPytanie, txtPytanie, chkRadix, lblCzas_Miejsce, lblData, Data, DzienTygodnia, lblCzas, cmdCzasZegarowy, Czas, lblDomy, cboDomy}
        If blokuj = False Then
            ' Twelve controls, mapped to slots 16 to 27.
            For b As Short = 0 To 11
                kontrolki(b).Left = CInt(kartaL(b + 16) * skalaX)
                kontrolki(b).Top = CInt(kartaT(b + 16) * skalaY)
                kontrolki(b).Width = CInt(kartaW(b + 16) * skalaX)
                kontrolki(b).Height = CInt(kartaH(b + 16) * skalaY)
                kontrolki(b).Font = New System.Drawing.Font(kontrolki(b).Font.Name, kartaF(b + 16) * skalaY, kontrolki(b).Font.Style, kontrolki(b).Font.Unit)
            Next
        End If
    End Sub

    Private Sub fraWładztwo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraWładztwo.Resize
        Dim kontrolki As Control()
        kontrolki = New System.Windows.Forms.Control() {optTradycyjne, optPodwojne, optPojedyncze, optWłasne}
        If blokuj = False Then
            For b As Short = 0 To 3
                kontrolki(b).Left = CInt(kartaL(b + 53) * skalaX)
                kontrolki(b).Top = CInt(kartaT(b + 53) * skalaY)
                kontrolki(b).Width = CInt(kartaW(b + 53) * skalaX)
                kontrolki(b).Height = CInt(kartaH(b + 53) * skalaY)
                kontrolki(b).Font = New System.Drawing.Font(kontrolki(b).Font.Name, kartaF(b + 53) * skalaY, kontrolki(b).Font.Style, kontrolki(b).Font.Unit)
            Next
        End If
    End Sub

    Private Sub fraMiasto_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraMiasto.Resize
        Dim kontrolki As Control()
        kontrolki = New System.Windows.Forms.Control() {optPolskie, optZagraniczne}
        If blokuj = False Then
            For b As Short = 0 To 1
                kontrolki(b).Left = CInt(kartaL(b + 51) * skalaX)
                kontrolki(b).Top = CInt(kartaT(b + 51) * skalaY)
                kontrolki(b).Width = CInt(kartaW(b + 51) * skalaX)
                kontrolki(b).Height = CInt(kartaH(b + 51) * skalaY)
                kontrolki(b).Font = New System.Drawing.Font(kontrolki(b).Font.Name, kartaF(b + 51) * skalaY, kontrolki(b).Font.Style, kontrolki(b).Font.Unit)
            Next
        End If
    End Sub

    Private Sub frmHorarna_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VB binds And tighter than Or, and neither operator short-circuits. The sky image is set
        ' only when this form is shown as Horarna and the chosen background is not the dark grey
        ' 64,64,64.
        If Me.Visible = True And forma = "Horarna" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo3
            wejscie = False
        ElseIf lupka = True And forma <> "Horarna" And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub frmHorarna_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Stores the lupka state at the moment the form loses focus.
        skalaFormy = lupka
    End Sub

    Private Sub cboPanstwo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPanstwo.SelectedIndexChanged
        Dim b As Integer
        ' For USA and Canada entries, the name is cut off before a hyphen. In "USA - Texas" the
        ' hyphen is at position 5, so Left(text, 3) gives "USA". Each later hyphen overwrites the
        ' earlier result, and with no hyphen txtPanstwo keeps its previous text.
        If Microsoft.VisualBasic.Left(cboPanstwo.Text, 3) = "USA" Or Microsoft.VisualBasic.Left(cboPanstwo.Text, 6) = "Canada" Then
            For b = 1 To Len(cboPanstwo.Text)
                If Mid(cboPanstwo.Text, b, 1) = "-" Then txtPanstwo.Text = Microsoft.VisualBasic.Left(cboPanstwo.Text, b - 2)
            Next
        Else
            txtPanstwo.Text = cboPanstwo.Text
        End If
        ptw = Trim(txtPanstwo.Text)
        ' Puts the list behind the text box and unlocks the degree and minute boxes, so
        ' coordinates can be typed starting with degrees of longitude.
        cboPanstwo.SendToBack()
        txtDlugStopien.ReadOnly = False
        txtDlugMinuty.ReadOnly = False
        txtSzerStopien.ReadOnly = False
        txtSzerMinuty.ReadOnly = False
        txtDlugStopien.Focus()
    End Sub

    Private Sub fraKomunikat_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraKomunikat.Resize
        If blokuj = False Then
            ' The label's geometry is captured once, on the first unlocked resize, so later
            ' resizes scale from that base instead of compounding on already scaled values.
            If Not komBaza Then
                komL = lblKomunikat.Left : komT = lblKomunikat.Top
                komW = lblKomunikat.Width : komH = lblKomunikat.Height : komF = lblKomunikat.Font.Size
                komBaza = True
            End If
            lblKomunikat.Left = komL * skalaX
            lblKomunikat.Top = komT * skalaY
            lblKomunikat.Width = komW * skalaX
            lblKomunikat.Height = komH * skalaY
            lblKomunikat.Font = New System.Drawing.Font(lblKomunikat.Font.Name, komF * skalaY, lblKomunikat.Font.Style, lblKomunikat.Font.Unit)
        End If
    End Sub
End Class
