Partial Class frmProjekt
    Inherits System.Windows.Forms.Form

    Friend WithEvents lst6m As DomainUpDown
    Friend WithEvents lst6s As DomainUpDown
    Friend WithEvents lst5m As DomainUpDown
    Friend WithEvents lst5s As DomainUpDown
    Friend WithEvents lst4m As DomainUpDown
    Friend WithEvents lst4s As DomainUpDown
    Friend WithEvents lst3z As DomainUpDown
    Friend WithEvents lst3m As DomainUpDown
    Friend WithEvents lst3s As DomainUpDown
    Friend WithEvents lst11m As DomainUpDown
    Friend WithEvents lst11s As DomainUpDown
    Friend WithEvents lst10m As DomainUpDown
    Friend WithEvents lst10s As DomainUpDown
    Friend WithEvents lst9m As DomainUpDown
    Friend WithEvents lst9s As DomainUpDown
    Friend WithEvents lst8m As DomainUpDown
    Friend WithEvents lst8s As DomainUpDown
    Friend WithEvents lst7m As DomainUpDown
    Friend WithEvents lst12m As DomainUpDown
    Friend WithEvents lst12s As DomainUpDown
    Friend WithEvents lst12z As DomainUpDown
    Friend WithEvents lst11z As DomainUpDown
    Friend WithEvents lst10z As DomainUpDown
    Friend WithEvents lst9z As DomainUpDown
    Friend WithEvents lst8z As DomainUpDown
    Friend WithEvents lst7z As DomainUpDown
    Friend WithEvents lst6z As DomainUpDown
    Friend WithEvents lst5z As DomainUpDown
    Friend WithEvents lst4z As DomainUpDown
    Friend WithEvents lst128z As DomainUpDown
    Friend WithEvents lst128m As DomainUpDown
    Friend WithEvents lst128s As DomainUpDown
    Friend WithEvents lst129s As DomainUpDown
    Friend WithEvents lst129z As DomainUpDown
    Friend WithEvents lst129m As DomainUpDown
    Friend WithEvents lst130z As DomainUpDown
    Friend WithEvents lst130m As DomainUpDown

End Class
