' frmSpisy is the former name of frmBazy (znajdzSkale and znajdzTyp still know forma "Spisy").
Public Class frmSpisy
    Inherits frmBazy
End Class
