' Edits a list of named layouts kept in an XML file, each holding a name and nine column positions
' that can be typed as numbers or as Excel column letters. The Shown handler reads the file into
' an in-memory DataSet and fills the layout combo box, with a matching list of row numbers kept
' alongside it. Edit copies the chosen row into the text boxes and switches the form into editing
' mode. Register and Delete change the in-memory table, renumber all rows by name, write the file
' again and rebuild the combo box. The mode string Pv_Mode decides which controls are enabled and
' whether Enter moves the focus.
Imports System.Runtime.InteropServices
Public Class SetupForm
    ' Mono leaves the form's MinimumSize and MaximumSize as designed when it scales the form (ScaleSizeLimits).
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ScaleSizeLimits(Me, factor, Sub() MyBase.ScaleControl(factor, specified))
    End Sub

    ''' <summary>
    ''' RetCd starts at the cancel value, so a caller that reads it after the form is hidden without
    ''' any action sees Pc_Error.
    ''' </summary>
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        RetCd = Pc_Error
    End Sub
#Region " KeyDown押下時のエンター処理"
    ''' <summary>
    ''' Turns Enter into focus movement between input controls, with a wrap between the style name
    ''' and the last column box. It does nothing in browse mode (Pv_Mode "0"). It only fires because
    ''' InitForm sets KeyPreview, which lets the form see each key before the focused control does.
    ''' </summary>
    Private Sub SetupForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            '修正・新規以外はキー無効
            If Pv_Mode = "0" Then Exit Sub
            'フォーカスのあるコントロールをアクティブコントロールに設定
            Dim actControl As Control = Me.ActiveControl

            'アクティブ・コントロールがない場合は処理をしない
            If actControl Is Nothing Then Exit Sub

            ' Keys pressed while the control named dgvMeisai has focus are left to that control,
            ' so Enter there keeps its own meaning.
            If actControl.Name = "dgvMeisai" Then Exit Sub

            '最後のテキストボックスに移動(SHIFT+ENT)
            If actControl.Name = "txtStyleName" And e.KeyCode = Keys.Enter And e.Shift = True Then
                ' Shift+Enter on the first input wraps backward to the last column box. Returning
                ' here keeps the general SelectNextControl step below from moving the focus a
                ' second time.
                txtItem8.Focus()
                txtItem8.SelectAll()
                Return
            End If
            '最初のテキストボックスに戻る(ENT)
            If actControl.Name = "txtItem8" And e.KeyCode = Keys.Enter And e.Shift = False Then
                ' Enter on the last column box wraps forward to the style name instead of leaving
                ' for the buttons.
                txtStyleName.Focus()
                txtStyleName.SelectAll()
                Return
            End If

            'Returnキー押下時には次コントロールへ移動、SHIFT併用時は前コントロールへ移動 (act 2016/06/06）
            If e.KeyCode = Keys.Return Then
                'CTRL Key状態の取得
                If e.Control = False Then
                    'フォーカスの移動（SHIFT時は逆順）
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
                ' Selects all text in the control that now has focus, so typing replaces it. The
                ' first three letters of the control's name decide the cast; a check box or a
                ' button has no text to select.
                If Me.ActiveControl.Name.Substring(0, 3) = "cmb" Then
                    ' This cast depends only on the "cmb" name prefix, so any control given that
                    ' prefix must really be a ComboBox or the cast throws into the Catch below.
                    DirectCast(Me.ActiveControl, ComboBox).SelectAll()
                ElseIf TypeOf Me.ActiveControl Is TextBox Then
                    DirectCast(Me.ActiveControl, TextBox).SelectAll()
                End If
            End If
        Catch ex As Exception
            ' The message is shown and the exception is then rethrown, so it still reaches
            ' whatever raised the key event.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try

    End Sub
#End Region
#Region "初期処理開始処理"
    ''' <summary>
    ''' 初期処理開始処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitForm()
        ' Puts the form back into browse mode with an empty selection and message line. The Load
        ' handler calls it before ClearControls("0") applies the matching enabled states.
        StartPosition = FormStartPosition.CenterScreen
        cmbStyleSelect.Text = String.Empty
        txtItem1.Text = String.Empty
        lblErr.Text = String.Empty
        Pv_Mode = "0"
        ' Without KeyPreview the focused control would take Enter first and SetupForm_KeyDown
        ' would never see it.
        KeyPreview = True
    End Sub
#End Region
#Region "メイン画面固有処理"
#Region "プロパティ"
    ''' <summary>
    ''' Base folder returned by WelratorFunc.GetBasePath. The XML file path is built from it by the
    ''' Shown, Delete and Register handlers, each time joining it with a backslash.
    ''' </summary>
    Private Pv_FullPath As String
    ''' <summary>
    ''' "0" means browsing, where only the combo box, Edit and Back are usable and KeyDown ignores
    ''' keys. "1" means editing. ClearControls treats any value other than "0" as editing.
    ''' </summary>
    Private Pv_Mode As String
    ''' <summary>
    ''' Filled once in the Shown handler and kept for the form's lifetime. Delete and Register
    ''' change its Style_Sheet table in place, including the renumbered No values, so later lookups
    ''' by No see the same numbers as the rewritten file.
    ''' </summary>
    Private Pv_dtSet As New DataSet
    ''' <summary>
    ''' Runs in parallel with the combo box items. Index 0 holds "" for the "new entry" item, and
    ''' index n holds the No of the row shown as item n. Every place that fills the combo box adds
    ''' to both lists in the same order.
    ''' </summary>
    Private AtenaNoAr As New ArrayList
    ''' <summary>
    ''' No of the layout being edited. It is "0" for a new entry and the row's No (for example
    ''' "003") for an existing one. Register and Delete use it to find the row.
    ''' </summary>
    Private Pv_StyleNo As String
    Private Const Pc_OK As Integer = 0
    Private Const Pc_Error As Integer = -1
    ''' <summary>
    ''' Result for the caller. Every exit path shown here (Back, load failures, caught exceptions)
    ''' sets Pc_Error.
    ''' </summary>
    Public Property RetCd As Integer

#End Region
#Region "FORMロード時"
    ''' <summary>
    ''' Load only resets the controls. The file is read later, in Shown, so error dialogs appear
    ''' after the form is on screen and can hide it.
    ''' </summary>
    Private Sub SetupForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        ClearControls("0")
        FormClear()
    End Sub
    ''' <summary>
    ''' 様式設定読込
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SetupForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Reads and checks the layout file, then fills the combo box. Each failure shows a
        ' message, sets RetCd to Pc_Error, hides the form and stops. This happens for an empty
        ' base path, a missing file, a file open elsewhere, or a table rejected by
        ' WelratorFunc.XmlCheck. Any other exception, such as malformed XML, goes to the final
        ' Catch with the same result.
        Try
            ' The comparison below treats only an empty string as a failed lookup.
            Pv_FullPath = WelratorFunc.GetBasePath()
            '基準パスが取れない場合はエラーメッセージ表示後終了
            If Pv_FullPath = String.Empty Then
                Dim MsgItem As String = "基準パスが取得できませんでした。" & vbCrLf & vbCrLf & _
                                        "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error  '戻り：中止
                Call Me.Hide()
                Exit Sub
            Else
            End If
            '様式設定ファイルを開く
            Dim XmlFileName As String = Pv_FullPath & "\" & WelratorConst.AtenaStyleXml
            '様式設定ファイルが無い場合はエラーとして終了（存在する場合は使用中でないか確認）
            If System.IO.File.Exists(XmlFileName) Then
                ' Opening the file with no sharing throws an IOException while another process
                ' holds it open, so a file in use is caught here before it is read.
                System.IO.File.Open(XmlFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.None).Close()
            Else
                ' A missing file ends the session. Nothing here creates a default file.
                Dim MsgItem As String = "『宛名くん』の様式設定ファイル「" & XmlFileName & "」が見つかりませんでした。" & vbCrLf & vbCrLf & _
                                        "申し訳ありませんが『宛名くん』はご利用できません。"
                MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error  '戻り：中止
                Call Me.Hide()
                Exit Sub
            End If

            ' Index 0 is the "new entry" item, so after loading the combo box starts on creating a
            ' new layout rather than on an existing one.
            Dim NumItem As Integer = 0

            '設定ファイル(XML)の整合性チェック
            Dim XmlSettings As New System.Xml.XmlReaderSettings()
            ' With DTD processing prohibited and no resolver, a file that contains a DTD makes the
            ' reader throw an XmlException. That exception is handled by the general Catch at the
            ' end.
            XmlSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            XmlSettings.XmlResolver = Nothing
            Using XmlRd As System.Xml.XmlReader = System.Xml.XmlReader.Create(XmlFileName, XmlSettings)
                ' ReadXml builds the tables and columns from the file itself. Style_Sheet is then
                ' expected to have No, Name and Item0 to Item8, which the rest of the form reads
                ' by name.
                Pv_dtSet.ReadXml(XmlRd)
            End Using
            Dim rtnDTbl As DataTable = Pv_dtSet.Tables("Style_Sheet")
            ' If XmlCheck rejects the table, the user is told to delete the file and retry, and
            ' the form closes before the combo box is filled.
            If Not WelratorFunc.XmlCheck(rtnDTbl, WelratorConst.AtenaStyleXml) Then
                Dim MsgItem As String = "『宛名くん』の様式設定ファイル「" & XmlFileName & "」の形式に誤りがあります。" & vbCrLf & vbCrLf & _
                                        "『宛名くん』を終了します、上記ファイルを削除してやり直してください。"
                MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error  '戻り：中止
                Call Me.Hide()
                Exit Sub
            Else
            End If
            With Me
                'コンボボックスにファイルスタイル追記値表示
                AtenaNoAr.Clear()
                ' Builds the combo box and AtenaNoAr together so that SelectedIndex can be used
                ' directly as an index into AtenaNoAr. Rows are listed in file order, which
                ' Register and Delete write sorted by name.
                With .cmbStyleSelect
                    .Items.Clear()
                    .BeginUpdate()
                    ' The first item is the "add new" entry. Its "" in AtenaNoAr matches no row,
                    ' which is how btnEdit_Click recognises a new entry.
                    .Items.Add("※新規に追加する")
                    AtenaNoAr.Add("")
                    For RowCnt As Integer = 0 To rtnDTbl.Rows.Count - 1
                        .Items.Add(rtnDTbl.Rows(RowCnt)("Name").ToString)
                        AtenaNoAr.Add(rtnDTbl.Rows(RowCnt)("No").ToString)
                    Next
                    .EndUpdate()
                    .SelectedIndex = NumItem
                End With
                .ActiveControl = cmbStyleSelect
                cmbStyleSelect.SelectAll()
            End With
        Catch ioex As System.IO.IOException
            ' VB fills the Err object from the caught exception. Numbers 55 and 57 get the "used
            ' by another process" message, and any other number is shown in a generic message so
            ' the user can report it.
            If Err.Number = 55 Or Err.Number = 57 Then
                Dim MsgItem As String = "『宛名くん』の様式設定ファイルが、別プロセスで使用中です。" & vbCrLf & vbCrLf & _
                                        "終了してから再度実行してください。"
                MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error  '戻り：中止
                Call Me.Hide()
            Else
                Dim MsgItem As String = "『宛名くん』の様式設定ファイル確認時にエラーが発生しました。" & vbCrLf & _
                                        "Err.Number:" & Err.Number & vbCrLf & vbCrLf & _
                                        "終了してから再度実行してください。"
                MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error  '戻り：中止
                Call Me.Hide()
            End If
        Catch ex As Exception
            ' Any other failure while loading is shown with the exception text and ends the
            ' session the same way.
            Dim MsgItem As String = "『宛名くん』画面起動時にエラーが発生しました。" & vbCrLf & vbCrLf & ex.Message
            MessageBox.Show(MsgItem, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error  '戻り：中止
            Call Me.Hide()
        End Try
    End Sub
#End Region
#Region "カラム（列）表示切替"
    ''' <summary>
    ''' Switches the nine column boxes between number form (unchecked) and column-letter form
    ''' (checked). btnEdit_Click also raises this handler by toggling the box to re-render loaded
    ''' values. If validation fails, the handler unchecks the box and leaves the text unchanged.
    ''' </summary>
    Private Sub cbxItem_CheckedChanged(sender As Object, e As System.EventArgs) Handles cbxItem.CheckedChanged
        ' The handler unhooks itself so that setting cbxItem.Checked inside it (on validation
        ' failure) does not re-enter it. The Finally block hooks it back on every exit, including
        ' the Exit Sub paths.
        RemoveHandler cbxItem.CheckedChanged, AddressOf cbxItem_CheckedChanged
        Try
            '数値列番号とアルファベット列番号の切替
            Dim ColItemNum As Integer() = Nothing
            txtItem0.BackColor = Color.White
            txtItem1.BackColor = Color.White
            txtItem2.BackColor = Color.White
            txtItem3.BackColor = Color.White
            txtItem4.BackColor = Color.White
            txtItem5.BackColor = Color.White
            txtItem6.BackColor = Color.White
            txtItem7.BackColor = Color.White
            txtItem8.BackColor = Color.White
            lblErr.Text = ""

            txtItem0.Text = Trim(txtItem0.Text)
            txtItem1.Text = Trim(txtItem1.Text)
            txtItem2.Text = Trim(txtItem2.Text)
            txtItem3.Text = Trim(txtItem3.Text)
            txtItem4.Text = Trim(txtItem4.Text)
            txtItem5.Text = Trim(txtItem5.Text)
            txtItem6.Text = Trim(txtItem6.Text)
            txtItem7.Text = Trim(txtItem7.Text)
            txtItem8.Text = Trim(txtItem8.Text)
            '各項目のカラムチェック
            If ColumnCheck() = False Then
                ' ColumnCheck has already coloured the bad boxes and set lblErr. Unchecking here
                ' does not raise the event again because the handler is detached.
                cbxItem.Checked = False
                Exit Sub
            End If
            ' Checked state is the target form. Only boxes that WelratorFunc.IsNumeric accepts are
            ' converted, so text that is already letters stays as it is.
            If cbxItem.Checked Then
                'アルファベット表示に
                'テキストボックスに数値があればアルファベットに変換した値を書き込む
                If Not txtItem0.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem0.Text) Then txtItem0.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem0.Text))
                End If
                If Not txtItem1.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem1.Text) Then txtItem1.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem1.Text))
                End If
                If Not txtItem2.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem2.Text) Then txtItem2.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem2.Text))
                End If
                If Not txtItem3.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem3.Text) Then txtItem3.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem3.Text))
                End If
                If Not txtItem4.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem4.Text) Then txtItem4.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem4.Text))
                End If
                If Not txtItem5.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem5.Text) Then txtItem5.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem5.Text))
                End If
                If Not txtItem6.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem6.Text) Then txtItem6.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem6.Text))
                End If
                If Not txtItem7.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem7.Text) Then txtItem7.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem7.Text))
                End If
                If Not txtItem8.Text = String.Empty Then
                    If WelratorFunc.IsNumeric(txtItem8.Text) Then txtItem8.Text = WelratorFunc.ColNumToAlp(Convert.ToInt32(txtItem8.Text))
                End If
            Else
                '数値表示に
                'テキストボックスにアルファベットがあれば数値に変換した値を書き込む
                ColItemNum = New Integer(8) {}
                ' Every box goes through ColAlpToNum, whether it holds letters, digits or nothing.
                ' The results are only written back further down, after all nine pass the range
                ' test.
                ColItemNum(0) = WelratorFunc.ColAlpToNum(txtItem0.Text)
                ColItemNum(1) = WelratorFunc.ColAlpToNum(txtItem1.Text)
                ColItemNum(2) = WelratorFunc.ColAlpToNum(txtItem2.Text)
                ColItemNum(3) = WelratorFunc.ColAlpToNum(txtItem3.Text)
                ColItemNum(4) = WelratorFunc.ColAlpToNum(txtItem4.Text)
                ColItemNum(5) = WelratorFunc.ColAlpToNum(txtItem5.Text)
                ColItemNum(6) = WelratorFunc.ColAlpToNum(txtItem6.Text)
                ColItemNum(7) = WelratorFunc.ColAlpToNum(txtItem7.Text)
                ColItemNum(8) = WelratorFunc.ColAlpToNum(txtItem8.Text)
                'Okの時のみ書き込み
                If ColItemNum(0) > 999 Then
                    txtItem0.BackColor = Color.Magenta
                    ActiveControl = txtItem0
                    txtItem0.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(1) > 999 Then
                    txtItem1.BackColor = Color.Magenta
                    ActiveControl = txtItem1
                    txtItem1.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(2) > 999 Then
                    txtItem2.BackColor = Color.Magenta
                    ActiveControl = txtItem2
                    txtItem2.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(3) > 999 Then
                    txtItem3.BackColor = Color.Magenta
                    ActiveControl = txtItem3
                    txtItem3.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(4) > 999 Then
                    txtItem4.BackColor = Color.Magenta
                    ActiveControl = txtItem4
                    txtItem4.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(5) > 999 Then
                    txtItem5.BackColor = Color.Magenta
                    ActiveControl = txtItem5
                    txtItem5.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(6) > 999 Then
                    txtItem6.BackColor = Color.Magenta
                    ActiveControl = txtItem6
                    txtItem6.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(7) > 999 Then
                    txtItem7.BackColor = Color.Magenta
                    ActiveControl = txtItem7
                    txtItem7.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If
                If ColItemNum(8) > 999 Then
                    txtItem8.BackColor = Color.Magenta
                    ActiveControl = txtItem8
                    txtItem8.SelectAll()
                    lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                    Exit Sub
                End If

                ' Only a positive result replaces the text. A box whose conversion gives 0 or
                ' less, such as an empty one, keeps its current text.
                If ColItemNum(0) > 0 Then txtItem0.Text = ColItemNum(0).ToString
                If ColItemNum(1) > 0 Then txtItem1.Text = ColItemNum(1).ToString
                If ColItemNum(2) > 0 Then txtItem2.Text = ColItemNum(2).ToString
                If ColItemNum(3) > 0 Then txtItem3.Text = ColItemNum(3).ToString
                If ColItemNum(4) > 0 Then txtItem4.Text = ColItemNum(4).ToString
                If ColItemNum(5) > 0 Then txtItem5.Text = ColItemNum(5).ToString
                If ColItemNum(6) > 0 Then txtItem6.Text = ColItemNum(6).ToString
                If ColItemNum(7) > 0 Then txtItem7.Text = ColItemNum(7).ToString
                If ColItemNum(8) > 0 Then txtItem8.Text = ColItemNum(8).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        Finally
            ' Re-attaching in Finally keeps the handler active after both normal exits and
            ' rethrown exceptions.
            AddHandler cbxItem.CheckedChanged, AddressOf cbxItem_CheckedChanged
        End Try
    End Sub
