Partial Public Class frmOProgramie
    Inherits System.Windows.Forms.Form

    ' About box (Pomoc - Informacja o programie).
    Private Sub frmOProgramie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Oprogramie"
        lblWersja.Text = "wersja " & My.Application.Info.Version.ToString
        Left = Math.Max(0, (frmAstrolog.ClientSize.Width - Width) \ 2)
        Top = Math.Max(0, (frmAstrolog.ClientSize.Height - Height) \ 2)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
