Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Private Sub mnuInstrukcja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInstrukcja.Click

        ' Relative batch name resolves against the working directory, and Shell returns without
        ' waiting for the script to finish.
        Call Shell("help.bat", AppWinStyle.MinimizedFocus)
    End Sub


    Private Sub mnuRenrivel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenrivel.Click

        Call Shell("zrodla.bat", AppWinStyle.MinimizedFocus)
    End Sub
    Private Sub mnuInnyAspekt_Click(sender As Object, e As EventArgs) Handles mnuInnyAspekt.Click
        ' frm1 first: under Mono a child window's Hide while this window is hidden is lost.
        frm1.Hide()
        Me.Hide()
        wpiszPodtytuł()
        frmSzukanie.Show()
        ' This window is shown again after the search window opens.
        MyBase.Show()
    End Sub
End Class
