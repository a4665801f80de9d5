' Pending.vb: what the open issues have not yet written, declared so that the build is green.
' Each entry names the issue that replaces it; the issue that writes a part removes its entries.

' issue #11
Partial Public Class frmArabskie
    Inherits System.Windows.Forms.Form
    Friend WithEvents colASpekt10 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt11 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt14 As DataGridViewTextBoxColumn
    Friend WithEvents colASpekt15 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt13 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt17 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As DataGridViewTextBoxColumn
    Friend WithEvents colAspekt9 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTabela As DataGridView
    Friend WithEvents lblAspekt As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents lblFormuła As Label
    Friend WithEvents lblLegenda As Label
    Friend WithEvents lblNocne As Label
    Friend WithEvents lblOrb As Label
    Friend WithEvents lblOsoba As Label
End Class
