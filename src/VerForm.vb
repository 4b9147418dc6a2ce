' A license dialog. On load it lays out its controls for the mode in ProcKbn. On first show it
' displays the stored customer information, or free-edition placeholders when none is found. Its
' OK handler checks a three-part license key and writes it, with the customer name, into the
' customer XML file under the base path. Double-clicking the license or name label sets Pv_Update,
' which decides whether OK just closes or checks and saves. The caller reads RetCd, which stays
' Pc_Error until OK or Cancel sets it, and the form hides itself instead of closing.
Imports System.IO


Public Class VerForm
    ' Mono leaves the form's MinimumSize and MaximumSize as designed when it scales the form (ScaleSizeLimits).
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ScaleSizeLimits(Me, factor, Sub() MyBase.ScaleControl(factor, specified))
    End Sub

#Region "定数宣言"
    ''' <summary>
    ''' Pc_Show, Pc_Input and Pc_Update are the modes compared with ProcKbn. Pc_Show also serves as
    ''' the zero result of WelratorLicense.CodeCheck, which btnOK_Click treats as an invalid key.
    ''' </summary>
    Const Pc_Show As Integer = 0
    Const Pc_Input As Integer = 1
    Const Pc_Update As Integer = 2
    ''' <summary>
    ''' Pc_OK, Pc_Cansel and Pc_Error are the RetCd outcomes. Pc_OK shares the value zero with
    ''' Pc_Show but belongs to the other set.
    ''' </summary>
    Const Pc_OK As Integer = 0
    Const Pc_Cansel As Integer = 9
    Const Pc_Error As Integer = -1
#End Region

#Region "変数宣言"
    ''' <summary>
    ''' Filled in VerForm_Shown and used by btnOK_Click to locate the customer XML file, so OK
    ''' depends on Shown having run first.
    ''' </summary>
    Private Pv_FullPath As String       '基準パス
    ''' <summary>
    ''' Holds the stored key in its hyphenated 4-4-5 form, or an empty string in the free edition.
    ''' The double-click handlers split it back into the three text boxes.
    ''' </summary>
    Private Pv_Licensecd As String      'ライセンスキー
    ''' <summary>
    ''' Set by either double-click handler and cleared after a successful save. While it is False,
    ''' OK in a non-input mode only closes the form.
    ''' </summary>
    Private Pv_Update As Boolean = False       '更新モード
#End Region

