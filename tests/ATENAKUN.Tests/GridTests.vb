Public Class GridTests
    Private Shared Sub SelectCells(ByVal grid As DataGridView, ByVal row As Integer, ParamArray columns() As Integer)
        grid.ClearSelection()
        grid.CurrentCell = grid(columns(0), row)
        For Each c As Integer In columns
            grid(c, row).Selected = True
        Next
    End Sub

    ' As a click on a row header does: the row becomes current and selected.
    Private Shared Sub SelectRow(ByVal grid As DataGridView, ByVal row As Integer)
        grid.ClearSelection()
        grid.CurrentCell = grid(1, row)
        grid.Rows(row).Selected = True
    End Sub

    Private Shared Function Cell(ByVal main As MainForm, ByVal column As Integer, ByVal row As Integer) As String
        Return main.dgvMeisai(column, row).Value.ToString()
    End Function

    <Fact>
    Public Sub CellsAreCopiedPastedAndEmptiedWithTheKeys()
        Reset()
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                Dim grid As DataGridView = main.dgvMeisai
                SelectCells(grid, 0, 1, 2)
                Key(grid, Keys.Control Or Keys.C)
                Assert.Equal("123-4567" & vbTab & "東京都", Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf))
                SelectCells(grid, 2, 1)
                Key(grid, Keys.Control Or Keys.V)
                Assert.Equal({"123-4567", "東京都"}, {Cell(main, 1, 2), Cell(main, 2, 2)})
                SelectCells(grid, 1, 5)
                Key(grid, Keys.Control Or Keys.X)
                SelectCells(grid, 0, 7)
                Key(grid, Keys.Control Or Keys.V)
                Assert.Equal("佐藤", Cell(main, 7, 0))
                SelectCells(grid, 1, 2, 3)
                Key(grid, Keys.Control Or Keys.D)
                SelectCells(grid, 0, 5)
                Key(grid, Keys.Delete)
                Assert.Equal({"", "", ""}, {Cell(main, 2, 1), Cell(main, 3, 1), Cell(main, 5, 0)})
                SelectCells(grid, 2, 3)
                Key(grid, Keys.Control Or Keys.Home)
                Assert.Equal(0, grid.CurrentCellAddress.Y)
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsAreCopiedDeletedAndInsertedFromTheMenuAndRenumbered()
        Reset()
        Dim afterDelete() As String = Nothing
        Dim afterInsert() As String = Nothing
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                Dim grid As DataGridView = main.dgvMeisai
                Dim rows As Func(Of String()) = Function() Enumerable.Range(0, grid.Rows.Count - 1).Select(Function(i) Cell(main, 0, i) & ":" & Cell(main, 1, i) & ":" & Cell(main, 5, i)).ToArray()
                SelectRow(grid, 0)
                main.ToolStripMenuItem1.PerformClick()
                SelectRow(grid, 2)
                main.ToolStripMenuItem2.PerformClick()
                SelectRow(grid, 1)
                Answer(Press(DialogResult.OK))
                main.ToolStripMenuItem4.PerformClick()
                afterDelete = rows()
                SelectRow(grid, 1)
                main.ToolStripMenuItem3.PerformClick()
                afterInsert = rows()
            End Sub)
        Assert.Equal({"1:123-4567:山田", "2:123-4567:山田"}, afterDelete)
        Assert.Equal({"1:123-4567:山田", "2::", "3:123-4567:山田"}, afterInsert)
        Assert.StartsWith("確認: 選択した行を削除してもよろしいですか？", Shown(1))
    End Sub

    ' As a user types into a cell: the caret on it, an edit begun, the text in the editing control, the edit ended.
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub RowsTypedIntoTheEmptyGridAreNumberedAndSavedOnClose()
        Reset()
        Dim numbers() As String = Nothing
        Run(Sub(main)
                Type(main.dgvMeisai, 1, 0, "100-0001")
                Type(main.dgvMeisai, 2, 0, "Tokyo")
                Type(main.dgvMeisai, 5, 1, "山田")
                numbers = {Cell(main, 0, 0), Cell(main, 0, 1)}
            End Sub)
        Assert.Equal({"1", "2"}, numbers)
        Assert.Equal("""100-0001"",""Tokyo"","""","""","""","""","""",""""" & vbCrLf &
                     """"","""","""","""",""山田"","""","""",""""" & vbCrLf,
                     IO.File.ReadAllText(IO.Path.Combine(Folder, "AtenaRecent.csv"), Text.Encoding.GetEncoding(932)))
    End Sub
End Class
