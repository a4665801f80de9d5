' Shows the sky image while visible as the current form, clears it when hidden under lupka or on
' the 64, 64, 64 background, and notes lupka on deactivation.
Partial Class frmProjekt
    Inherits System.Windows.Forms.Form

    Private Sub frmProjekt_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And forma = "Projekt" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo4
            wejscie = False
        ElseIf lupka = True And forma <> "Projekt" And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub
    Private Sub frmProjekt_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Records the magnifier setting as it was when focus left.
        skalaFormy = lupka
    End Sub
End Class
