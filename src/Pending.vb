' Pending.vb: what the open issues have not yet written, declared so that the build is green.
' Each entry names the issue that replaces it; the issue that writes a part removes its entries.

' issue #3
Partial Module Proced
    Public Sub tabela3(ByVal graph As Graphics)
    End Sub
    Public Sub figuryPlanetarneMale(ByVal graph As Graphics)
    End Sub
End Module
' issue #11
Partial Public Class frmSzukanie1
    Inherits System.Windows.Forms.Form
End Class
' issue #11
Partial Public Class frmSzukacz
    Inherits System.Windows.Forms.Form
    Friend WithEvents colAspekt As DataGridViewTextBoxColumn
    Friend WithEvents colDatajulK As DataGridViewTextBoxColumn
    Friend WithEvents colDatajulP As DataGridViewTextBoxColumn
    Friend WithEvents colLP As DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta1 As DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta2 As DataGridViewTextBoxColumn
    Friend WithEvents colPrzedział As DataGridViewTextBoxColumn
    Friend WithEvents dgvSzukPlanet As DataGridView
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblCzas As Label
    Friend WithEvents lblLeonowe As Label
    Public Sub szukajWieluplanet()
    End Sub
End Class
' issue #11
Partial Public Class frmFiguryTranzytowe
    Inherits System.Windows.Forms.Form
    Friend WithEvents chkPlaneta1 As CheckBox
    Friend WithEvents chkPlaneta10 As CheckBox
    Friend WithEvents chkPlaneta11 As CheckBox
    Friend WithEvents chkPlaneta12 As CheckBox
    Friend WithEvents chkPlaneta15 As CheckBox
    Friend WithEvents chkPlaneta16 As CheckBox
    Friend WithEvents chkPlaneta17 As CheckBox
    Friend WithEvents chkPlaneta18 As CheckBox
    Friend WithEvents chkPlaneta2 As CheckBox
    Friend WithEvents chkPlaneta3 As CheckBox
    Friend WithEvents chkPlaneta4 As CheckBox
    Friend WithEvents chkPlaneta5 As CheckBox
    Friend WithEvents chkPlaneta6 As CheckBox
    Friend WithEvents chkPlaneta7 As CheckBox
    Friend WithEvents chkPlaneta8 As CheckBox
    Friend WithEvents chkPlaneta9 As CheckBox
End Class
' issue #11
Partial Public Class frmFigury
    Inherits System.Windows.Forms.Form
    Friend WithEvents colDataKonc As DataGridViewTextBoxColumn
    Friend WithEvents colDataPocz As DataGridViewTextBoxColumn
    Friend WithEvents colFigura As DataGridViewTextBoxColumn
    Friend WithEvents colLp As DataGridViewTextBoxColumn
    Friend WithEvents colPlanetaRad As DataGridViewTextBoxColumn
    Friend WithEvents colPlanetaTra As DataGridViewTextBoxColumn
    Friend WithEvents dgvFigury As DataGridView
    Friend WithEvents lblAspekty As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblCzas As Label
    Friend WithEvents lblFigury As Label
    Friend WithEvents lblIleFigur As Label
    Friend WithEvents lblOsoba As Label
    Public Sub obliczFigury()
    End Sub
End Class
' issue #11
Partial Public Class frmOptimum
    Inherits System.Windows.Forms.Form
End Class
' issue #11
Partial Public Class frmGwiazdy133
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
    Friend WithEvents colDeklinacja As DataGridViewTextBoxColumn
    Friend WithEvents colDługEklipt As DataGridViewTextBoxColumn
    Friend WithEvents colGwiazda As DataGridViewTextBoxColumn
    Friend WithEvents colWielkGw As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Public Sub interpretujGwiazdy()
    End Sub
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblOrb As Label
    Friend WithEvents lblOsoba As Label
End Class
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
' issue #11
Partial Public Class frmGwiazdOpis
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmSfera
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmTaniec
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmAnimacja
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmZegar
    Inherits System.Windows.Forms.Form
End Class
' issue #12
Partial Public Class frmAstropas
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblCzas As Label
    Friend WithEvents lblDomy As Label
    Friend WithEvents lblKolko As Label
    Friend WithEvents lblMapa As Label
    Friend WithEvents lblMiasta1 As Label
    Friend WithEvents lblMiasta2 As Label
    Friend WithEvents lblMiasta3 As Label
    Friend WithEvents lblPlanety As Label
    Friend WithEvents lblPołożenie As Label
End Class
' issue #12
Partial Public Class frmAstropasH
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblCzas As Label
    Friend WithEvents lblDomy As Label
    Friend WithEvents lblKolko As Label
    Friend WithEvents lblMapa As Label
    Friend WithEvents lblMiasta1 As Label
    Friend WithEvents lblMiasta2 As Label
    Friend WithEvents lblMiasta3 As Label
    Friend WithEvents lblPlanety As Label
    Friend WithEvents lblPołożenie As Label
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
Partial Public Class frmRamka
    Inherits System.Windows.Forms.Form
    Friend WithEvents optDzien As RadioButton
    Friend WithEvents optGodzina As RadioButton
    Friend WithEvents optMiesiac As RadioButton
    Friend WithEvents optMinuta As RadioButton
    Friend WithEvents optRok As RadioButton
End Class
' issue #12
Partial Public Class frmHorPlan
    Inherits System.Windows.Forms.Form
    Friend WithEvents chkCeres As CheckBox
    Friend WithEvents chkEris As CheckBox
    Friend WithEvents chkJowisz As CheckBox
    Friend WithEvents chkMars As CheckBox
    Friend WithEvents chkMerkury As CheckBox
    Friend WithEvents chkNeptun As CheckBox
    Friend WithEvents chkPluton As CheckBox
    Friend WithEvents chkPółsekstyl As CheckBox
    Friend WithEvents chkSaturn As CheckBox
    Friend WithEvents chkSłońce As CheckBox
    Friend WithEvents chkUran As CheckBox
    Friend WithEvents chkWenus As CheckBox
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
' issue #12
Partial Public Class frmWedyjska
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

' issue #12 (rysujOrbity draws frmSfera's orbits; frmSymbolFigury_Paint calls it)
Partial Class frmSymbolFigury
    Private Sub rysujOrbity(ByVal graph As Graphics)
    End Sub
End Class
