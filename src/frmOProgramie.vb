Partial Public Class frmOProgramie
    Inherits System.Windows.Forms.Form

    ' About box (Pomoc - Informacja o programie). mnuAbout leaves the menu and its orbit panel in
    ' place, which an MDI child would stand behind: the box is a window of its own over the main one.
    Private Sub frmOProgramie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = frmAstrolog
        forma = "Oprogramie"
        lblWersja.Text = "wersja " & My.Application.Info.Version.ToString
        Left = frmAstrolog.Left + Math.Max(0, (frmAstrolog.Width - Width) \ 2)
        Top = frmAstrolog.Top + Math.Max(0, (frmAstrolog.Height - Height) \ 2)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
