''' <summary>
''' The ledger grid of the main screen: a DataGridView as the designer places it.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView
End Class
