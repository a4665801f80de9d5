Partial Class frmSymbolFigury
    Inherits System.Windows.Forms.Form

    Friend WithEvents picTwardy3 As PictureBox
    Friend WithEvents picTwardy4 As PictureBox
    Friend WithEvents picMistycznyProstokat4 As PictureBox
    Friend WithEvents picPudlo4 As PictureBox
    Friend WithEvents picTrojkatSyntetyczny3 As PictureBox
    Friend WithEvents picPudlo2 As PictureBox
    Friend WithEvents picPudlo1 As PictureBox
    Friend WithEvents picPudlo3 As PictureBox
    Friend WithEvents picLodz3 As PictureBox
    Friend WithEvents picStatek3 As PictureBox
    Friend WithEvents picLodz1 As PictureBox
    Friend WithEvents picLodz2 As PictureBox
    Friend WithEvents picTrojkatTworczy2 As PictureBox
    Friend WithEvents picTrojkatTworczy1 As PictureBox
    Friend WithEvents picPalecDiabla2 As PictureBox
    Friend WithEvents picBumerang4 As PictureBox
    Friend WithEvents picLatawiec4 As PictureBox
    Friend WithEvents picLatawiec3 As PictureBox
    Friend WithEvents picLatawiec2 As PictureBox
    Friend WithEvents picMistycznyProstokat3 As PictureBox
    Friend WithEvents picWielkiSekstyl5 As PictureBox
    Friend WithEvents picWielkiSekstyl6 As PictureBox
    Friend WithEvents picWielkiSekstyl4 As PictureBox
End Class