#Region "外部変数宣言"
    ''' <summary>
    ''' Mode set by the caller before showing. This string is compared with the Pc_Show, Pc_Input
    ''' and Pc_Update integers through VB's implicit conversion.
    ''' </summary>
    Public Property ProcKbn() As String

    ''' <summary>
    ''' Result for the caller: Pc_OK, Pc_Cansel or Pc_Error.
    ''' </summary>
    Public Property RetCd() As Integer
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '  この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        RetCd = Pc_Error        '---- 異常終了をセット
    End Sub
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' Load only prepares the layout through FormClear. The data is filled in by VerForm_Shown,
    ''' which runs afterwards.
    ''' </summary>
    Private Sub VerForm_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' フォームクリア ---------------------------------------------------
        FormClear()

    End Sub

    Private Sub VerForm_Shown(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim W_CustCd As String
        Dim W_CustName As String
        Dim W_LicenseCnt As Integer
        Dim W_LimitDt As String
        Dim W_Limit As String

        Try

            '---- 基準パスの取得
            Pv_FullPath = WelratorFunc.GetBasePath()
            ' Without a base path no customer file can be located, so the form reports an error
            ' and hides before reading any customer data.
            If Pv_FullPath = String.Empty Then
                Dim W_Msg As String = _
                    "基準パスが取得できませんでした。" & vbCrLf & _
                    vbCrLf & _
                    "申し訳ありませんが『宛名くん』はご利用できません。"

                MessageBox.Show(W_Msg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error
                Me.Hide()
                Exit Sub

            End If

            '---- お客様情報を取得
            W_CustCd = String.Empty
            W_CustName = String.Empty
            ' The locals are reset before GetCustomerInfo. Pc_Show is used here only as a zero
            ' count.
            W_LicenseCnt = Pc_Show
            W_LimitDt = String.Empty

            ' When no customer information is found, the form shows free-edition placeholder
            ' texts, a single license and a no-limit expiry sentinel, and Pv_Licensecd stays
            ' empty.
            If Not WelratorFunc.GetCustomerInfo(W_CustCd, W_CustName, W_LicenseCnt, W_LimitDt) Then     '---- お客様情報が無い場合は無料版
                W_CustCd = "登録はここをダブルクリック！"
                W_CustName = "無料版（一部制限付き）"
                W_LicenseCnt = 1
                W_LimitDt = "29991231"
                Pv_Licensecd = String.Empty

            Else
                Pv_Licensecd = W_CustCd

            End If

            ' The reserved all-nines key and the free edition both get the usage thank-you title
            ' instead of the purchase title set in FormClear.
            If Pv_Licensecd = "9999-9999-99999" Or Pv_Licensecd = String.Empty Then
                lblTitle.Text = "『宛名くん』をご利用いただき、ありがとうございます。"
            End If

            ' 有効期限初期処理
            W_Limit = Mid(W_LimitDt, 1, 4) & "/" & Mid(W_LimitDt, 5, 2) & "/" & Mid(W_LimitDt, 7, 2)
            ' W_Limit is the eight-character yyyyMMdd value split into characters 1-4, 5-6 and 7-8
            ' and joined with slashes. Either of the two sentinel values replaces that with a
            ' no-expiry text.
            If W_LimitDt = "20991231" Or W_LimitDt = "29991231" Then
                W_Limit = "期限はありません"

            End If

            '---- ボタンのEnabledのセット
            If Me.ProcKbn = Pc_Input Then
                ' 更新モード
                txtLicensecd1.Enabled = True
                txtLicensecd2.Enabled = True
                txtLicensecd3.Enabled = True
                txtName.Enabled = True

                ' 表示タイミング違い
                txtLicensecd1.Visible = True
                txtLicensecd2.Visible = True
                txtLicensecd3.Visible = True
                txtName.Visible = True
                lblLicense.Visible = False
                lblName.Visible = False

                ' In input mode the key and name boxes start empty, because a new key is expected
                ' rather than an edit of the stored one.
                txtLicensecd1.Text = String.Empty
                txtLicensecd2.Text = String.Empty
                txtLicensecd3.Text = String.Empty
                txtName.Text = String.Empty

            Else
                ' 参照・更新以外
                txtLicensecd1.Enabled = False
                txtLicensecd2.Enabled = False
                txtLicensecd3.Enabled = False
                txtName.Enabled = False

                ' 表示タイミング違い
                txtLicensecd1.Visible = False
                txtLicensecd2.Visible = False
                txtLicensecd3.Visible = False
                txtName.Visible = False
                lblLicense.Visible = True
                lblName.Visible = True

                ' In other modes the stored values appear in the labels. The hidden key boxes are
                ' cleared so that a later label double-click refills them from Pv_Licensecd.
                txtLicensecd1.Text = String.Empty
                txtLicensecd2.Text = String.Empty
                txtLicensecd3.Text = String.Empty

                lblLicense.Text = W_CustCd
                lblName.Text = W_CustName

            End If

            lblCount.Text = CStr(W_LicenseCnt)
            lblLimit.Text = W_Limit
            lblVersion.Text = WelratorConst.Version
            lblErr.Text = String.Empty


            ' Initial focus follows the mode: the first key box for input, the name box for
            ' Pc_Update, otherwise the OK button.
            If Me.ProcKbn = Pc_Input Then
                Me.ActiveControl = txtLicensecd1
                txtLicensecd1.Focus()

            ElseIf Me.ProcKbn = Pc_Update Then
                Me.ActiveControl = txtName
                txtName.Focus()

            Else
                Me.ActiveControl = btnOK
                btnOK.Focus()

            End If

        Catch ex As Exception
            '---- メッセージ出力
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Any failure while loading ends the dialog with Pc_Error.
            RetCd = Pc_Error
            Me.Hide()
        End Try

    End Sub

    ''' <summary>
    ''' ライセンス情報をダブルクリックした際。
    ''' 再入力モードに移行する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lblLicense_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLicense.DoubleClick, Label1.Click
        ' Switches to full re-entry of key and name. This handler is also bound to Label1.Click.
        lblMsg.Text = "ライセンスキーとお客様名をご入力ください。"

        btnCansel.Visible = True
        ' OK moves to 236/289 to sit beside the now visible Cancel button. FormClear and FormSet
        ' put it back at 225/220 when Cancel is hidden.
        btnOK.Top = 236
        btnOK.Left = 289

        txtLicensecd1.Enabled = True
        txtLicensecd2.Enabled = True
        txtLicensecd3.Enabled = True

        txtLicensecd1.Visible = True
        txtLicensecd2.Visible = True
        txtLicensecd3.Visible = True
        lblLicense.Visible = False
        lblName.Visible = False
        txtName.Visible = True
        txtName.Enabled = True
        txtName.Text = lblName.Text

        ' The stored key is split by position. For 1234-5678-90123, the first four characters give
        ' 1234, characters 6 to 9 give 5678, and the last five give 90123.
        txtLicensecd1.Text = WelratorFunc.Left(Pv_Licensecd, 4)
        txtLicensecd2.Text = WelratorFunc.Mid(Pv_Licensecd, 6, 4)
        txtLicensecd3.Text = WelratorFunc.Right(Pv_Licensecd, 5)
        ' Marks re-entry so that btnOK_Click validates and saves instead of just closing.
        Pv_Update = True

    End Sub

    ''' <summary>
    ''' お客様名をダブルクリックした際、再入力モードに移行する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lblName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.DoubleClick, Label2.Click
        ' Name-only re-entry, also bound to Label2.Click. The key boxes are refilled but not made
        ' visible, so the stored key is what btnOK_Click validates again.
        lblMsg.Text = "お客様名をご入力ください。"

        btnCansel.Visible = True
        btnOK.Top = 236
        btnOK.Left = 289

        lblName.Visible = False

        txtName.Visible = True
        txtName.Enabled = True
        txtName.Text = lblName.Text

        txtLicensecd1.Text = WelratorFunc.Left(Pv_Licensecd, 4)
        txtLicensecd2.Text = WelratorFunc.Mid(Pv_Licensecd, 6, 4)
        txtLicensecd3.Text = WelratorFunc.Right(Pv_Licensecd, 5)
        Pv_Update = True

    End Sub