#End Region

#Region "戻るボタン押下"
    ''' <summary>
    ''' Back only hides the form with RetCd set to cancel. Closing is left to the code that showed
    ''' it.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        RetCd = Pc_Error '戻り：中止
        Me.Hide()
    End Sub
#End Region
#Region "様式設定編集開始"
    ''' <summary>
    ''' Starts editing the layout chosen in the combo box, or a blank new one when the "add new"
    ''' item (index 0) is chosen. It loads the row into the text boxes, re-renders them for the
    ''' current letter/number setting and switches to editing mode.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            cmbStyleSelect.BackColor = Color.White
            lblErr.Text = ""
            ' Rejects a blank combo box before AtenaNoAr is indexed.
            If Trim(cmbStyleSelect.Text) = String.Empty Then
                cmbStyleSelect.BackColor = Color.Magenta
                lblErr.Text = "様式を選択してください。"
                Return
            End If
            'メインの様式コードを設定
            FormClear()
            Dim TblStyle As DataTable = Pv_dtSet.Tables("Style_Sheet")
            ' SelectedIndex picks the matching No from the parallel list. Index 0 gives "", which
            ' the Select below cannot match, so that choice falls into the new-entry branch.
            Pv_StyleNo = AtenaNoAr.Item(cmbStyleSelect.SelectedIndex)
            ' The No is put into a quoted filter expression, so the match is a string comparison
            ' against the No column.
            Dim rows() As DataRow = TblStyle.Select("No = '" & Pv_StyleNo & "'")
            Dim StrMode As String = "修正"
            ' No matching row means a new entry. It is refused once the table already has 100
            ' rows, so at most 100 layouts can be created this way.
            If rows.Length = 0 Then
                '新規登録の場合
                '指定様式数が100以上の場合は新規登録を認めない
                If TblStyle.Rows.Count >= 100 Then
                    Dim msgErr As String = "様式の指定可能数を超えるので新規作成できません。"
                    MessageBox.Show(msgErr, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lblErr.Text = "様式の指定数オーバー"
                    Exit Sub
                Else
                End If
                StrMode = "登録"
                ' "0" marks a new entry for btnRegist_Click: its numeric comparisons with 0
                ' succeed, and its update loop finds no row with this No.
                Pv_StyleNo = "0"
                txtStyleName.Text = "新規作成"
            Else
                'マスター内容をコントロールへ移送
                txtStyleName.Text = rows(0)("Name").ToString
                ' Stored column values are copied as text. The cbxItem toggle below converts them
                ' for display when letters are selected.
                txtItem0.Text = rows(0)("Item0").ToString
                txtItem1.Text = rows(0)("Item1").ToString
                txtItem2.Text = rows(0)("Item2").ToString
                txtItem3.Text = rows(0)("Item3").ToString
                txtItem4.Text = rows(0)("Item4").ToString
                txtItem5.Text = rows(0)("Item5").ToString
                txtItem6.Text = rows(0)("Item6").ToString
                txtItem7.Text = rows(0)("Item7").ToString
                txtItem8.Text = rows(0)("Item8").ToString
            End If
            'カラム列表示モード保持後再表示させカラム列項目の表示をセット(アルファベットを数字に等)
            Dim CheckBool As Boolean = cbxItem.Checked
            ' Setting False and then the saved state raises CheckedChanged only when the box was
            ' checked. In that case the loaded numbers are shown as column letters. When it was
            ' unchecked, no event fires and the boxes keep the text as loaded. For a new entry all
            ' boxes are empty, so ColumnCheck fails inside the handler and the box ends up
            ' unchecked.
            cbxItem.Checked = False
            cbxItem.Checked = CheckBool
            ' Editing mode must be set after the text boxes are filled, because ClearControls only
            ' changes enabled states and colours, not text.
            Pv_Mode = "1"
            ClearControls(Pv_Mode)
            txtStyleName.Focus()
            txtStyleName.SelectAll()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error  '戻り：中止
            Call Me.Hide()
        End Try
    End Sub
#End Region
#Region "様式修正キャンセル"
    ''' <summary>
    ''' Cancel drops the edits without touching the file or the in-memory table and returns to
    ''' browse mode with the focus on the combo box.
    ''' </summary>
    Private Sub btnCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCansel.Click
        FormClear()
        Pv_Mode = "0"
        ClearControls(Pv_Mode)
        ActiveControl = cmbStyleSelect
        cmbStyleSelect.SelectAll()
    End Sub
#End Region
#Region "様式指定削除処理"
    ''' <summary>
    ''' Deletes the layout being edited from memory, renumbers the rest by name, rewrites the file
    ''' and returns to browse mode with a rebuilt combo box. For a new, never-saved entry
    ''' (Pv_StyleNo "0"), no row written by this form matches. The remaining rows are still
    ''' renumbered and written out.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim StyleName As String = Trim(txtStyleName.Text)
            Dim MsgItem As String = "ファイル様式「" & StyleName & "」を削除してもよろしいですか？" & vbCrLf & vbCrLf & _
                                                "削除する［はい］、削除しない［キャンセル］"
            ' Button2 (Cancel) is the default, so pressing Enter on the prompt does not delete.
            Dim result As DialogResult = MessageBox.Show(MsgItem, _
                                                         "確認", _
                                                         MessageBoxButtons.OKCancel, _
                                                         MessageBoxIcon.Question, _
                                                         MessageBoxDefaultButton.Button2)
            '何もせず閉じる、の場合は何もしない
            If result = DialogResult.Cancel Then
                Return
            End If
            'メモリーテーブルから削除する
            Dim TblStyle As DataTable = Pv_dtSet.Tables("Style_Sheet")
            ' The loop bound is fixed when the loop starts, so removing a row shortens the table
            ' while the loop would still run to the old count.
            For RowCnt As Integer = 0 To TblStyle.Rows.Count - 1
                ' DataTable column lookup ignores case when there is no exact match, so "NO"
                ' reaches the No column.
                If TblStyle.Rows(RowCnt)("NO") = Pv_StyleNo Then
                    ' Exit For right after the removal keeps the loop from indexing past the
                    ' shortened table, and removes only the first row with this No.
                    TblStyle.Rows.Remove(TblStyle.Rows(RowCnt))
                    Exit For
                End If
            Next
            Dim FileName As String = Pv_FullPath & "\" & WelratorConst.AtenaStyleXml
            ' Select with no filter and "Name ASC" returns every remaining row sorted by name.
            ' Numbers are then given in that order, so names B, A, C become A=001, B=002, C=003.
            Dim dataRows() As System.Data.DataRow = TblStyle.Select(Nothing, "Name ASC")
            For counter As Integer = 0 To dataRows.Length - 1
                ' The numbers are written into the rows of Pv_dtSet itself, so the in-memory table
                ' and the file get the same No values.
                dataRows(counter).Item("No") = (counter + 1).ToString("000")
            Next
            ' Clone copies only the schema. Importing the sorted rows into it means the file lists
            ' them in name order, which the combo box rebuilt below follows.
            Dim datSet As DataSet = Pv_dtSet.Clone
            '格納
            For Each tmpRow As DataRow In dataRows
                ' ImportRow copies each row into the cloned table. Pv_dtSet keeps its own rows in
                ' their old order but with the new numbers.
                datSet.Tables("Style_Sheet").ImportRow(tmpRow)
            Next
            '書き込み
            datSet.WriteXml(FileName)
            '初期表示
            FormClear()
            Pv_Mode = "0"
            ClearControls(Pv_Mode)
            MessageBox.Show("ファイル様式「" & StyleName & "」を削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'コンボボックスにファイルスタイル追記値表示
            AtenaNoAr.Clear()
            ' The combo box is rebuilt from the written copy, so its order and the Nos in
            ' AtenaNoAr match the file and the renumbered rows in Pv_dtSet.
            With cmbStyleSelect
                .Items.Clear()
                .BeginUpdate()
                .Items.Add("※新規に追加する")
                AtenaNoAr.Add("")
                For RowCnt As Integer = 0 To datSet.Tables("Style_Sheet").Rows.Count - 1
                    .Items.Add(datSet.Tables("Style_Sheet").Rows(RowCnt)("Name").ToString)
                    AtenaNoAr.Add(datSet.Tables("Style_Sheet").Rows(RowCnt)("No").ToString)
                Next
                .EndUpdate()
                .SelectedIndex = 0
            End With
            ActiveControl = cmbStyleSelect
            cmbStyleSelect.SelectAll()
        Catch ex As Exception
            ' Any failure while deleting or writing ends the session with RetCd set to cancel. The
            ' in-memory table may by then already differ from the file.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error  '戻り：中止
            Call Me.Hide()
        End Try
    End Sub
#End Region

#Region "様式設定マスター登録処理"
    ''' <summary>
    ''' Validates the edited layout, converts column entries to numbers, updates or adds the row,
    ''' renumbers all rows by name and rewrites the file. It then returns to browse mode. Each
    ''' validation failure colours the offending box, sets lblErr and leaves the form in editing
    ''' mode.
    ''' </summary>
    Private Sub btnRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegist.Click
        Try
            '初期表示
            txtStyleName.BackColor = Color.White
            txtItem0.BackColor = Color.White
            txtItem1.BackColor = Color.White
            txtItem2.BackColor = Color.White
            txtItem3.BackColor = Color.White
            txtItem4.BackColor = Color.White
            txtItem5.BackColor = Color.White
            txtItem6.BackColor = Color.White
            txtItem7.BackColor = Color.White
            txtItem8.BackColor = Color.White
            lblErr.Text = ""
            ' Trimming writes back into the boxes, so ColumnCheck and the conversions below see
            ' the same text that is stored.
            txtItem0.Text = Trim(txtItem0.Text)
            txtItem1.Text = Trim(txtItem1.Text)
            txtItem2.Text = Trim(txtItem2.Text)
            txtItem3.Text = Trim(txtItem3.Text)
            txtItem4.Text = Trim(txtItem4.Text)
            txtItem5.Text = Trim(txtItem5.Text)
            txtItem6.Text = Trim(txtItem6.Text)
            txtItem7.Text = Trim(txtItem7.Text)
            txtItem8.Text = Trim(txtItem8.Text)

            '様式名が空白なら終了
            If Trim(txtStyleName.Text) = String.Empty Then
                txtStyleName.BackColor = Color.Magenta
                lblErr.Text = "ファイル様式名を入力してください。"
                Exit Sub
            Else
            End If
            'カラム入力確認チェック（新設）
            If Not ColumnCheck() Then Exit Sub
            ' IntOver is never reset, but every branch that sets it to 1 exits at once. In
            ' practice it only marks the current box.
            Dim IntOver As Integer = 0

            ' Input longer than three characters is refused even before conversion. For example,
            ' "1000" fails on length, and a box that ColAlpToNum turns into a value above 999
            ' fails on range.
            If txtItem0.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem0.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem0.BackColor = Color.Magenta
                ActiveControl = txtItem0
                txtItem0.SelectAll()
                lblErr.Text = "カラム（列）の変換で数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem1.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem1.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem1.BackColor = Color.Magenta
                ActiveControl = txtItem1
                txtItem1.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem2.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem2.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem2.BackColor = Color.Magenta
                ActiveControl = txtItem2
                txtItem2.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem3.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem3.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem3.BackColor = Color.Magenta
                ActiveControl = txtItem3
                txtItem3.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem4.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem4.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem4.BackColor = Color.Magenta
                ActiveControl = txtItem4
                txtItem4.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem5.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem5.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem5.BackColor = Color.Magenta
                ActiveControl = txtItem5
                txtItem5.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem6.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem6.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem6.BackColor = Color.Magenta
                ActiveControl = txtItem6
                txtItem6.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem7.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem7.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem7.BackColor = Color.Magenta
                ActiveControl = txtItem7
                txtItem7.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If
            If txtItem8.Text.Length > 3 OrElse WelratorFunc.ColAlpToNum(txtItem8.Text) > 999 Then IntOver = 1
            If IntOver = 1 Then
                txtItem8.BackColor = Color.Magenta
                ActiveControl = txtItem8
                txtItem8.SelectAll()
                lblErr.Text = "カラム（列）位置が数値３桁を越えます。"
                Exit Sub
            End If

            Dim Tbl As DataTable = Pv_dtSet.Tables("Style_Sheet")
            ' Single quotes in the name are doubled so the DataTable filter expression stays
            ' valid. For example, O'Neil becomes 'O''Neil'.
            Dim DataRows1() As DataRow = Tbl.Select("Name = '" & Trim(txtStyleName.Text).Replace("'", "''") & "'")
            '重複するファイル様式名を登録しようとすると警告を表示
            If DataRows1.Length > 0 Then
                ' Pv_StyleNo is a string compared with the number 0, so VB converts it to a
                ' number. "0" matches, while an existing No such as "002" does not. For a new
                ' entry, any row with the same name is a clash.
                If Pv_StyleNo = 0 Then
                    txtStyleName.BackColor = Color.Magenta
                    lblErr.Text = "既に同一のファイル様式名が存在します。"
                    Exit Sub
                Else
                    ' For an existing entry, a same-name match is allowed only when it is this
                    ' row, so a layout can be saved again under its own name. Only the first match
                    ' is checked.
                    If DataRows1(0)("No").ToString <> Pv_StyleNo Then
                        txtStyleName.BackColor = Color.Magenta
                        lblErr.Text = "既に同一のファイル様式名が存在します。"
                        Exit Sub
                    End If
                End If
            End If

            '様式のカラム位置設定値を数字で書き込み
            Dim StyleItem(8) As String
            ' A column is stored as the number ColAlpToNum gives when that number is positive.
            ' Otherwise the trimmed text is stored as typed.
            If WelratorFunc.ColAlpToNum(txtItem0.Text) > 0 Then
                StyleItem(0) = WelratorFunc.ColAlpToNum(txtItem0.Text).ToString
            Else
                StyleItem(0) = Trim(txtItem0.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem1.Text) > 0 Then
                StyleItem(1) = WelratorFunc.ColAlpToNum(txtItem1.Text).ToString
            Else
                StyleItem(1) = Trim(txtItem1.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem2.Text) > 0 Then
                StyleItem(2) = WelratorFunc.ColAlpToNum(txtItem2.Text).ToString
            Else
                StyleItem(2) = Trim(txtItem2.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem3.Text) > 0 Then
                StyleItem(3) = WelratorFunc.ColAlpToNum(txtItem3.Text).ToString
            Else
                StyleItem(3) = Trim(txtItem3.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem4.Text) > 0 Then
                StyleItem(4) = WelratorFunc.ColAlpToNum(txtItem4.Text).ToString
            Else
                StyleItem(4) = Trim(txtItem4.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem5.Text) > 0 Then
                StyleItem(5) = WelratorFunc.ColAlpToNum(txtItem5.Text).ToString
            Else
                StyleItem(5) = Trim(txtItem5.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem6.Text) > 0 Then
                StyleItem(6) = WelratorFunc.ColAlpToNum(txtItem6.Text).ToString
            Else
                StyleItem(6) = Trim(txtItem6.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem7.Text) > 0 Then
                StyleItem(7) = WelratorFunc.ColAlpToNum(txtItem7.Text).ToString
            Else
                StyleItem(7) = Trim(txtItem7.Text)
            End If
            If WelratorFunc.ColAlpToNum(txtItem8.Text) > 0 Then
                StyleItem(8) = WelratorFunc.ColAlpToNum(txtItem8.Text).ToString
            Else
                StyleItem(8) = Trim(txtItem8.Text)
            End If

            '同一番号コードのデータ行を更新する
            For RowCnt As Integer = 0 To Tbl.Rows.Count - 1
                ' Updates the row whose No equals the one being edited. For a new entry ("0"), no
                ' row written by this form matches, so nothing changes here and the row is added
                ' below instead.
                If Tbl.Rows(RowCnt)("NO") = Pv_StyleNo Then
                    Tbl.Rows(RowCnt)("Name") = Trim(txtStyleName.Text)
                    Tbl.Rows(RowCnt)("Item0") = StyleItem(0)
                    Tbl.Rows(RowCnt)("Item1") = StyleItem(1)
                    Tbl.Rows(RowCnt)("Item2") = StyleItem(2)
                    Tbl.Rows(RowCnt)("Item3") = StyleItem(3)
                    Tbl.Rows(RowCnt)("Item4") = StyleItem(4)
                    Tbl.Rows(RowCnt)("Item5") = StyleItem(5)
                    Tbl.Rows(RowCnt)("Item6") = StyleItem(6)
                    Tbl.Rows(RowCnt)("Item7") = StyleItem(7)
                    Tbl.Rows(RowCnt)("Item8") = StyleItem(8)
                End If
            Next
            '新規の場合はデータ行を追加する
            If Pv_StyleNo = 0 Then
                ' The new row gets the temporary No "000" ("0" padded to three digits). The
                ' renumbering below then gives it its place by name: adding B to A=001 and C=002
                ' gives A=001, B=002, C=003.
                Dim RowItem As System.Data.DataRow = Tbl.NewRow()
                RowItem("No") = Pv_StyleNo.PadLeft(3, "0"c)
                RowItem("Name") = Trim(txtStyleName.Text)
                RowItem("Item0") = StyleItem(0)
                RowItem("Item1") = StyleItem(1)
                RowItem("Item2") = StyleItem(2)
                RowItem("Item3") = StyleItem(3)
                RowItem("Item4") = StyleItem(4)
                RowItem("Item5") = StyleItem(5)
                RowItem("Item6") = StyleItem(6)
                RowItem("Item7") = StyleItem(7)
                RowItem("Item8") = StyleItem(8)
                Tbl.Rows.Add(RowItem)
            End If

            '指定ファイル更新
            Dim FileName As String = Pv_FullPath & "\" & WelratorConst.AtenaStyleXml
            ' Same renumber-and-write sequence as in Delete, so both leave the file sorted by name
            ' and numbered from 001 with no gaps.
            Dim dataRows() As System.Data.DataRow = Tbl.Select(Nothing, "Name ASC")
            For counter As Integer = 0 To dataRows.Length - 1
                dataRows(counter).Item("No") = (counter + 1).ToString("000")
            Next
            Dim datSet As DataSet = Pv_dtSet.Clone
            '格納
            For Each tmpRow As DataRow In dataRows
                datSet.Tables("Style_Sheet").ImportRow(tmpRow)
            Next
            '書き込み
            datSet.WriteXml(FileName)

            ' The message is shown before the form is cleared, so it reads the name that was just
            ' saved.
            MessageBox.Show("ファイル様式「" & Trim(txtStyleName.Text) & "」を登録しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FormClear()
            Pv_Mode = "0"
            ClearControls(Pv_Mode)
            'コンボボックスにファイルスタイル追記値表示
            AtenaNoAr.Clear()
            ' Rebuilding from the written copy keeps AtenaNoAr aligned with the new Nos. Entries
            ' from before the save would point at the wrong rows after renumbering.
            With cmbStyleSelect
                .Items.Clear()
                .BeginUpdate()
                .Items.Add("※新規に追加する")
                AtenaNoAr.Add("")
                For RowCnt As Integer = 0 To datSet.Tables("Style_Sheet").Rows.Count - 1
                    .Items.Add(datSet.Tables("Style_Sheet").Rows(RowCnt)("Name").ToString)
                    AtenaNoAr.Add(datSet.Tables("Style_Sheet").Rows(RowCnt)("No").ToString)
                Next
                .EndUpdate()
                .SelectedIndex = 0
            End With
            ActiveControl = cmbStyleSelect
            cmbStyleSelect.SelectAll()
        Catch ex As Exception
            ' A failure during the save, including while writing the file, ends the session with
            ' RetCd set to cancel.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error  '戻り：中止
            Call Me.Hide()
        End Try
    End Sub
#End Region
#Region "画面操作"
    ''' <summary>
    ''' Sets enabled states and colours for a mode. "0" enables only Back, Edit and the combo box.
    ''' Any other value enables the text boxes, Cancel, Delete and Register. Every mode resets the
    ''' text box backgrounds to white, which clears earlier error highlighting.
    ''' </summary>
    Private Sub ClearControls(ByVal mode As String)
        Try
            If mode = "0" Then
                btnBack.Enabled = True
                btnBack.BackColor = Color.Magenta
                cmbStyleSelect.Enabled = True
                btnEdit.Enabled = True
                btnEdit.BackColor = Color.Lime
                txtStyleName.Enabled = False
                txtItem0.Enabled = False
                txtItem1.Enabled = False
                txtItem2.Enabled = False
                txtItem3.Enabled = False
                txtItem4.Enabled = False
                txtItem5.Enabled = False
                txtItem6.Enabled = False
                txtItem7.Enabled = False
                txtItem8.Enabled = False
                btnCansel.ForeColor = Color.DarkGray
                btnCansel.Enabled = False
                btnDelete.ForeColor = Color.DarkGray
                btnDelete.Enabled = False
                btnRegist.ForeColor = Color.DarkGray
                btnRegist.Enabled = False
                ' With AutoCheck off, clicking the box does not toggle it in browse mode. Code can
                ' still set Checked, and that still raises CheckedChanged.
                cbxItem.AutoCheck = False
            Else
                btnBack.Enabled = False
                btnBack.BackColor = Color.Thistle
                cmbStyleSelect.Enabled = False
                btnEdit.Enabled = False
                btnEdit.BackColor = Color.LightGreen
                txtStyleName.Enabled = True
                txtItem0.Enabled = True
                txtItem1.Enabled = True
                txtItem2.Enabled = True
                txtItem3.Enabled = True
                txtItem4.Enabled = True
                txtItem5.Enabled = True
                txtItem6.Enabled = True
                txtItem7.Enabled = True
                txtItem8.Enabled = True
                btnCansel.Enabled = True
                btnCansel.ForeColor = Color.Black
                btnDelete.Enabled = True
                btnDelete.ForeColor = Color.Black
                btnRegist.Enabled = True
                btnRegist.ForeColor = Color.Black
                cbxItem.AutoCheck = True
            End If
            ' Resetting the colours for both modes means entering or leaving editing never keeps a
            ' magenta error mark.
            txtStyleName.BackColor = Color.White
            txtItem0.BackColor = Color.White
            txtItem1.BackColor = Color.White
            txtItem2.BackColor = Color.White
            txtItem3.BackColor = Color.White
            txtItem4.BackColor = Color.White
            txtItem5.BackColor = Color.White
            txtItem6.BackColor = Color.White
            txtItem7.BackColor = Color.White
            txtItem8.BackColor = Color.White

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Empties the name and the nine column boxes only. The combo box, cbxItem and lblErr are left
    ''' alone, and Pv_Mode must be set separately.
    ''' </summary>
    Public Sub FormClear()
        txtStyleName.Text = String.Empty
        txtItem0.Text = String.Empty
        txtItem1.Text = String.Empty
        txtItem2.Text = String.Empty
        txtItem3.Text = String.Empty
        txtItem4.Text = String.Empty
        txtItem5.Text = String.Empty
        txtItem6.Text = String.Empty
        txtItem7.Text = String.Empty
        txtItem8.Text = String.Empty
    End Sub
#End Region
#End Region
#Region "データ整合性チェック"
    ''' <summary>
    ''' カラムデータの入力可能性チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ColumnCheck() As Boolean
        ' Returns True only when the nine column boxes pass every check, and False after colouring
        ' the offending boxes and setting lblErr. It also changes the boxes: "0", "00" and "000"
        ' are cleared to empty first, so a zero counts as no column.
        Dim RetBool As Boolean = False
        Try
            'Noから備考まで
            If txtItem0.Text = "0" Or txtItem0.Text = "00" Or txtItem0.Text = "000" Then txtItem0.Text = String.Empty
            If txtItem1.Text = "0" Or txtItem1.Text = "00" Or txtItem1.Text = "000" Then txtItem1.Text = String.Empty
            If txtItem2.Text = "0" Or txtItem2.Text = "00" Or txtItem2.Text = "000" Then txtItem2.Text = String.Empty
            If txtItem3.Text = "0" Or txtItem3.Text = "00" Or txtItem3.Text = "000" Then txtItem3.Text = String.Empty
            If txtItem4.Text = "0" Or txtItem4.Text = "00" Or txtItem4.Text = "000" Then txtItem4.Text = String.Empty
            If txtItem5.Text = "0" Or txtItem5.Text = "00" Or txtItem5.Text = "000" Then txtItem5.Text = String.Empty
            If txtItem6.Text = "0" Or txtItem6.Text = "00" Or txtItem6.Text = "000" Then txtItem6.Text = String.Empty
            If txtItem7.Text = "0" Or txtItem7.Text = "00" Or txtItem7.Text = "000" Then txtItem7.Text = String.Empty
            If txtItem8.Text = "0" Or txtItem8.Text = "00" Or txtItem8.Text = "000" Then txtItem8.Text = String.Empty
            '様式設定カラムデータ取得
            Dim IntCnt As Integer = 0
            ' Counts filled boxes after the zero clearing. A layout needs at least one column, so
            ' all nine empty turns every box magenta.
            If Not Trim(txtItem0.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem1.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem2.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem3.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem4.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem5.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem6.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem7.Text) = String.Empty Then IntCnt += 1
            If Not Trim(txtItem8.Text) = String.Empty Then IntCnt += 1
            ' All-empty fails with every box marked because no single box is to blame.
            If IntCnt = 0 Then
                txtItem0.BackColor = Color.Magenta
                txtItem1.BackColor = Color.Magenta
                txtItem2.BackColor = Color.Magenta
                txtItem3.BackColor = Color.Magenta
                txtItem4.BackColor = Color.Magenta
                txtItem5.BackColor = Color.Magenta
                txtItem6.BackColor = Color.Magenta
                txtItem7.BackColor = Color.Magenta
                txtItem8.BackColor = Color.Magenta
                lblErr.Text = "カラム（列）の位置を入力してください。"
                Exit Function
            End If
            'カラムの重複チェック
            Dim ColItemAr As String() = New String(8) {}
            ' Every slot starts as "" so that empty boxes are skipped in the duplicate test below.
            For ZeroCnt As Integer = 0 To 8
                ColItemAr(ZeroCnt) = String.Empty
            Next
            'アルファベットが入った場合、数値に変換してから書き込む
            'EXCELの列記号
            If Not txtItem0.Text = String.Empty Then
                ' Text that IsNumeric rejects must convert to a positive column through
                ' ColAlpToNum, or it is reported as not a column letter. Converted values are kept
                ' as number strings so they can be compared with boxes typed as digits.
                If Not WelratorFunc.IsNumeric(txtItem0.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem0.Text) <= 0 Then
                        txtItem0.BackColor = Color.Magenta
                        ActiveControl = txtItem0
                        txtItem0.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(0) = WelratorFunc.ColAlpToNum(txtItem0.Text).ToString
                Else
                    ' Digits are kept exactly as typed, and the duplicate test compares strings.
                    ColItemAr(0) = txtItem0.Text
                End If
            End If
            If Not txtItem1.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem1.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem1.Text) <= 0 Then
                        txtItem1.BackColor = Color.Magenta
                        ActiveControl = txtItem1
                        txtItem1.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(1) = WelratorFunc.ColAlpToNum(txtItem1.Text).ToString
                Else
                    ColItemAr(1) = txtItem1.Text
                End If
            End If
            If Not txtItem2.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem2.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem2.Text) <= 0 Then
                        txtItem2.BackColor = Color.Magenta
                        ActiveControl = txtItem2
                        txtItem2.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(2) = WelratorFunc.ColAlpToNum(txtItem2.Text).ToString
                Else
                    ColItemAr(2) = txtItem2.Text
                End If
            End If
            If Not txtItem3.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem3.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem3.Text) <= 0 Then
                        txtItem3.BackColor = Color.Magenta
                        ActiveControl = txtItem3
                        txtItem3.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(3) = WelratorFunc.ColAlpToNum(txtItem3.Text).ToString
                Else
                    ColItemAr(3) = txtItem3.Text
                End If
            End If
            If Not txtItem4.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem4.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem4.Text) <= 0 Then
                        txtItem4.BackColor = Color.Magenta
                        ActiveControl = txtItem4
                        txtItem4.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(4) = WelratorFunc.ColAlpToNum(txtItem4.Text).ToString
                Else
                    ColItemAr(4) = txtItem4.Text
                End If
            End If
            If Not txtItem5.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem5.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem5.Text) <= 0 Then
                        txtItem5.BackColor = Color.Magenta
                        ActiveControl = txtItem5
                        txtItem5.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(5) = WelratorFunc.ColAlpToNum(txtItem5.Text).ToString
                Else
                    ColItemAr(5) = txtItem5.Text
                End If
            End If
            If Not txtItem6.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem6.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem6.Text) <= 0 Then
                        txtItem6.BackColor = Color.Magenta
                        ActiveControl = txtItem6
                        txtItem6.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(6) = WelratorFunc.ColAlpToNum(txtItem6.Text).ToString
                Else
                    ColItemAr(6) = txtItem6.Text
                End If
            End If
            If Not txtItem7.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem7.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem7.Text) <= 0 Then
                        txtItem7.BackColor = Color.Magenta
                        ActiveControl = txtItem7
                        txtItem7.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(7) = WelratorFunc.ColAlpToNum(txtItem7.Text).ToString
                Else
                    ColItemAr(7) = txtItem7.Text
                End If
            End If
            If Not txtItem8.Text = String.Empty Then
                If Not WelratorFunc.IsNumeric(txtItem8.Text) Then
                    If WelratorFunc.ColAlpToNum(txtItem8.Text) <= 0 Then
                        txtItem8.BackColor = Color.Magenta
                        ActiveControl = txtItem8
                        txtItem8.SelectAll()
                        lblErr.Text = "カラム（列）位置がEXCELの列記号ではありません。"
                        Exit Function
                    End If
                    ColItemAr(8) = WelratorFunc.ColAlpToNum(txtItem8.Text).ToString
                Else
                    ColItemAr(8) = txtItem8.Text
                End If
            End If
            Dim BoolItem As Boolean = False
            Dim ErrItem As String() = New String(8) {}
            For ZeroCnt As Integer = 0 To 8
                ErrItem(ZeroCnt) = String.Empty
            Next
            '同じカラム位置が二つ以上あれば重複と見做す
            For RowCnt As Integer = 0 To 8 - 1
                ' Compares each pair once (RowCnt before RowCnt2), 36 pairs for nine boxes. Both
                ' members of a clash are marked, so all boxes sharing a column are highlighted.
                For RowCnt2 As Integer = RowCnt + 1 To 8
                    ' An empty first member is skipped. An empty second member cannot equal a
                    ' filled first one, so empty boxes never count as duplicates.
                    If Not ColItemAr(RowCnt) = String.Empty Then
                        ' The match is between strings. For example, box 2 holding 3 and box 5
                        ' holding letters that ColAlpToNum turns into 3 both become "3" and clash.
                        If ColItemAr(RowCnt) = ColItemAr(RowCnt2) Then
                            BoolItem = True
                            ErrItem(RowCnt) = "Err"
                            ErrItem(RowCnt2) = "Err"
                        End If
                    End If
                Next
            Next
            ' All clashing boxes are coloured together, unlike the earlier checks, which stop at
            ' the first bad box.
            If BoolItem Then
                If ErrItem(0) = "Err" Then
                    txtItem0.BackColor = Color.Magenta
                End If
                If ErrItem(1) = "Err" Then
                    txtItem1.BackColor = Color.Magenta
                End If
                If ErrItem(2) = "Err" Then
                    txtItem2.BackColor = Color.Magenta
                End If
                If ErrItem(3) = "Err" Then
                    txtItem3.BackColor = Color.Magenta
                End If
                If ErrItem(4) = "Err" Then
                    txtItem4.BackColor = Color.Magenta
                End If
                If ErrItem(5) = "Err" Then
                    txtItem5.BackColor = Color.Magenta
                End If
                If ErrItem(6) = "Err" Then
                    txtItem6.BackColor = Color.Magenta
                End If
                If ErrItem(7) = "Err" Then
                    txtItem7.BackColor = Color.Magenta
                End If
                If ErrItem(8) = "Err" Then
                    txtItem8.BackColor = Color.Magenta
                End If
                lblErr.Text = "カラム（列）位置が重複しています。"
                Exit Function
            End If
            ' Reached only after every check has passed. Each failure path exits while RetBool is
            ' still False.
            RetBool = True

        Catch ex As Exception
            Throw
        End Try
        Return RetBool
    End Function


#End Region
End Class
