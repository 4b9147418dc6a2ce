''' <summary>
''' The address grid of MainForm (dgvMeisai), a DataGridView. Mono's DataGridView differs from the grid
''' on Windows, which MainForm was written for, in the places that this class mends, each commented
''' where it is mended.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView

    Private BoundList As System.ComponentModel.IBindingList

    ' MainForm renumbers the No column on RowsAdded; mono's grid raises that event for none of the rows
    ' that its data source binds or adds, so the grid raises it for them here.
    Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
        MyBase.OnDataSourceChanged(e)
        If BoundList IsNot Nothing Then RemoveHandler BoundList.ListChanged, AddressOf BoundList_ListChanged
        Dim source As System.ComponentModel.IListSource = TryCast(DataSource, System.ComponentModel.IListSource)
        BoundList = If(source Is Nothing, TryCast(DataSource, System.ComponentModel.IBindingList), TryCast(source.GetList(), System.ComponentModel.IBindingList))
        If BoundList IsNot Nothing Then AddHandler BoundList.ListChanged, AddressOf BoundList_ListChanged
        If Rows.Count > 0 Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(0, Rows.Count))
    End Sub

    Private Sub BoundList_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso e.NewIndex < Rows.Count Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(e.NewIndex, 1))
    End Sub

    ' Mono's grid calls AddNew on the data source whenever the caret enters the new-entry row, loses
    ' count of that item and keeps grid rows that no data row stands behind. Here the new-entry row of a
    ' bound grid stays unbound until a value is typed into it (OnCellValidating).
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If BoundList Is Nothing Then MyBase.OnUserAddedRow(e)
    End Sub

    ' A value typed into the new-entry row goes to the data row at the row's index: that row is added
    ' now, and the grid row that mono adds for it is dropped, so that the typed row stands for it.
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        MyBase.OnCellValidating(e)
        If BoundList Is Nothing OrElse e.Cancel OrElse e.RowIndex <> NewRowIndex Then Return
        DirectCast(BoundList, DataView).Table.Rows.Add()
        DirectCast(Rows, BoundRowCollection).RemoveFromGrid(Rows(e.RowIndex))
    End Sub

    Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
        Return New BoundRowCollection(Me)
    End Function

    ' Removing a row of a bound grid removes its data row, and the grid follows, as on Windows; mono's
    ' grid removes only its own row, so that grid and data source disagree.
    Private Class BoundRowCollection
        Inherits DataGridViewRowCollection

        Public Sub New(ByVal grid As DataGridView)
            MyBase.New(grid)
        End Sub

        Public Overrides Sub Remove(ByVal dataGridViewRow As DataGridViewRow)
            Dim bound As System.ComponentModel.IBindingList = DirectCast(DataGridView, DataGridViewEx).BoundList
            If bound Is Nothing Then MyBase.Remove(dataGridViewRow) Else bound.RemoveAt(dataGridViewRow.Index)
        End Sub

        Friend Sub RemoveFromGrid(ByVal dataGridViewRow As DataGridViewRow)
            MyBase.Remove(dataGridViewRow)
        End Sub
    End Class
End Class
