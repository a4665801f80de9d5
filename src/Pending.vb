' Pending.vb: what the open issues have not yet written, declared so that the build is green.
' Each entry names the issue that replaces it; the issue that writes a part removes its entries.

' issue #3
Partial Module Proced
    Public Sub wpiszTytuł()
    End Sub
    Public Sub domy(ByVal parametr As String)
    End Sub
    Public Sub aspekty()
    End Sub
    Public Sub TabeleStref()
    End Sub
    Public Sub drukujDomy(ByVal par As Integer, ByVal graph As Graphics)
    End Sub
    Public Sub szul()
    End Sub
    Public Sub spisbiezacy()
    End Sub
    Public Sub tabela3(ByVal graph As Graphics)
    End Sub
    Public Sub szukanyString(ByVal par As Integer, ByVal graph As Graphics)
    End Sub
    Public Sub szukanyAspekt(ByVal graph As Graphics)
    End Sub
    Public Sub glowka2(ByVal graph As Graphics)
    End Sub
    Public Sub figuryPlanetarneMale(ByVal graph As Graphics)
    End Sub
    Public Sub drukSpisu(ByVal graph As Graphics)
    End Sub
    Public Sub wyliczpozy(ByVal j As Short)
    End Sub
End Module
' issue #3
Module Roboczy
    Public Sub porownaj()
    End Sub
End Module
' issue #6
Partial Class frmEdytor
    Private edytnum, savenum As Integer
    Private docIndex, lineIndex, ileWierszy, dlStrony, strona1, strona2 As Integer
    Private printLine As String
    Private horoskopOld As String
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents cboSabian As System.Windows.Forms.ComboBox
    Friend WithEvents cboKontakt As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadix As System.Windows.Forms.ComboBox
    Friend WithEvents cboPorownawczy As System.Windows.Forms.ComboBox
    Friend WithEvents cboTranzyty As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents fraDruk As System.Windows.Forms.GroupBox
    Friend WithEvents Anuluj As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents optOdDo As System.Windows.Forms.RadioButton
    Friend WithEvents optCałość As System.Windows.Forms.RadioButton
    Friend WithEvents optKobieta As System.Windows.Forms.RadioButton
    Friend WithEvents optMezczyzna As System.Windows.Forms.RadioButton
    Friend WithEvents mnuEditDeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWidok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpisy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRadix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPartner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKontakt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzyty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSabian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorekta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorRadix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorPartner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorKontakt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorTranzyty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorSabian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrinter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
' issue #6
Partial Class frmBiorytmy
    Private fiz, psy, intl, wla As Single
    Private fz1, ps1, in1, fz2, ps2, in2, fz3, ps3, in3 As Single
    Private ox, oy, ofz, ops, oin, owl, pfz, pps, pin, pwl, px, py As Single
    Private oyold(3), pyold(3) As Single
    Private nf As Short
    Private fzbior, psbior, inbior, wlbior, fz1bior, ps1bior, in1bior, fz2bior, ps2bior, in2bior As String
    Private osobabior, osoba1bior, osoba2bior, databior, data1bior, data2bior As String
End Class
' issue #6
Partial Class frmInfo
    Private optTermin(3) As RadioButton
    Private okinfo As Byte
    Private tetkamiast As String
    Private blokuj, wejscie As Boolean
    Private yur, mur, dur, gur, fur, skdur As Integer
    Private lmur, bmur As Double
    Private yzap, mzap, dzap, gzap, fzap, skdzap As Integer
    Private sczap As String
End Class
' issue #5
Partial Class frmUstawienia
    Private tloPam, kolFormPam As Byte
    Private terPam, kolZywPam, kolAspPam, asmaPam As Boolean
    Private idruk4Pam As Short
    Private spiszakresPam As String
    Private zmianaZakresu, zmianaObiektów, zmianaFormy As Boolean
    Friend WithEvents chkDomyTran, chkGodzinaPlanetarna, chkLinieAsp, chkSygnif, chkWycinanie As CheckBox
    Friend WithEvents cmdZakres As Button
    Friend WithEvents fraBiegJalowy, fraCzasMiejscowy, fraDomy, fraStopnie, fraTermy, fraWezel, fraZodiak As GroupBox
    Friend WithEvents lblFormularze, lblHoroskop, lblObliczenia As Label
    Friend WithEvents optCampanus, optEgipskie, optJalowyNie, optKoch, optMyszLeon, optMyszNie, optMyszSabian, optOdAsc, optOdMC, optPlacidus, optPorfiriusz, optPrawdziwy, optPtolemejskie, optRegiomontanus, optSredni, optSyderyczny, optTopocentryczne, optTropikalny, optWezełPrawdziwy, optWezełSredni As RadioButton
    Friend WithEvents panForma, panObliczenia As Panel
    Friend WithEvents picObiekty As PictureBox
