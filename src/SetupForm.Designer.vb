<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupForm))
        Me.btnRegist = New System.Windows.Forms.Button
        Me.btnCansel = New System.Windows.Forms.Button
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblErr = New System.Windows.Forms.Label
        Me.lblItem1 = New System.Windows.Forms.Label
        Me.cmbStyleSelect = New System.Windows.Forms.ComboBox
        Me.lblStyleSelect = New System.Windows.Forms.Label
        Me.txtItem1 = New System.Windows.Forms.TextBox
        Me.lblStyleName = New System.Windows.Forms.Label
        Me.txtStyleName = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbxItem = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtItem8 = New System.Windows.Forms.TextBox
        Me.txtItem7 = New System.Windows.Forms.TextBox
        Me.txtItem6 = New System.Windows.Forms.TextBox
        Me.txtItem5 = New System.Windows.Forms.TextBox
        Me.txtItem4 = New System.Windows.Forms.TextBox
        Me.txtItem3 = New System.Windows.Forms.TextBox
        Me.txtItem2 = New System.Windows.Forms.TextBox
        Me.txtItem0 = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblItem8 = New System.Windows.Forms.Label
        Me.lblItem7 = New System.Windows.Forms.Label
        Me.lblItem6 = New System.Windows.Forms.Label
        Me.lblItem5 = New System.Windows.Forms.Label
        Me.lblItem4 = New System.Windows.Forms.Label
        Me.lblItem3 = New System.Windows.Forms.Label
        Me.lblItem2 = New System.Windows.Forms.Label
        Me.lblItemH = New System.Windows.Forms.Label
        Me.lblColumns = New System.Windows.Forms.Label
        Me.lblItem0 = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBack = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRegist
        '
        Me.btnRegist.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnRegist.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.ForeColor = System.Drawing.Color.Black
        Me.btnRegist.Location = New System.Drawing.Point(294, 311)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.Size = New System.Drawing.Size(219, 70)
        Me.btnRegist.TabIndex = 17
        Me.btnRegist.Text = "登　録"
        Me.ToolTip1.SetToolTip(Me.btnRegist, "該当のファイル様式を登録します。")
        Me.btnRegist.UseVisualStyleBackColor = False
        '
        'btnCansel
        '
        Me.btnCansel.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnCansel.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCansel.ForeColor = System.Drawing.Color.Black
        Me.btnCansel.Location = New System.Drawing.Point(294, 144)
        Me.btnCansel.Name = "btnCansel"
        Me.btnCansel.Size = New System.Drawing.Size(219, 70)
        Me.btnCansel.TabIndex = 15
        Me.btnCansel.Text = "キャンセル"
        Me.ToolTip1.SetToolTip(Me.btnCansel, "現在編集中の様式設定をキャンセルします。")
        Me.btnCansel.UseVisualStyleBackColor = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Ivory
        Me.lblMsg.Location = New System.Drawing.Point(20, 25)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(240, 16)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "ファイルの様式を選択してください。"
        '
        'lblErr
        '
        Me.lblErr.AutoSize = True
        Me.lblErr.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblErr.ForeColor = System.Drawing.Color.LightPink
        Me.lblErr.Location = New System.Drawing.Point(33, 110)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(249, 16)
        Me.lblErr.TabIndex = 0
        Me.lblErr.Text = "カラム位置の設定に誤りがあります。"
        Me.ToolTip1.SetToolTip(Me.lblErr, "カラムの位置は250以下で設定してください。")
        '
        'lblItem1
        '
        Me.lblItem1.BackColor = System.Drawing.Color.Aqua
        Me.lblItem1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem1.Location = New System.Drawing.Point(20, 147)
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Size = New System.Drawing.Size(140, 24)
        Me.lblItem1.TabIndex = 0
        Me.lblItem1.Text = "郵便番号"
        Me.lblItem1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbStyleSelect
        '
        Me.cmbStyleSelect.BackColor = System.Drawing.SystemColors.Window
        Me.cmbStyleSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyleSelect.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbStyleSelect.FormattingEnabled = True
        Me.cmbStyleSelect.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbStyleSelect.Location = New System.Drawing.Point(178, 64)
        Me.cmbStyleSelect.MaxLength = 50
        Me.cmbStyleSelect.Name = "cmbStyleSelect"
        Me.cmbStyleSelect.Size = New System.Drawing.Size(355, 24)
        Me.cmbStyleSelect.TabIndex = 2
        '
        'lblStyleSelect
        '
        Me.lblStyleSelect.BackColor = System.Drawing.Color.Aqua
        Me.lblStyleSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStyleSelect.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStyleSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStyleSelect.Location = New System.Drawing.Point(32, 64)
        Me.lblStyleSelect.Name = "lblStyleSelect"
        Me.lblStyleSelect.Size = New System.Drawing.Size(140, 24)
        Me.lblStyleSelect.TabIndex = 0
        Me.lblStyleSelect.Text = "ファイル様式選択"
        Me.lblStyleSelect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtItem1
        '
        Me.txtItem1.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem1.Location = New System.Drawing.Point(166, 148)
        Me.txtItem1.MaxLength = 3
        Me.txtItem1.Name = "txtItem1"
        Me.txtItem1.Size = New System.Drawing.Size(105, 23)
        Me.txtItem1.TabIndex = 7
        Me.txtItem1.Text = "1"
        Me.txtItem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStyleName
        '
        Me.lblStyleName.BackColor = System.Drawing.Color.Aqua
        Me.lblStyleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStyleName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStyleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStyleName.Location = New System.Drawing.Point(20, 28)
        Me.lblStyleName.Name = "lblStyleName"
        Me.lblStyleName.Size = New System.Drawing.Size(140, 24)
        Me.lblStyleName.TabIndex = 0
        Me.lblStyleName.Text = "ファイル様式名"
        Me.lblStyleName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblStyleName, "20文字程度まででわかりやすい名前をつけてください。")
        '
        'txtStyleName
        '
        Me.txtStyleName.BackColor = System.Drawing.SystemColors.Window
        Me.txtStyleName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStyleName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtStyleName.Location = New System.Drawing.Point(166, 29)
        Me.txtStyleName.MaxLength = 30
        Me.txtStyleName.Name = "txtStyleName"
        Me.txtStyleName.Size = New System.Drawing.Size(355, 23)
        Me.txtStyleName.TabIndex = 5
        Me.txtStyleName.Text = "営業DM専用"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbxItem)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtStyleName)
        Me.GroupBox1.Controls.Add(Me.txtItem8)
        Me.GroupBox1.Controls.Add(Me.txtItem7)
        Me.GroupBox1.Controls.Add(Me.txtItem6)
        Me.GroupBox1.Controls.Add(Me.txtItem5)
        Me.GroupBox1.Controls.Add(Me.txtItem4)
        Me.GroupBox1.Controls.Add(Me.txtItem3)
        Me.GroupBox1.Controls.Add(Me.txtItem2)
        Me.GroupBox1.Controls.Add(Me.txtItem0)
        Me.GroupBox1.Controls.Add(Me.txtItem1)
        Me.GroupBox1.Controls.Add(Me.btnCansel)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.btnRegist)
        Me.GroupBox1.Controls.Add(Me.lblItem8)
        Me.GroupBox1.Controls.Add(Me.lblItem7)
        Me.GroupBox1.Controls.Add(Me.lblItem6)
        Me.GroupBox1.Controls.Add(Me.lblItem5)
        Me.GroupBox1.Controls.Add(Me.lblItem4)
        Me.GroupBox1.Controls.Add(Me.lblItem3)
        Me.GroupBox1.Controls.Add(Me.lblItem2)
        Me.GroupBox1.Controls.Add(Me.lblItemH)
        Me.GroupBox1.Controls.Add(Me.lblColumns)
        Me.GroupBox1.Controls.Add(Me.lblItem0)
        Me.GroupBox1.Controls.Add(Me.lblItem1)
        Me.GroupBox1.Controls.Add(Me.lblStyleName)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 423)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "カラム（列）位置設定"
        '
        'cbxItem
        '
        Me.cbxItem.AutoSize = True
        Me.cbxItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxItem.ForeColor = System.Drawing.Color.White
        Me.cbxItem.Location = New System.Drawing.Point(309, 94)
        Me.cbxItem.Name = "cbxItem"
        Me.cbxItem.Size = New System.Drawing.Size(186, 34)
        Me.cbxItem.TabIndex = 19
        Me.cbxItem.Text = "カラム（列）位置をEXCELの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "列記号で表示する"
        Me.cbxItem.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(24, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(391, 15)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "※宛名項目が存在しない場合はカラム位置を空白としてください。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(427, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "宛名データに関連付けるCSV、Excelのカラム（列）の位置を指定します。"
        '
        'txtItem8
        '
        Me.txtItem8.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem8.Location = New System.Drawing.Point(166, 358)
        Me.txtItem8.MaxLength = 3
        Me.txtItem8.Name = "txtItem8"
        Me.txtItem8.Size = New System.Drawing.Size(105, 23)
        Me.txtItem8.TabIndex = 14
        Me.txtItem8.Text = "1"
        Me.txtItem8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem7
        '
        Me.txtItem7.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem7.Location = New System.Drawing.Point(166, 328)
        Me.txtItem7.MaxLength = 3
        Me.txtItem7.Name = "txtItem7"
        Me.txtItem7.Size = New System.Drawing.Size(105, 23)
        Me.txtItem7.TabIndex = 13
        Me.txtItem7.Text = "1"
        Me.txtItem7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem6
        '
        Me.txtItem6.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem6.Location = New System.Drawing.Point(166, 298)
        Me.txtItem6.MaxLength = 3
        Me.txtItem6.Name = "txtItem6"
        Me.txtItem6.Size = New System.Drawing.Size(105, 23)
        Me.txtItem6.TabIndex = 12
        Me.txtItem6.Text = "1"
        Me.txtItem6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem5
        '
        Me.txtItem5.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem5.Location = New System.Drawing.Point(166, 268)
        Me.txtItem5.MaxLength = 3
        Me.txtItem5.Name = "txtItem5"
        Me.txtItem5.Size = New System.Drawing.Size(105, 23)
        Me.txtItem5.TabIndex = 11
        Me.txtItem5.Text = "1"
        Me.txtItem5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem4
        '
        Me.txtItem4.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem4.Location = New System.Drawing.Point(166, 238)
        Me.txtItem4.MaxLength = 3
        Me.txtItem4.Name = "txtItem4"
        Me.txtItem4.Size = New System.Drawing.Size(105, 23)
        Me.txtItem4.TabIndex = 10
        Me.txtItem4.Text = "1"
        Me.txtItem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem3
        '
        Me.txtItem3.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem3.Location = New System.Drawing.Point(166, 208)
        Me.txtItem3.MaxLength = 3
        Me.txtItem3.Name = "txtItem3"
        Me.txtItem3.Size = New System.Drawing.Size(105, 23)
        Me.txtItem3.TabIndex = 9
        Me.txtItem3.Text = "1"
        Me.txtItem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem2
        '
        Me.txtItem2.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem2.Location = New System.Drawing.Point(166, 178)
        Me.txtItem2.MaxLength = 3
        Me.txtItem2.Name = "txtItem2"
        Me.txtItem2.Size = New System.Drawing.Size(105, 23)
        Me.txtItem2.TabIndex = 8
        Me.txtItem2.Text = "1"
        Me.txtItem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItem0
        '
        Me.txtItem0.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem0.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtItem0.Location = New System.Drawing.Point(166, 118)
        Me.txtItem0.MaxLength = 3
        Me.txtItem0.Name = "txtItem0"
        Me.txtItem0.Size = New System.Drawing.Size(105, 23)
        Me.txtItem0.TabIndex = 6
        Me.txtItem0.Text = "1"
        Me.txtItem0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(294, 227)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(219, 70)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "削　除"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "該当のファイル様式を削除します。")
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'lblItem8
        '
        Me.lblItem8.BackColor = System.Drawing.Color.Aqua
        Me.lblItem8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem8.Location = New System.Drawing.Point(20, 357)
        Me.lblItem8.Name = "lblItem8"
        Me.lblItem8.Size = New System.Drawing.Size(140, 24)
        Me.lblItem8.TabIndex = 0
        Me.lblItem8.Text = "備考(ラベルの8段目)"
        Me.lblItem8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblItem8, "ラベルの８段目に出力する項目で、自由に設定いただける項目です。")
        '
        'lblItem7
        '
        Me.lblItem7.BackColor = System.Drawing.Color.Aqua
        Me.lblItem7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem7.Location = New System.Drawing.Point(20, 327)
        Me.lblItem7.Name = "lblItem7"
        Me.lblItem7.Size = New System.Drawing.Size(140, 24)
        Me.lblItem7.TabIndex = 0
        Me.lblItem7.Text = "宛名３"
        Me.lblItem7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem6
        '
        Me.lblItem6.BackColor = System.Drawing.Color.Aqua
        Me.lblItem6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem6.Location = New System.Drawing.Point(20, 297)
        Me.lblItem6.Name = "lblItem6"
        Me.lblItem6.Size = New System.Drawing.Size(140, 24)
        Me.lblItem6.TabIndex = 0
        Me.lblItem6.Text = "宛名２"
        Me.lblItem6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem5
        '
        Me.lblItem5.BackColor = System.Drawing.Color.Aqua
        Me.lblItem5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem5.Location = New System.Drawing.Point(20, 267)
        Me.lblItem5.Name = "lblItem5"
        Me.lblItem5.Size = New System.Drawing.Size(140, 24)
        Me.lblItem5.TabIndex = 0
        Me.lblItem5.Text = "宛名１"
        Me.lblItem5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem4
        '
        Me.lblItem4.BackColor = System.Drawing.Color.Aqua
        Me.lblItem4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem4.Location = New System.Drawing.Point(20, 237)
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Size = New System.Drawing.Size(140, 24)
        Me.lblItem4.TabIndex = 0
        Me.lblItem4.Text = "住所３"
        Me.lblItem4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem3
        '
        Me.lblItem3.BackColor = System.Drawing.Color.Aqua
        Me.lblItem3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem3.Location = New System.Drawing.Point(20, 207)
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Size = New System.Drawing.Size(140, 24)
        Me.lblItem3.TabIndex = 0
        Me.lblItem3.Text = "住所２"
        Me.lblItem3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem2
        '
        Me.lblItem2.BackColor = System.Drawing.Color.Aqua
        Me.lblItem2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem2.Location = New System.Drawing.Point(20, 177)
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Size = New System.Drawing.Size(140, 24)
        Me.lblItem2.TabIndex = 0
        Me.lblItem2.Text = "住所１"
        Me.lblItem2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemH
        '
        Me.lblItemH.BackColor = System.Drawing.Color.Yellow
        Me.lblItemH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItemH.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItemH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItemH.Location = New System.Drawing.Point(20, 87)
        Me.lblItemH.Name = "lblItemH"
        Me.lblItemH.Size = New System.Drawing.Size(140, 24)
        Me.lblItemH.TabIndex = 0
        Me.lblItemH.Text = "宛名データ項目"
        Me.lblItemH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColumns
        '
        Me.lblColumns.BackColor = System.Drawing.Color.Yellow
        Me.lblColumns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColumns.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumns.Location = New System.Drawing.Point(166, 87)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(105, 24)
        Me.lblColumns.TabIndex = 0
        Me.lblColumns.Text = "カラム(列)位置"
        Me.lblColumns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItem0
        '
        Me.lblItem0.BackColor = System.Drawing.Color.Aqua
        Me.lblItem0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblItem0.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItem0.Location = New System.Drawing.Point(20, 117)
        Me.lblItem0.Name = "lblItem0"
        Me.lblItem0.Size = New System.Drawing.Size(140, 24)
        Me.lblItem0.TabIndex = 0
        Me.lblItem0.Text = "Ｎｏ"
        Me.lblItem0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.Lime
        Me.btnEdit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.Indigo
        Me.btnEdit.Location = New System.Drawing.Point(433, 103)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(100, 30)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "編　集"
        Me.ToolTip1.SetToolTip(Me.btnEdit, "選択した様式を編集できるようにします。")
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.Magenta
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(433, 18)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(100, 30)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "戻　る"
        Me.ToolTip1.SetToolTip(Me.btnBack, "宛名くんのメイン画面に戻ります。")
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'SetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Indigo
        Me.ClientSize = New System.Drawing.Size(567, 581)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbStyleSelect)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblStyleSelect)
        Me.Controls.Add(Me.lblErr)
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(575, 615)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 615)
        Me.Name = "SetupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "『宛名くん』データ様式設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRegist As System.Windows.Forms.Button
    Friend WithEvents btnCansel As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents lblItem1 As System.Windows.Forms.Label
    Friend WithEvents cmbStyleSelect As System.Windows.Forms.ComboBox
    Friend WithEvents lblStyleSelect As System.Windows.Forms.Label
    Friend WithEvents txtItem1 As System.Windows.Forms.TextBox
    Friend WithEvents lblStyleName As System.Windows.Forms.Label
    Friend WithEvents txtStyleName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblColumns As System.Windows.Forms.Label
    Friend WithEvents txtItem8 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem7 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem6 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem5 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem4 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem3 As System.Windows.Forms.TextBox
    Friend WithEvents txtItem2 As System.Windows.Forms.TextBox
    Friend WithEvents lblItem8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblItem7 As System.Windows.Forms.Label
    Friend WithEvents lblItem6 As System.Windows.Forms.Label
    Friend WithEvents lblItem5 As System.Windows.Forms.Label
    Friend WithEvents lblItem4 As System.Windows.Forms.Label
    Friend WithEvents lblItem3 As System.Windows.Forms.Label
    Friend WithEvents lblItem2 As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblItemH As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtItem0 As System.Windows.Forms.TextBox
    Friend WithEvents lblItem0 As System.Windows.Forms.Label
    Friend WithEvents cbxItem As System.Windows.Forms.CheckBox
End Class
