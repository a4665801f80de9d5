Partial Class frmElekcja
    Inherits System.Windows.Forms.Form

    Friend WithEvents fraSytuacja As System.Windows.Forms.GroupBox
    Friend WithEvents optOperacja As System.Windows.Forms.RadioButton
    Friend WithEvents optFirma As System.Windows.Forms.RadioButton
    Friend WithEvents optPrzeprowadzka As System.Windows.Forms.RadioButton
    Friend WithEvents optAuto As System.Windows.Forms.RadioButton
    Friend WithEvents optDom As System.Windows.Forms.RadioButton
    Friend WithEvents optSąd As System.Windows.Forms.RadioButton
    Friend WithEvents optŚlub As System.Windows.Forms.RadioButton
    Friend WithEvents fraOkres As System.Windows.Forms.GroupBox
    Friend WithEvents optMiesiąc As System.Windows.Forms.RadioButton
    Friend WithEvents optDni As System.Windows.Forms.RadioButton
    Friend WithEvents optDzień As System.Windows.Forms.RadioButton
    Friend WithEvents fraWspółwładcy As System.Windows.Forms.GroupBox
    Friend WithEvents optWłasne As System.Windows.Forms.RadioButton
    Friend WithEvents optPojedyncze As System.Windows.Forms.RadioButton
    Friend WithEvents optPodwójne As System.Windows.Forms.RadioButton
    Friend WithEvents optTradycyjne As System.Windows.Forms.RadioButton
    Friend WithEvents fraTransakcja As System.Windows.Forms.GroupBox
    Friend WithEvents optSprzedaż As System.Windows.Forms.RadioButton
    Friend WithEvents optKupno As System.Windows.Forms.RadioButton
    Friend WithEvents fraZnaki As System.Windows.Forms.GroupBox
    Friend WithEvents optByk As System.Windows.Forms.RadioButton
    Friend WithEvents optBaran As System.Windows.Forms.RadioButton
    Friend WithEvents optBliźnięta As System.Windows.Forms.RadioButton
    Friend WithEvents optSkorpion As System.Windows.Forms.RadioButton
    Friend WithEvents optWaga As System.Windows.Forms.RadioButton
    Friend WithEvents optPanna As System.Windows.Forms.RadioButton
    Friend WithEvents optLew As System.Windows.Forms.RadioButton
    Friend WithEvents optRak As System.Windows.Forms.RadioButton
    Friend WithEvents optRyby As System.Windows.Forms.RadioButton
    Friend WithEvents optWodnik As System.Windows.Forms.RadioButton
    Friend WithEvents optKoziorożec As System.Windows.Forms.RadioButton
    Friend WithEvents optStrzelec As System.Windows.Forms.RadioButton
    Friend WithEvents fraAspekty As System.Windows.Forms.GroupBox
    Friend WithEvents optKątowe As System.Windows.Forms.RadioButton
End Class
