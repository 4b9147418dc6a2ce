''' <summary>
''' The address grid of MainForm (dgvMeisai). It is a DataGridView; MainForm calls nothing beyond it.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView
End Class
