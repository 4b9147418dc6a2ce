''' <summary>
''' Exercises the style setup dialog: adding styles and using one for CSV import, refusing bad
''' input, showing columns as letters or numbers, and deleting a style. Setup queues a handler that
''' runs the test's steps on the SetupForm and then clicks Back, queues any further handlers for the
''' prompts that follow, and opens the dialog modally. NewStyle fills in and registers one style
''' through the dialog's controls. Values are caught in locals inside the Run lambda and asserted
''' after it returns, along with the saved AtenaStyle.xml and the recorded messages.
''' </summary>
Public Class SetupTests
    ''' <summary>
    ''' Turns the combo's items into their display strings, in list order, so they can be compared
    ''' with an expected array.
    ''' </summary>
    Private Shared Function Items(ByVal combo As ComboBox) As String()
        Return combo.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ' Style setup is refused in the free edition, so the tests open SetupForm directly.
    Private Shared Sub Setup(ByVal main As MainForm, ByVal steps As Action(Of SetupForm), ParamArray more() As Action(Of Form))
        Answer(Sub(f)
                   steps(DirectCast(f, SetupForm))
                   ' Back is clicked only after the steps finish, so the modal dialog closes and
                   ' ShowDialog below can return.
                   DirectCast(f, SetupForm).btnBack.PerformClick()
               End Sub)
        ' These extra handlers answer the prompts raised during the steps, such as the OK presses
        ' after each registration.
        Answer(more)
        Call New SetupForm().ShowDialog()
        main.Enabled = True
    End Sub

    ''' <summary>
    ''' Index 0 is the "add new" entry, which is the first item before any style is added. Any of
    ''' the nine boxes without a matching column is cleared, so ("A社", "1", "2") puts 1 in txtItem0,
    ''' 2 in txtItem1 and leaves txtItem2 to txtItem8 empty.
    ''' </summary>
    Private Shared Sub NewStyle(ByVal setup As SetupForm, ByVal name As String, ParamArray columns() As String)
        setup.cmbStyleSelect.SelectedIndex = 0
        setup.btnEdit.PerformClick()
        setup.txtStyleName.Text = name
        Dim boxes() As TextBox = {setup.txtItem0, setup.txtItem1, setup.txtItem2, setup.txtItem3, setup.txtItem4, setup.txtItem5, setup.txtItem6, setup.txtItem7, setup.txtItem8}
        For i As Integer = 0 To 8
            boxes(i).Text = If(i < columns.Length, columns(i), "")
        Next
        setup.btnRegist.PerformClick()
    End Sub

    <Fact>
    Public Sub AnAddedStyleIsListedForImportAndDrivesIt()
        Reset()
        Dim csv As String = IO.Path.Combine(Folder, "styled.csv")
        WriteCsv(csv, "東京都,山田,,,,,,,100-0001")
        IO.File.WriteAllText(IO.Path.Combine(Folder, "AtenaStyle.xml.bak"), "")
        Dim before() As String = Nothing
        Dim listed() As String = Nothing
        Dim rows() As String = Nothing
        Run(Sub(main)
                Setup(main, Sub(s)
                                before = Items(s.cmbStyleSelect)
                                ' Sets columns by letter: txtItem1 = I, txtItem2 = A and txtItem5
                                ' = B.
                                NewStyle(s, "B社", "", "I", "A", "", "", "B")
                                NewStyle(s, "A社", "1", "2")
                            End Sub, Press(DialogResult.OK), Press(DialogResult.OK))
                Answer(Sub(f)
                           listed = Items(DirectCast(f, CsvForm).cmbStyleSelect)
                           ' Index 2 of the listed styles, which starts with a blank entry, is B社.
                           ChooseFile(csv, header:=False, style:=2)(f)
                       End Sub, Press(DialogResult.No))
                main.btnInput.PerformClick()
                rows = Program.Rows(main)
            End Sub)
        Assert.Equal({"※新規に追加する", "標準"}, before)
        ' The list is ordered by name even though B社 was registered first.
        Assert.Equal({"", "A社", "B社", "標準"}, listed)
        ' Traced through B社: field 1 takes CSV column I (100-0001), field 2 takes column A (東京都)
        ' and field 5 takes column B (山田); the leading field holds 1.
        Assert.Equal({"1" & vbTab & "100-0001" & vbTab & "東京都" & vbTab & vbTab & vbTab & "山田" & vbTab & vbTab & vbTab}, rows)
        Dim styles As New DataSet()
        styles.ReadXml(IO.Path.Combine(Folder, "AtenaStyle.xml"))
        ' The saved styles are renumbered in name order, so A社 gets 001.
        Assert.Equal({"001 A社", "002 B社", "003 標準"}, styles.Tables("Style_Sheet").Rows.Cast(Of DataRow)().Select(Function(r) r("No").ToString() & " " & r("Name").ToString()))
        ' Drops the prefix up to ": " to compare only the message text.
        Assert.Equal("ファイル様式「B社」を登録しました。", Shown(1).Substring(Shown(1).IndexOf(": ") + 2))
    End Sub

    <Fact>
    Public Sub WrongStylesAreRefused()
        Reset()
        Dim errors As New List(Of String)
        Run(Sub(main)
                Setup(main, Sub(s)
                                For Each columns() As String In {New String() {"1"}, New String() {}, New String() {"1", "1"}, New String() {"", "ALL"}, New String() {"", "1A"}, New String() {"1", "2"}}
                                    ' A single column leaves the name empty, and ("1", "2") reuses
                                    ' the name 標準, so each case triggers exactly one error in the
                                    ' order asserted below.
                                    NewStyle(s, If(columns.Length = 1, "", If(columns.Length = 2 AndAlso columns(1) = "2", "標準", "新")), columns)
                                    errors.Add(s.lblErr.Text)
                                    ' Cancelling after each attempt lets the next NewStyle start
                                    ' again from the selection list.
                                    s.btnCansel.PerformClick()
                                Next
                            End Sub)
            End Sub)
        Assert.Equal({"ファイル様式名を入力してください。", "カラム（列）の位置を入力してください。", "カラム（列）位置が重複しています。",
                      "カラム（列）位置が数値３桁を越えます。", "カラム（列）位置がEXCELの列記号ではありません。", "既に同一のファイル様式名が存在します。"}, errors)
        ' Only the first message may appear, so none of these styles was registered.
        Assert.Empty(Shown.Skip(1))
    End Sub

    <Fact>
    Public Sub ColumnsShowAsLettersOrNumbersAndAStyleIsDeleted()
        Reset()
        Dim letters() As String = Nothing
        Dim numbers() As String = Nothing
        Dim left() As String = Nothing
        Dim entered As String = Nothing
        Run(Sub(main)
                Setup(main, Sub(s)
                                NewStyle(s, "A社", "1", "2")
                                ' With A社 added, index 2 is the standard style.
                                s.cmbStyleSelect.SelectedIndex = 2
                                s.btnEdit.PerformClick()
                                s.cbxItem.Checked = True
                                letters = {s.txtItem1.Text, s.txtItem8.Text}
                                s.cbxItem.Checked = False
                                numbers = {s.txtItem1.Text, s.txtItem8.Text}
                                s.ActiveControl = s.btnRegist
                                ' Pressing Enter on Register moves the focus to cbxItem rather
                                ' than registering.
                                Key(s, Keys.Enter)
                                entered = s.ActiveControl.Name
                                s.btnCansel.PerformClick()
                                ' Index 1 is A社, which is deleted after the confirmation is
                                ' answered with OK.
                                s.cmbStyleSelect.SelectedIndex = 1
                                s.btnEdit.PerformClick()
                                s.btnDelete.PerformClick()
                                left = Items(s.cmbStyleSelect)
                            End Sub, Press(DialogResult.OK), Press(DialogResult.OK), Press(DialogResult.OK))
            End Sub)
        Assert.Equal({"B", "I"}, letters)
        Assert.Equal({"2", "9"}, numbers)
        Assert.Equal("cbxItem", entered)
        Assert.Equal({"※新規に追加する", "標準"}, left)
        ' After the deletion, the remaining standard style is numbered 001 again.
        Assert.Contains("<No>001</No>", IO.File.ReadAllText(IO.Path.Combine(Folder, "AtenaStyle.xml")))
        Assert.StartsWith("確認: ファイル様式「A社」を削除してもよろしいですか？", Shown(2))
    End Sub
End Class
