''' <summary>
''' Drives MainForm's import and export buttons through CsvForm, then checks the grid rows, the
''' messages shown, the settings file and the exported file. Each test calls Reset, queues its
''' answers with Answer before the click that needs them, and asserts inside or after Run. Shown is
''' read by position, so each message index depends on the order of the prompts before it.
''' </summary>
Public Class CsvTests
    ''' <summary>
    ''' Code page 932 is Shift_JIS. The exported file is read back in that encoding, so the expected
    ''' text matches its bytes.
    ''' </summary>
    Private Shared ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding(932)
    Private Shared ReadOnly Header As String = "No,郵便番号,住所１,住所２,住所３,宛名１,宛名２,宛名３,備考"

    Private Shared Function InFolder(ByVal name As String) As String
        Return IO.Path.Combine(Folder, name)
    End Function

    ' A second style that takes 郵便番号 from the ninth column and the rest from the first seven.
    Private Shared Sub AddStyle()
        Dim style As String = InFolder("AtenaStyle.xml")
        ' Replacing the closing tag puts the new Style_Sheet after the styles already in the file.
        ' Item0 is empty, so No is not read from the file, and Item8 takes 備考 from column 7.
        IO.File.WriteAllText(style, IO.File.ReadAllText(style).Replace("</NewDataSet>",
            "<Style_Sheet><No>002</No><Name>住所先頭</Name><Item0></Item0><Item1>9</Item1><Item2>1</Item2><Item3>2</Item3><Item4>3</Item4>" &
            "<Item5>4</Item5><Item6>5</Item6><Item7>6</Item7><Item8>7</Item8></Style_Sheet></NewDataSet>"))
    End Sub

    <Fact>
    Public Sub ACsvIsImportedByItsStyleAndAppendedOnRequest()
        Reset()
        Dim first As String = InFolder("first.csv")
        Dim second As String = InFolder("second.csv")
        WriteCsv(first, Header, "1,123-4567,東京都,千代田区,丸の内,山田,太郎,,メモ")
        ' Read with style 2, the ninth field 530-0001 becomes 郵便番号, fields 1 to 7 fill 住所１ to 宛名３
        ' and 備考, and "x" in column 8 is dropped.
        WriteCsv(second, "大阪府,北区,梅田,佐藤,花子,,備考,x,530-0001")
        Dim rows() As String = Nothing
        Run(Sub(main)
                AddStyle()
                Answer(ChooseFile(first))
                main.btnInput.PerformClick()
                ' Yes answers the append question, so this file's row follows the first row
                ' instead of replacing it.
                Answer(ChooseFile(second, header:=False, style:=2), Press(DialogResult.Yes))
                main.btnInput.PerformClick()
                rows = Program.Rows(main)
            End Sub)
        ' The second row is numbered 2, one past the row already in the grid.
        Assert.Equal({"1" & vbTab & "123-4567" & vbTab & "東京都" & vbTab & "千代田区" & vbTab & "丸の内" & vbTab & "山田" & vbTab & "太郎" & vbTab & vbTab & "メモ",
                      "2" & vbTab & "530-0001" & vbTab & "大阪府" & vbTab & "北区" & vbTab & "梅田" & vbTab & "佐藤" & vbTab & "花子" & vbTab & vbTab & "備考"}, rows)
        ' After an import, the style number and file path are saved, so the last choice can be
        ' offered again.
        Dim settings As String = IO.File.ReadAllText(InFolder("FormStyle.xml"))
        Assert.Contains("<LastInNo>2</LastInNo>", settings)
        Assert.Contains("<LastInFile>" & second & "</LastInFile>", settings)
    End Sub

    <Fact>
    Public Sub ShortLinesAskOnceAndLongFieldsAreReported()
        Reset()
        Dim csv As String = InFolder("short.csv")
        ' Each line has three fields, fewer than the style needs, and the second line's third
        ' field is 31 characters long.
        WriteCsv(csv, "1,100-0001,東京都", "2,100-0002," & New String("あ"c, 31), "3,100-0003,京都府")
        Dim rows() As String = Nothing
        Run(Sub(main)
                Answer(ChooseFile(csv, header:=False), Press(DialogResult.Yes), Press(DialogResult.OK))
                main.btnInput.PerformClick()
                rows = Program.Rows(main)
            End Sub)
        Assert.Equal(3, rows.Length)
        Assert.StartsWith("確認: 入力ファイル確認（様式の項目数より、入力ファイルの項目数が少ない）", Shown(1))
        Assert.Equal("エラー: 取り込んだデータに既定の項目長を超える項目がありました。（2行目）", Shown(2))
        ' Only three messages appear for three short lines, so the short-line question is asked
        ' once per file, not once per line.
        Assert.Equal(3, Shown.Count)
    End Sub

    <Fact>
    Public Sub WrongImportChoicesAreRefused()
        Reset()
        Dim missing As String = InFolder("missing.csv")
        IO.File.Delete(missing)
        ' An empty but existing file, so the refusal below can only come from the typed style
        ' name.
        WriteCsv(InFolder("typed.csv"), "")
        Dim errors As New List(Of String)
        Run(Sub(main)
                Answer(Sub(f)
                           Dim csv As CsvForm = DirectCast(f, CsvForm)
                           ' Even with entry 0 selected, OK is refused with the style prompt.
                           csv.cmbStyleSelect.SelectedIndex = 0
                           csv.btnOK.PerformClick()
                           errors.Add(csv.lblErr.Text)
                           ' As a name typed into the box leaves it: no entry selected.
                           csv.cmbStyleSelect.SelectedIndex = -1
                           csv.cmbStyleSelect.Text = "標準２"
                           csv.txtFileName.Text = InFolder("typed.csv")
                           csv.btnOK.PerformClick()
                           errors.Add(csv.lblErr.Text)
                           csv.cmbStyleSelect.SelectedIndex = 1
                           ' A valid style with an empty file name gives the file-name prompt.
                           csv.txtFileName.Text = ""
                           csv.btnOK.PerformClick()
                           errors.Add(csv.lblErr.Text)
                           ' A .doc path is refused with a format error, which
                           ' Press(DialogResult.OK) dismisses. Cancel then closes the dialog.
                           csv.txtFileName.Text = InFolder("list.doc")
                           csv.btnOK.PerformClick()
                           csv.btnCansel.PerformClick()
                       End Sub, Press(DialogResult.OK))
                main.btnInput.PerformClick()
                ' Yes accepts the question about the missing file, and the import then fails with
                ' the not-found error at Shown(4).
                Answer(ChooseFile(missing), Press(DialogResult.Yes), Press(DialogResult.OK))
                main.btnInput.PerformClick()
            End Sub)
        Assert.Equal({"入力様式を選択してください。", "入力様式を選択してください。", "入力ファイルを指定してください。"}, errors)
        Assert.StartsWith("エラー: 指定したファイルは取扱可能な形式ではありません。", Shown(1))
        Assert.StartsWith("確認: 指定されたファイルは、存在しませんがよろしいですか？", Shown(3))
        Assert.StartsWith("エラー: 入力ファイル「" & missing & "」が見つかりませんでした。", Shown(4))
    End Sub

    <Fact>
    Public Sub AnExportedCsvImportsBackToTheSameRows()
        Reset()
        Dim source As String = InFolder("source.csv")
        ' The doubled quote inside "花""子" reads as the value 花"子.
        WriteCsv(source, "1,123-4567,東京都,千代田区,,山田,,,", "2,100-0001,大阪府,北区,,佐藤,""花""""子"",,備考")
        ' The name has no extension, and the export writes target & ".csv".
        Dim target As String = InFolder("saved")
        IO.File.Delete(target & ".csv")
        Dim before() As String = Nothing
        Dim after() As String = Nothing
        Run(Sub(main)
                Answer(ChooseFile(source, header:=False))
                main.btnInput.PerformClick()
                before = Program.Rows(main)
                Answer(ChooseFile(target), Press(DialogResult.OK))
                main.btnOutput.PerformClick()
                ' No declines appending, so this import replaces the rows, and after can equal
                ' before.
                Answer(ChooseFile(target & ".csv"), Press(DialogResult.No))
                main.btnInput.PerformClick()
                after = Program.Rows(main)
            End Sub)
        Assert.Equal(before, after)
        ' The export quotes every field, doubles inner quotes, writes a header line and ends each
        ' line with CRLF.
        Assert.Equal("""No"",""郵便番号"",""住所１"",""住所２"",""住所３"",""宛名１"",""宛名２"",""宛名３"",""備考""" & vbCrLf &
                     """1"",""123-4567"",""東京都"",""千代田区"","""",""山田"","""","""",""""" & vbCrLf &
                     """2"",""100-0001"",""大阪府"",""北区"","""",""佐藤"",""花""""子"","""",""備考""" & vbCrLf,
                     IO.File.ReadAllText(target & ".csv", Sjis))
    End Sub

    <Fact>
    Public Sub AnExportToAMissingFolderIsRefused()
        Reset()
        Run(Sub(main)
                Answer(ChooseFile(InFolder("nowhere/out.csv")), Press(DialogResult.OK))
                main.btnOutput.PerformClick()
            End Sub)
        Assert.Equal("エラー: 指定したフォルダが存在しません。", Shown(1))
    End Sub
End Class
