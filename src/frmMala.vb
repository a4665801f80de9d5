Partial Public Class frmMala
    Inherits System.Windows.Forms.Form

    ' One screen copy in a free window. mnuKopia raises kopia before Show and stores the copy's
    ' bitmap in bitmapka(kopia - 1) right after, so the number is kept here and the picture is
    ' taken when the window first paints.
    Friend nr As Integer

    Private Sub frmMala_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = New System.Drawing.Icon(Application.StartupPath & "/Astrolog.ico")
        If nr = 0 Then nr = kopia
    End Sub

    Private Sub picKopia_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picKopia.Paint
        If picKopia.Image Is Nothing And nr > 0 And nr <= 32 AndAlso bitmapka(nr - 1) IsNot Nothing Then picKopia.Image = bitmapka(nr - 1)
    End Sub

End Class

' frmKopie is the former name of frmMala (znajdzSkale sizes it under forma "Kopie"). The copy
' leaves forma as it is: mnuKopia names the copy after the chart (sciezkaPDF, forma "Frm1")
' once this window is shown.
Partial Public Class frmKopie
    Inherits frmMala
End Class
