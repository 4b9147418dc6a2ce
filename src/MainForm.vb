Imports System.IO

Imports System.Text
Imports Microsoft.VisualBasic.FileIO


''' <summary>
''' The grid dgvMeisai is bound to DataTable0; the import, restore and clear paths replace that
''' table as a whole instead of editing it row by row. Most private fields below carry state from
''' one handler to the next.
''' </summary>
Public Class MainForm
    ' Mono leaves the form's MinimumSize and MaximumSize as designed when it scales the form (ScaleSizeLimits).
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ScaleSizeLimits(Me, factor, Sub() MyBase.ScaleControl(factor, specified))
    End Sub

    '
    '---------------------------------------------------------------------------
    '   クラス変数宣言
    '---------------------------------------------------------------------------
    '
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Filled by InitializeForm through WelratorFunc.GetCustomerInfo. When that call fails, the
    ''' code falls back to "zzzz-zzzz-zzzzz", and btnSetup_Click, btnListout_Click and
    ''' btnPrint_Click test for that value to restrict features.
    ''' </summary>
    Private Pv_CustomerCode As String     ' 特約店コード
    Private Pv_CustomerName As String     ' 特約店名
    Private Pv_LicenceCount As Integer    ' ライセンス数

    ''' <summary>
    ''' Kept as an eight-digit yyyyMMdd string. btnPrint_Click compares today's date, formatted the
    ''' same way, against it as a plain string, and InitializeForm cuts it up with Mid for display.
    ''' </summary>
    Private Pv_UsedLimit As String        ' ライセンス使用期限
    Private Pv_Version As String          ' システムバージョン
    ''' <summary>
    ''' Base folder for the autosave CSV, the style XML and the address-book template. FormClosing
    ''' saves nothing while it is empty or Nothing, so a start that failed before this was set
    ''' leaves the previous autosave file untouched.
    ''' </summary>
    Private Pv_FullPath As String         ' 基準パス
    ''' <summary>
    ''' When False, ClearControls hides grid column 4 and the row paste handler skips it. The widths
    ''' of columns 2 to 7 also depend on it: 175 when True, 190 when False.
    ''' </summary>
    Private Pv_J3Flg As Boolean = True    ' J3フラグ（True：J3 / False：単票インク）
    Private Pv_DemoFlg As Boolean = False ' デモ版フラグ
    ''' <summary>
    ''' Set to True for the length of each grid import or export and reset to False in their Finally
    ''' blocks. The nested readers reset it as well when they return.
    ''' </summary>
    Private Pv_GridEventFlg As Boolean = False ' GRIDイベント動的変更禁止フラグ
    ''' <summary>
    ''' Set by the constructors. MainForm_Load exits the application at once when it is True.
    ''' </summary>
    Private Pv_RunFlg As Boolean = False  ' 起動方法フラグ True:参考/False:独立

    ''' <summary>
    ''' Layout number parsed from CsvForm.StyleNo. GetGridSet and PutGridGet pad it to three digits
    ''' to select the style row.
    ''' </summary>
    Private Pv_SelectNo As Integer        ' 入出力イメージ保存ボタン押下OK時の選択レイアウト番号
    ''' <summary>
    ''' Import source or export target path chosen in CsvForm. It is read by GetGridSet, CsvGridSet,
    ''' xlsGridSet and PutGridGet.
    ''' </summary>
    Private Pv_SelectFile As String       ' 入出力イメージ保存ボタン押下OK時の選択ファイル名
    ''' <summary>
    ''' When True, import skips the first CSV line or worksheet row, and export writes a header line
    ''' of column titles before the data.
    ''' </summary>
    Private Pv_TitleFlg As Boolean        ' 入出力イメージ保存ボタン押下OK時の１行目ヘッダフラグ

    ''' <summary>
    ''' Set to True by every copy path and to False by every cut path, both in the grid key handler
    ''' and in the row copy menu handler.
    ''' </summary>
    Private Pv_CopyMode As Boolean        ' 動作モード False：切り取り / True：コピー

    '
    '---------------------------------------------------------------------------
    '   初期処理
    '---------------------------------------------------------------------------
    '
    Public Sub New()

        'Begin表示ログ
        log.Debug("Begin AtenaKun")

        Me.InitializeComponent()

        ' The parameterless constructor runs the normal interactive start.
        Pv_RunFlg = False
    End Sub
    '
    '---------------------------------------------------------------------------
    '   初期処理
    '---------------------------------------------------------------------------
    '
    Public Sub New(ByVal ParamFile As String)

        'Begin表示ログ
        log.Debug("Begin AtenaKun for Program")

        Me.InitializeComponent()

        ' With this flag set, MainForm_Load calls Application.Exit before doing any setup.
        Pv_RunFlg = True
    End Sub
    '
    '---------------------------------------------------------------------------
    '   フォームロード処理
    '---------------------------------------------------------------------------
    '
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ErrKbn names the step in progress, so the Catch block can choose a message that fits the
        ' failure. Each step sets it just before it runs, and any exception ends the application.
        Dim ErrKbn As String = String.Empty
        Dim AtenaFile As String
        Dim utFull As String
        Dim utBase As String
        Dim utMake As String

        Try
            log.Debug("MainForm_Load")

            ' This exit happens before the ApplicationExit handler is attached, so a run started
            ' through the parameter constructor writes no End log line.
            If Pv_RunFlg Then
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If
            'アプリケーション全体の終了処理
            AddHandler Application.ApplicationExit, AddressOf Application_ApplicationExit

            '
            '-------------------------------------------------------------------
            '   基準パス取得
            '-------------------------------------------------------------------
            '
            ErrKbn = "GetBasePath"
            Pv_FullPath = WelratorFunc.GetBasePath()
            ' An empty base path ends the start. Pv_FullPath stays empty, so the FormClosing
            ' triggered by the exit does not delete or rewrite the autosave file.
            If Pv_FullPath = String.Empty Then
                utFull = "基準パスが取得できませんでした。" + vbNewLine + vbNewLine + _
                         "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'Abend表示ログ
                log.Debug("Abend GetBasePath")
                ' Application.Exit does not stop this method. The Exit Sub that follows keeps the
                ' remaining setup steps from running on a form that is closing.
                Application.Exit()
                Exit Sub
            End If

            '
            '-------------------------------------------------------------------
            '   システム環境INIファイルのコピー
            '-------------------------------------------------------------------
            '
            ErrKbn = "SystemIniCopy"
            ' Same exit path as the base-path check, used when the settings INI file cannot be
            ' copied.
            If WelratorFunc.SystemIniCopy() = False Then
                utMake = "初期設定ファイルが取得できませんでした。" + vbNewLine + vbNewLine + _
                         "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(utMake, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'Abend表示ログ
                log.Debug("Abend SystemIniCopy")
                Application.Exit()
                Exit Sub
            End If

            '
            '-------------------------------------------------------------------
            '   フォーム初期処理
            '-------------------------------------------------------------------
            '
            ErrKbn = "InitializeForm"
            ' The order matters. InitializeForm sets the licence fields and KeyPreview; ClearForm
            ' binds the empty table; ClearControls then reads Pv_DemoFlg and Pv_J3Flg and moves
            ' the current cell to column 1 of row 0 of the bound grid.
            InitializeForm()
            '
            '-------------------------------------------------------------------
            '   フォーム初期化
            '-------------------------------------------------------------------
            '
            ErrKbn = "ClearForm"
            ClearForm()
            '
            '-------------------------------------------------------------------
            '   コントロール項目初期化
            '-------------------------------------------------------------------
            '
            ErrKbn = "ClearControls"
            ClearControls(True)
            '
            '-------------------------------------------------------------------
            '   前回終了時異常時の自動保存ファイル読込処理
            '-------------------------------------------------------------------
            '
            ErrKbn = "AtenaRecent"
            ' The autosave file is the one MainForm_FormClosing writes on every close that has a
            ' base path. Its lines have no No column, so field 0 is the postal code.
            AtenaFile = Pv_FullPath + "\" + WelratorConst.AtenaRecent
            If File.Exists(AtenaFile) Then
                '
                '   入力ファイル存在有
                '
                Dim CsvAreaList As ArrayList
                Dim CsvFields As String()
                Dim uField As String
                Dim uSelect As Windows.Forms.DialogResult
                Dim CsvParse As TextFieldParser

                CsvAreaList = New ArrayList()

                '
                '   入力データファイルＯＰＥＮ
                '
                CsvParse = New Microsoft.VisualBasic.FileIO.TextFieldParser(AtenaFile, System.Text.Encoding.GetEncoding(932))
                ' Fields are comma-separated, may be quoted with doubled inner quotes, and are
                ' trimmed. The file is read as code page 932 (Shift_JIS), the encoding FormClosing
                ' writes.
                CsvParse.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                CsvParse.Delimiters = New String() {","}
                CsvParse.HasFieldsEnclosedInQuotes = True
                CsvParse.TrimWhiteSpace = True
                '
                '   自動保存ファイルが存在した場合の表示
                '
                uField = "前回終了時の内容を表示しますか？" + vbNewLine + vbNewLine + _
                         "表示する［はい］、表示しない［いいえ］"
                uSelect = MessageBox.Show(uField, "『宛名くん』を開始します。。。確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Answering No reads nothing, so the table built below is bound with no rows. The
                ' next close then deletes the autosave file and rewrites it from the empty grid,
                ' which discards the earlier contents.
                If uSelect = Windows.Forms.DialogResult.Yes Then
                    Do Until CsvParse.EndOfData
                        CsvFields = CsvParse.ReadFields()
                        CsvAreaList.Add(CsvFields)
                    Loop
                End If
                ' Close runs for both answers, so the file is released before FormClosing later
                ' deletes and rewrites it.
                CsvParse.Close()
                '
                '   データテーブルの作成
                '
                Dim dTable As DataTable
                ' Same nine string columns as the tables built in CsvGridSet and xlsGridSet, so
                ' restored, imported and edited rows share one layout.
                dTable = New DataTable()
                dTable.Columns.Add("番号", GetType(System.String))
                dTable.Columns.Add("郵便番号", GetType(System.String))
                dTable.Columns.Add("住所１", GetType(System.String))
                dTable.Columns.Add("住所２", GetType(System.String))
                dTable.Columns.Add("住所３", GetType(System.String))
                dTable.Columns.Add("宛名１", GetType(System.String))
                dTable.Columns.Add("宛名２", GetType(System.String))
                dTable.Columns.Add("宛名３", GetType(System.String))
                dTable.Columns.Add("管理番号", GetType(System.String))
                '
                '   データテーブルのロード
                '
                Dim Line As Integer = 0
                Dim utCnt1 As Integer = 0
                Dim dRow As DataRow
                ' Each saved line becomes one row. Column 0 gets a running number from 1, and
                ' fields 0 to 7 fill columns 1 to 8. Example: a line with three fields fills
                ' columns 1 to 3 and leaves columns 4 to 8 as empty strings; fields after the
                ' eighth are dropped.
                For Each CsvField As String() In CsvAreaList
                    dRow = dTable.NewRow()
                    utCnt1 = utCnt1 + 1
                    dRow(0) = utCnt1
                    For Line = 1 To 8
                        If Line > CsvField.Length Then
                            dRow(Line) = ""
                        Else
                            dRow(Line) = CsvField(Line - 1)
                        End If
                    Next
                    dTable.Rows.Add(dRow)
                Next

                ' Assigning DataTable0 and then DataSource switches the grid to the restored rows
                ' in one step.
                DataTable0 = dTable
                dgvMeisai.DataSource = DataTable0
                dgvMeisai.ScrollBars = System.Windows.Forms.ScrollBars.Both
                dgvMeisai.ClearSelection()
            End If

        Catch ex As Exception
            log.Error(ex.Message)
            ' Each step gets its own message text, each with the VB error number and the exception
            ' message. The Case Else branch covers an exception raised before ErrKbn is first set.
            Select Case ErrKbn
                Case "GetBasePath"
                    utBase = "基準パスが取得できませんでした。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utBase, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "SystemIniCopy"
                    utMake = "初期設定ファイルが取得できませんでした。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utMake, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "InitializeForm"
                    utFull = "フォーム初期処理にてエラーが検出されました。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "ClearForm"
                    utFull = "フォーム初期化にてエラーが検出されました。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "ClearControls"
                    utFull = "コントロール初期化にてエラーが検出されました。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "AtenaRecent"
                    utFull = "自動保存ファイル処理びてエラーが検出されました。" + vbNewLine + vbNewLine + _
                          "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                          vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                          "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    utFull = "画面表示処理においてエラーが検出されました。" + vbNewLine + vbNewLine + _
                             "エラー番号 : " & Err.Number & vbNewLine & ex.Message & _
                             vbNewLine + vbNewLine + "申し訳ありませんが『宛名くん』はご利用できません。" + vbNewLine + vbNewLine + _
                             "サポート窓口までお問い合わせください。"
                    MessageBox.Show(utFull, "重大なエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
            'Abend表示ログ
            log.Debug("Abend " + ErrKbn + " AtenaKun")
            ' Every failure during load ends the application after the message has been shown.
            Application.Exit()
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   フォームShown処理（Formがすべて表示された後）
    '---------------------------------------------------------------------------
    '
    Private Sub MainForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    End Sub
    '
    '---------------------------------------------------------------------------
    '   アプリケーション終了処理
    '---------------------------------------------------------------------------
    '
    Private Sub Application_ApplicationExit(ByVal sender As Object, ByVal e As System.EventArgs)
        'End表示ログ
        log.Debug("End AtenaKun")
    End Sub
    '
    '---------------------------------------------------------------------------
    '   フォームキーダウン処理（ファンクションキー）
    '---------------------------------------------------------------------------
    '
    Private Sub Mainform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'params:KeyEventArgs e
        ' On Windows PerformClick first validates the grid, which ends a cell's edit and puts the typed value
        ' into the row before the handler reads it; mono's PerformClick does not, so the edit is ended here.
        If Array.IndexOf({Keys.F1, Keys.F3, Keys.F5, Keys.F6, Keys.F8, Keys.F11, Keys.F12}, e.KeyCode) >= 0 Then Me.dgvMeisai.EndEdit()
        ' These keys reach the form even while the grid has focus, because InitializeForm sets
        ' KeyPreview. Each function key acts as a click on its button, so that button handler's
        ' own checks, such as the free-edition block, still apply.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1     'F1:終了
                Me.btnQuit.PerformClick()
            Case System.Windows.Forms.Keys.F3     'F3:様式設定
                Me.btnSetup.PerformClick()
            Case System.Windows.Forms.Keys.F5     'F5:データ取込
                Me.btnInput.PerformClick()
            Case System.Windows.Forms.Keys.F6     'F6:ＣＳＶ保存
                Me.btnOutput.PerformClick()
            Case System.Windows.Forms.Keys.F8     'F8:住所録作成
                Me.btnListout.PerformClick()
            Case System.Windows.Forms.Keys.F11    'F11:クリア
                Me.btnClear.PerformClick()
            Case System.Windows.Forms.Keys.F12    'F12:宛名印刷
                Me.btnPrint.PerformClick()
        End Select
    End Sub
    '
    '---------------------------------------------------------------------------
    '   画面閉じる処理
    '---------------------------------------------------------------------------
    '
    Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim utPath As String
        Dim utCnt1 As Integer = 0
        Dim utCnt2 As Integer = 0
        Dim utWriter As StreamWriter
        Dim utLine As StringBuilder

        Try
            '
            '   基準パス未取得時は処理しない
            '
            If String.IsNullOrEmpty(Pv_FullPath) Then
                ' An empty base path means the load stopped early, so the previous autosave file
                ' is left as it is.
                Exit Sub
            End If
            '
            '-------------------------------------------------------------------
            '   画面項目退避ファイル存在チェック
            '-------------------------------------------------------------------
            '
            utPath = Pv_FullPath + "\" + WelratorConst.AtenaRecent
            ' File.Delete does not throw for a missing file. The file is then written anew. An
            ' exception while writing is only logged, and since e.Cancel is never set, the form
            ' still closes.
            File.Delete(utPath)
            '
            '-------------------------------------------------------------------
            '   採番情報ファイル作成
            '-------------------------------------------------------------------
            '
            utLine = New StringBuilder()

            ' Rows 0 to Count - 2 are the data rows; the last grid row is the new-entry row.
            ' Column 0 (No) is left out, so on the next start field 0 goes to 郵便番号 and the numbers
            ' are rebuilt. A double quote in a value is doubled, as the reader in MainForm_Load expects.
            For utCnt1 = 0 To dgvMeisai.Rows.Count - 2
                ' Example: for a nine-column grid, each row becomes eight quoted, comma-separated
                ' fields for columns 1 to 8, and the last field is followed by CRLF.
                For utCnt2 = 1 To dgvMeisai.Columns.Count - 1
                    If utCnt2 = 1 Then
                        utLine.Append(Chr(34) + dgvMeisai.Rows(utCnt1).Cells(utCnt2).Value.ToString().Replace(Chr(34), Chr(34) + Chr(34)) + Chr(34))
                    Else
                        If utCnt2 = dgvMeisai.Columns.Count - 1 Then
                            utLine.Append("," + Chr(34) + dgvMeisai.Rows(utCnt1).Cells(utCnt2).Value.ToString().Replace(Chr(34), Chr(34) + Chr(34)) + Chr(34) + ControlChars.CrLf)
                        Else
                            utLine.Append("," + Chr(34) + dgvMeisai.Rows(utCnt1).Cells(utCnt2).Value.ToString().Replace(Chr(34), Chr(34) + Chr(34)) + Chr(34))
                        End If
                    End If
                Next
            Next
            ' Written as Shift_JIS with append set to False, so a complete new file replaces the
            ' old one.
            utWriter = New StreamWriter(utPath, False, System.Text.Encoding.GetEncoding(932))
            utWriter.Write(utLine.ToString())
            utWriter.Dispose()
        Catch ex As Exception
            log.Error(ex.Message)
            'Abend表示ログ
            log.Debug("Abend MainForm_FormClosing")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   終了ボタン押下処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        '
        '   画面閉じる処理へ制御を移します
        '
        MessageBox.Show("簡単ラベル印刷『宛名くん』を終了します。" + vbNewLine + vbNewLine + _
                           "　　ご利用ありがとうございました！　", "　ご利用の御礼", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Close raises MainForm_FormClosing, which saves the grid to the autosave file.
        Me.Close()
    End Sub
    '
    '---------------------------------------------------------------------------
    '   様式設定ボタン押下処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click

        Try

            ' The free-edition code set by InitializeForm blocks this feature and shows the
            ' inquiry link label, which ClearControls otherwise keeps hidden.
            If Pv_CustomerCode = "zzzz-zzzz-zzzzz" Then
                LinkLabel1.Enabled = True
                LinkLabel1.Visible = True
                Dim uf As String = "『宛名くん』無料版をご利用いただきありがとうございます。" + vbNewLine + vbNewLine + _
                "申し訳ありませんが、無料版ではこの機能はご利用になれません。" + vbNewLine + vbNewLine + _
                "ぜひとも正規版をご購入いただきますようお願いいたします。" + vbNewLine + vbNewLine + _
                "※上記「正規版のご購入はこちらから」よりお問い合わせ下さい。" + vbNewLine + vbNewLine + _
                "　　お問い合わせ電話番号：０１２－３４５－６７８９" + vbNewLine + vbNewLine + _
                "　　　　　　　　株式会社telrenor"
                MessageBox.Show(uf, "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' SetupForm is shown modally. This handler reads nothing back from it.
            Dim frm As SetupForm = New SetupForm()
            frm.ShowDialog()
            ' The dialogs end with Hide. Under mono only a closed dialog enables this window
            ' again, so it is enabled here after each of them.
            Me.Enabled = True

        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Abend表示ログ
            log.Debug("Abend AtenaKun on btnSetup_Click")
            Application.Exit()
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   ファイル入出力ボタン押下時処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnInOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput.Click, btnOutput.Click

        Dim am As String
        Try
            ' One handler serves both buttons. The sender's Name decides between import
            ' ("btnInput") and export; CsvForm gets "1" or "2" to match.
            Dim btn As Button = DirectCast(sender, Button)
            am = btn.Name
            '
            '   宛名入力・出力ファイル選択
            '
            Dim csvPop As CsvForm = New CsvForm()
            If am = "btnInput" Then
                ' 入力ボタン押下時
                csvPop.InOutKbn = "1"
            Else
                ' 出力ボタン押下時
                csvPop.InOutKbn = "2"
            End If
            csvPop.ShowDialog()
            Me.Enabled = True
            '
            '   戻り情報チェック
            '
            If csvPop.RetCd < 0 Then
                MessageBox.Show("エラーが発生しましたので『宛名くん』を終了します。", "　申し訳ございません", MessageBoxButtons.OK, MessageBoxIcon.Information)
                System.Windows.Forms.Application.Exit()
            End If

            ' Only a return code of 0 goes on to the import or export. Every other value ends the
            ' handler here.
            If csvPop.RetCd <> 0 Then
                Exit Sub
            End If
            '
            '   実施
            '
            ' If StyleNo does not parse, Pv_SelectNo becomes 0 and the style lookup searches for
            ' '000'.
            Integer.TryParse(csvPop.StyleNo, Pv_SelectNo)

            ' These fields carry the dialog's choices into GetGridSet or PutGridGet, which take no
            ' parameters.
            Pv_SelectFile = csvPop.FileName
            Pv_TitleFlg = csvPop.TitleFlg

            If am = "btnInput" Then
                '
                ' 入力（グリッドセット）
                '
                Call GetGridSet()
            Else
                '
                ' 出力（ファイル出力）
                '
                Call PutGridGet()
            End If
            '
            '   フォーカスセット
            '
            Me.ActiveControl = dgvMeisai
            dgvMeisai.Focus()
            ' Puts the cursor on column 1 of the first row, the first column after No, so typing
            ' can start at once.
            dgvMeisai.CurrentCell = dgvMeisai(1, 0)
        Catch ex As Exception
            log.Error(ex.Message)
            'Abend表示ログ
            log.Debug("Abend btnInOut_Click")

            ' For the two error numbers 55 and 57, a message says the output file is in use by
            ' another process and the application keeps running. Every other error ends the
            ' application after its message.
            If Err.Number = 55 Or Err.Number = 57 Then
                Dim uFull As String = "出力ファイルが、別プロセスで使用中です。" + vbNewLine + vbNewLine + "終了してから再度実行してください。"
                MessageBox.Show(uFull, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                System.Windows.Forms.Application.Exit()
            End If
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   住所録作成ボタン押下時処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnListout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListout.Click
        Try

            ' Same free-edition block as in btnSetup_Click.
            If Pv_CustomerCode = "zzzz-zzzz-zzzzz" Then
                LinkLabel1.Enabled = True
                LinkLabel1.Visible = True
                Dim uf As String = "『宛名くん』無料版をご利用いただきありがとうございます。" + vbNewLine + vbNewLine + _
                "申し訳ありませんが、無料版ではこの機能はご利用になれません。" + vbNewLine + vbNewLine + _
                "ぜひとも正規版をご購入いただきますようお願いいたします。" + vbNewLine + vbNewLine + _
                "※上記「正規版のご購入はこちらから」よりお問い合わせ下さい。" + vbNewLine + vbNewLine + _
                "　　お問い合わせ電話番号：０１２－３４５－６７８９" + vbNewLine + vbNewLine + _
                "　　　　　　　　株式会社telrenor"
                MessageBox.Show(uf, "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim sfDialog As New SaveFileDialog()
            Dim extension As String
            Dim message As String
            Dim filename As String
            Dim rs As System.Windows.Forms.DialogResult


            ' The dialog opens on the desktop with the default address-book name and only the .xls
            ' filter.
            sfDialog.FileName = WelratorConst.DefaultAddressBookName
            sfDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            sfDialog.Filter = _
                "Excel 97-2003 ブック(*.xls)|*.xls"
            sfDialog.FilterIndex = 1
            sfDialog.Title = "出力ファイルを指定してください"
            sfDialog.RestoreDirectory = True
            sfDialog.OverwritePrompt = True
            sfDialog.CheckPathExists = True

            If sfDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' A name typed with another extension is changed to .xls once the user confirms. The
            ' dialog's own overwrite prompt only covered the typed name, so the .xls name gets its
            ' own existence check and prompt. Example: book.txt becomes book.xls in the same
            ' folder.
            extension = System.IO.Path.GetExtension(sfDialog.FileName).ToLower()
            If extension <> ".xls" Then
                '
                '   指定ファイルが間違っていればやり直し
                '
                message = "形式の異なる修飾子が選択されました。" + vbNewLine + _
                             "「Excel 97-2003 ブック」形式に変更して処理を続行します。" + vbNewLine + vbNewLine + _
                             "続行する［はい］、中断する［いいえ］"
                rs = System.Windows.Forms.MessageBox.Show(message, "確認", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
                If rs = System.Windows.Forms.DialogResult.Yes Then
                    filename = System.IO.Path.GetDirectoryName(sfDialog.FileName) + "\"
                    sfDialog.FileName = filename & System.IO.Path.GetFileNameWithoutExtension(sfDialog.FileName) & ".xls"
                    If System.IO.File.Exists(sfDialog.FileName) Then

                        rs = System.Windows.Forms.MessageBox.Show("「" & sfDialog.FileName & "」は既に存在します。" & vbNewLine & _
                                "上書きしますか？", "確認", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

                        If rs <> System.Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If

            End If

            ' A non-zero result from WelratorFunc.OpenCheck is treated as the file being open in
            ' another program, and nothing is written.
            If WelratorFunc.OpenCheck(sfDialog.FileName) <> 0 Then
                MessageBox.Show("「" + sfDialog.FileName + "」は使用中ため、処理を中断しました。" + vbNewLine + vbNewLine + _
                                "　ファイルを閉じてから再度処理を行ってください。")
                Exit Sub
            End If

            ' MakeAddressBook copies the template to the chosen name and fills it. On success it
            ' leaves Excel open and showing the book.
            Call MakeAddressBook(sfDialog.FileName)

        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Abend表示ログ
            log.Debug("Abend AtenaKun on btnPrint_Click")
            Application.Exit()
        End Try

    End Sub

    '
    '---------------------------------------------------------------------------
    '   クリアボタン押下時処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try

            ' The code treats the last grid row as the new-entry row, so a count above 1 means
            ' there is data to lose. Only then is confirmation asked.
            If dgvMeisai.Rows.Count > 1 Then
                If MessageBox.Show("入力された内容をクリアしますがよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                     <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            '
            '   画面内容の初期化を行います
            '
            ClearForm()
            '
            '   画面項目の使用可否を初期化します
            '
            ClearControls(True)
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Abend表示ログ
            log.Debug("Abend AtenaKun on btnClear_Click")
            Application.Exit()
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   宛名印刷ボタン押下時処理
    '---------------------------------------------------------------------------
    '
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim J3Flg As Boolean
        Dim I As Integer
        Dim J As Integer

        Try

            Dim dateNow As DateTime = Now
            ' Both sides are eight-digit yyyyMMdd strings, so string comparison follows date
            ' order. Once today is later than the limit, printing is refused and the inquiry link
            ' is shown.
            If dateNow.ToString("yyyyMMdd") > Pv_UsedLimit Then
                LinkLabel1.Enabled = True
                LinkLabel1.Visible = True
                Dim uf As String = "『宛名くん』お試し版をご利用いただきありがとうございます。" + vbNewLine + vbNewLine + _
                "申し訳ありませんが、お試し版の有効期限切れとなりました。" + vbNewLine + vbNewLine + _
                "ぜひとも正規版をご購入いただきますようお願いいたします。" + vbNewLine + vbNewLine + _
                "※上記「正規版のご購入はこちらから」よりお問い合わせ下さい。" + vbNewLine + vbNewLine + _
                "　　お問い合わせ電話番号：０１２－３４５－６７８９" + vbNewLine + vbNewLine + _
                "　　　　　　　　株式会社telrenor"
                MessageBox.Show(uf, "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' RowCount includes the new-entry row, so a count below 2 means there is no data row.
            If dgvMeisai.RowCount < 2 Then
                '
                '   グリッド内にレコードが無い時以降の処理をしません
                '
                MessageBox.Show("印刷するデータがありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            '
            '   一部行印刷の処理を行うかを判定します
            '
            Dim SelMode As Boolean
            Dim uMsg As String
            Dim uRes As DialogResult

            '   選択行の数を確認します
            If dgvMeisai.Rows.GetRowCount(DataGridViewElementStates.Selected) > 0 Then
                uMsg = "選択された行のみを印刷しますか？" + vbNewLine + vbNewLine + _
                       "　　選択行のみ［はい］、すべて対象［いいえ］"
                uRes = MessageBox.Show(uMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                '   選択行が存在する場合ユーザの判定を促します
                If uRes = System.Windows.Forms.DialogResult.Yes Then
                    SelMode = True
                Else
                    SelMode = False
                End If
            Else
                '   未選択の場合この判定は行わない
                SelMode = False
            End If
            '
            '   印字文字チェック
            '
            For I = 0 To dgvMeisai.RowCount - 2
                Dim utLen As Integer = 0
                For J = 1 To dgvMeisai.Columns.Count - 1
                    Dim utMsg As String
                    Dim utRes As DialogResult
                    If J = 1 Then
                        utLen = 120
                    Else
                        utLen = 120
                    End If
                    If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dgvMeisai.Rows(I).Cells(J).Value.ToString()) > utLen Then
                        utMsg = dgvMeisai.Columns(J).HeaderCell.Value.ToString()
                        utMsg = "入力データに既定の項目長を超える項目がありました。（" & (I + 1) & "行目　" + utMsg + "）" + _
                                "　続行しますか？" + vbNewLine + vbNewLine + _
                                "　　　　　　　　　　　　続行する［はい］、中断する［いいえ］"
                        utRes = MessageBox.Show(utMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If utRes = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                Next
            Next
            '
            '   プログラムパラメタ参照すること
            '
            J3Flg = True
            ' The local J3Flg is False only for the free-edition code. It is separate from the
            ' field Pv_J3Flg, which drives column 4.
            If Pv_CustomerCode = "zzzz-zzzz-zzzzz" Then J3Flg = False
            Dim printDlg As PrintPop = New PrintPop(dgvMeisai, SelMode, J3Flg)
            printDlg.ShowDialog()
            Me.Enabled = True
            '
            '   戻り情報チェック
            '
            If printDlg.RetCd < 0 Then
                MessageBox.Show("エラーが発生しましたので『宛名くん』を終了します。", "　申し訳ございません", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Exit()
            End If

            ' Zero means the user cancelled. Other non-negative values need no further work here.
            If printDlg.RetCd = 0 Then
                '
                '   キャンセル
                '
            Else
                '
                '   実施
                '


            End If
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Abend表示ログ
            log.Debug("Abend AtenaKun on btnPrint_Click")
            Application.Exit()
        End Try


    End Sub
    '
    '----------------------------------------------------------------
    '   バージョンボタン押下時処理
    '----------------------------------------------------------------
    '
    Private Sub btnVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVersion.Click
        Try
            Dim updateForm As VerForm = New VerForm()
            updateForm.ProcKbn = "0"                 ' 参照のみ
            updateForm.ShowDialog()
            Me.Enabled = True
            ' InitializeForm runs again after the dialog, so the title, the licence fields and the
            ' name label are read again through WelratorFunc.GetCustomerInfo.
            InitializeForm()

        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Abend表示ログ
            log.Debug("Abend AtenaKun on btnVersion_Click")
            Application.Exit()
        End Try
    End Sub

    '
    '---------------------------------------------------------------------------
    '   DataGridViewセル入力制御イベントハンドラー
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMeisai.CellEnter

        Dim cell As DataGridViewCell
        Dim dgv As DataGridView

        Try
            '
            '   カレントセル設定
            '
            dgv = DirectCast(sender, DataGridView)
            cell = dgv(e.ColumnIndex, e.RowIndex)
            ' When the user moves from cell to cell (the current row is not selected), entering a
            ' read-only cell sends Tab, so the focus moves on to the next cell.
            If Not dgv.CurrentRow.Selected Then
                If Not cell Is Nothing AndAlso cell.ReadOnly Then
                    SendKeys.Send("{Tab}")
                End If
            End If
            '
            '   IME制御
            '
            Select Case e.ColumnIndex
                Case 1
                    dgvMeisai.ImeMode = ImeMode.Off
                Case 2, 3, 4, 5, 6, 7, 8
                    dgvMeisai.ImeMode = ImeMode.Hiragana
                Case Else
                    dgvMeisai.ImeMode = ImeMode.Disable
            End Select
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridView_CellEnter")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView右クリックイベントハンドラー
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridView_CellContextMenuStripNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgvMeisai.CellContextMenuStripNeeded

        Dim dgv As DataGridView
        Dim dgr As DataGridViewRow

        Try
            '
            '   行選択時に右クリックメニュー
            '
            dgv = DirectCast(sender, DataGridView)
            ' A negative column index means the row header. The menu appears only when that
            ' header's row is part of the selection and is not the new-entry row, so the row menu
            ' actions are offered only for selected data rows.
            If e.ColumnIndex < 0 Then
                For Each dgr In dgvMeisai.SelectedRows
                    If dgr.Index = e.RowIndex Then
                        If dgr.IsNewRow = False Then
                            e.ContextMenuStrip = Me.ContextMenuStrip1
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridView_CellContextMenuStripNeeded")
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView入力制御イベントハンドラー
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMeisai.KeyDown

        Dim I As Integer
        Dim rowMatch() As String
        Dim rowIndex As Integer
        Dim minVal As Integer
        Dim maxVal As Integer
        Dim cell As DataGridViewCell
        Dim pastestring As String
        Dim d As Integer
        Dim pasteStr As String
        Dim dRow As DataGridViewRow

        Try
            '
            '   行選択でない場合
            '
            If e.KeyCode = System.Windows.Forms.Keys.Home AndAlso e.Control Then
                ' Ctrl+Home jumps to column 1 of the first row. The No column is skipped.
                dgvMeisai.CurrentCell = dgvMeisai(1, 0)
                e.Handled = True
            End If

            ' No selected rows means cell selection, and the clipboard work is done directly in
            ' this branch. When whole rows are selected, the same keys are routed to the
            ' context-menu items in the Else branch.
            If dgvMeisai.SelectedRows.Count = 0 Then

                '
                '   コピーの場合
                '
                If e.KeyCode = System.Windows.Forms.Keys.C AndAlso e.Control Then
                    ' GetClipboardContent puts the selection on the clipboard in several formats.
                    ' The second call keeps only its Unicode text: tab-separated cells and
                    ' line-separated rows, without headers, because ClearControls sets
                    ' EnableWithoutHeaderText.
                    Clipboard.SetDataObject(dgvMeisai.GetClipboardContent())
                    Clipboard.SetDataObject(Clipboard.GetData(DataFormats.UnicodeText))
                    Pv_CopyMode = True
                    e.Handled = True
                End If
                '
                '   切り取りの場合
                '
                If e.KeyCode = System.Windows.Forms.Keys.X AndAlso e.Control Then
                    ' Cut fills the clipboard the same way as Ctrl+C before the selected cells are
                    ' emptied.
                    Clipboard.SetDataObject(dgvMeisai.GetClipboardContent())
                    Clipboard.SetDataObject(Clipboard.GetData(DataFormats.UnicodeText))
                    Pv_CopyMode = False
                    ' The cut cells are emptied once their text is on the clipboard.
                    For Each cell In dgvMeisai.SelectedCells
                        cell.Value = String.Empty
                    Next
                    e.Handled = True
                End If
                '
                '   貼り付けの場合
                '
                If e.KeyCode = System.Windows.Forms.Keys.V AndAlso e.Control Then
                    '
                    '   カレントセルがなければキャンセル
                    '
                    If dgvMeisai.CurrentCell Is Nothing Then
                        ' Without a current cell there is no row to start the paste from.
                        Return
                    End If
                    '
                    '   貼り付け開始行インデックス取得
                    '
                    rowIndex = dgvMeisai.CurrentCell.RowIndex
                    '
                    '   クリップボードからコピーする値を取得
                    '
                    pastestring = Clipboard.GetText()

                    '   値がなければキャンセル
                    If String.IsNullOrEmpty(pastestring) Then
                        Return
                    End If

                    '   改行を\nに統一
                    pastestring = pastestring.Replace(vbCrLf, vbLf)
                    ' CRLF is replaced first and a lone CR second, so all three line-break styles
                    ' end up as LF. Trailing LFs are trimmed so a final line break does not
                    ' produce an empty last row. Example: "a<TAB>b<CR><LF>c<TAB>d<CR><LF>" splits
                    ' into "a<TAB>b" and "c<TAB>d".
                    pastestring = pastestring.Replace(vbCr, vbLf)
                    pastestring = pastestring.TrimEnd(ControlChars.Lf)

                    '   改行で分割
                    rowMatch = pastestring.Split(ControlChars.Lf)

                    '
                    '   貼り付け開始列インデックス
                    '
                    minVal = 9
                    ' minVal starts higher than any column index used here and drops to the
                    ' leftmost selected column, which is where every pasted line starts. Example:
                    ' with cells selected in columns 2 and 3, each line starts at column 2.
                    maxVal = 0

                    For Each cell In dgvMeisai.SelectedCells
                        If minVal > cell.ColumnIndex Then
                            minVal = cell.ColumnIndex
                        End If
                        If maxVal < cell.ColumnIndex Then
                            maxVal = cell.ColumnIndex
                        End If
                    Next

                    '
                    '   コピー文字列を貼り付け
                    '
                    For Each pasteStr In rowMatch
                        '
                        '   グリッドの行数を超えているかチェック
                        '
                        If rowIndex > dgvMeisai.Rows.Count - 2 Then
                            Exit For
                        End If
                        '
                        '   セルに貼り付け
                        '
                        Dim valList As String() = pasteStr.Split(ControlChars.Tab)
                        dRow = dgvMeisai.Rows(rowIndex)
                        '
                        '   カラム数チェック
                        '
                        I = 0
                        ' Fields fill the row from minVal to the right, and fields that would pass
                        ' the last column are dropped. Example: three fields pasted from column 7
                        ' of a nine-column grid fill columns 7 and 8, and the third field is
                        ' dropped.
                        For d = minVal To minVal + valList.Length - 1
                            '
                            '   グリッドカラム数超えており場合中断
                            '
                            If d > dgvMeisai.ColumnCount - 1 Then
                                Exit For
                            End If
                            '
                            '   セル値セット
                            '
                            dRow.Cells(d).Value = valList(I)
                            I = I + 1

                        Next d
                        rowIndex = rowIndex + 1
                    Next pasteStr
                    e.Handled = True
                End If

                '
                '   Ctrl+Dでコピー情報クリア
                '
                If e.KeyCode = System.Windows.Forms.Keys.D AndAlso e.Control Then
                    ' In cell mode, Ctrl+D and Delete both only empty the selected cells. Rows
                    ' stay in place, and the grid itself has AllowUserToDeleteRows turned off.
                    For Each cell In dgvMeisai.SelectedCells
                        dRow = dgvMeisai.Rows(cell.RowIndex)
                        dRow.Cells(cell.ColumnIndex).Value = String.Empty
                    Next
                    e.Handled = True
                End If
                '
                '   Deleteキーでコピー情報クリア
                '
                If e.KeyCode = Keys.Delete Then
                    For Each cell In dgvMeisai.SelectedCells
                        dRow = dgvMeisai.Rows(cell.RowIndex)
                        dRow.Cells(cell.ColumnIndex).Value = String.Empty
                    Next
                    e.Handled = True
                End If

            Else
                '
                '   グリッド選択行の場合部分制御を行います
                '
                '
                '   コピーの場合（制御はメニューと同様に行います）
                '
                If e.KeyCode = Keys.C AndAlso e.Control Then
                    ' In row mode, Ctrl+C and Ctrl+X reuse the menu handler, so the clipboard text
                    ' holds whole rows, including the No column.
                    Me.ToolStripMenuItem1.PerformClick()
                    e.Handled = True
                End If
                '
                '   切り取りの場合
                '
                If e.KeyCode = Keys.X AndAlso e.Control Then
                    Me.ToolStripMenuItem0.PerformClick()
                    e.Handled = True
                End If
                '
                '   貼り付けの場合
                '
                If e.KeyCode = Keys.V AndAlso e.Control Then
                    ' Row paste goes through DataGridViewRow_Paste, which can add rows; the
                    ' cell-mode paste above cannot.
                    Me.ToolStripMenuItem2.PerformClick()
                    e.Handled = True
                End If
                '
                '   行挿入の場合
                '
                If e.KeyCode = Keys.Add AndAlso e.Control Then
                    ' Keys.Add is the plus key on the numeric keypad.
                    Me.ToolStripMenuItem3.PerformClick()
                    e.Handled = True
                End If
                '
                '   行削除の場合
                '
                If e.KeyCode = Keys.D AndAlso e.Control Then
                    ' In row mode, Ctrl+D deletes rows through the menu handler, which asks for
                    ' confirmation first.
                    Me.ToolStripMenuItem4.PerformClick()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridView_KeyDown")
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView右クリックメニュークリックイベント処理：コピー
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridViewRow_Copy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem0.Click
        Try
            ' The same two-step clipboard fill as in the key handler, so the clipboard ends up
            ' holding only plain text.
            Clipboard.SetDataObject(dgvMeisai.GetClipboardContent())
            Clipboard.SetDataObject(Clipboard.GetData(DataFormats.UnicodeText))
            ' sender is late-bound here. The cut item (ToolStripMenuItem0) records cut mode and
            ' the copy item records copy mode. Neither of them empties any row.
            If sender.name = "ToolStripMenuItem0" Then
                Pv_CopyMode = False
            Else
                Pv_CopyMode = True
            End If
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridViewRow_Copy")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView右クリックメニュークリックイベント処理：貼り付け
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridViewRow_Paste(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        Dim rowIndex As Integer
        Dim rowMatch() As String
        Dim indRow As Integer
        Dim pasteStr As String
        Dim clipRow As String
        Dim dRow As DataGridViewRow
        Dim valList As String()
        Dim I As Integer

        Try
            If dgvMeisai.CurrentCell Is Nothing Then
                Exit Sub
            End If
            rowIndex = dgvMeisai.CurrentCell.RowIndex
            ' indRow is the index of the last data row before the paste. It is not updated as rows
            ' are added.
            indRow = dgvMeisai.Rows.Count - 2
            '
            '   クリップボードからコピーする値を取得
            '
            pasteStr = Clipboard.GetText()
            '
            '   値がなければキャンセル
            '
            If String.IsNullOrEmpty(pasteStr) Then
                Exit Sub
            End If
            '
            '   改行を\nに統一
            '
            pasteStr = pasteStr.Replace(vbCrLf, vbLf)
            pasteStr = pasteStr.Replace(vbCr, vbLf)
            pasteStr = pasteStr.TrimEnd(ControlChars.Lf)
            '
            '   取得した改行文字を元に、一旦行単位に分割する
            '
            rowMatch = pasteStr.Split(ControlChars.Lf)
            '
            '   行単位に取得したレコードをグリッドへ反映させる
            '
            For Each clipRow In rowMatch
                '
                '   行数未満であれば空行を挿入し行数を合わせる
                '
                If rowIndex > indRow Then
                    DataTable0.Rows.Add(DataTable0.NewRow())
                    For I = dgvMeisai.Rows.Count - 2 To rowIndex + 1 Step -1
                        dgvMeisai.Rows.RemoveAt(I)
                    Next
                End If
                '
                '   タブ区切りで分割
                '
                valList = clipRow.Split(ControlChars.Tab)
                dRow = dgvMeisai.Rows(rowIndex)
                '
                '   最大セル数分の行を文字引き継ぐ
                '
                Dim valCol As Integer = 1
                ' Each clipboard line is one grid row. Field 0 is skipped: when whole rows are
                ' copied, it holds the No column, and that column is renumbered anyway. Fields
                ' from index 1 fill columns 1 to 8 in order; columns past a short line's last field
                ' are emptied.
                For I = 1 To dRow.Cells.Count - 1
                    '
                    '   郵便番号チェック
                    '
                    If Not Pv_J3Flg Then
                        If I = 4 Then
                            GoTo NextRow1
                        End If
                    End If

                    ' A short line empties the remaining columns instead of leaving their old
                    ' values.
                    If valCol >= valList.Length Then
                        dRow.Cells(I).Value = String.Empty
                    Else
                        dRow.Cells(I).Value = valList(valCol)
                    End If
                    valCol = valCol + 1
NextRow1:
                Next
                rowIndex = rowIndex + 1
            Next
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridViewRow_Paste")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView右クリックメニュークリックイベント処理：行挿入
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridViewRow_Insert(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        Dim Select_Row_Count As Integer
        Dim Select_Min_Row As Integer
        Dim I As Integer
        Dim dgr As DataGridViewRow
        Try
            Select_Row_Count = 0
            Select_Min_Row = -1
            ' Counts the selected data rows and finds the smallest selected index. The new-entry
            ' row is ignored.
            For Each dgr In dgvMeisai.SelectedRows
                If dgr.IsNewRow = False Then
                    Select_Row_Count = Select_Row_Count + 1
                    ' Select_Min_Row = -1 stands for "not yet set".
                    If dgr.Index < Select_Min_Row Or Select_Min_Row = -1 Then
                        Select_Min_Row = dgr.Index
                    End If
                End If
            Next
            ' 将来対応のときに備えてDataTable型のループにしている
            For I = 1 To Select_Row_Count
                DataTable0.Rows.InsertAt(DataTable0.NewRow(), Select_Min_Row)
            Next
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridViewRow_Insert")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView右クリックメニュークリックイベント処理：行削除
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridViewRow_Delete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        Dim message As String
        Dim rs As DialogResult
        Dim dgr As DataGridViewRow

        Try
            '
            '   選択の中に新規行が存在する場合これを除外する
            '
            message = "選択した行を削除してもよろしいですか？" + vbNewLine + vbNewLine + _
                      "削除する［はい］、削除しない［キャンセル］"
            ' OKCancel with Button2 as default, so pressing Enter without choosing keeps the rows.
            rs = MessageBox.Show(message, "確認", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If rs = System.Windows.Forms.DialogResult.OK Then
                For Each dgr In dgvMeisai.SelectedRows
                    ' The new-entry row is skipped, because it cannot be removed.
                    If dgr.IsNewRow = False Then
                        dgvMeisai.Rows.Remove(dgr)
                    End If
                Next
            End If

        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridViewRow_Delete")
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView行追加イベント処理
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridView_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvMeisai.RowsAdded

        Dim I As Integer
        Try
            ' Every row add renumbers column 0 of all data rows from 1, so the numbers stay
            ' continuous after an insert, paste or import. Example: inserting a row at index 1
            ' among three rows gives 1, 2, 3, 4.
            For I = 0 To dgvMeisai.Rows.Count - 2
                dgvMeisai(0, I).Value = I + 1
            Next
            Return
        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridView_RowsAdded")
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   DataGridView行削除イベント処理
    '---------------------------------------------------------------------------
    '
    Private Sub DataGridView_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvMeisai.RowsRemoved

        Dim I As Integer

        Try
            ' Same renumbering after removal. Example: deleting the second of four rows leaves 1,
            ' 2, 3.
            For I = 0 To dgvMeisai.Rows.Count - 2
                dgvMeisai(0, I).Value = I + 1
            Next
            Return

        Catch ex As Exception
            log.Error(ex.Message)
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("ProgramError AtenaKun on DataGridView_RowsRemoved")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim url As String = "http://www.vendor-site.example/toiawase.html"
        ' Marks the link as visited, then passes the inquiry page address to the shell, which
        ' opens it in the default browser.
        LinkLabel1.LinkVisited = True

        ' ブラウザでお問い合わせページを表示する
        System.Diagnostics.Process.Start(url)

    End Sub
    '
    '---------------------------------------------------------------------------
    '   フォーム初期処理
    '---------------------------------------------------------------------------
    '
    Private Sub InitializeForm()
        '
        '   基本値セット
        '
        Try
            ' The title carries the version from WelratorConst.Version, which is also stored in
            ' Pv_Version.
            Me.Text = "『宛名くん』 Simple (" & WelratorConst.Version & ")"

            lblErrMsg.Text = ""
            lblGuide.Text = ""
            ' GetCustomerInfo fills the four licence fields. When it returns False, they get the
            ' free-edition values that the feature checks in other handlers test for, with a
            ' licence count of 1.
            If WelratorFunc.GetCustomerInfo(Pv_CustomerCode, Pv_CustomerName, Pv_LicenceCount, Pv_UsedLimit) = False Then
                log.Debug("Error GetCustomerInfo")
                Pv_CustomerCode = "zzzz-zzzz-zzzzz"
                Pv_CustomerName = "無料版（一部制限付き）"
                Pv_LicenceCount = 1
                Pv_UsedLimit = "29991231"
            End If
            Pv_Version = WelratorConst.Version

            ' For the trial code, the label shows the name and the limit, with yyyyMMdd rebuilt as
            ' yyyy/MM/dd through Mid. The free and fixed codes get fixed texts, and any other code
            ' leaves the label empty.
            Select Case Pv_CustomerCode
                Case "zzzz-zzzz-zzzzz"
                    lblName.Text = "無料版（一部制限付き）"
                Case "9999-9999-99999"
                    lblName.Text = Pv_CustomerName & _
                                   "（期限付き：" & _
                                   Mid(Pv_UsedLimit, 1, 4) & "/" & Mid(Pv_UsedLimit, 5, 2) & "/" & Mid(Pv_UsedLimit, 7, 2) & _
                                   "）"
                Case "0000-0000-0000I"
                    lblName.Text = "株式会社telrenor　テスト用ライセンス"
                Case Else
                    lblName.Text = ""
            End Select

            ' KeyPreview lets Mainform_KeyDown see the function keys before the focused control
            ' does.
            Me.KeyPreview = True

        Catch ex As Exception
            ' Rethrown so MainForm_Load reports the error under the current ErrKbn.
            Throw
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   フォーム初期化
    '---------------------------------------------------------------------------
    '
    Private Sub ClearForm()
        Dim i As Integer
        Try
            '
            '   グリッド内容クリア
            '
            If dgvMeisai.Rows.Count > 1 Then
                ' Removing row 0 Count - 1 times leaves only the new-entry row. Example: three
                ' data rows plus the new row means three removals.
                For i = 0 To dgvMeisai.Rows.Count - 2
                    dgvMeisai.Rows.RemoveAt(0)
                Next
            End If
            dgvMeisai.ClearSelection()

            ' Rebinds the grid to the form's DataSet0 table, dropping any DataTable that an import
            ' or the restore built.
            DataTable0 = DataSet0.Tables(0)
            dgvMeisai.DataSource = DataTable0

        Catch ex As Exception
            Throw
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   コントロール項目の初期処理
    '   isInit:初期時、Enabledの値を必要以上に操作しないため
    '---------------------------------------------------------------------------
    '
    Private Sub ClearControls(ByVal isInit As Boolean)

        Dim I As Integer
        Dim colTbl As Integer

        Try
            '
            '   ボタン、入力項目使用可否
            '
            If isInit = True Then
                btnQuit.Enabled = True
                btnSetup.Enabled = True
                btnInput.Enabled = True
                btnOutput.Enabled = True
                btnClear.Enabled = True
                btnPrint.Enabled = True

                If Pv_DemoFlg Then
                    btnSetup.Visible = False
                Else
                    btnSetup.Visible = True
                End If
            End If

            ' The inquiry link stays hidden until a restricted feature shows it.
            LinkLabel1.Enabled = False
            LinkLabel1.Visible = False
            '   コントロールのフォーカス、カラムサイズセット
            Me.ActiveControl = dgvMeisai
            dgvMeisai.Focus()
            ' This needs a bound grid with a row 0 and a column 1, which is why ClearForm runs
            ' before this method in both callers.
            dgvMeisai.CurrentCell = dgvMeisai(1, 0)
            ' Column 4 shows only when Pv_J3Flg is True. Columns 2 to 7 then narrow from 190 to
            ' 175 to make room for it.
            dgvMeisai.Columns(4).Visible = (Pv_J3Flg)
            colTbl = 190
            If Pv_J3Flg Then colTbl = 175
            For I = 2 To 7
                dgvMeisai.Columns(I).Width = colTbl
            Next

            ' The Delete key does not remove rows. The grid's KeyDown handler empties cells
            ' instead, and rows are only removed through the menu handler.
            dgvMeisai.AllowUserToDeleteRows = False
            dgvMeisai.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

        Catch ex As Exception
            Throw
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   グリッドデータ取得処理
    '---------------------------------------------------------------------------
    '
    Private Sub GetGridSet()

        '   操作禁止
        ProcessControl("WAIT")

        Try
            '
            '-------------------------------------------------------------------
            '   宛名様式設定ファイル存在チェック
            '-------------------------------------------------------------------
            '
            Dim utAddFlg As Boolean = False
            Dim I As Integer = 0
            Dim utMeisaiCnt As Integer = 0
            Dim utNameCnt As Integer = 0
            Dim utFull As String
            Dim utXmlSheet As String
            Dim utFileName As String
            Dim utData As DataSet
            Dim utTable As DataTable
            Dim utRow() As DataRow
            Dim utItem() As Integer
            Dim utMaxItem As Integer
            Dim utMsg As String
            Dim utRes As DialogResult
            Dim utSelect As String

            ' The Finally block below resets the flag. A nested reader also resets it when it
            ' returns.
            Pv_GridEventFlg = True
            '
            '   明細データを保持
            '
            If dgvMeisai.Rows.Count > 1 Then
                utMsg = "現在の宛名データに追加しますか？" + vbNewLine + vbNewLine + _
                        "追加する［はい］、クリアする［いいえ］"
                utRes = MessageBox.Show(utMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If utRes = DialogResult.No Then
                    If dgvMeisai.Rows.Count > 1 Then
                        For I = 0 To dgvMeisai.Rows.Count - 2
                            dgvMeisai.Rows.RemoveAt(0)
                        Next
                    End If
                Else
                    utAddFlg = True
                End If
            End If

            utXmlSheet = Pv_FullPath + "\" + WelratorConst.AtenaStyleXml
            If File.Exists(utXmlSheet) = False Then
                utFull = "『宛名くん』の様式設定ファイル「" + utXmlSheet + "」が見つかりませんでした。" + vbNewLine + vbNewLine + _
                         "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(utFull, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'Abend表示ログ
                log.Debug("Abend GetGridSet")
                ' Application.Exit returns normally, so the Finally block still runs
                ' ProcessControl("END") before the method ends.
                Application.Exit()
                Exit Sub
            Else
                utData = New DataSet()
                ' ReadXml loads the whole style file. Its Style_Sheet table is checked by
                ' WelratorFunc.XmlCheck before any row is used.
                utData.ReadXml(utXmlSheet)
                utTable = utData.Tables("Style_Sheet")
                If WelratorFunc.XmlCheck(utTable, WelratorConst.AtenaStyleXml) = False Then
                    utFull = "『宛名くん』の様式設定ファイル「" + utXmlSheet + "」の形式に誤りがあります。" + vbNewLine + vbNewLine + _
                             "『宛名くん』を終了します、上記ファイルを削除してやり直してください。"
                    MessageBox.Show(utFull, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'Abend表示ログ
                    log.Debug("Abend XmlCheck AtenaStyleXml")
                    Application.Exit()
                    Exit Sub
                End If

                ' Pv_SelectNo is padded to three digits for the No filter. Example: 7 gives the
                ' filter No = '007'.
                utSelect = "No = " + "'" + Pv_SelectNo.ToString.PadLeft(3, "0"c) + "'"
                utRow = utTable.Select(utSelect)
                ReDim utItem(8)
                ' Without a matching style row, entry k is set to k + 1, so grid column k reads
                ' the (k+1)-th source field or worksheet column. Example: column 1 reads the
                ' second field.
                If utRow.Length = 0 Then
                    '
                    '   該当レコードが「０」件は、整列状態にある
                    '
                    For I = 0 To 8
                        utItem(I) = I + 1
                    Next

                Else
                    ' Each ItemN is the 1-based source field or worksheet column for grid column
                    ' N. A value that does not parse becomes 0, which the readers turn into an
                    ' empty cell.
                    Integer.TryParse(utRow(0)("Item0").ToString(), utItem(0))
                    Integer.TryParse(utRow(0)("Item1").ToString(), utItem(1))
                    Integer.TryParse(utRow(0)("Item2").ToString(), utItem(2))
                    Integer.TryParse(utRow(0)("Item3").ToString(), utItem(3))
                    Integer.TryParse(utRow(0)("Item4").ToString(), utItem(4))
                    Integer.TryParse(utRow(0)("Item5").ToString(), utItem(5))
                    Integer.TryParse(utRow(0)("Item6").ToString(), utItem(6))
                    Integer.TryParse(utRow(0)("Item7").ToString(), utItem(7))
                    Integer.TryParse(utRow(0)("Item8").ToString(), utItem(8))
                End If
            End If

            '   最大行出力サイズセット
            utMaxItem = 8
            ' utMaxItem is the highest source position referenced, and at least 8. CsvGridSet
            ' warns when a line has fewer fields. Example: the default mapping gives 9.
            For I = 0 To 8
                If utItem(I) > utMaxItem Then
                    utMaxItem = utItem(I)
                End If
            Next I
            '
            '-------------------------------------------------------------------
            '   入力データファイル存在チェック
            '-------------------------------------------------------------------
            '

            If File.Exists(Pv_SelectFile) = False Then
                '
                '   入力ファイル存在無
                '
                utFileName = "入力ファイル「" + Pv_SelectFile + "」が見つかりませんでした。" + vbNewLine + vbNewLine + _
                             "指定した入力ファイルをご確認ください。"
                MessageBox.Show(utFileName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                '
                '   入力ファイル存在有
                '
                Dim utExt As String = System.IO.Path.GetExtension(Pv_SelectFile).ToLower()

                ' The extension decides the reader: .xls and .xlsx go through Excel, .csv through
                ' TextFieldParser. Any other extension is refused without being read.
                If utExt = ".xls" Or utExt = ".xlsx" Then
                    '
                    '-------------------------------------------------------------------
                    '   Excel取得データ処理
                    '-------------------------------------------------------------------
                    '
                    xlsGridSet(utItem, utMaxItem, utAddFlg)

                ElseIf utExt = ".csv" Then
                    '
                    '-------------------------------------------------------------------
                    '   CSV取得データ処理
                    '-------------------------------------------------------------------
                    '
                    CsvGridSet(utItem, utMaxItem, utAddFlg)

                Else
                    ' 定義ファイル以外は読み込まない
                    utFileName = "入力ファイル「" + Pv_SelectFile + "」は取込可能な形式ではありません。" + vbNewLine + vbNewLine + _
                                 "指定した入力ファイルをご確認ください。"
                    MessageBox.Show(utFileName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            End If

        Catch ex As Exception
            Throw
        Finally
            ' Runs on every exit path, including after Application.Exit and rethrown errors, so
            ' the form never stays disabled.
            Pv_GridEventFlg = False
            '   処理終了時点で操作可能状態に戻す
            ProcessControl("END")
        End Try

    End Sub

    '
    '---------------------------------------------------------------------------
    '   CSVデータ読込処理
    '
    ' params:Integer()       宛名項目番号
    '        Integer         宛名項目長
    '        Boolean         追加/挿入フラグ(True:追加)
    '---------------------------------------------------------------------------
    '
    Private Sub CsvGridSet(ByVal cItemNo() As Integer, ByVal cMaxItemNo As Integer, ByVal AddFlg As Boolean)

        Try
            Dim utInRec As Integer = 0
            Dim utCnt1 As Integer = 0
            Dim utCnt2 As Integer = 0
            Dim CsvAreaList As ArrayList
            Dim CsvFields As String()
            Dim dRow As DataRow
            Dim CsvParse As TextFieldParser

            Pv_GridEventFlg = True

            CsvAreaList = New ArrayList()
            '
            '   入力データファイルＯＰＥＮ
            '
            CsvParse = New TextFieldParser(Pv_SelectFile, System.Text.Encoding.GetEncoding(932))
            ' Same parser settings as the autosave restore in MainForm_Load: comma-separated,
            ' quotes allowed, trimmed, code page 932.
            CsvParse.TextFieldType = FieldType.Delimited
            CsvParse.Delimiters = New String() {","}
            CsvParse.HasFieldsEnclosedInQuotes = True
            CsvParse.TrimWhiteSpace = True

            ' The file is closed also when a line cannot be read.
            Try
                Do Until CsvParse.EndOfData
                    CsvFields = CsvParse.ReadFields()
                    CsvAreaList.Add(CsvFields)
                Loop
            Finally
                CsvParse.Close()
            End Try
            '
            '   グリッド内容読込み
            '
            Dim dTable As DataTable
            dTable = New DataTable()
            dTable.Columns.Add("番号", GetType(System.String))
            dTable.Columns.Add("郵便番号", GetType(System.String))
            dTable.Columns.Add("住所１", GetType(System.String))
            dTable.Columns.Add("住所２", GetType(System.String))
            dTable.Columns.Add("住所３", GetType(System.String))
            dTable.Columns.Add("宛名１", GetType(System.String))
            dTable.Columns.Add("宛名２", GetType(System.String))
            dTable.Columns.Add("宛名３", GetType(System.String))
            dTable.Columns.Add("管理番号", GetType(System.String))

            ' When adding, the current data rows are first copied as strings into the new table,
            ' so they come before the imported rows.
            If AddFlg Then
                ' 現在のグリッドへ追加
                If dgvMeisai.Rows.Count > 1 Then
                    For utInRec = 0 To dgvMeisai.Rows.Count - 2
                        dRow = dTable.NewRow()
                        For utCnt1 = 0 To dgvMeisai.Columns.Count - 1
                            dRow(utCnt1) = dgvMeisai.Rows(utInRec).Cells(utCnt1).Value.ToString()
                        Next
                        dTable.Rows.Add(dRow)
                    Next
                End If
            End If
            '
            '   一時エリアとグリッドクリア
            '
            If dgvMeisai.Rows.Count > 1 Then
                For utInRec = 0 To dgvMeisai.Rows.Count - 2
                    dgvMeisai.Rows.RemoveAt(0)
                Next
            End If

            Dim utCheck As Boolean = False
            Dim utLenErr As Integer = 0

            utInRec = 0
            utCnt1 = 0
            utCnt2 = 0

            ' utCnt2 counts file lines to find the header line. utCnt1 counts the rows actually
            ' added and becomes their column 0 value, starting at 1 for the imported rows.
            For Each CsvField As String() In CsvAreaList
                utCnt2 = utCnt2 + 1
                If utCnt2 = 1 Then
                    '   ヘッダチェック
                    If Pv_TitleFlg Then Continue For
                End If

                ' The shortage prompt appears at most once per import. Yes sets utCheck, which
                ' stops further prompts. No leaves the loop, and the rows collected so far are
                ' still bound below.
                If CsvField.Length < cMaxItemNo Then
                    If Not utCheck Then
                        ' 入力ファイルのカラム数が項目番号の最大数に満たない場合
                        Dim utMsg As String
                        utMsg = "入力ファイル確認（様式の項目数より、入力ファイルの項目数が少ない）　続行しますか？" + vbNewLine + vbNewLine + _
                                "　　　　　　　　　　　　続行する［はい］、中断する［いいえ］"
                        Dim utRes As DialogResult = MessageBox.Show(utMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If utRes = Windows.Forms.DialogResult.No Then
                            Exit For
                        End If
                        utCheck = True
                    End If
                End If

                dRow = dTable.NewRow()
                utCnt1 = utCnt1 + 1
                dRow(0) = utCnt1

                ' Grid column k reads the 1-based field cItemNo(k). A mapping beyond the line's
                ' end, or a mapping of 0, gives an empty string. Example: with cItemNo(2) = 4 on a
                ' five-field line, the field at index 3 goes into column 2.
                For utInRec = 1 To 8
                    If cItemNo(utInRec) > CsvField.Length Then
                        dRow(utInRec) = ""
                    ElseIf cItemNo(utInRec) = 0 Then
                        dRow(utInRec) = ""
                    Else
                        If utInRec = 1 Then
                            ' Over-long values are kept. The first row with a value over 60
                            ' Shift_JIS bytes in any column is remembered for the message after
                            ' binding.
                            If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(CsvField(cItemNo(utInRec) - 1)) > 60 Then
                                If utLenErr = 0 Then utLenErr = utCnt1
                            End If
                        Else
                            If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(CsvField(cItemNo(utInRec) - 1)) > 60 Then
                                If utLenErr = 0 Then utLenErr = utCnt1
                            End If
                        End If
                        dRow(utInRec) = CsvField(cItemNo(utInRec) - 1)
                    End If
                Next
                dTable.Rows.Add(dRow)

            Next
            DataTable0 = dTable
            dgvMeisai.DataSource = DataTable0
            dgvMeisai.ScrollBars = System.Windows.Forms.ScrollBars.Both
            dgvMeisai.ClearSelection()

            ' The message comes after binding, so the user sees the imported rows behind it.
            If utLenErr > 0 Then
                Dim utMsg As String
                utMsg = "取り込んだデータに既定の項目長を超える項目がありました。（" & utLenErr & "行目）"
                MessageBox.Show(utMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        Catch ex As Exception
            Throw
        Finally
            Pv_GridEventFlg = False

        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   エクセル取込処理
    '
    ' params:Integer()       宛名項目番号
    '        Integer         宛名項目長
    '        Boolean         追加/挿入フラグ(True:追加)
    '---------------------------------------------------------------------------
    '
    Private Sub xlsGridSet(ByVal cItemNo() As Integer, ByVal cMaxItemNo As Integer, ByVal AddFlg As Boolean)

        Try
            Dim utInRec As Integer = 0
            Dim utCnt1 As Integer = 0
            Dim dRow As DataRow
            Dim utLenErr As Integer

            Pv_GridEventFlg = True

            utInRec = 1
            Do
                ' A mapped worksheet column above 250 stops the import before the grid is touched.
                If cItemNo(utInRec) > 250 Then
                    Dim utmsg As String
                    utmsg = "規定値を超えるカラム位置の指定がありました。「" & cItemNo(utInRec) & "」" + vbNewLine + vbNewLine + _
                            "設定ファイルを見直してください。"
                    MessageBox.Show(utmsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                utInRec = utInRec + 1
            Loop Until utInRec > 8

            '
            '   グリッド内容読込み
            '
            Dim dTable As DataTable
            dTable = New DataTable()
            dTable.Columns.Add("番号", GetType(System.String))
            dTable.Columns.Add("郵便番号", GetType(System.String))
            dTable.Columns.Add("住所１", GetType(System.String))
            dTable.Columns.Add("住所２", GetType(System.String))
            dTable.Columns.Add("住所３", GetType(System.String))
            dTable.Columns.Add("宛名１", GetType(System.String))
            dTable.Columns.Add("宛名２", GetType(System.String))
            dTable.Columns.Add("宛名３", GetType(System.String))
            dTable.Columns.Add("管理番号", GetType(System.String))

            If AddFlg Then
                ' 現在のグリッドへ追加
                If dgvMeisai.Rows.Count > 1 Then
                    For utInRec = 0 To dgvMeisai.Rows.Count - 2
                        dRow = dTable.NewRow()
                        For utCnt1 = 0 To dgvMeisai.Columns.Count - 1
                            dRow(utCnt1) = dgvMeisai.Rows(utInRec).Cells(utCnt1).Value.ToString()
                        Next
                        dTable.Rows.Add(dRow)
                    Next
                End If
            End If
            '
            '   一時エリアとグリッドクリア
            '
            If dgvMeisai.Rows.Count > 1 Then
                For utInRec = 0 To dgvMeisai.Rows.Count - 2
                    dgvMeisai.Rows.RemoveAt(0)
                Next
            End If
            '
            '   入力データファイルＯＰＥＮ
            '
            utLenErr = 0
            Dim excelApp As Object 'エクセルアプリケーション
            Dim excelBooks As Object 'ワークブック群
            Dim excelBook As Object 'ワークブック
            Dim excelSheet As Object 'ワークシート

            ' Excel is driven through late-bound COM via CreateObject. Each COM object has its own
            ' Try/Finally that releases it with Marshal.ReleaseComObject, in reverse order of
            ' creation.
            excelApp = CreateObject("Excel.Application")
            Try
                excelBooks = excelApp.Workbooks
                Try
                    '   Book読込
                    excelBook = excelBooks.Open(Pv_SelectFile)
                    Dim excelSheets As Object = excelBook.Sheets
                    ' Only the first sheet is read. Its name is used both in the prompt and to
                    ' select the sheet.
                    Dim SheetName As Object = excelSheets.Item(1).Name '1枚目のシートを取得
                    Try
                        Dim numberOfSheets As Integer = excelBook.Worksheets.Count 'シートの枚数を取得

                        If numberOfSheets > 1 Then
                            '   複数シートが存在する場合は先頭シートを使用するか確認
                            Dim uMsg As String
                            uMsg = "複数のシートが存在しますが、一つ目の「" & SheetName & "」を選択します。" & vbNewLine & vbNewLine & _
                                   "続行する［はい］、中断する［いいえ］"
                            Dim uRes As DialogResult
                            uRes = MessageBox.Show(uMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If uRes = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                        '   シート選択表示
                        excelSheet = excelBook.Worksheets(SheetName)
                        Try
                            Dim rowIndex As Integer
                            Dim colIndex As Integer

                            rowIndex = 0
                            colIndex = 0
                            utInRec = 1

                            ' Rows are read from worksheet row 1 until the cell in the column
                            ' mapped to grid column 2 is blank after Trim, or the row number
                            ' passes WelratorConst.ExcelSheet.L_S01_MEISAIS. Example: a header in
                            ' row 1, data in rows 2 to 4 and a blank row 5, with Pv_TitleFlg True,
                            ' give three rows numbered 1 to 3.
                            Do Until Trim(excelSheet.Cells(utInRec, cItemNo(2)).Value) = "" Or _
                                     utInRec > WelratorConst.ExcelSheet.L_S01_MEISAIS
                                If utInRec = 1 Then
                                    If Pv_TitleFlg Then
                                        utInRec = utInRec + 1
                                        Continue Do
                                    End If
                                End If

                                dRow = dTable.NewRow()
                                rowIndex = rowIndex + 1
                                dRow(0) = rowIndex
                                For colIndex = 1 To 8

                                    If cItemNo(colIndex) = 0 Then
                                        dRow(colIndex) = ""
                                    Else
                                        ' Cell values go into string columns. Non-empty values get
                                        ' the same 60-byte Shift_JIS check as the CSV import, and
                                        ' the first over-long row is remembered.
                                        dRow(colIndex) = excelSheet.Cells(utInRec, cItemNo(colIndex)).Value
                                        If dRow(colIndex).ToString() <> String.Empty Then
                                            If colIndex = 1 Then
                                                If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dRow(colIndex)) > 60 Then
                                                    If utLenErr = 0 Then utLenErr = rowIndex
                                                End If
                                            Else
                                                If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dRow(colIndex)) > 60 Then
                                                    If utLenErr = 0 Then utLenErr = rowIndex
                                                End If
                                            End If
                                        End If
                                    End If

                                Next colIndex
                                dTable.Rows.Add(dRow)
                                utInRec = utInRec + 1
                            Loop

                        Finally
                            'ワークシートの後処理
                            If Not excelSheet Is Nothing Then
                                If System.Runtime.InteropServices.Marshal.IsComObject(excelSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelSheet)
                                excelSheet = Nothing
                            End If
                        End Try

                    Finally
                        'エクセルファイル読込後処理
                        If Not excelBook Is Nothing Then
                            Try
                                '   Bookが開かれていた場合クローズ
                                excelBook.Close()
                            Finally
                                If System.Runtime.InteropServices.Marshal.IsComObject(excelBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelBook)
                                excelBook = Nothing
                            End Try
                        End If
                    End Try
                Finally
                    'ワークブック群の後処理
                    If Not excelBooks Is Nothing Then
                        If System.Runtime.InteropServices.Marshal.IsComObject(excelBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelBooks)
                        excelBooks = Nothing
                    End If
                End Try
            Finally
                'エクセルアプリケーションの後処理
                If Not excelApp Is Nothing Then
                    Try
                        ' DisplayAlerts False keeps Quit from stopping on a prompt before Excel is
                        ' released.
                        excelApp.DisplayAlerts = False
                        excelApp.Quit()
                    Finally
                        If System.Runtime.InteropServices.Marshal.IsComObject(excelApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp)
                        excelApp = Nothing
                    End Try
                End If

            End Try

            DataTable0 = dTable
            dgvMeisai.DataSource = DataTable0
            dgvMeisai.ScrollBars = System.Windows.Forms.ScrollBars.Both
            dgvMeisai.ClearSelection()

            If utLenErr > 0 Then
                Dim utMsg As String
                utMsg = "取り込んだデータに既定の項目長を超える項目がありました。（" & utLenErr & "行目）"
                MessageBox.Show(utMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        Catch ex As Exception
            Throw
        Finally
            Pv_GridEventFlg = False
        End Try
    End Sub
    '
    '---------------------------------------------------------------------------
    '   宛名出力処理
    '---------------------------------------------------------------------------
    '
    Private Sub PutGridGet()

        '   操作禁止
        ProcessControl("WAIT")

        Try
            Pv_GridEventFlg = True
            '
            '-------------------------------------------------------------------
            '   出力先ディレクトリ存在チェック
            '-------------------------------------------------------------------
            '
            Dim utDir As String
            ' Only the folder is checked here. The file itself is created or overwritten by the
            ' writer below.
            utDir = System.IO.Path.GetDirectoryName(Pv_SelectFile)
            If Not System.IO.Directory.Exists(utDir) Then
                Dim utMsg As String
                utMsg = "指定したディレクトリが存在しません。"
                MessageBox.Show(utMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            '
            '-------------------------------------------------------------------
            '   出力データ存在チェック
            '-------------------------------------------------------------------
            '
            If dgvMeisai.Rows.Count = 0 Then
                Dim utMsg As String
                utMsg = "宛名の入力が１行もされていません。"
                MessageBox.Show(utMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            '
            '-------------------------------------------------------------------
            '   宛名様式設定ファイル存在チェック
            '-------------------------------------------------------------------
            '
            Dim utXmlSheet As String
            Dim utFull As String
            Dim utData As DataSet
            Dim utTable As DataTable
            Dim utRow() As DataRow
            Dim utItem() As Integer
            Dim utMaxItem As Integer
            Dim utSelect As String
            Dim I As Integer
            Dim J As Integer
            Dim utLine As StringBuilder
            Dim utWriter As StreamWriter

            utXmlSheet = Pv_FullPath + "\" + WelratorConst.AtenaStyleXml
            If File.Exists(utXmlSheet) = False Then
                '
                '   ファイル存在無
                '
                utFull = "『宛名くん』の様式設定ファイル「" + utXmlSheet + "」が見つかりませんでした。" + vbNewLine + vbNewLine + _
                         "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(utFull, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'Abend表示ログ
                log.Debug("Abend GetGridSet")
                Application.Exit()
                Exit Sub
            Else
                '
                '   ファイル読込み
                '
                utData = New DataSet()
                utData.ReadXml(utXmlSheet)
                utTable = utData.Tables("Style_Sheet")
                If WelratorFunc.XmlCheck(utTable, WelratorConst.AtenaStyleXml) = False Then
                    utFull = "『宛名くん』の様式設定ファイル「" + utXmlSheet + "」の形式に誤りがあります。" + vbNewLine + vbNewLine + _
                             "『宛名くん』を終了します、上記ファイルを削除してやり直してください。"
                    MessageBox.Show(utFull, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'Abend表示ログ
                    log.Debug("Abend XmlCheck AtenaStyleXml")
                    Application.Exit()
                    Exit Sub
                End If

                utSelect = "No = " + "'" + Pv_SelectNo.ToString.PadLeft(3, "0"c) + "'"
                utRow = utTable.Select(utSelect)
                ReDim utItem(8)
                ' Without a matching style row, grid column k goes to output position k. Column 0
                ' (No) lands on position 0, which the writer never emits.
                If utRow.Length = 0 Then
                    '
                    '   該当がない場合、項目順に出力
                    '
                    For I = 0 To 8
                        utItem(I) = I
                    Next

                Else
                    ' A style row maps grid column N to output position ItemN. A 0 or an
                    ' unparsable value sends the column to position 0, so it is dropped.
                    Integer.TryParse(utRow(0)("Item0").ToString(), utItem(0))
                    Integer.TryParse(utRow(0)("Item1").ToString(), utItem(1))
                    Integer.TryParse(utRow(0)("Item2").ToString(), utItem(2))
                    Integer.TryParse(utRow(0)("Item3").ToString(), utItem(3))
                    Integer.TryParse(utRow(0)("Item4").ToString(), utItem(4))
                    Integer.TryParse(utRow(0)("Item5").ToString(), utItem(5))
                    Integer.TryParse(utRow(0)("Item6").ToString(), utItem(6))
                    Integer.TryParse(utRow(0)("Item7").ToString(), utItem(7))
                    Integer.TryParse(utRow(0)("Item8").ToString(), utItem(8))
                End If
            End If

            '   最大行出力サイズセット
            utMaxItem = 0
            ' utMaxItem is the highest output position, and it sets the field count of every line.
            ' Example: the default mapping gives 8 fields per line.
            For I = 0 To 8
                If utItem(I) > utMaxItem Then
                    utMaxItem = utItem(I)
                End If
            Next I
            '
            '   出力処理
            '
            utLine = New StringBuilder()
            I = 0
            J = 0
            '
            '   カラム数クリア
            '
            Dim utOutput() As String

            ' utOutput covers positions 0 to utMaxItem, so every mapped position has a slot.
            ReDim utOutput(utMaxItem)
            For I = 0 To utMaxItem
                utOutput(I) = String.Empty
            Next
            '
            '   宛名ヘッダ処理
            '
            If Pv_TitleFlg Then
                For J = 0 To dgvMeisai.Columns.Count - 1
                    utOutput(utItem(J)) = dgvMeisai.Columns(J).HeaderText.ToString()
                Next
                For I = 1 To utMaxItem
                    If I = 1 Then
                        utLine.Append(Chr(34) + utOutput(I) + Chr(34))
                    Else
                        If I = utMaxItem Then
                            utLine.Append("," + Chr(34) + utOutput(I) + Chr(34) + ControlChars.CrLf)
                        Else
                            utLine.Append("," + Chr(34) + utOutput(I) + Chr(34))
                        End If
                    End If
                Next
            End If
            '
            '   宛名データ処理
            '
            Dim R As Integer
            ' Row Count - 1 is the new-entry row and is not written.
            For R = 0 To dgvMeisai.Rows.Count - 2
                '   カラム数クリア
                For I = 0 To utMaxItem
                    utOutput(I) = String.Empty
                Next
                ' Positions no column maps to stay empty because they are cleared for each row. If
                ' two columns map to the same position, the higher column index wins, because it
                ' is written later. A double quote in a value is doubled inside its quoted field.
                For J = 0 To dgvMeisai.Columns.Count - 1
                    utOutput(utItem(J)) = dgvMeisai.Rows(R).Cells(J).Value.ToString().Replace(Chr(34), Chr(34) + Chr(34))
                Next

                ' Positions 1 to utMaxItem are joined as quoted, comma-separated fields, and the
                ' last one ends the line with CRLF. Example: with utMaxItem 3 and positions
                ' holding P, A and B, the line is "P","A","B" followed by CRLF.
                For I = 1 To utMaxItem
                    Select Case I
                        Case 1
                            utLine.Append(Chr(34) + utOutput(I) + Chr(34))
                        Case utMaxItem
                            utLine.Append("," + Chr(34) + utOutput(I) + Chr(34) + ControlChars.CrLf)
                        Case Else
                            utLine.Append("," + Chr(34) + utOutput(I) + Chr(34))
                    End Select
                Next
            Next

            ' Written as Shift_JIS with append set to False, so the chosen file is replaced in
            ' full.
            utWriter = New StreamWriter(Pv_SelectFile, False, System.Text.Encoding.GetEncoding(932))
            utWriter.Write(utLine.ToString())
            utWriter.Dispose()

            MessageBox.Show("宛名データの出力が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Throw
        Finally
            Pv_GridEventFlg = False
            '   処理終了時点で操作可能状態に戻す
            ProcessControl("END")
        End Try

    End Sub
    '
    '---------------------------------------------------------------------------
    '   住所録データ作成処理
    '
    ' params:          String      ファイル名指定
    '
    '---------------------------------------------------------------------------
    '
    Private Sub MakeAddressBook(ByVal filename As String)
        '   操作禁止
        ProcessControl("WAIT")
        ' flg turns True only after SaveAs succeeds. The Finally blocks use it to decide whether
        ' Excel is closed.
        Dim flg As Boolean = False
        Try
            '   グリッドGUI制御
            Pv_GridEventFlg = True

            '
            '   グリッド内容無の時の以降の処理をしません
            '
            If dgvMeisai.Rows.Count = 0 Then
                Dim utMsg As String
                utMsg = "宛名の入力が１行もされていません。"
                MessageBox.Show(utMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '   処理用変数初期化
            Dim inRow As Integer = 0
            Dim outRow As Integer = 0
            'ファイルコピーが失敗した場合不定な状態となるため先にコピー
            FileCopy(Pv_FullPath + "\" + WelratorConst.AddressBook, filename)

            ' Excel opens the copy of the template from the base folder, which has just been
            ' copied to filename.
            Dim excelApp As Object 'エクセルアプリケーション
            Dim excelBooks As Object 'ワークブック群
            Dim excelBook As Object 'ワークブック
            Dim sheetAddress As Object 'address

            excelApp = CreateObject("Excel.Application")
            Try
                excelBooks = excelApp.Workbooks
                Try
                    '   Book読込
                    excelBook = excelBooks.Open(filename)
                    Try
                        ' EnableEvents False keeps workbook event handlers from running while the
                        ' rows are filled in.
                        excelApp.EnableEvents = False

                        sheetAddress = excelBook.Worksheets(WelratorConst.ExcelSheet.L_SHEET01)

                        Try
                            outRow = WelratorConst.ExcelSheet.L_S01_MEISAIP
                            For inRow = 0 To dgvMeisai.RowCount - 2
                                ' Copy and then Insert put a duplicate of the template row above
                                ' it, so each data row lands in a fresh copy while the template
                                ' row moves down by one. Example: with start row S, data row 0
                                ' fills S and the template moves to S+1; data row 1 then copies
                                ' S+1 and fills it.
                                sheetAddress.Range((inRow + outRow) & ":" & (inRow + outRow)).Copy()
                                sheetAddress.Range((inRow + outRow) & ":" & (inRow + outRow)).Insert()

                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_NO & (inRow + outRow)).Value = dgvMeisai(0, inRow).Value.ToString()
                                ' The leading apostrophe makes Excel store the value as text, so
                                ' postal codes and digit strings keep their leading zeros.
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_YUBIN & (inRow + outRow)).Value = "'" & dgvMeisai(1, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ADDR1 & (inRow + outRow)).Value = "'" & dgvMeisai(2, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ADDR2 & (inRow + outRow)).Value = "'" & dgvMeisai(3, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ADDR3 & (inRow + outRow)).Value = "'" & dgvMeisai(4, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ATENA1 & (inRow + outRow)).Value = "'" & dgvMeisai(5, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ATENA2 & (inRow + outRow)).Value = "'" & dgvMeisai(6, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_ATENA3 & (inRow + outRow)).Value = "'" & dgvMeisai(7, inRow).Value.ToString()
                                sheetAddress.Range(WelratorConst.ExcelSheet.L_S01_KANRINO & (inRow + outRow)).Value = "'" & dgvMeisai(8, inRow).Value.ToString()
                            Next

                            ' The page's right header gets today's date followed by a fixed
                            ' suffix.
                            sheetAddress.PageSetup.RightHeader = Date.Today.ToString("yyyy/MM/dd") & "　作成"

                            excelApp.EnableEvents = True
                            excelApp.DisplayAlerts = False

                            excelBook.SaveAs(filename)

                            excelApp.Visible = True

                            ' On success, the Finally blocks below leave the book, the Workbooks
                            ' object and Excel open and visible for the user, and only the sheet
                            ' reference is released. On any failure, they close the book and quit
                            ' Excel.
                            flg = True
                        Finally
                            If Not sheetAddress Is Nothing Then
                                If System.Runtime.InteropServices.Marshal.IsComObject(sheetAddress) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(sheetAddress)
                                sheetAddress = Nothing
                            End If
                        End Try
                    Finally
                        If Not flg Then
                            If Not excelBook Is Nothing Then
                                Try
                                    excelBook.Close()
                                Finally
                                    If System.Runtime.InteropServices.Marshal.IsComObject(excelBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelBook)
                                    excelBook = Nothing
                                End Try
                            End If
                        End If
                    End Try
                Finally
                    If Not flg Then
                        If Not excelBooks Is Nothing Then
                            If System.Runtime.InteropServices.Marshal.IsComObject(excelBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelBooks)
                            excelBooks = Nothing
                        End If
                    End If
                End Try
            Finally
                If Not flg Then
                    If Not excelApp Is Nothing Then
                        Try
                            excelApp.Quit()
                        Finally
                            If System.Runtime.InteropServices.Marshal.IsComObject(excelApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp)
                            excelApp = Nothing
                        End Try
                    End If
                End If
            End Try

        Catch ex As Exception
            Throw
        Finally
            Pv_GridEventFlg = False

            '   処理終了時点で操作可能状態に戻す
            ProcessControl("END")
        End Try

    End Sub

    '
    '---------------------------------------------------------------------------
    '   ProcessControl
    '
    ' params:String Flg   WAIT -- 処理中
    '                     ON   -- 処理開始（非表示）
    '                     OFF  -- 処理終了（表示）
    '---------------------------------------------------------------------------
    '
    Private Sub ProcessControl(ByVal Flg As String)

        Try
            ' Callers in this form pass "WAIT" and "END". "END" matches none of the named cases
            ' and takes the last branch, which restores the cursor and enables the form again.
            ' "ON" and "OFF" also hide and show the form.
            If Flg = "ON" Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Me.Enabled = False
                Me.Visible = False
            ElseIf Flg = "OFF" Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.Visible = True
                Me.Enabled = True
            ElseIf Flg = "WAIT" Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Me.Enabled = False
            Else
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.Enabled = True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
