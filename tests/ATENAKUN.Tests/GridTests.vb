''' <summary>
''' Drives MainForm's address grid with input as it reaches the control. SelectCells sets the caret
''' and the selection. ClickRowHeader feeds a mouse press and release at a row header through the
''' grid's protected handlers. Stroke sends raw key-down and key-up messages, with Ctrl held in
''' Mono's X11 keyboard table. Each test calls Reset, runs its steps on the program's UI thread
''' through Run, and keeps what it reads in locals, because the form and its grid are gone once Run
''' returns.
''' </summary>
Public Class GridTests
    Private Shared Sub SelectCells(ByVal grid As DataGridView, ByVal row As Integer, ParamArray columns() As Integer)
        grid.ClearSelection()
        ' The first listed column becomes the current cell, so columns must hold at least one
        ' number; for example, row 0 with columns 1 and 2 leaves column 1 current and both cells
        ' selected.
        grid.CurrentCell = grid(columns(0), row)
        For Each c As Integer In columns
            grid(c, row).Selected = True
        Next
    End Sub

    ' As a click on a row header reaches the grid: its mouse handling at a point of the header (column -1).
    Private Shared Sub ClickRowHeader(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim bounds As Drawing.Rectangle = grid.GetRowDisplayRectangle(row, False)
        ' Half the header width across and the middle of the row's displayed rectangle down put
        ' the point inside the row header, and a click count of 1 makes it a single click.
        Dim e As New MouseEventArgs(button, 1, grid.RowHeadersWidth \ 2, bounds.Y + bounds.Height \ 2, 0)
        For Each name As String In {"OnMouseDown", "OnMouseUp"}
            ' Reflection reaches the protected handlers on Control, and invoking the virtual
            ' method runs the grid's own override, press first and release second, as a real click
            ' sends them.
            GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {e})
        Next
    End Sub

    ' As a key reaches a control (the grid, a cell's editing box): its press and release messages through
    ' the control's own key processing; the release only if the key left the control there (a function
    ' key ends a cell's edit, and mono disposes of the editing box).
    ' With control, Ctrl is held in mono's keyboard state, where the grid reads it, and let go before
    ' the key is, as xdotool does.
    Private Shared Sub Stroke(ByVal target As Control, ByVal key As Keys, Optional ByVal control As Boolean = False)
        ' Only Mono's X11 driver has this type; anywhere else GetType returns Nothing and this
        ' line throws, so Stroke works only on that backend.
        Dim keyboard As Object = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        ' The field holds the driver's own array, not a copy, so the writes below change the key
        ' state the driver reports.
        Dim state() As Byte = keyboard.GetType().GetField("key_state_table", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(keyboard)
        Dim process As Reflection.MethodInfo = GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        state(Keys.ControlKey) = If(control, &H80, 0)
        process.Invoke(target, {Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)})
        state(Keys.ControlKey) = 0
        If Not target.IsDisposed Then process.Invoke(target, {Message.Create(target.Handle, &H101, New IntPtr(key), IntPtr.Zero)})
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
                ' Ctrl+C puts the two selected cells on the clipboard as one tab-separated line;
                ' TrimEnd drops any closing line break, so the check does not depend on one.
                Stroke(grid, Keys.C, control:=True)
                Assert.Equal("123-4567" & vbTab & "東京都", Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf))
                SelectCells(grid, 2, 1)
                ' Pasted with one cell selected, the two copied values spread rightwards from
                ' column 1 of row 2 into columns 1 and 2.
                Stroke(grid, Keys.V, control:=True)
                Assert.Equal({"123-4567", "東京都"}, {Cell(main, 1, 2), Cell(main, 2, 2)})
                SelectCells(grid, 1, 5)
                Stroke(grid, Keys.X, control:=True)
                SelectCells(grid, 0, 7)
                Stroke(grid, Keys.V, control:=True)
                Assert.Equal("佐藤", Cell(main, 7, 0))
                SelectCells(grid, 1, 2, 3)
                ' Ctrl+D on row 1's columns 2 and 3 must not leave a cell in edit mode; that those
                ' two cells end up empty is checked below, together with Delete's cell.
                Stroke(grid, Keys.D, control:=True)
                Assert.False(grid.IsCurrentCellInEditMode)
                SelectCells(grid, 0, 5)
                Stroke(grid, Keys.Delete)
                Assert.Equal({"", "", ""}, {Cell(main, 2, 1), Cell(main, 3, 1), Cell(main, 5, 0)})
                SelectCells(grid, 2, 3)
                Stroke(grid, Keys.Home, control:=True)
                Assert.Equal(0, grid.CurrentCellAddress.Y)
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsAreCopiedAndPastedFromTheirHeadersDeletedAndInsertedFromTheMenuAndRenumbered()
        Reset()
        Dim afterPaste() As String = Nothing
        Dim shortPaste As String = Nothing
        Dim menu As Boolean
        Dim afterDelete() As String = Nothing
        Dim afterInsert() As String = Nothing
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                Dim grid As DataGridView = main.dgvMeisai
                ' Rows.Count - 1 leaves out the empty new row the grid keeps at its end; each row
                ' is read as columns 0, 1 and 5 joined by colons.
                Dim rows As Func(Of String()) = Function() Enumerable.Range(0, grid.Rows.Count - 1).Select(Function(i) Cell(main, 0, i) & ":" & Cell(main, 1, i) & ":" & Cell(main, 5, i)).ToArray()
                ' A header click selects the whole row, so Ctrl+C copies row 0; the paste after
                ' the click on row 2 overwrites row 2 with row 0's cells, while row 2 keeps its
                ' number 3, as afterPaste shows.
                ClickRowHeader(grid, 0)
                Stroke(grid, Keys.C, control:=True)
                ClickRowHeader(grid, 2)
                Stroke(grid, Keys.V, control:=True)
                afterPaste = Program.Rows(main)
                ' A clipboard line shorter than a row: pasted on row 1, it leaves the No at 2,
                ' puts the second field in column 1 and empties every later cell.
                Clipboard.SetText("9" & vbTab & "100-0009")
                ClickRowHeader(grid, 1)
                Stroke(grid, Keys.V, control:=True)
                shortPaste = Program.Rows(main)(1)
                ' The left click selects row 1 first, so the right click opens the menu on it;
                ' Visible is read before Close hides the menu again.
                ClickRowHeader(grid, 1)
                ClickRowHeader(grid, 1, MouseButtons.Right)
                menu = main.ContextMenuStrip1.Visible
                main.ContextMenuStrip1.Close()
                ' Queued before the click: the delete item asks for confirmation, and OK lets it
                ' remove row 1, after which the two rows left are numbered 1 and 2.
                Answer(Press(DialogResult.OK))
                main.ToolStripMenuItem4.PerformClick()
                afterDelete = rows()
                ClickRowHeader(grid, 1)
                main.ToolStripMenuItem3.PerformClick()
                afterInsert = rows()
            End Sub)
        Dim first As String = "123-4567" & vbTab & "東京都" & vbTab & "千代田区" & vbTab & vbTab & "山田" & vbTab & vbTab & vbTab
        Assert.Equal({"1" & vbTab & first, "2" & vbTab & "100-0001" & vbTab & "大阪府" & vbTab & "北区" & vbTab & vbTab & "佐藤" & vbTab & "花子" & vbTab & vbTab & "備考", "3" & vbTab & first}, afterPaste)
        Assert.Equal("2" & vbTab & "100-0009" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, shortPaste)
        Assert.True(menu)
        Assert.Equal({"1:123-4567:山田", "2:123-4567:山田"}, afterDelete)
        Assert.Equal({"1:123-4567:山田", "2::", "3:123-4567:山田"}, afterInsert)
        Assert.StartsWith("確認: 選択した行を削除してもよろしいですか？", Shown(1))
    End Sub

    ' F5 pressed in the cell's editing box, as it reaches that box, goes to the form's KeyPreview, and the
    ' import window opens with the typed text already the row's value.
    <Fact>
    Public Sub AFunctionKeyReachesTheFormWhileACellIsEdited()
        Reset()
        Dim edited As Boolean
        Dim typed As String = Nothing
        Run(Sub(main)
                Dim grid As DataGridView = main.dgvMeisai
                grid.CurrentCell = grid(1, 0)
                grid.BeginEdit(True)
                grid.EditingControl.Text = "100-0001"
                edited = grid.IsCurrentCellInEditMode
                Answer(Sub(f)
                           ' This is read while the import window is open; the cell already holds
                           ' the typed text, so the edit was committed before the window opened.
                           typed = Convert.ToString(main.dgvMeisai(1, 0).Value)
                           DirectCast(f, CsvForm).btnCansel.PerformClick()
                       End Sub)
                Stroke(grid.EditingControl, Keys.F5)
            End Sub)
        Assert.True(edited)
        Assert.Equal("100-0001", typed)
        Assert.Equal("『宛名くん』データ取込（CSV,Excel）", Assert.Single(Shown))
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
                ' Row 1 is the grid's empty new row until this edit commits it, and row 2 likewise
                ' for the memo, so the grid ends with three data rows.
                Type(main.dgvMeisai, 5, 1, "山田")
                Type(main.dgvMeisai, 2, 0, "Tokyo")
                Type(main.dgvMeisai, 8, 2, "メモ")
                numbers = {Cell(main, 0, 0), Cell(main, 0, 1), Cell(main, 0, 2)}
            End Sub)
        Assert.Equal({"1", "2", "3"}, numbers)
        ' The autosave on close is written in code page 932, with every field quoted, the No
        ' column left out and eight fields a row, an empty cell being two quotes.
        Assert.Equal("""100-0001"",""Tokyo"","""","""","""","""","""",""""" & vbCrLf &
                     """"","""","""","""",""山田"","""","""",""""" & vbCrLf &
                     """"","""","""","""","""","""","""",""メモ""" & vbCrLf,
                     IO.File.ReadAllText(IO.Path.Combine(Folder, "AtenaRecent.csv"), Text.Encoding.GetEncoding(932)))
    End Sub
End Class
