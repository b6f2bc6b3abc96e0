''' <summary>
''' TreeView for the book list, as frmDataGridViewEX is its DataGridView.
''' </summary>
Public Class frmTreeViewEX
    Inherits TreeView
End Class
