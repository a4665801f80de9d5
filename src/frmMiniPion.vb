' One handler serves all 32 boxes: it maps the clicked box to a copy number, ignores copies not
' yet made, stores it in kopiaAkt and opens a new frmMala for it.
Partial Public Class frmMiniPion
    Inherits System.Windows.Forms.Form

    ' Thumbnails of the screen copies (mnuKopia puts copy n into pic(n - 1)); a click opens that
    ' copy in frmMala.
    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        pic0.Click, pic1.Click, pic2.Click, pic3.Click, pic4.Click, pic5.Click, pic6.Click, pic7.Click,
        pic8.Click, pic9.Click, pic10.Click, pic11.Click, pic12.Click, pic13.Click, pic14.Click, pic15.Click,
        pic16.Click, pic17.Click, pic18.Click, pic19.Click, pic20.Click, pic21.Click, pic22.Click, pic23.Click,
        pic24.Click, pic25.Click, pic26.Click, pic27.Click, pic28.Click, pic29.Click, pic30.Click, pic31.Click
        ' Mid from position 4 skips "pic", so pic7 gives copy 8; renaming a box breaks this.
        Dim nr As Integer = CInt(Mid(CType(sender, PictureBox).Name, 4)) + 1
        If nr > kopia Or bitmapka(nr - 1) Is Nothing Then Exit Sub
        kopiaAkt = CByte(nr)
        Dim fo As New frmMala With {.nr = nr}
        fo.Text = nr.ToString & "   " & kopiaHor(nr)
        fo.Show()
    End Sub

End Class
