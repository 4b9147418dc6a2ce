''' <summary>
''' The address grid of MainForm (dgvMeisai), a DataGridView. Mono's DataGridView differs from the grid
''' on Windows, which MainForm was written for, in the places that this class mends, each commented
''' where it is mended.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView

    Private BoundList As System.ComponentModel.IBindingList
    Private Const WM_KEYDOWN As Integer = &H100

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
    ' bound grid stays unbound until a value is typed into it (OnCellValidating). The binding has no
    ' position for that row, and mono's grid follows the binding to the last data row on the way, so
    ' the caret is put back on the new-entry row.
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If BoundList Is Nothing Then
            MyBase.OnUserAddedRow(e)
        ElseIf CurrentCellAddress.Y <> e.Row.Index Then
            CurrentCell = Me(CurrentCellAddress.X, e.Row.Index)
        End If
    End Sub

    ' A value typed into the new-entry row goes to the data row at the row's index: that row is added
    ' now, and the grid row that mono adds for it is dropped, so that the typed row stands for it.
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        MyBase.OnCellValidating(e)
        If BoundList Is Nothing OrElse e.Cancel OrElse e.RowIndex <> NewRowIndex Then Return
        DirectCast(BoundList, DataView).Table.Rows.Add()
        DirectCast(Rows, BoundRowCollection).RemoveFromGrid(Rows(e.RowIndex))
    End Sub

    ' Mono's grid starts an edit on every key message of a letter, its release too, and with Ctrl or Alt
    ' held, so that the cell's editing box takes Ctrl+C, Ctrl+V or Ctrl+D for itself or an edit begins
    ' after them; the Windows grid starts one only on a key pressed without Ctrl or Alt.
    Private NoEditKey As Boolean

    Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
        Const WM_CHAR As Integer = &H102
        NoEditKey = (m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_CHAR) OrElse (ModifierKeys And (Keys.Control Or Keys.Alt)) <> Keys.None
        Try
            Return MyBase.ProcessKeyEventArgs(m)
        Finally
            NoEditKey = False
        End Try
    End Function

    ' While a cell is edited, mono's grid keeps every key that the cell's editing box wants (F1 to F12
    ' too) from the form; the Windows grid first hands it on to its parent, and so to the form's
    ' KeyPreview (MainForm's function keys).
    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        Dim editing As IDataGridViewEditingControl = TryCast(EditingControl, IDataGridViewEditingControl)
        If m.Msg <> WM_KEYDOWN OrElse Not IsCurrentCellInEditMode OrElse editing Is Nothing OrElse Not editing.EditingControlWantsInputKey(CType(m.WParam.ToInt32(), Keys) Or ModifierKeys, False) Then Return MyBase.ProcessKeyPreview(m)
        Dim message() As Object = {m}
        Return Parent IsNot Nothing AndAlso CBool(GetType(Control).GetMethod("ProcessKeyPreview", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Parent, message))
    End Function

    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        MyBase.OnCellBeginEdit(e)
        If NoEditKey Then e.Cancel = True
    End Sub

    ' A left click on a row header makes that row current, as on Windows, where mono's grid only selects
    ' it; the selection that mono clears on the way is kept. A right click leaves selection and caret
    ' as they are and opens the menu that CellContextMenuStripNeeded hands, an event mono never raises.
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then Return
        MyBase.OnMouseDown(e)
        Dim hit As HitTestInfo = HitTest(e.X, e.Y)
        If hit.Type <> DataGridViewHitTestType.RowHeader Then Return
        Dim selected(SelectedRows.Count - 1) As DataGridViewRow
        SelectedRows.CopyTo(selected, 0)
        SetCurrentCellAddressCore(Math.Max(CurrentCellAddress.X, 0), hit.RowIndex, True, False, False)
        For Each row As DataGridViewRow In selected
            row.Selected = True
        Next
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Right Then Return
        Dim hit As HitTestInfo = HitTest(e.X, e.Y)
        Dim needed As New DataGridViewCellContextMenuStripNeededEventArgs(hit.ColumnIndex, hit.RowIndex)
        OnCellContextMenuStripNeeded(needed)
        If needed.ContextMenuStrip IsNot Nothing Then needed.ContextMenuStrip.Show(Me, e.Location)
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
