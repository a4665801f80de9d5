Partial Public Class frmZestawienie
    Inherits System.Windows.Forms.Form

    Private Sub frmZestawienie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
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

End Class