End Class
' issue #5
Partial Class frmDruk
    Private fon7N, fon8N, fon14, fon27B, fon58, fon70 As Font
    Private szer As Single
    Private prostokat As Rectangle
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Private Sub drukujLogo(ByVal x As Single, ByVal y As Single, ByVal graph As Graphics)
    End Sub
    Private Sub planetyTab(ByVal graph As Graphics)
    End Sub
    Private Sub fazy(ByVal graph As Graphics)
    End Sub
End Class
' issue #5
Partial Class frmKalendarz
    Private tabPer(4, 3) As Byte
    Private Sub obliczZacme()
    End Sub
    Private Sub obliczFazy()
    End Sub
    Private Sub ObliczOrbite()
    End Sub
    Private Sub obliczKulminacje()
    End Sub
    Private Sub biodynamika()
    End Sub
End Class
' issue #6
Partial Class frmElekcja
    Private components As System.ComponentModel.IContainer
    Private chk(11) As Short
    Private pad(12) As Double
    Private blok As Byte
End Class
' issue #6
Partial Class frmBazy
    Private components As System.ComponentModel.IContainer
    Private roboczy_num As Short
    Private KoncowyRecord, ObecnyRecordA, ObecnyRecordB As Short
    Private akcja, grupa, wypełnijA As Boolean
    Private LRA, LRB As Short
End Class
' issue #3
Partial Class frmDane
    Private components As System.ComponentModel.IContainer
    Private blokMsgBox, skalaFormy, blokDataJul As Boolean
    Private sctab As String
    Private Sub jeden()
    End Sub
End Class
' issue #6
Partial Class frmSymbolFigury
    Private components As System.ComponentModel.IContainer
    Private Sub rysujOrbity(ByVal graph As Graphics)
    End Sub
End Class
' issue #6
Partial Class frmMiastaDMR
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
End Class
' issue #6
Partial Class frmProgresje
    Private sort(2000) As Short
    Private luk(2000), łuk(2000) As Double
    Private aspekt(2000) As Short
    Private sygnifikator(2000), promisor(2000) As Byte
End Class
' issue #6
Partial Class frmSzukanie
    Private blokuj, skalaFormy, wejscie As Boolean
End Class
' issue #6
Partial Class frmHorarna
    Private zywdod As String
    Private wysHorCer, wysHorEri As Boolean
    Private tauhor As Double
    Private horznak(20) As Byte
End Class
' issue #6
Partial Class frmHarmontra
    Private kal As Boolean
End Class
' issue #5
Partial Class frmLupa
    Friend WithEvents lblTermy As Label
    Private Sub dpLupa(ByVal k As Short, ByVal par As Short, ByVal graph As Graphics)
    End Sub
    Private Sub rysuj(ByVal graph As Graphics)
    End Sub
    Private Sub InitializeComponent()
    End Sub
End Class
' issue #3
Partial Class frm1
    Private Sub horoskopMove()
    End Sub
    Private Sub InitializeComponent()
    End Sub
End Class
' issue #6
Partial Class frmAstrolog
    Private Sub mnuKonwersja_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub mnuSprawdzSpisy_Click(sender As Object, e As EventArgs)
    End Sub
End Class

' issue #8
Partial Public Class frmAspektyW
    Inherits System.Windows.Forms.Form
    Public Sub TranAspekty()
    End Sub
    Friend WithEvents colAspekt1 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As DataGridViewTextBoxColumn
    Friend WithEvents colData As DataGridViewTextBoxColumn
    Friend WithEvents colLp As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAspekt1 As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblData As Label
    Friend WithEvents lblKlucz As Label
    Friend WithEvents lblOsoba As Label
    Friend WithEvents lblPlanety As Label
End Class
' issue #8
Partial Public Class frmAspektyK
    Inherits System.Windows.Forms.Form
    Public Sub TranAspekty()
    End Sub
    Friend WithEvents colASpekt10 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt11 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt13 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt17 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt18 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt19 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt20 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt21 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt22 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt23 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt24 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt25 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt26 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt27 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt14 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt15 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt9 As DataGridViewTextBoxColumn
    Friend WithEvents colData As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAspekt1 As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblData As Label
    Friend WithEvents lblKlucz As Label
    Friend WithEvents lblOsoba As Label
    Friend WithEvents lblPlanety As Label
