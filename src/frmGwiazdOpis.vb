Partial Public Class frmGwiazdOpis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Description of the fixed stars placed on the radix (gwiazda(i), chosen in frmGwiazdy133):
    ''' name, constellation, magnitude, ecliptic place and the radix bodies each one touches.
    ''' While it is open foremka is "GwiazdOpis", which the chart commands test to close it.
    ''' </summary>
    Private Sub frmGwiazdOpis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        foremka = "GwiazdOpis"
        Dim opis As String = ""
        For i As Short = 1 To 135
            If Not gwiazda(i) Then Continue For
            opis &= Trim(Mid(gw1, 17 * i - 16, 17)) & " (" & Trim(Mid(gw2, 4 * i - 3, 4)) & ", " & Trim(Mid(gw3, 9 * i - 8, 9)) & ")  " & frmEfemerydy.pozycja(gwiazZod(i)) & vbCrLf
            For h As Short = 1 To 17
                If sA(h) >= 1000 Then Continue For
                Dim odl As Double = Math.Abs(sA(h) - gwiazZod(i)) : If odl > 180 Then odl = 360 - odl
                For r As Short = 0 To 6
                    If Math.Abs(odl - 30 * r) < 1 Then opis &= "   " & Trim(Mid(planetyy, 7 * h - 6, 7)) & " " & (30 * r).ToString & "°" & vbCrLf
                Next
            Next
            opis &= vbCrLf
        Next
        txtOpis.Text = opis
    End Sub

    Private Sub frmGwiazdOpis_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        foremka = ""
    End Sub
End Class
