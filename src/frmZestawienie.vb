Partial Public Class frmZestawienie
    Inherits System.Windows.Forms.Form

    ' The sheet is a window of its own with its frame (its copy skips the frame, as frmLupa's does):
    ' steruj hides the main window before it shows the sheet at the end of a set.
    Private Sub frmZestawienie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        forma = "Zestawienie"
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' The pictures a set (Zestaw) kept in bitmapa1 to bitmapa6; frmLupa.mnuWybrane fills the
        ' boxes itself after Show.
        Dim obrazy() As Bitmap = {bitmapa1, bitmapa2, bitmapa3, bitmapa4, bitmapa5, bitmapa6}
        Dim ramki() As PictureBox = {Pic1, Pic2, Pic3, Pic4, Pic5, Pic6}
        For i As Short = 0 To 5
            If obrazy(i) IsNot Nothing Then ramki(i).Image = New Bitmap(obrazy(i), 397, 270)
        Next
    End Sub

    ' Closing the sheet that ended a set brings back the main window with its menu, as
    ' mnuMenuHarm returns to it; the chart a set of returns started from (Zest6) is closed, as
    ' Menu closes it, so it no longer lies over the forms of the next job.
    Private Sub frmZestawienie_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If frmAstrolog.Visible Then Exit Sub
        frm1.Close()
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO"
        frmMenuShow()
        forma = Nothing
        horoskop = "menu"
        frmAstrolog.Show()
        wczytajMenu(1)
    End Sub

End Class