End Class
' issue #8
Partial Public Class frmAspektyG
    Inherits System.Windows.Forms.Form
    Friend WithEvents Column0 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column20 As DataGridViewTextBoxColumn
    Friend WithEvents Column21 As DataGridViewTextBoxColumn
    Friend WithEvents Column22 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents Column24 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column26 As DataGridViewTextBoxColumn
    Friend WithEvents Column27 As DataGridViewTextBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Column29 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column30 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela1 As DataGridView
    Friend WithEvents dgvTabela2 As DataGridView
    Friend WithEvents dgvTabela3 As DataGridView
    Friend WithEvents lbl1 As Label
    Friend WithEvents lbl10 As Label
    Friend WithEvents lbl11 As Label
    Friend WithEvents lbl12 As Label
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl3 As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents lbl5 As Label
    Friend WithEvents lbl6 As Label
    Friend WithEvents lbl7 As Label
    Friend WithEvents lbl8 As Label
    Friend WithEvents lbl9 As Label
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAya As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblDomy As Label
    Friend WithEvents lblOsobaA As Label
    Friend WithEvents lblPlanety As Label
    Friend WithEvents lblRok1 As Label
    Friend WithEvents lblRok2 As Label
    Friend WithEvents lblRok3 As Label
    Public Sub obliczAspektyGraficzne()
    End Sub
    Public Sub obliczDomyGraficzne()
    End Sub
    Public Sub obliczRetro()
    End Sub
End Class
' issue #8
Partial Public Class frmMidpunkty
    Inherits System.Windows.Forms.Form
    Friend WithEvents colAplik As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt As DataGridViewTextBoxColumn
    Friend WithEvents colLp As DataGridViewTextBoxColumn
    Friend WithEvents colMidpunkty As DataGridViewTextBoxColumn
    Friend WithEvents colOrb As DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta As DataGridViewTextBoxColumn
    Friend WithEvents colPozDyrekEkl As DataGridViewTextBoxColumn
    Friend WithEvents colPozRadix As DataGridViewTextBoxColumn
    Friend WithEvents colPozRadixEkl As DataGridViewTextBoxColumn
    Friend WithEvents colPozdyrek As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblOrb As Label
    Friend WithEvents lblOsoba As Label
    Public Sub obliczMidpunkty()
    End Sub
End Class
' issue #8
Partial Public Class frmFirdaria
    Inherits System.Windows.Forms.Form
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblOsoba As Label
    Friend WithEvents lblUrodzenie As Label
End Class
' issue #8
Partial Public Class frmZestaw
    Inherits System.Windows.Forms.Form
End Class
' issue #8
Partial Public Class frmZestawienie
    Inherits System.Windows.Forms.Form
    Friend WithEvents Pic1 As PictureBox
    Friend WithEvents Pic2 As PictureBox
    Friend WithEvents Pic3 As PictureBox
    Friend WithEvents Pic4 As PictureBox
    Friend WithEvents Pic5 As PictureBox
    Friend WithEvents Pic6 As PictureBox
End Class
' issue #9
Partial Public Class frmMiastaMR
    Inherits System.Windows.Forms.Form
    Friend WithEvents cboMiasta As ComboBox
    Friend WithEvents cmdOK As Button
End Class
' issue #9
Partial Public Class frmMR
    Inherits System.Windows.Forms.Form
End Class
' issue #9
Partial Public Class frmDMR
    Inherits System.Windows.Forms.Form
End Class
' issue #9
Partial Public Class frmDMRP
    Inherits System.Windows.Forms.Form
End Class
' issue #9
Partial Public Class frmMiasta
    Inherits System.Windows.Forms.Form
    Friend WithEvents cboMiasta As ComboBox
    Friend WithEvents cmdOK As Button
End Class
' issue #9
Partial Public Class frmRelokacja
    Inherits System.Windows.Forms.Form
    Friend WithEvents cboMiasta As ComboBox
End Class
' issue #10
Partial Public Class frmLeonowe
    Inherits System.Windows.Forms.Form
    Public Sub obliczAspekty()
    End Sub
    Public Sub obliczJałowy()
    End Sub
End Class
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
