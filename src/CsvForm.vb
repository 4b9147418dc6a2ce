' Runs a dialog where the user picks a registered style and a file, either to import address data
' from CSV or Excel or to save it as CSV. The caller sets InOutKbn before showing the form. Load,
' through FormClear, fits the captions and colours to that mode. Shown finds the base folder,
' checks both XML settings files, fills the style list from one and restores the last-used style
' and file from the other. OK validates the choices, writes them back as the new last-used values
' and publishes StyleNo, StyleName, FileName and TitleFlg with RetCd 0. Cancel clears them with
' RetCd 9, and a path that ends the dialog on an error sets RetCd to -1; each of these exits hides
' the form instead of closing it, so the form object and its properties stay available to the
' caller.
Imports System.IO
Imports log4net

''' <summary>
''' The combo box cmbStyleSelect and the list AtenaNoAr are filled together, so an index chosen in
''' the combo picks the style number at the same index of the list. Pv_FullPath is set in Shown and
''' reused by OK, so OK depends on Shown having found the base folder.
''' </summary>
Public Class CsvForm
    ' Mono leaves the form's MinimumSize and MaximumSize as designed when it scales the form (ScaleSizeLimits).
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ScaleSizeLimits(Me, factor, Sub() MyBase.ScaleControl(factor, specified))
    End Sub

#Region "宣言"

    ''' <summary>
    ''' 基準パス格納
    ''' </summary>
    ''' <remarks></remarks>
    Private Pv_FullPath As String

    ''' <summary>
    ''' 出力様式選択用配列
    ''' </summary>
    ''' <remarks></remarks>
    Private AtenaNoAr As New ArrayList

    ''' <summary>
    ''' [OK]押下
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Pc_OK As Integer = 0

    ''' <summary>
    ''' [キャンセル]押下
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Pc_Cansel As Integer = 9

    ''' <summary>
    ''' エラー発生
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Pc_Error As Integer = -1

    ''' <summary>
    ''' 入力モード
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Pc_Input As Integer = 1

    ''' <summary>
    ''' 出力モード
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Pc_Output As Integer = 2


#End Region

#Region "プロパティ"

    ''' <summary>
    ''' CSV入出力される処理 （1:入力 2:出力
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property InOutKbn() As String

    ''' <summary>
    ''' 様式コード
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StyleNo() As String

    ''' <summary>
    ''' 様式名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StyleName() As String

    ''' <summary>
    ''' タイトルフラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleFlg() As Boolean

    ''' <summary>
    ''' ファイル名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileName() As String

    ''' <summary>
    ''' 戻り値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RetCd() As Integer

#End Region

#Region "初期処理"

    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        StyleName = String.Empty
        FileName = String.Empty
        ' RetCd starts at Pc_Error (-1), so a caller that reads it after the form was dismissed by
        ' any route other than OK or Cancel gets an error result.
        RetCd = Pc_Error

    End Sub

#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CsvForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'フォームクリア処理
        Call FormClear()

    End Sub

    ''' <summary>
    ''' フォーム表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CsvForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs on Shown, after the form has first been displayed. Each failure below shows a
        ' message, sets RetCd to -1 and hides the form.
        Try
            'システムフォルダ
            Pv_FullPath = GetBasePath()

            '基準パスが取得できない場合
            If Pv_FullPath = String.Empty Then
                ' An empty result from GetBasePath means there is no base folder, and none of the
                ' settings file paths below can be built without one.
                Dim MsgInfo As String = "基準パスが取得できませんでした。" + Environment.NewLine + _
                                        Environment.NewLine + _
                                        "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                RetCd = Pc_Error
                Me.Hide()
                Exit Sub
            End If

            ' Two settings files sit in the base folder. SysXmlPath holds the last-used style
            ' index and file for each mode, and FormXmlPath holds the list of styles with their
            ' Name and No columns.
            Dim SysXmlPath As String = Pv_FullPath + "\" + FormStyleXml
            Dim FormXmlPath As String = Pv_FullPath + "\" + AtenaStyleXml

            '様式定義ファイルのチェック
            Dim Msg_FormXml As String

            '様式設定ファイル確認(宛名用(IBS0040.xml))---------------------------------------------------------
            If File.Exists(FormXmlPath) Then '呼び出し元にロックかけているのでチェック等不要と思われるが一応

                ' Opening the file with no sharing throws an IOException while another process
                ' holds it open; that goes to the handler below.
                File.Open(FormXmlPath, FileMode.Open, FileAccess.Read, FileShare.None).Close()

            Else

                Msg_FormXml = "『宛名くん』の様式設定ファイル「" + _
                              FormXmlPath + _
                              "」が見つかりませんでした。" + Environment.NewLine + _
                              Environment.NewLine + _
                              "申し訳ありませんが『宛名くん』はご利用できません。"

                MessageBox.Show(Msg_FormXml, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                RetCd = Pc_Error
                Me.Hide()
                Exit Sub
            End If

            Dim dsSys As New DataSet
            Dim dtSys As DataTable
            ' The code does not check that SysXmlPath exists. If it is missing, the resulting
            ' FileNotFoundException derives from IOException and is caught by the IOException
            ' handler below.
            dsSys.ReadXml(SysXmlPath)

            Dim IntNo As Integer = 0
            dtSys = dsSys.Tables("Form_Style")
            ' A failed XmlCheck ends the dialog before Rows(0) of this table is read below.
            If Not XmlCheck(dtSys, FormStyleXml) Then
                Msg_FormXml = "『宛名くん』の様式設定ファイル「" + _
                               SysXmlPath + _
                               "」の形式に誤りがあります。" + Environment.NewLine + _
                               Environment.NewLine + _
                               "申し訳ありませんが『宛名くん』はご利用できません。"

                MessageBox.Show(Msg_FormXml, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                RetCd = Pc_Error
                Me.Hide()
                Exit Sub
            End If

            ' InOutKbn holds text and is compared with the numeric constant Pc_Input, so "1"
            ' selects the input settings and "2" the output ones.
            If InOutKbn = Pc_Input Then
                ' IsNumeric accepts values such as "2.5" that Int32.TryParse rejects. TryParse
                ' then leaves IntNo at 0, the same as a non-numeric or empty value, so the blank
                ' entry ends up selected.
                If IsNumeric(dtSys.Rows(0).Item("LastInNo").ToString) Then
                    Int32.TryParse(dtSys.Rows(0).Item("LastInNo").ToString, IntNo)
                Else
                    IntNo = 0
                End If

            Else
                If IsNumeric(dtSys.Rows(0).Item("LastOutNo").ToString) Then
                    Int32.TryParse(dtSys.Rows(0).Item("LastOutNo").ToString, IntNo)
                Else
                    IntNo = 0
                End If
            End If

            Dim ds As New DataSet
            Dim dt As DataTable
            ds.ReadXml(FormXmlPath)

            dt = ds.Tables("Style_Sheet")
            If Not XmlCheck(dt, AtenaStyleXml) Then
                Msg_FormXml = "『宛名くん』の様式設定ファイル「" + _
                               FormXmlPath + _
                               "」の形式に誤りがあります。" + Environment.NewLine + _
                               Environment.NewLine + _
                               "申し訳ありませんが『宛名くん』はご利用できません。"

                MessageBox.Show(Msg_FormXml, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                RetCd = Pc_Error
                Me.Hide()
                Exit Sub
            End If

            ' Both the combo and AtenaNoAr begin with a blank entry at index 0, so style row k of
            ' the table sits at index k + 1 in each.
            AtenaNoAr.Clear()
            With cmbStyleSelect
                .Items.Clear()
                .BeginUpdate()
                .Items.Add("")

                AtenaNoAr.Add("")

                ' Rows are added in file order. The No column is kept only in AtenaNoAr and
                ' becomes StyleNo when OK is pressed.
                For Counter As Integer = 0 To dt.Rows.Count - 1
                    .Items.Add(dt.Rows(Counter)("Name").ToString)      '名称

                    AtenaNoAr.Add(dt.Rows(Counter)("No").ToString)      'ソート順

                Next
                .EndUpdate()

                'デフォルト値設定
                If .Items.Count <= IntNo Then
                    ' IntNo is a saved SelectedIndex that counts the blank entry. With three
                    ' styles, Items.Count is 4: a saved 2 selects the second style, while a saved
                    ' 4 or more is out of range and falls back to the blank entry.
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IntNo
                End If
            End With

            If InOutKbn = Pc_Input Then
                ' In input mode the last input file is restored as it is, even when empty. In
                ' output mode the desktop path plus DefaultCsv is used when no output file was
                ' saved.
                txtFileName.Text = dtSys.Rows(0).Item("LastInFile").ToString
            Else
                txtFileName.Text = dtSys.Rows(0).Item("LastOutFile").ToString

                If txtFileName.Text = String.Empty Then

                    txtFileName.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\" + DefaultCsv
                End If

            End If

            ' Focus goes to OK so that pressing Enter at once accepts the restored style and file.
            Me.ActiveControl = Me.btnOK
            btnOK.Focus()

        Catch Exc As IOException

            ' Inside a Catch, VB fills Err from the caught exception. This handler reports numbers
            ' 55 and 57 as the settings file being in use by another process and shows any other
            ' number in its message.
            If (Err.Number = 55 Or Err.Number = 57) Then
                Dim MsgInfo As String = "『宛名くん』の様式設定ファイルが、別プロセスで使用中です。" + Environment.NewLine + _
                                        Environment.NewLine + _
                                        "終了してから再度実行してください。"

                MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error
                Me.Hide()

            Else

                Dim MsgInfo As String = "『宛名くん』の様式設定ファイル確認時にエラーが発生しました。" + Environment.NewLine + _
                                        "Err.Number:" + CStr(Err.Number) + Environment.NewLine + _
                                        Environment.NewLine + _
                                        "終了してから再度実行してください。"

                MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error
                Me.Hide()

            End If

        Catch ex As Exception
            ' Other failures end here with the exception's message, such as a missing column or a
            ' Form_Style table with no rows.
            Dim MsgInfo As String = "『宛名くん』画面起動時にエラーが発生しました。" + Environment.NewLine + _
                                    Environment.NewLine + _
                                     ex.Message

            MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error
            Me.Hide()
        End Try

    End Sub

    ''' <summary>
    ''' [OK]押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try

            ' Highlights left by an earlier failed attempt are cleared before the checks run
            ' again.
            cmbStyleSelect.BackColor = Color.White
            txtFileName.BackColor = Color.White

            '入力チェック（様式）
            ' A name typed rather than picked leaves SelectedIndex at -1: the entry of that name is
            ' taken, and a name that is not in the list counts as no style chosen.
            Dim TypedIndex As Integer = cmbStyleSelect.FindStringExact(cmbStyleSelect.Text)
            ' The test TypedIndex > 0 keeps a typed name from selecting the blank entry at index
            ' 0.
            If cmbStyleSelect.SelectedIndex < 0 And TypedIndex > 0 Then cmbStyleSelect.SelectedIndex = TypedIndex
            ' The blank entry has empty text, so selecting it fails here just as having no
            ' selection does. Input mode marks errors in SpringGreen and output mode in Magenta.
            If Trim(cmbStyleSelect.Text) = String.Empty Or cmbStyleSelect.SelectedIndex < 0 Then

                If InOutKbn = Pc_Input Then
                    cmbStyleSelect.BackColor = Color.SpringGreen
                    lblErr.Text = "入力様式を選択してください。"
                Else
                    cmbStyleSelect.BackColor = Color.Magenta
                    lblErr.Text = "出力様式を選択してください。"
                End If

                Exit Sub
            End If

            '入力チェック（名称）
            If Trim(txtFileName.Text) = String.Empty Then
                If InOutKbn = Pc_Input Then
                    txtFileName.BackColor = Color.SpringGreen
                    lblErr.Text = "入力ファイルを指定してください。"
                Else
                    txtFileName.BackColor = Color.Magenta
                    lblErr.Text = "ファイルの出力先を指定してください。"
                End If
                Exit Sub
            End If

            'ファイル指定（フルパス）
            Dim strFullPath As String = Trim(txtFileName.Text)

            '拡張子による判断
            Dim strExt As String = System.IO.Path.GetExtension(strFullPath).ToLower()
            ' GetExtension returns the extension with its dot, or an empty string when there is
            ' none. Lowering the case lets a name such as "Data.CSV" pass.
            If InOutKbn = Pc_Input Then

                ' Input mode accepts only .xls, .xlsx and .csv, so a file name with no extension
                ' is rejected.
                If Not (strExt = ".xls" Or strExt = ".xlsx" Or strExt = ".csv") Then
                    txtFileName.BackColor = Color.SpringGreen
                    Dim StrErr As String = "指定したファイルは取扱可能な形式ではありません。" + Environment.NewLine + _
                                           Environment.NewLine + _
                                           "csv または Excel ファイルを指定してください。"
                    MessageBox.Show(StrErr, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            Else
                ' Output mode never rejects a name. One not ending in .csv or .txt gets .csv
                ' appended, so "list" becomes "list.csv" and "list.xlsx" becomes "list.xlsx.csv".
                ' The text box is updated so that this name is the one saved below.
                If Not (strExt = ".csv" Or strExt = ".txt") Then
                    strFullPath = strFullPath & ".csv"
                    txtFileName.Text = strFullPath
                End If
            End If

            'ファイル存在チェック
            If InOutKbn = Pc_Input Then
                '入力：存在チェック
                If Not File.Exists(strFullPath) Then
                    ' In input mode a missing file only raises a Yes/No question, and answering
                    ' Yes goes on with that name.
                    Dim StMsgInfo As String = "指定されたファイルは、存在しませんがよろしいですか？"
                    Dim ret As DialogResult = MessageBox.Show(StMsgInfo, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ret = DialogResult.No Then
                        Exit Sub
                    End If
                End If

            Else
                '出力：存在チェック
                If File.Exists(strFullPath) Then
                    ' An existing output file is only confirmed with the user; write access is not
                    ' tested.
                    Dim StMsgInfo As String = "指定されたファイルは、既に存在しますがよろしいですか？"
                    Dim ret As DialogResult = MessageBox.Show(StMsgInfo, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ret = DialogResult.No Then
                        Exit Sub
                    End If
                Else
                    'ファイル作成可能チェック
                    Dim OutDir As String = System.IO.Path.GetDirectoryName(strFullPath)

                    ' GetDirectoryName returns an empty string for a bare name such as "list.csv",
                    ' and Directory.Exists reports that as absent, so a name without a folder is
                    ' refused.
                    If Not Directory.Exists(OutDir) Then
                        Dim StrErr As String = "指定したフォルダが存在しません。"

                        MessageBox.Show(StrErr, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        '指定したフォルダが存在しない場合はエラー
                        If InOutKbn = Pc_Input Then
                            txtFileName.BackColor = Color.SpringGreen
                        Else
                            txtFileName.BackColor = Color.Magenta
                        End If
                        Exit Sub
                    End If

                End If
            End If


            '設定ファイル最終者更新-------------------------------------------------------------------------
            Dim SysXmlPath As String = Pv_FullPath + "\" + FormStyleXml
            ' The settings file is read again here rather than reusing the table loaded in Shown,
            ' and WriteXml below rewrites the file from this DataSet.
            Dim ds As New DataSet
            Dim dt As DataTable
            ds.ReadXml(SysXmlPath)

            dt = ds.Tables("Form_Style")
            If Not XmlCheck(dt, FormStyleXml) Then
                Dim Msg_FormXml As String = "『宛名くん』の様式設定ファイル「" + _
                                       SysXmlPath + _
                                       "」の形式に誤りがあります。" + Environment.NewLine + _
                                       Environment.NewLine + _
                                       "申し訳ありませんが『宛名くん』はご利用できません。"

                MessageBox.Show(Msg_FormXml, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                RetCd = Pc_Error
                Me.Hide()
                Exit Sub
            End If

            ' The saved index includes the blank-entry offset and becomes IntNo in Shown the next
            ' time the form opens. The saved file name is the one after any .csv was appended.
            If InOutKbn = Pc_Input Then
                dt.Rows(0).Item("LastInNo") = cmbStyleSelect.SelectedIndex
                dt.Rows(0).Item("LastInFile") = txtFileName.Text
            Else
                dt.Rows(0).Item("LastOutNo") = cmbStyleSelect.SelectedIndex
                dt.Rows(0).Item("LastOutFile") = txtFileName.Text
            End If

            ds.WriteXml(SysXmlPath)

            ' The results are set only after the write succeeds. An exception from the write goes
            ' to the handler below, which sets RetCd to -1 and leaves these properties unchanged.
            StyleName = cmbStyleSelect.Text
            FileName = txtFileName.Text
            ' The selected index reads the matching No value from AtenaNoAr. Index 0 cannot reach
            ' this line, because the blank entry already failed validation above.
            StyleNo = AtenaNoAr(cmbStyleSelect.SelectedIndex)
            TitleFlg = cbxTitleflg.Checked

            ' Pc_OK (0) tells the caller that the four properties just set hold the user's choice.
            RetCd = Pc_OK
            Me.Hide()

        Catch ex As Exception
            Dim MsgInfo As String = ex.Message

            MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error
            Me.Hide()

        End Try


    End Sub

    ''' <summary>
    ''' [キャンセル]押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCansel.Click

        ' Cancel empties the returned names and style number and reports RetCd 9. TitleFlg keeps
        ' its last value.
        StyleName = String.Empty
        FileName = String.Empty
        StyleNo = String.Empty

        RetCd = Pc_Cansel
        Me.Hide()

    End Sub

    ''' <summary>
    ''' [参照]押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReference.Click
        Try
            ' The browse dialog opens in the folder of the typed file when that file exists.
            ' Otherwise it opens on the desktop with DefaultCsv as the suggested name.
            If InOutKbn = Pc_Input Then
                Dim ofd As New OpenFileDialog()

                ofd.FileName = Trim(txtFileName.Text)
                If System.IO.File.Exists(ofd.FileName) Then
                    Dim DirPath As String = System.IO.Path.GetDirectoryName(txtFileName.Text)
                    ofd.InitialDirectory = DirPath

                Else
                    ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                    ofd.FileName = DefaultCsv

                End If

                ofd.Filter = "入力ファイル(*.xls;*.xlsx;*.csv)|*.xls;*.xlsx;*.csv"
                ofd.FilterIndex = 1
                ofd.Title = "入力ファイルを指定してください"
                ofd.RestoreDirectory = True
                ' This dialog returns only existing files, whereas a typed name lets OK accept a
                ' missing file after the user confirms it.
                ofd.CheckFileExists = True
                ofd.CheckPathExists = True

                If ofd.ShowDialog() = DialogResult.OK Then
                    txtFileName.Text = ofd.FileName
                End If

            Else
                Dim sfd As New SaveFileDialog()

                sfd.FileName = Trim(txtFileName.Text)
                If System.IO.File.Exists(sfd.FileName) Then
                    Dim DirPath As String = System.IO.Path.GetDirectoryName(txtFileName.Text)
                    sfd.InitialDirectory = DirPath

                Else
                    sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                    sfd.FileName = DefaultCsv

                End If

                ' This filter matches OK's rule that names ending in .csv or .txt are kept as
                ' typed.
                sfd.Filter = "出力ファイル(*.csv;*.txt)|*.csv;*.txt"
                sfd.FilterIndex = 1
                sfd.Title = "出力ファイルを指定してください"
                sfd.RestoreDirectory = True
                ' OverwritePrompt asks about an existing file here, and OK asks about it again.
                sfd.OverwritePrompt = True
                sfd.CheckPathExists = True

                If sfd.ShowDialog() = DialogResult.OK Then
                    ' Cancelling either dialog leaves the text box unchanged.
                    txtFileName.Text = sfd.FileName
                End If
            End If
        Catch ex As Exception

            ' An error while browsing ends the whole dialog with RetCd -1, not just the browse.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error
            Me.Hide()

        End Try

    End Sub

#End Region

#Region "プロシージャ"

    ''' <summary>
    ''' フォームクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FormClear()

        ' Called from Load, so InOutKbn must already be set by then. It chooses the window title,
        ' the form colour, the heading texts and the style label for the mode.
        StartPosition = FormStartPosition.CenterScreen

        cmbStyleSelect.Text = String.Empty
        txtFileName.Text = String.Empty

        lblErr.Text = String.Empty

        Select Case InOutKbn
            Case Pc_Input       '入力
                Me.Text = "『宛名くん』データ取込（CSV,Excel）"
                lblTitle.Text = "CSV形式のファイルまたはExcelより宛名データを取り込みます。"
                lblMsg.Text = "入力するファイルの様式、ファイル名を指定してください。"
                Me.BackColor = Color.DarkOrange
                Label1.Text = "入力様式"
            Case Pc_Output      '出力
                Me.Text = "『宛名くん』ＣＳＶ保存"
                lblTitle.Text = "CSV形式にて宛名データを出力します。"
                lblMsg.Text = "出力するファイルの様式、ファイル名を指定してください。"
                Me.BackColor = Color.DodgerBlue
                Label1.Text = "出力様式"
            ' Any value of InOutKbn that matches neither constant is reported, and the form is
            ' hidden with RetCd -1.
            Case Else
                Dim MsgInfo As String = "パラメタエラー：" + InOutKbn + Environment.NewLine + _
                                        Environment.NewLine + _
                                        "処理区分が不正です。"

                MessageBox.Show(MsgInfo, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error
                Me.Hide()
        End Select

    End Sub

#End Region
End Class
