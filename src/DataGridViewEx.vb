''' <summary>
''' The address grid of MainForm (dgvMeisai), a DataGridView. MainForm renumbers the No column on
''' RowsAdded; mono's DataGridView raises that event for none of the rows that its data source binds
''' or adds, so the grid raises it for them here, as the grid on Windows does.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView

    Private BoundList As System.ComponentModel.IBindingList

    Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
        MyBase.OnDataSourceChanged(e)
        If BoundList IsNot Nothing Then RemoveHandler BoundList.ListChanged, AddressOf BoundList_ListChanged
        Dim source As System.ComponentModel.IListSource = TryCast(DataSource, System.ComponentModel.IListSource)
        BoundList = If(source Is Nothing, TryCast(DataSource, System.ComponentModel.IBindingList), TryCast(source.GetList(), System.ComponentModel.IBindingList))
        If BoundList IsNot Nothing Then AddHandler BoundList.ListChanged, AddressOf BoundList_ListChanged
    End Sub

    Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
        MyBase.OnDataBindingComplete(e)
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset AndAlso Rows.Count > 0 Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(0, Rows.Count))
    End Sub

    Private Sub BoundList_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso e.NewIndex < Rows.Count Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(e.NewIndex, 1))
    End Sub
End Class
