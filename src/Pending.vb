' Pending.vb: what the open issues have not yet written, declared so that the build is green.
' Each entry names the issue that replaces it; the issue that writes a part removes its entries.

' issue #3
Partial Module Proced
    Public Sub tabela3(ByVal graph As Graphics)
    End Sub
    Public Sub figuryPlanetarneMale(ByVal graph As Graphics)
    End Sub
    Public Sub drukSpisu(ByVal graph As Graphics)
    End Sub
End Module
' issue #11
Partial Public Class frmArabskie
    Inherits System.Windows.Forms.Form
    Friend WithEvents colASpekt10 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt11 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt14 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt15 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt13 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt17 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt9 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblFormuła As Label
    Friend WithEvents lblLegenda As Label
    Friend WithEvents lblNocne As Label
    Friend WithEvents lblOrb As Label
    Friend WithEvents lblOsoba As Label
End Class
' issue #12
Partial Public Class frmZegar
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmAstrokanM
    Inherits System.Windows.Forms.Form
    Friend WithEvents lstLinia As ListBox
End Class
' issue #12
Partial Public Class frmAstrokanC
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmRektyfikacja
    Inherits System.Windows.Forms.Form
    Public Sub rysujKolko()
    End Sub
End Class
' issue #12
Partial Public Class frmDerywacje
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmDynam
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmWektor
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmObiekty
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form
    Public Sub WypełnijTabelke()
    End Sub
End Class
' issue #13
Partial Public Class frmFormularz
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmBarwy
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmBackup
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmMiastapol
    Inherits System.Windows.Forms.Form
    Friend WithEvents txtRecord As TextBox
End Class
' issue #13
Partial Public Class frmMala
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmKopie
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmMiniPoziom
    Inherits System.Windows.Forms.Form
    Friend WithEvents pic0 As PictureBox
    Friend WithEvents pic1 As PictureBox
    Friend WithEvents pic10 As PictureBox
    Friend WithEvents pic11 As PictureBox
    Friend WithEvents pic12 As PictureBox
    Friend WithEvents pic13 As PictureBox
    Friend WithEvents pic14 As PictureBox
    Friend WithEvents pic15 As PictureBox
    Friend WithEvents pic16 As PictureBox
    Friend WithEvents pic17 As PictureBox
    Friend WithEvents pic18 As PictureBox
    Friend WithEvents pic19 As PictureBox
    Friend WithEvents pic2 As PictureBox
    Friend WithEvents pic20 As PictureBox
    Friend WithEvents pic21 As PictureBox
    Friend WithEvents pic22 As PictureBox
    Friend WithEvents pic23 As PictureBox
    Friend WithEvents pic24 As PictureBox
    Friend WithEvents pic25 As PictureBox
    Friend WithEvents pic26 As PictureBox
    Friend WithEvents pic27 As PictureBox
    Friend WithEvents pic28 As PictureBox
    Friend WithEvents pic29 As PictureBox
    Friend WithEvents pic3 As PictureBox
    Friend WithEvents pic30 As PictureBox
    Friend WithEvents pic31 As PictureBox
    Friend WithEvents pic4 As PictureBox
    Friend WithEvents pic5 As PictureBox
    Friend WithEvents pic6 As PictureBox
    Friend WithEvents pic7 As PictureBox
    Friend WithEvents pic8 As PictureBox
    Friend WithEvents pic9 As PictureBox
End Class
' issue #13
Partial Public Class frmMiniPion
    Inherits System.Windows.Forms.Form
    Friend WithEvents pic0 As PictureBox
    Friend WithEvents pic1 As PictureBox
    Friend WithEvents pic10 As PictureBox
    Friend WithEvents pic11 As PictureBox
    Friend WithEvents pic12 As PictureBox
    Friend WithEvents pic13 As PictureBox
    Friend WithEvents pic14 As PictureBox
    Friend WithEvents pic15 As PictureBox
    Friend WithEvents pic16 As PictureBox
    Friend WithEvents pic17 As PictureBox
    Friend WithEvents pic18 As PictureBox
    Friend WithEvents pic19 As PictureBox
    Friend WithEvents pic2 As PictureBox
    Friend WithEvents pic20 As PictureBox
    Friend WithEvents pic21 As PictureBox
    Friend WithEvents pic22 As PictureBox
    Friend WithEvents pic23 As PictureBox
    Friend WithEvents pic24 As PictureBox
    Friend WithEvents pic25 As PictureBox
    Friend WithEvents pic26 As PictureBox
    Friend WithEvents pic27 As PictureBox
    Friend WithEvents pic28 As PictureBox
    Friend WithEvents pic29 As PictureBox
    Friend WithEvents pic3 As PictureBox
    Friend WithEvents pic30 As PictureBox
    Friend WithEvents pic31 As PictureBox
    Friend WithEvents pic4 As PictureBox
    Friend WithEvents pic5 As PictureBox
    Friend WithEvents pic6 As PictureBox
    Friend WithEvents pic7 As PictureBox
    Friend WithEvents pic8 As PictureBox
    Friend WithEvents pic9 As PictureBox
End Class
' issue #13
Partial Public Class frmTabelaKopii
    Inherits System.Windows.Forms.Form
    Public Sub wczytajListe()
    End Sub
End Class
' issue #13
Partial Public Class frmOProgramie
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmSymbolPlanety
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmSymbolZodiak
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmSymbolAspekty
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmWinieta
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class frmSpisy
    Inherits System.Windows.Forms.Form
End Class
' issue #13
Partial Public Class Dialog1
    Inherits System.Windows.Forms.Form
End Class

