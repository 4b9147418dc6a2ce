Imports NPOI.SS.UserModel

''' <summary>
''' Builds .xls and .xlsx workbooks with NPOI, imports them through MainForm, and checks the rows
''' and messages. It also calls the non-public MakeAddressBook by reflection and reads the written
''' sheet back with NPOI.
''' </summary>
Public Class ExcelTests
    Private Shared Function Book(ByVal file As String, ParamArray sheets() As String) As String
        Dim path As String = IO.Path.Combine(Folder, file)
        ' The extension picks the format: .xls gives HSSF, and anything else gives XSSF.
        Dim wb As IWorkbook = If(file.EndsWith(".xls"), CType(New NPOI.HSSF.UserModel.HSSFWorkbook(), IWorkbook), New NPOI.XSSF.UserModel.XSSFWorkbook())
        For Each name As String In sheets
            Dim sheet As ISheet = wb.CreateSheet(name)
            Dim lines()() As String = {
                New String() {"No", "郵便番号", "住所１", "住所２", "住所３", "宛名１", "宛名２", "宛名３", "備考"},
                New String() {"1", "001-0001", "北海道札幌市", "北区", "", "山田", "太郎", "", name},
                New String() {"2", "100-0001", "東京都千代田区", "", "", "佐藤", "", "", ""}}
            For r As Integer = 0 To lines.Length - 1
                Dim row As IRow = sheet.CreateRow(r)
                For c As Integer = 0 To 8
                    ' Empty strings get no cell at all, so those columns reach the import as
                    ' missing cells.
                    If lines(r)(c) <> "" Then row.CreateCell(c).SetCellValue(lines(r)(c))
                Next
            Next
            ' The second data row's No is stored as the number 2.0, not as text, and still imports
            ' as "2".
            sheet.GetRow(2).GetCell(0).SetCellValue(2.0)
        Next
        Using stream As IO.FileStream = IO.File.Create(path)
            wb.Write(stream)
        End Using
        Return path
    End Function

    <Fact>
    Public Sub XlsAndXlsxAreImportedWithTheStandardStyle()
        Reset()
        Dim xls As String = Book("in.xls", "一")
        Dim xlsx As String = Book("in.xlsx", "二")
        Run(Sub(main)
                Answer(ChooseFile(xls))
                main.btnInput.PerformClick()
                ' The last field of the first row is the sheet name, which shows which sheet was
                ' read.
                Assert.Equal({"1" & vbTab & "001-0001" & vbTab & "北海道札幌市" & vbTab & "北区" & vbTab & vbTab & "山田" & vbTab & "太郎" & vbTab & vbTab & "一",
                              "2" & vbTab & "100-0001" & vbTab & "東京都千代田区" & vbTab & vbTab & vbTab & "佐藤" & vbTab & vbTab & vbTab},
                             Rows(main))
                ' Yes appends the two xlsx rows after the two xls rows. The first appended row is
                ' numbered 3, although the sheet holds 1.
                Answer(ChooseFile(xlsx), Press(DialogResult.Yes))
                main.btnInput.PerformClick()
                Assert.Equal(4, Rows(main).Length)
                Assert.Equal("3" & vbTab & "001-0001" & vbTab & "北海道札幌市" & vbTab & "北区" & vbTab & vbTab & "山田" & vbTab & "太郎" & vbTab & vbTab & "二", Rows(main)(2))
            End Sub)
        Assert.StartsWith("確認: 現在の宛名データに追加しますか？", Shown(2))
    End Sub

    <Fact>
    Public Sub ABookOfSeveralSheetsAsksBeforeItTakesTheFirst()
        Reset()
        Dim xls As String = Book("two.xls", "一", "二")
        Run(Sub(main)
                ' No to the several-sheets question imports nothing, so no row contains 山田.
                Answer(ChooseFile(xls), Press(DialogResult.No))
                main.btnInput.PerformClick()
                Assert.All(Rows(main), Sub(r) Assert.DoesNotContain("山田", r))
            End Sub)
        Assert.StartsWith("確認: 複数のシートが存在しますが、一つ目の「一」を選択します。", Shown(1))
    End Sub

    <Fact>
    Public Sub AStyleColumnPast250IsRefused()
        Reset()
        Dim xls As String = Book("in.xls", "一")
        Run(Sub(main)
                Dim style As String = IO.Path.Combine(Folder, "AtenaStyle.xml")
                ' Column 251 in the style is past the limit of 250. The error quotes the value,
                ' and OK dismisses it.
                IO.File.WriteAllText(style, IO.File.ReadAllText(style).Replace("<Item3>4</Item3>", "<Item3>251</Item3>"))
                Answer(ChooseFile(xls), Press(DialogResult.OK))
                main.btnInput.PerformClick()
            End Sub)
        Assert.StartsWith("エラー: 規定値を超えるカラム位置の指定がありました。「251」", Shown(1))
    End Sub

    <Fact>
    Public Sub TheAddressBookHoldsARowPerGridRow()
        Reset()
        Dim target As String = IO.Path.Combine(Folder, "out.xls")
        IO.File.Delete(target)
        Run(Sub(main)
                Fill(main, "1,001-0001,北海道札幌市,北区,,山田,太郎,,備考1", "2,100-0001,東京都千代田区,,,佐藤,,,")
                ' MakeAddressBook is a non-public instance method, so it is called through
                ' reflection.
                GetType(MainForm).GetMethod("MakeAddressBook", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, {target})
            End Sub)
        Using stream As IO.FileStream = IO.File.OpenRead(target)
            Dim sheet As ISheet = WorkbookFactory.Create(stream).GetSheet("住所録")
            Assert.Equal("郵便番号", sheet.GetRow(0).GetCell(1).StringCellValue)
            Assert.Equal(1.0, sheet.GetRow(1).GetCell(0).NumericCellValue)
            Assert.Equal("001-0001", sheet.GetRow(1).GetCell(1).StringCellValue)
            Assert.Equal("備考1", sheet.GetRow(1).GetCell(8).StringCellValue)
            Assert.Equal("佐藤", sheet.GetRow(2).GetCell(5).StringCellValue)
            ' The sheet's fourth row holds an empty string in column 5, not a missing cell.
            Assert.Equal("", sheet.GetRow(3).GetCell(5).StringCellValue)
            ' The right header is today's date as yyyy/MM/dd, followed by a full-width space and
            ' 作成.
            Assert.Equal(Date.Today.ToString("yyyy/MM/dd") & "　作成", sheet.Header.Right)
        End Using
    End Sub
End Class
