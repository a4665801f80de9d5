Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuHorProgTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgTerOkres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWyborPlanet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorDyrekPry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekOkres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorDyrekSol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekOkresSol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWektor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaMerkury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaWenus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaMars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaCeres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaJowisz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaSaturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaUran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaNeptun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaPluton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetaEris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidpunktySort As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortStopnie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortPlanety As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPomoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKonfiguracja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUstawNasze As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEfemerydy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEfemerydyPlanetarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelaryczne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEfemerGraf As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEfemerDynam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspektyEfemerydalne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspektyEfemTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspektyEfemGraf As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspektyEfemDynam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSfera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCykle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspektyEfem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIngresy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZaćmienia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFazy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPusty As System.Windows.Forms.ToolStripMenuItem
End Class
