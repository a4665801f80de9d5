Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuTowns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHarmon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBiodynam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdytor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElekcja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBiocykle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuForm As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDyspozytorzy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFigury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRektyfikacja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRelokacja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDerywacja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStopnie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDruk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKopia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoKrotszymLuku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOdOsobyStarszej As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOdOsobyMłodszej As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoroskop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKontynuacja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgDruk As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuObraz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPowrot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoradixu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNastepny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspekty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInterpretuj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKrok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZmiana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCiagly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoprzedni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFiguryTranzytowe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCzas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZegAsp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZmianaMiasta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorProgSek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgSekOkres As System.Windows.Forms.ToolStripMenuItem
End Class
