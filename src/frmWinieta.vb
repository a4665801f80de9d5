' frmWinieta: companion window of the main window; only frmAstrolog_VisibleChanged reads it (hides it
' when visible). Nothing shows it.
Public Class frmWinieta
    Inherits System.Windows.Forms.Form
End Class
