Partial Class frmOsoby
    Inherits System.Windows.Forms.Form

    Friend WithEvents BindingNavigatorAddNewIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorLastIndex As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorCurrentIndex As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripOsoby As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblSpis As System.Windows.Forms.Label
    Friend WithEvents id As Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents imię As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nazwisko As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents płeć As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents miejscowość As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents państwo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Słońce As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Księżyc As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Merkury As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wenus As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mars As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ceres As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Jowisz As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Saturn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uran As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Neptun As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pluton As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Eris As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ascendent As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MC As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Węzeł As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lilith As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chiron As Windows.Forms.DataGridViewTextBoxColumn
End Class
