' Drives a label-printing dialog. FormClear resets the controls to defaults and fills the printer
' list. btnOK_Click then validates the chosen label slots and counts, builds one DataSet1 table
' row per label from the grid in Pv_AtenaGrid, and hands that dataset to a Crystal Reports
' document for output. On the first sheet of 12, unselected slots are filled with blank rows so
' the data lands on the chosen positions. The handlers share form-level state such as Pv_ImgFile,
' Pv_ImgFlg, Pv_CustomerCode and RetCd, which is set with the outcome whenever the dialog hides
' itself; the other handlers register a new picture and keep the direction pictures and count
' boxes in step with the radio buttons.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports log4net
Imports System.Text.RegularExpressions

Partial Public Class PrintPop
    Inherits System.Windows.Forms.Form

#Region " 変数宣言 "

    ' ロガー

    ' 共通変数

#End Region

#Region " コントロール操作処理 及び 画面入力情報取得処理 "

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：初期画面クリア処理
    '　引数：無し
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Public Sub FormClear()

        ' 画面初期値設定

        ' メインフォーム位置設定
        Me.StartPosition = FormStartPosition.CenterScreen

        ' プレビュー
        Me.gbxPrinter.Enabled = False
        Me.gbxPrinter.Visible = False
        Me.gbxSize.Enabled = False
        Me.gbxSize.Visible = False
        Me.btnPreview.Enabled = False
        Me.btnPreview.Visible = False
        Me.Label0.Enabled = False
        Me.Label0.Visible = False

        ' ワンポイント画像設定
        Pv_ImgFile = WelratorFunc.GetImageFile()
        ' An empty path from WelratorFunc.GetImageFile leaves the picture box as it was rather
        ' than pointing it at an empty location.
        If Pv_ImgFile <> String.Empty Then
            pbxImage.ImageLocation = Pv_ImgFile
        End If
        ' The one-point picture starts unticked each time the form is cleared, so Pv_ImgFlg ends
        ' up False unless the user ticks it again before printing.
        Me.cbxImage.Checked = False
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel1.Visible = False

        ' ラベル位置選択
        Me.rbnIchi.Checked = True

        ' ラベル設定
        Me.btnLabel1.BackColor = Color.Yellow
        Me.btnLabel2.BackColor = Color.Yellow
        Me.btnLabel3.BackColor = Color.Yellow
        Me.btnLabel4.BackColor = Color.Yellow
        Me.btnLabel5.BackColor = Color.Yellow
        Me.btnLabel6.BackColor = Color.Yellow
        Me.btnLabel7.BackColor = Color.Yellow
        Me.btnLabel8.BackColor = Color.Yellow
        Me.btnLabel9.BackColor = Color.Yellow
        Me.btnLabel10.BackColor = Color.Yellow
        Me.btnLabel11.BackColor = Color.Yellow
        Me.btnLabel12.BackColor = Color.Yellow

        ' 用紙指定
        Me.rbnLeftRight.Checked = True
        ' Matches rbnDirection_CheckedChanged, which shows only the picture of the checked
        ' direction.
        Me.pbxLeftRight.Visible = True
        Me.pbxUpDown.Visible = False

        ' 枚数指定
        Me.txtCopy.Text = "1"
        Me.txtCopy.BackColor = Color.White                                  ' エラーカラーの解除
        ' txtBusuu starts greyed; rbnSeal_CheckedChanged swaps the enabled box and colours when
        ' the mode changes. Both boxes hold 1 so the numeric checks in btnOK_Click pass for
        ' whichever box is inactive.
        Me.txtBusuu.Text = "1"
        Me.txtBusuu.BackColor = Color.Gainsboro
        Me.lblErrmsg.Text = String.Empty

        ' プレビュー チェック
        Dim Wx As Integer
        ' Marks positions 0 through 12 as selected. btnOK_Click counts positions 1 to 12 and reads
        ' them into BtnColor, so a fresh form prints on every slot of the first sheet.
        For Wx = 0 To 12
            Me(Wx) = True
        Next

        ' プリンタの情報を取得
        Dim printDoc As New System.Drawing.Printing.PrintDocument()
        ' PrinterName of a newly created PrintDocument is the system default printer, which is
        ' used below to preselect it in the list.
        Dim setPrinter As String = printDoc.PrinterSettings.PrinterName

        Me.cbxPrinter.Items.Clear() ' コンボボックスの項目をクリア
        Dim x As Integer = 0
        For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Me.cbxPrinter.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i))
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i) = setPrinter Then
                x = i
            End If
        Next
        ' If the default printer is not found in the list, the first installed printer stays
        ' selected. With no printer installed the list stays empty and nothing is selected.
        If Me.cbxPrinter.Items.Count > 0 Then Me.cbxPrinter.SelectedIndex = x

        ' Index 0 requires both combo boxes to already contain items. btnOK_Click compares their
        ' selected text against なし and the 宛名 names.
        Me.cbxKeisyouichi.SelectedIndex = 0
        Me.cbxKeisyoumei.SelectedIndex = 0

        Me.ActiveControl = Me.rbnIchi

    End Sub

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：処理コントロール制御関数
    '　引数：Flag   in  コントロールフラグ
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub ProcessControl(ByVal Flg As String)
        ' ON hides and disables the form, OFF shows and enables it, and WAIT only sets the wait
        ' cursor. Any other value, such as the END passed from btnOK_Click's Finally block, only
        ' restores the default cursor and leaves visibility alone.
        Try
            If Flg = "ON" Then
                Me.Cursor = Cursors.WaitCursor
                Me.Enabled = False
                Me.Visible = False
            ElseIf Flg = "OFF" Then
                Me.Cursor = Cursors.Default
                Me.Visible = True
                Me.Enabled = True
            ElseIf Flg = "WAIT" Then
                Me.Cursor = Cursors.WaitCursor
            Else
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' Rethrow passes the error to the caller with its original stack trace.
            Throw

        End Try
    End Sub

