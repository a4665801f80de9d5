''' <summary>
''' The strip of frmAstropas standing on the right of the map when orient is on (frm1_Activated):
''' the same labels and drawing, stacked.
''' </summary>
Public Class frmAstropasH
    Inherits frmAstropas

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ClientSize = New Size(270, 738)
        lblMapa.SetBounds(0, 2, 270, 20) : lblPołożenie.SetBounds(0, 24, 270, 20) : lblCzas.SetBounds(0, 46, 270, 20)
        lblMiasta1.SetBounds(0, 70, 270, 220) : lblMiasta2.SetBounds(0, 292, 270, 220) : lblMiasta3.SetBounds(0, 514, 270, 220)
        lblDomy.SetBounds(0, 70, 270, 220) : lblKolko.SetBounds(0, 292, 270, 220) : lblPlanety.SetBounds(0, 514, 270, 220)
        MyBase.OnLoad(e)
    End Sub

End Class
