''' <summary>
''' Starts the program, sometimes twice in one test, to check what spans whole starts: the grid
''' saved on close and offered back on the next start, function keys reaching their dialogs, imports
''' that append or replace, and a start with a parameter that quits at once. Dialog texts are
''' checked by their place in Shown, which follows the order the dialogs opened.
''' </summary>
Public Class MainTests
    <Fact>
    Public Sub TheGridIsSavedOnCloseAndRestoredOnTheNextStart()
        Reset()
        ' The second row's name carries quotes: the import reads the doubled quote as one, and the
        ' autosave writes it doubled again inside its quotes.
        Run(Sub(main) Fill(main, ThreeAddresses(0), ThreeAddresses(1).Replace("花子", """花""""子"""), ThreeAddresses(2)))
        Assert.Equal("""123-4567"",""東京都"",""千代田区"","""",""山田"","""","""",""""" & vbCrLf &
                     """100-0001"",""大阪府"",""北区"","""",""佐藤"",""花""""子"","""",""備考""" & vbCrLf &
                     """600-0001"",""京都府"","""","""",""鈴木"","""","""",""""" & vbCrLf,
                     IO.File.ReadAllText(IO.Path.Combine(Folder, "AtenaRecent.csv"), Text.Encoding.GetEncoding(932)))
        Dim rows() As String = Nothing
        ' Yes answers the next start's question whether to show what was there at the last close.
        Answer(Press(DialogResult.Yes))
        Run(Sub(main) rows = Program.Rows(main))
        ' The saved file has no No column, yet the restored rows are numbered 1 to 3 again.
        Assert.Equal({"1", "2", "3"}, rows.Select(Function(r) r.Split(ControlChars.Tab)(0)))
        Assert.Equal("2" & vbTab & "100-0001" & vbTab & "大阪府" & vbTab & "北区" & vbTab & vbTab & "佐藤" & vbTab & "花""子" & vbTab & vbTab & "備考", rows(1))
        Assert.StartsWith("『宛名くん』を開始します。。。確認: 前回終了時の内容を表示しますか？", Shown(0))
    End Sub

    <Fact>
    Public Sub FunctionKeysReachTheirButtons()
        Reset()
        Dim link As Boolean
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                ' One answer per key below, in order: OK to the notices of F3 and F8; cancel in
                ' the windows of F5, F6 and F12; No to F11's clear question; and OK to F1's
                ' closing notice.
                Answer(Press(DialogResult.OK), Press(DialogResult.OK),
                       Sub(f) DirectCast(f, CsvForm).btnCansel.PerformClick(),
                       Sub(f) DirectCast(f, CsvForm).btnCansel.PerformClick(),
                       Sub(f) DirectCast(f, PrintPop).btnCansel.PerformClick(),
                       Press(DialogResult.No), Press(DialogResult.OK))
                For Each k As Keys In {Keys.F3, Keys.F8, Keys.F5, Keys.F6, Keys.F12, Keys.F11}
                    Key(main, k)
                Next
                link = main.LinkLabel1.Visible
                Key(main, Keys.F1)
            End Sub)
        Assert.True(link)
        Assert.StartsWith("お願い: 『宛名くん』無料版をご利用いただきありがとうございます。" & vbCrLf & vbCrLf & "申し訳ありませんが、無料版ではこの機能はご利用になれません。", Shown(1))
        Assert.Equal(Shown(1), Shown(2))
        Assert.Equal({"『宛名くん』データ取込（CSV,Excel）", "『宛名くん』ＣＳＶ保存", "『宛名くん』ラベル印刷指定"}, Shown.Skip(3).Take(3))
        Assert.StartsWith("確認: 入力された内容をクリアしますがよろしいですか？", Shown(6))
        Assert.StartsWith("　ご利用の御礼: 簡単ラベル印刷『宛名くん』を終了します。", Shown(7))
    End Sub

    ' Each import replaces the bound table: the grid's rows and the table's must agree for the next one.
    <Fact>
    Public Sub ThreeRowsAreAppendedReplacedAndClearedAfterAsking()
        Reset()
        Dim counts As New List(Of String)
        Dim open As Boolean
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                Dim count As Action = Sub() counts.Add(main.dgvMeisai.Rows.Count - 1 & "/" & Program.Rows(main).Length)
                For Each append As DialogResult In {DialogResult.Yes, DialogResult.No}
                    ' The same three lines are imported again: Yes appends them, 3 + 3 = 6, and No
                    ' then replaces all rows, leaving 3.
                    Answer(ChooseFile(IO.Path.Combine(Folder, "fill.csv"), header:=False), Press(append))
                    main.btnInput.PerformClick()
                    count()
                Next
                Answer(Press(DialogResult.Yes))
                main.btnClear.PerformClick()
                count()
                open = Not main.IsDisposed
            End Sub)
        Assert.Equal({"6/6", "3/3", "0/0"}, counts)
        Assert.True(open)
        Assert.StartsWith("確認: 入力された内容をクリアしますがよろしいですか？", Shown.Last())
    End Sub

    ' Run in a domain of its own: the Application.Exit of its Load would end every later start here.
    <Fact>
    Public Sub TheStartForACallingProgramClosesAtOnce()
        Reset()
        ' The new domain takes the current setup, so it loads the exe and its files from the same
        ' folder.
        Dim domain As AppDomain = AppDomain.CreateDomain("calling program", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.DoCallBack(AddressOf StartForACallingProgram)
        Finally
            AppDomain.Unload(domain)
        End Try
        ' Reset removed this file first, so its absence shows this start wrote no settings before
        ' closing.
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "AtenaStyle.xml")))
    End Sub

    Private Shared Sub StartForACallingProgram()
        Dim ui As New Threading.Thread(Sub() Application.Run(New MainForm("param")))
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        If Not ui.Join(10000) Then Throw New TimeoutException("The start for a calling program did not close.")
    End Sub
End Class
