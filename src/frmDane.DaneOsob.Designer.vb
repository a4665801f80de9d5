Partial Class frmDane
    Inherits System.Windows.Forms.Form

    Friend WithEvents DzienTygodnia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Czas As System.Windows.Forms.DateTimePicker
    Public WithEvents fraDaneOsob As System.Windows.Forms.Panel
    Public WithEvents cmdInfo As System.Windows.Forms.Button
    Public WithEvents lblDomy As System.Windows.Forms.Label

End Class