#End Region

#Region " オペレーション"

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：印刷（プレビュー）ボタン押し下げイベントを処理する
    '　引数：sender     in  押されたボタン
    '　　　：e          in  詳細情報
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click, btnPreview.Click

        ' Runs the whole output path: licence check, input validation, building DataSet1 rows,
        ' then loading, sizing and handing off the report. Every Exit Sub inside the Try still
        ' passes through Finally, which resets the cursor.
        Dim Btn As Button
        Dim BtnName As String                           ' ボタン名称

        Dim WkKensu As Integer                          ' プレビュー件数
        Dim XY As Integer = 1                           ' 配置位置番号
        Dim Wxy As Integer                              ' データセット配列数
        Dim Rx As Integer                               ' 行数カウンター
        Dim BtnColor() As Boolean                       ' ラベルボタンカラー配列
        Dim Keisyou As String
        Dim Keisyoumei As Integer
        Dim LabelCount As Integer
        Dim LabelVal As Integer
        Dim Kensu As Integer
        Dim PreviewFlg As Boolean
        Dim W_SampCnt As Integer
        Dim RowVal As Integer
        Dim ColVal As Integer


        ' 利用制限
        If WelratorFunc.GetCustomerInfo(Pv_CustomerCode, Pv_CustomerName, Pv_LicenceCount, Pv_UsedLimit) = False Then
            ' When GetCustomerInfo returns False, Pv_CustomerCode is replaced by a marker value
            ' that later caps output at 12 data rows.
            MessageBox.Show("無償版では１２枚まで出力できます。", "無償版の制限", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Pv_CustomerCode = "zzzz-zzzz-zzzzz"
        End If

        ' 処理コントロールの変更
        Call ProcessControl("WAIT")

        Try


            ' メッセージクリア
            Me.lblErrmsg.Text = String.Empty
            ' ボタンカラーの変更
            Me.txtCopy.BackColor = Color.White                                  ' エラーカラーの解除
            Me.txtBusuu.BackColor = Color.White


            ' 入力エラーチェック
            ' ラベル選択チェック
            LabelCount = 0
            ' Counts the selected positions 1 to 12. With none selected, the message is shown and
            ' nothing is built.
            For LabelVal = 1 To 12
                If Me(LabelVal) = True Then
                    LabelCount = LabelCount + 1
                End If
            Next
            If LabelCount = 0 Then
                lblErrmsg.Text = "ラベルが選択されていません。"
                Exit Sub
            End If

            ' 枚数指定
            If WelratorFunc.IsNumeric(Me.txtCopy.Text) = False Then
                Me.txtCopy.BackColor = Color.Magenta
                Me.ActiveControl = Me.txtCopy
                Me.txtCopy.SelectAll()
                Exit Sub
            End If
            If WelratorFunc.IsNumeric(Me.txtBusuu.Text) = False Then
                Me.txtBusuu.BackColor = Color.Magenta
                Me.ActiveControl = Me.txtBusuu
                Me.txtBusuu.SelectAll()
                Exit Sub
            End If
            ' 印刷モード
            If Me.rbnSeal.Checked = True Then
                ' Seal mode takes txtCopy as labels per address. Otherwise txtBusuu counts sheets
                ' of 12, so 3 sets gives 36 labels per address.
                WkKensu = Convert.ToInt32(Me.txtCopy.Text)
            Else
                WkKensu = Convert.ToInt32(Me.txtBusuu.Text) * 12
            End If

            ' The allowed range is 1 to 240 labels per address. 20 sets give 240 and pass, while
            ' 21 give 252 and are rejected, highlighting whichever box is active.
            If WkKensu < 1 Or WkKensu > 240 Then
                If Me.rbnSeal.Checked = True Then
                    Me.txtCopy.BackColor = Color.Red
                    Me.ActiveControl = Me.txtCopy
                    Me.txtCopy.SelectAll()
                Else
                    Me.txtBusuu.BackColor = Color.Red
                    Me.ActiveControl = Me.txtBusuu
                    Me.txtBusuu.SelectAll()
                End If
                lblErrmsg.Text = "部数の指定が規定値を越えています。"
                Exit Sub
            End If

            If Me.cbxImage.Checked Then
                Pv_ImgFlg = True
            Else
                Pv_ImgFlg = False
            End If

            ' preview or print ?
            Btn = CType(sender, Button)
            BtnName = Btn.Name
            If BtnName = "btnPrint" Then
                PreviewFlg = False
            Else
                PreviewFlg = True
            End If
            PreviewFlg = True

            ' 印刷対象件数の設定

            If Pv_SelMode = True Then
                ' Kensu here is the expected number of data labels. In selection mode only
                ' selected grid rows count, so 4 selected rows with 2 copies each gives 8.
                Kensu = Pv_AtenaGrid.Rows.GetRowCount(DataGridViewElementStates.Selected) * WkKensu
            Else
                Kensu = Pv_AtenaGrid.Rows.Count * WkKensu
            End If

            ' 宛名ラベル（従来品）の場合
            ' 切れ端紙の印刷チェック
            If Me.rbnLabel.Checked = True Then
                ' If more labels are needed than there are selected slots, such as 8 labels
                ' against 5 selected positions, the rest spills onto later sheets, where every
                ' slot is used. The user is therefore asked to confirm.
                If Kensu > LabelCount Then              ' 配置スタートエリアが２ページ目前提
                    Dim dr As DialogResult = MessageBox.Show("ラベル指定は１ページ目のみが有効です。" & vbCrLf & "（２ページ目からは全面に印刷します）" & vbCrLf & vbCrLf & "［ＯＫ］：印刷処理を続行する、" & "［キャンセル］：キャンセルする", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If dr = DialogResult.Cancel Then
                        Exit Sub
                    End If

                End If
            End If

            Dim dsDataSet1 As DataSet1 = New DataSet1()

            ' Index 0 of BtnColor is left unused so that indexes match report slot numbers 1 to
            ' 12.
            ReDim BtnColor(12)
            For XY = 1 To 12
                ' 左右モードの場合、ラベルの配置位置の変換
                If Me.rbnLeftRight.Checked = True Then
                    If XY > 6 Then
                        ' In left-right mode, slot XY reads button Wxy. Slots 1 to 6 take buttons
                        ' 1, 3, 5, 7, 9 and 11, and slots 7 to 12 take 2, 4, 6, 8, 10 and 12. For
                        ' example, XY=7 gives 7*2-12=2 and XY=3 gives 3*2-1=5.
                        Wxy = XY * 2 - 12
                    Else
                        Wxy = XY * 2 - 1
                    End If
                Else
                    Wxy = XY
                End If
                BtnColor(XY) = Me(Wxy)
            Next
            ' 行・列変数の初期化 (Table1)
            Rx = 1

            ' なし yields an empty honorific, but the full-width space is still appended to the
            ' chosen name field below.
            If Me.cbxKeisyoumei.SelectedItem = "なし" Then
                Keisyou = String.Empty
            Else
                Keisyou = Me.cbxKeisyoumei.SelectedItem
            End If

            ' Kensu is reset here to count the data rows actually built, and compared against the
            ' limit held in Keisyoumei.
            Kensu = 0
            LabelVal = 0
            If Pv_CustomerCode = "zzzz-zzzz-zzzzz" Then
                ' The limit is 12 for the unlicensed marker code; 99999 is used otherwise.
                Keisyoumei = 12
            Else
                Keisyoumei = 99999
            End If

            ' The loop stops at Count - 2, so the last grid row is not read.
            For RowVal = 0 To Pv_AtenaGrid.Rows.Count - 2

                If Pv_SelMode = True Then

                    If Pv_AtenaGrid.Rows.Item(RowVal).Selected = False Then
                        Continue For
                    End If
                End If

                ' Each grid row is emitted WkKensu times, with one DataTable1 row per label.
                For W_SampCnt = 1 To WkKensu
                    Dim dr As DataSet1.DataTable1Row
                    dr = dsDataSet1.DataTable1.NewRow()
                    dr.BeginEdit()
                    '   並び２の時は２行目以降を追加設定する
                    If Rx <= 12 Then
                        Dim Breaker As Boolean = BtnColor(Rx)
                        ' Example: with BtnColor(1) and (2) False and (3) True, Rx=1 adds a filler
                        ' row and finds slot 2 False. Rx=2 adds another filler and finds slot 3
                        ' True, so Rx becomes 3 and the data goes to slot 3. If slot 12 is
                        ' unselected, the data starts at slot 13.
                        Do Until (Breaker = True) Or (Rx > 12)
                            '   ・ﾃｰﾌﾞﾙ１レコード作成（２行目以降は名前のみを設定する）
                            dr.Item(0) = "　"
                            dr.Item(9) = "0"
                            dr.EndEdit()
                            dsDataSet1.DataTable1.Rows.Add(dr)

                            ' A fresh row replaces the one just added, because a DataRow can be
                            ' added to the table only once.
                            dr = dsDataSet1.DataTable1.NewRow()
                            dr.BeginEdit()
                            If Rx < 12 Then
                                If BtnColor(Rx + 1) = True Then
                                    Breaker = True
                                End If
                            End If
                            Rx = Rx + 1
                        Loop
                    End If

                    ' Grid column 0 is skipped, and grid column n goes to table item n-1, so item
                    ' 0 receives grid column 1.
                    For ColVal = 1 To Pv_AtenaGrid.Columns.Count - 1
                        dr.Item(ColVal - 1) = Pv_AtenaGrid.Rows.Item(RowVal).Cells(ColVal).Value.ToString()
                    Next
                    ' 郵便番号変換
                    If dr.Item(0).ToString() <> String.Empty Then
                        ' Only a value of exactly three digits, a hyphen and four digits, such as
                        ' 123-4567, gets the 〒 prefix. With ECMAScript, \d matches ASCII digits
                        ' only, so full-width digits are left as they are.
                        If System.Text.RegularExpressions.Regex.IsMatch(dr.Item(0).ToString(), "^\d\d\d-\d\d\d\d$", System.Text.RegularExpressions.RegexOptions.ECMAScript) Then
                            dr.Item(0) = "〒" & dr.Item(0)
                        End If
                    End If

                    ' The selected item picks which of items 4, 5 or 6 receives the honorific, and
                    ' an empty name field gets none.
                    Select Case Me.cbxKeisyouichi.SelectedItem
                        Case Is = "宛名１"
                            If dr.Item(4).ToString <> String.Empty Then
                                dr.Item(4) = dr.Item(4) & "　" & Keisyou
                            End If
                        Case Is = "宛名２"
                            If dr.Item(5).ToString <> String.Empty Then
                                dr.Item(5) = dr.Item(5) & "　" & Keisyou
                            End If
                        Case Is = "宛名３"
                            If dr.Item(6).ToString <> String.Empty Then
                                dr.Item(6) = dr.Item(6) & "　" & Keisyou
                            End If
                    End Select

                    ' 画像設定
                    If Pv_ImgFlg = True Then
                        ' The picture file is read in full for each label and stored as bytes in
                        ' item 8, with item 9 set to 1. Filler rows and rows without a picture
                        ' carry 0 in item 9.
                        Dim fs As New FileStream(Pv_ImgFile, FileMode.Open)
                        Dim br As New BinaryReader(fs)
                        dr.Item(8) = br.ReadBytes(CInt(br.BaseStream.Length))
                        dr.Item(9) = "1"
                        br.Close()
                        fs.Close()
                    Else
                        dr.Item(8) = 0
                        dr.Item(9) = "0"
                    End If
                    dr.EndEdit()
                    dsDataSet1.DataTable1.Rows.Add(dr)
                    Rx = Rx + 1

                    ' Only data rows count toward the limit and filler rows do not, so the
                    ' unlicensed marker yields at most 12 data labels.
                    Kensu = Kensu + 1
                    If Kensu >= Keisyoumei Then
                        Exit For
                    End If
                Next

                ' Once the inner loop has stopped at the limit, this also leaves the outer row
                ' loop.
                If Kensu >= Keisyoumei Then
                    Exit For
                End If
            Next

            ' 指定された出力先への出力処理
            Dim crReportDocument1 As ReportDocument = New ReportDocument()
            'レポートファイルの読み込み
            If Me.rbnLeftRight.Checked = True Then
                ' The report file is loaded by a relative name, which resolves against the process
                ' working directory. Left-right and up-down layouts use separate report files.
                crReportDocument1.Load("AtenaLabel1.rpt")
            Else
                crReportDocument1.Load("AtenaLabel2.rpt")
            End If
            '帳票とデータソースとのリンク
            crReportDocument1.SetDataSource(dsDataSet1)
            ' プリントオプションのプロパティ色々
            crReportDocument1.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            ' Output goes to the printer named by the combo box text, which FormClear filled.
            crReportDocument1.PrintOptions.PrinterName = Me.cbxPrinter.Text

            ' ワンポイント画像サイズ設定
            If Pv_ImgFlg = True Then
                ' Using disposes both the image and its stream. The file is opened again here to
                ' read the picture's size and resolution.
                Using fs As New FileStream(Pv_ImgFile, FileMode.Open), mgrImage As Image = System.Drawing.Image.FromStream(fs)
                    ' Dividing the pixel size by DPI gives inches, and multiplying by 1440 twips
                    ' per inch gives the size in report units.
                    Dim Xfloat As Single = mgrImage.Width / mgrImage.HorizontalResolution * 1440
                    Dim Yfloat As Single = mgrImage.Height / mgrImage.VerticalResolution * 1440
                    ' Applying the smaller ratio fits the picture inside the 画像 object while
                    ' keeping its aspect. For example, a 300x150 px picture at 96 DPI is 4500x2250
                    ' twips. In a 1440x1440 object, Wrate is 0.32 and Hrate is 0.64, so the else
                    ' branch sets 1440x720.
                    Dim Wrate As Single = crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Width / Xfloat
                    Dim Hrate As Single = crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Height / Yfloat

                    If Wrate > Hrate Then
                        crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Width = CInt(Xfloat * Hrate)
                        crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Height = CInt(Yfloat * Hrate)
                    Else
                        crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Width = CInt(Xfloat * Wrate)
                        crReportDocument1.ReportDefinition.ReportObjects.Item("画像").Height = CInt(Yfloat * Wrate)
                    End If
                End Using
            End If

            '印刷
            If PreviewFlg Then        ' 印刷プレビュー
                ' The preview form receives the report document; this dialog then hides and leaves
                ' the preview open.
                AtenaPreview.CrystalReportViewer1.ReportSource = crReportDocument1
                Call AtenaPreview.CrystalReportViewer1.Zoom(2)
                ' Owned by the main window, so it stays above it when this dialog ends and the main window is activated.
                AtenaPreview.Owner = Pv_AtenaGrid.FindForm()
                Call AtenaPreview.Show()
            Else                        ' 宛名印刷
                ' The arguments are one copy, collated, pages 1 through 2.
                Call crReportDocument1.PrintToPrinter(1, True, 1, 2)                    ' 印刷
            End If
            ' RetCd carries the outcome to the code that showed this dialog. Hiding rather than
            ' closing keeps the form object and its settings.
            RetCd = Pc_OK
            Me.Hide()

        Catch ex As Exception
            ' Any failure, including report loading or file access, is shown to the user and ends
            ' the dialog with Pc_Error.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RetCd = Pc_Error
            Me.Hide()
            Exit Sub

        Finally
            ' 処理コントロールの変更
            Call ProcessControl("END")

        End Try

    End Sub

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：印刷処理取消を処理する
    '　引数：sender     in  押されたボタン
    '　　　：e          in  詳細情報
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub btnCansel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCansel.Click

        ' Cancel only records Pc_Cansel and hides the form.
        RetCd = Pc_Cansel
        Me.Hide()

    End Sub

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：ワンポイント画像の登録を処理する
    '　引数：sender     in  ダブルクリックされた画像
    '　　　：e          in  詳細情報
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub pbxImage_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles pbxImage.DoubleClick

        ' Registers a new one-point picture in four steps. The user confirms and picks a file, the
        ' file is copied into the current picture's folder, its name is stored through
        ' WelratorFunc.SetImageFile, and the path is reloaded with GetImageFile.
        Try
            Dim NowFile As String

            ' When Pv_ImgCntl is False the picture cannot be changed, and the link label to the
            ' inquiry page is revealed instead.
            If Not Pv_ImgCntl Then
                Dim message As String
                message = "申し訳ありませんが、無料版では画像の変更はできません。" & vbCrLf & vbCrLf & _
                          "正規版を購入して、自分オリジナルの画像を登録しよう！！"
                MessageBox.Show(message, "お願い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.LinkLabel1.Enabled = True
                Me.LinkLabel1.Visible = True
                Exit Sub
            End If


            ' 画像イメージの設定

            ' 画像設定チェック実行
            Dim dr As DialogResult = MessageBox.Show("ワンポイント画像を登録（変更）します。" & vbCrLf & vbCrLf & "［ＯＫ］：登録する、" & "［キャンセル］：キャンセルする", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If dr = DialogResult.Cancel Then
                Exit Sub
            End If

            NowFile = String.Empty
            Dim ofd As OpenFileDialog = New OpenFileDialog
            'はじめのファイル名を指定する
            'はじめに「ファイル名」で表示される文字列を指定する
            ofd.FileName = Pv_ImgFile
            ' The dialog starts in the current picture's folder when that file exists; otherwise
            ' it starts on the desktop with no preset name.
            If File.Exists(ofd.FileName) Then
                Dim dirName As String = System.IO.Path.GetDirectoryName(Pv_ImgFile)
                ofd.InitialDirectory = dirName
            Else
                '　指定なしの時は、デスクトップをセットする
                ofd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                ofd.FileName = String.Empty
            End If
            '[ファイルの種類]に表示される選択肢を指定
            ofd.Filter = _
                "画像ファイル(*.bmp;*.gif;*.jpg;*.png)|*.bmp;*.gif;*.jpg;*.png"
            ofd.FilterIndex = 1
            'タイトルを設定する
            ofd.Title = "画像ファイルを指定してください"
            ofd.RestoreDirectory = True
            '存在しないファイルの名前が指定されたとき警告を表示する
            'デフォルトでTrueなので指定する必要はない
            ofd.CheckFileExists = True
            '存在しないパスが指定されたとき警告を表示する
            'デフォルトでTrueなので指定する必要はない
            ofd.CheckPathExists = True

            'ダイアログを表示する
            If ofd.ShowDialog() = DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたファイル名を取得する
                NowFile = ofd.FileName
            Else
                Exit Sub
            End If

            Dim NowFileName As String
            NowFileName = System.IO.Path.GetFileName(NowFile)

            Dim NewFile As String
            ' The chosen file is copied beside the current picture, overwriting any file with the
            ' same name, because SetImageFile receives only the file name without its folder.
            NewFile = System.IO.Path.GetDirectoryName(Pv_ImgFile) & "\" & NowFileName


            ' Skipping the copy when the source and target paths match avoids copying a file onto
            ' itself.
            If Not NowFile = NewFile Then
                File.Copy(NowFile, NewFile, True)
            End If


            If Not WelratorFunc.SetImageFile(NowFileName) Then
                MessageBox.Show("登録したファイルの記憶に失敗しました。" & vbCrLf & "もう一度、やり直してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Reloading through GetImageFile makes the picture box show the stored path rather
            ' than the path from the dialog.
            Pv_ImgFile = WelratorFunc.GetImageFile()
            If Pv_ImgFile <> String.Empty Then
                pbxImage.ImageLocation = Pv_ImgFile
            End If

            MessageBox.Show("画像の登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Catch ex As FileNotFoundException
            '存在しないファイルの名前が指定されたとき例外を処理する
            '存在しないファイルの名前が指定されたとき例外FileNotFoundExceptionが発生
            log.Error(ex.Message)                               ' 注意：エラーの出力

            ' FileNotFoundException and DirectoryNotFoundException derive from IOException, so
            ' these catches must stay ahead of the IOException catch to be reached.
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("Abend PrintPop on " & "pbxImage_DoubleClick")
            Exit Sub
        Catch ex As DirectoryNotFoundException
            log.Error(ex.Message)                               ' 注意：エラーの出力

            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("Abend PrintPop on " & "pbxImage_DoubleClick")
            Exit Sub
        Catch ex As IOException
            ' This catch also takes other file errors from File.Copy or the streams, such as a
            ' locked target file.
            log.Error(ex.Message)                               ' 注意：エラーの出力
            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("Abend PrintPop on " & "pbxImage_DoubleClick")
            Exit Sub
        Catch ex As UnauthorizedAccessException
            log.Error(ex.Message)                               ' 注意：エラーの出力

            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("Abend PrintPop on " & "pbxImage_DoubleClick")
            Exit Sub
        Catch ex As Exception
            log.Error(ex.Message)                               ' 注意：エラーの出力

            MessageBox.Show("エラー番号 : " & Err.Number & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            log.Debug("Abend PrintPop on " & "pbxImage_DoubleClick")
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Marks the link as visited and opens the inquiry page in the default browser. The link
    ''' becomes visible when pbxImage_DoubleClick refuses a picture change.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' リンクを表示済 色に変える
        LinkLabel1.LinkVisited = True

        ' ユーザーの既定のブラウザを起動し、問い合わせページを開きます
        System.Diagnostics.Process.Start("http://www.support.example/toiawase.html")

    End Sub

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：印刷方向切替イベントを処理する
    '　引数：sender     in  選択されたボタン
    '　　　：e          in  詳細情報
    '　戻値：無し
    '　備考：選択された方向の画像のみを表示する
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub rbnDirection_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbnLeftRight.CheckedChanged, rbnUpDown.CheckedChanged

        ' Both radio buttons share this handler, so each change sets both pictures from the
        ' current checked states rather than from sender.
        Me.pbxLeftRight.Visible = Me.rbnLeftRight.Checked
        Me.pbxUpDown.Visible = Me.rbnUpDown.Checked

    End Sub

    '//////////////////////////////////////////////////////////////////////////////
    '　機能：印刷モード切替イベントを処理する
    '　引数：sender     in  選択されたボタン
    '　　　：e          in  詳細情報
    '　戻値：無し
    '　備考：
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub rbnSeal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbnSeal.CheckedChanged

        ' Only the active mode's box is enabled and white, while the other is disabled and grey.
        ' This matches the box btnOK_Click reads for WkKensu.
        If Me.rbnSeal.Checked = True Then
            Me.txtCopy.Enabled = True
            Me.txtCopy.BackColor = Color.White
            Me.txtBusuu.Enabled = False
            Me.txtBusuu.BackColor = Color.Gainsboro
        Else
            Me.txtCopy.Enabled = False
            Me.txtCopy.BackColor = Color.Gainsboro
            Me.txtBusuu.Enabled = True
            Me.txtBusuu.BackColor = Color.White
        End If

    End Sub

#End Region

End Class