#End Region

#Region "ボタン押下（OK, Cansel）"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim W_Msg As String
        Dim W_Result As DialogResult

        Dim W_LicenseCd As String
        Dim W_FileCd As Integer
        Dim W_Path As String
        Dim W_Writer As StreamWriter = Nothing
        Dim W_Source As String
        Dim W_DataSet As DataSet
        Dim W_DataTable As DataTable
        Dim W_CheckFlg As Boolean

        Try

            ' Without a pending re-entry, OK in a non-input mode closes with Pc_OK. Input mode
            ' always goes through validation.
            If Not Pv_Update Then
                If Me.ProcKbn <> Pc_Input Then
                    RetCd = Pc_OK
                    Me.Hide()
                    Exit Sub
                End If
            End If

            ' Highlights and error text from a previous attempt are cleared before validating
            ' again.
            txtLicensecd1.BackColor = Color.White
            txtLicensecd2.BackColor = Color.White
            txtLicensecd3.BackColor = Color.White
            lblErr.Text = String.Empty

            txtLicensecd1.Text = Trim(txtLicensecd1.Text)
            txtLicensecd2.Text = Trim(txtLicensecd2.Text)
            txtLicensecd3.Text = Trim(txtLicensecd3.Text)

            ' 桁数チェック
            W_CheckFlg = False
            ' After trimming, the parts must have exactly 4, 4 and 5 characters. Any mismatch
            ' marks all three boxes and leaves the form open with RetCd unchanged.
            If txtLicensecd1.Text.Length = 4 Then
                If txtLicensecd2.Text.Length = 4 Then
                    If txtLicensecd3.Text.Length = 5 Then
                        W_CheckFlg = True
                    End If
                End If
            End If

            If Not W_CheckFlg Then
                txtLicensecd1.BackColor = Color.Magenta
                txtLicensecd2.BackColor = Color.Magenta
                txtLicensecd3.BackColor = Color.Magenta
                lblErr.Text = "ライセンスキーに誤りがあります。 - ERROR_CD(1)"
                Exit Sub

            End If

            W_LicenseCd = txtLicensecd1.Text & _
                        "-" & _
                        txtLicensecd2.Text & _
                        "-" & _
                        txtLicensecd3.Text

            ' CodeCheck's result is the validity test and, when nonzero, also the value stored
            ' below as Count. Zero rejects the key.
            W_FileCd = WelratorLicense.CodeCheck(W_LicenseCd)
            If W_FileCd = Pc_Show Then
                txtLicensecd1.BackColor = Color.Magenta
                txtLicensecd2.BackColor = Color.Magenta
                txtLicensecd3.BackColor = Color.Magenta
                lblErr.Text = "ライセンスキーに誤りがあります。 - ERROR_CD(2)"
                Exit Sub

            End If

            '「9999-9999-99999」はライセンス入力時にエラー
            If Me.ProcKbn = Pc_Input Then
                ' The reserved key is refused only in input mode. Re-entry from another mode
                ' accepts it if CodeCheck does.
                If W_LicenseCd = "9999-9999-99999" Then
                    txtLicensecd1.BackColor = Color.Magenta
                    txtLicensecd2.BackColor = Color.Magenta
                    txtLicensecd3.BackColor = Color.Magenta
                    lblErr.Text = "ライセンスキーに誤りがあります。 - ERROR_CD(3)"
                    Exit Sub
                End If
            End If

            ' An empty name is accepted only after the user confirms. Answering No returns focus
            ' to the name box without saving.
            If txtName.Text = String.Empty Then
                W_Msg = "お客様のお名前が入力されていませんが、よろしいですか？"
                W_Result = MessageBox.Show(W_Msg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If W_Result = Windows.Forms.DialogResult.No Then
                    Me.ActiveControl = txtName
                    txtName.Focus()
                    Exit Sub
                End If

            End If

            ' If the customer file does not exist yet, it is created from a template with empty
            ' Code and Name, a Count of 1 and a fixed Term value. This gives a first registration
            ' a Customer element to read.
            W_Path = Pv_FullPath & "\" & WelratorConst.CustomerXml
            If File.Exists(W_Path) = False Then
                W_Writer = New StreamWriter(W_Path, False)
                W_Source = ""
                W_Source = W_Source & "<?xml version=""1.0"" standalone=""yes""?>" & vbCrLf
                W_Source = W_Source & "<Customer>" & vbCrLf
                W_Source = W_Source & "  <Code></Code>" & vbCrLf
                W_Source = W_Source & "  <Name></Name>" & vbCrLf
                W_Source = W_Source & "  <Count>1</Count>" & vbCrLf
                W_Source = W_Source & "  <Term>41384168310963512359065498901199140164926126946040351684084063568270540325790920</Term>" & vbCrLf
                W_Source = W_Source & "</Customer>"
                W_Writer.Write(W_Source)
                W_Writer.Close()
                W_Writer = Nothing
            End If

            W_DataSet = New DataSet
            Dim W_Settings As New System.Xml.XmlReaderSettings()
            ' The file is read through an XmlReader with DTD processing prohibited and no
            ' resolver, so no DTD or external entity is loaded while reading.
            W_Settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            W_Settings.XmlResolver = Nothing
            Using W_Reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(W_Path, W_Settings)
                W_DataSet.ReadXml(W_Reader)
            End Using
            W_DataTable = W_DataSet.Tables("Customer")

            ' XMLフォーマットチェック
            If Not WelratorFunc.XmlCheck(W_DataTable, WelratorConst.CustomerXml) Then
                ' When the table fails XmlCheck, the user is told to delete the file and register
                ' again, and the form ends with Pc_Error without writing anything.
                Dim W_Errormsg As String = _
                    "『宛名くん』の様式設定ファイル「" & W_Path & "」の形式に誤りがあります。" & vbCrLf & _
                    vbCrLf & _
                    "上記ファイルを削除してライセンス登録をやり直してください。"

                MessageBox.Show(W_Errormsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RetCd = Pc_Error
                Me.Hide()
                Exit Sub

            End If

            ' Only the first Customer row is updated and Term keeps the value read. WriteXml then
            ' rewrites the whole file from the DataSet.
            W_DataTable.Rows(0).Item("Code") = W_LicenseCd
            W_DataTable.Rows(0).Item("Name") = txtName.Text
            W_DataTable.Rows(0).Item("Count") = W_FileCd

            W_DataSet.WriteXml(W_Path)

            ' After saving, Pv_Update is cleared and FormSet returns to display layout with the
            ' data reread from the file. RetCd is not set here, so the form stays open until OK or
            ' Cancel is pressed again.
            Pv_Update = False

            MessageBox.Show("お客様情報の登録が完了しました。", _
                         "　完了メッセージ", _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Information)

            FormSet()


        Catch ex As Exception
            '---- メッセージ出力
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error
            Me.Hide()

        Finally
            ' Closes the writer if writing the template threw between opening it and the Close
            ' call above.
            If W_Writer IsNot Nothing Then
                W_Writer.Close()
            End If

        End Try


    End Sub

    Private Sub btnCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCansel.Click

        Dim W_Msg As String
        Dim W_Result As DialogResult

        ' In input mode, cancelling means the program cannot be used, so the user must confirm.
        ' Answering No keeps the dialog open.
        If Me.ProcKbn = Pc_Input Then
            W_Msg = "ライセンス確認ができませんでした。" & vbCrLf & _
                    vbCrLf & _
                    "『宛名くん』をご利用いただけませんが、よろしいですか？"
            W_Result = MessageBox.Show(W_Msg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If W_Result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Every confirmed cancel reports Pc_Cansel, including cancelling a re-entry started from
        ' display mode.
        RetCd = Pc_Cansel

        Me.Hide()

    End Sub
#End Region

#Region "フォームクリア"
    ''' <summary>
    ''' Sets the initial layout from ProcKbn before the form is shown. Pc_Input keeps the designed
    ''' layout with Cancel visible, Pc_Show hides Cancel and moves OK, and any other value reports
    ''' the bad mode and ends with Pc_Error.
    ''' </summary>
    Public Sub FormClear()

        Dim strMsg As String

        '---- タイトル位置を中央に
        StartPosition = FormStartPosition.CenterScreen

        '---- エラーメッセージ
        lblErr.Text = String.Empty
        '---- タイトルバー
        lblTitle.Text = "『宛名くん』をお買い上げいただき、誠にありがとうございます。"

        Select Case Me.ProcKbn

            Case Pc_Input
                '---- メッセージ
                lblMsg.Text = "ライセンスキーとお客様名をご入力ください。"
                Exit Sub

            Case Pc_Show
                '---- メッセージ
                lblMsg.Text = String.Empty

                '---- キャンセルボタン非表示
                btnCansel.Visible = False

                '---- OKボタン移動
                btnOK.Top = 225
                btnOK.Left = 220

            Case Else

                strMsg = "パラメタエラー：" & ProcKbn & vbCrLf & vbCrLf & "処理区分が不正です。"
                MessageBox.Show(strMsg, _
                                "エラー", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)

                '---- 画面を閉じる
                RetCd = Pc_Error
                Me.Hide()
                Exit Sub

        End Select

    End Sub
#End Region

#Region "フォームセット"
    ''' <summary>
    ''' Returns the form to display layout after a save. It rereads the customer information,
    ''' applying the same free-edition fallback, title rule and expiry formatting as VerForm_Shown,
    ''' and shows it in the labels.
    ''' </summary>
    Public Sub FormSet()

        '---- 値をCLEAR
        lblTitle.Text = "『宛名くん』をお買い上げいただき、誠にありがとうございます。"
        lblMsg.Text = String.Empty
        lblErr.Text = String.Empty

        '---- キャンセルボタン非表示
        btnCansel.Visible = False

        '---- OKボタン移動
        btnOK.Top = 225
        btnOK.Left = 220

        '---- お客様情報を取得
        Dim W_CustCd As String = String.Empty
        Dim W_CustName As String = String.Empty
        Dim W_LicenseCnt As Integer = 0
        Dim W_LimitDt As String = String.Empty
        Dim W_Limit As String

        If Not WelratorFunc.GetCustomerInfo(W_CustCd, W_CustName, W_LicenseCnt, W_LimitDt) Then      '---- お客様情報が無い場合は無料版設定
            W_CustCd = "登録はここをダブルクリック！"
            W_CustName = "無料版（一部制限付き）"
            W_LicenseCnt = 1
            W_LimitDt = "29991231"
            Pv_Licensecd = String.Empty


        Else
            Pv_Licensecd = W_CustCd

        End If

        If Pv_Licensecd = "9999-9999-99999" Or Pv_Licensecd = String.Empty Then
            lblTitle.Text = "『宛名くん』をご利用いただき、ありがとうございます。"
        End If

        W_Limit = Mid(W_LimitDt, 1, 4) & "/" & Mid(W_LimitDt, 5, 2) & "/" & Mid(W_LimitDt, 7, 2)
        If W_LimitDt = "20991231" Or W_LimitDt = "29991231" Then
            W_Limit = "期限はありません"

        End If

        '---- 参照表示のセット
        txtLicensecd1.Enabled = False
        txtLicensecd2.Enabled = False
        txtLicensecd3.Enabled = False
        txtName.Enabled = False

        txtLicensecd1.Visible = False
        txtLicensecd2.Visible = False
        txtLicensecd3.Visible = False
        txtName.Visible = False
        lblLicense.Visible = True
        lblName.Visible = True

        ' The key boxes are cleared and hidden, so a later double-click refills them from the
        ' updated Pv_Licensecd.
        txtLicensecd1.Text = String.Empty
        txtLicensecd2.Text = String.Empty
        txtLicensecd3.Text = String.Empty

        lblLicense.Text = W_CustCd
        lblName.Text = W_CustName

        lblCount.Text = CStr(W_LicenseCnt)
        lblLimit.Text = W_Limit
        lblVersion.Text = WelratorConst.Version

        '---- キャンセルボタンがあるため、フォーカスはOKボタンへ
        Me.ActiveControl = btnOK
        btnOK.Focus()

    End Sub

#End Region

End Class
