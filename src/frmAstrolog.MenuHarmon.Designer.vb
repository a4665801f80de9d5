Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuLeonowe As ToolStripMenuItem
    Friend WithEvents mnuWschodyiZachodyPlanet As ToolStripMenuItem
    Friend WithEvents mnuAgnihotra As ToolStripMenuItem
    Friend WithEvents mnuTattwy As ToolStripMenuItem
    Friend WithEvents mnuZestaw As ToolStripMenuItem
    Friend WithEvents mnuAstrokar As ToolStripMenuItem
    Friend WithEvents mnuZacSlonca As ToolStripMenuItem
    Friend WithEvents mnuZacKsiezyca As ToolStripMenuItem
    Friend WithEvents mnuKrysztaly As ToolStripMenuItem
    Friend WithEvents mnuDobyLeona As ToolStripMenuItem
    Friend WithEvents mnuDomyLeona As ToolStripMenuItem
    Friend WithEvents mnuPasmaLeona As ToolStripMenuItem
    Friend WithEvents mnuWZSlonce As ToolStripMenuItem
    Friend WithEvents mnuWZKsiezyc As ToolStripMenuItem
    Friend WithEvents mnuWZMerkury As ToolStripMenuItem
    Friend WithEvents mnuWZWenus As ToolStripMenuItem
    Friend WithEvents mnuWZMars As ToolStripMenuItem
    Friend WithEvents mnuWZCeres As ToolStripMenuItem
    Friend WithEvents mnuWZJowisz As ToolStripMenuItem
    Friend WithEvents mnuWZSaturn As ToolStripMenuItem
    Friend WithEvents mnuWZUran As ToolStripMenuItem
    Friend WithEvents mnuWZNeptun As ToolStripMenuItem
    Friend WithEvents mnuWZPluton As ToolStripMenuItem
    Friend WithEvents mnuWZEris As ToolStripMenuItem
    Friend WithEvents menuHarmon As MenuStrip
    Friend WithEvents mnuRadixHarm As ToolStripMenuItem
    Friend WithEvents mnuTranzytyHarmoniczne As ToolStripMenuItem
    Friend WithEvents mnuTranHarm As ToolStripMenuItem
    Friend WithEvents mnuTranOkresHarm As ToolStripMenuItem
    Friend WithEvents mnuDyrekcjeHarmoniczne As ToolStripMenuItem
    Friend WithEvents mnuPartnerHarm As ToolStripMenuItem
    Friend WithEvents mnuMenuHarm As ToolStripMenuItem
    Friend WithEvents mnuDyrekPryHarm As ToolStripMenuItem
    Friend WithEvents mnuDyrekOkresPryHarm As ToolStripMenuItem
    Friend WithEvents mnuDyrekSolHarm As ToolStripMenuItem
    Friend WithEvents mnuDyrekOkresSolHarm As ToolStripMenuItem
    Friend WithEvents mnuMidpunktyKolka As ToolStripMenuItem
    Friend WithEvents mnuInstrukcja As ToolStripMenuItem
    Friend WithEvents mnuSymbolikaPlanet As ToolStripMenuItem
    Friend WithEvents mnuZylbertal As ToolStripMenuItem
    Friend WithEvents mnuZnakiZodiaku As ToolStripMenuItem
End Class
