Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Private Sub mnuKonwersja_Click(sender As Object, e As EventArgs) Handles mnuKonwersja.Click
        Cursor = Cursors.WaitCursor
        konwertuj267()
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuSprawdzSpisy_Click(sender As Object, e As EventArgs) Handles mnuSprawdzSpisy.Click
        Cursor = Cursors.WaitCursor
        konwertuj269()
        Cursor = Cursors.Default
    End Sub

    Private Sub frmAstrolog_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Not while InitializeComponent sizes the window: the child forms are not made then. Only
        ' maximized (lupka), as frm1_Resize: otherwise each form keeps its own size, and under Mono
        ' a late report of an earlier size of this window would cut the chart to it.
        If Visible And Not blokResize And WindowState = FormWindowState.Maximized Then znajdzSkale()
    End Sub

    Private Sub mnuPersona_Click(sender As Object, e As EventArgs) Handles mnuPersonaKsiężyc.Click, mnuPersonaMerkury.Click,
        mnuPersonaWenus.Click, mnuPersonaMars.Click, mnuPersonaCeres.Click, mnuPersonaJowisz.Click, mnuPersonaSaturn.Click,
        mnuPersonaUran.Click, mnuPersonaNeptun.Click, mnuPersonaPluton.Click, mnuPersonaEris.Click
        ' bewu is the body's number as wpiszPodtytuł reads it: Księżyc 2 ... Ceres 6 ... Eris 12.
        bewu = CStr(Array.IndexOf(New Object() {Nothing, Nothing, mnuPersonaKsiężyc, mnuPersonaMerkury, mnuPersonaWenus,
            mnuPersonaMars, mnuPersonaCeres, mnuPersonaJowisz, mnuPersonaSaturn, mnuPersonaUran, mnuPersonaNeptun,
            mnuPersonaPluton, mnuPersonaEris}, sender))
        lw = "f" : aw = "4" : odkryj = "" : typ = 1
        horoskop = "persona" : nieradix = "Persona" : blokspis = False
        wpiszPodtytuł()
        frm1.Hide()
        menuForm.Hide()
        Me.Hide()
        frmDane.Show()
        Me.Show()
    End Sub
End Class
