Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuPersonaCeres As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuPersonaEris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTaniec As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuKluczSekundarne As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuKluczMCTimeSek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczMCNaibodSek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczMCSolarSek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczTercjarne As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuKluczMCTimeTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczMCNaibodTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczMCSolarTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSpisBiezacy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZapiszGwiazdy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWczytajGwiazdy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSzerokosci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSabianskie As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuStopZodEdyt As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuWielePlanet As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuFiguryEfem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzytypor As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAspektyG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTrzyletnie As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuRoczne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzytydoKontakt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoKrótszymŁukuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OdOsobyStarszejToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OdOsobyMłodszejToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelaProgrSek As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuTabelaProgrTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelaDyrekPry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelaDyrkSol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgresjeSek3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgresjeSek1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekPry1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekPry3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekSol1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekSol3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrby As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuMiesięczne As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuPółKwi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZacSloncaZnak As System.Windows.Forms.ToolStripMenuItem
End Class
