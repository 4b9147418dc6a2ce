<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CsvForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CsvForm))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCansel = New System.Windows.Forms.Button
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblErr = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbStyleSelect = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxTitleflg = New System.Windows.Forms.CheckBox
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnReference = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(289, 239)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCansel
        '
        Me.btnCansel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCansel.Location = New System.Drawing.Point(151, 239)
        Me.btnCansel.Name = "btnCansel"
        Me.btnCansel.Size = New System.Drawing.Size(100, 30)
        Me.btnCansel.TabIndex = 3
        Me.btnCansel.Text = "キャンセル"
        Me.btnCansel.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Ivory
        Me.lblMsg.Location = New System.Drawing.Point(31, 65)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(348, 16)
        Me.lblMsg.TabIndex = 4
        Me.lblMsg.Text = "入(出)力するファイルの様式等を指定してください。"
        '
        'lblErr
        '
        Me.lblErr.AutoSize = True
        Me.lblErr.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblErr.ForeColor = System.Drawing.Color.White
        Me.lblErr.Location = New System.Drawing.Point(155, 196)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(196, 16)
        Me.lblErr.TabIndex = 5
        Me.lblErr.Text = "パスワードに誤りがあります。"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(25, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ファイル指定"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbStyleSelect
        '
        Me.cmbStyleSelect.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbStyleSelect.FormattingEnabled = True
        Me.cmbStyleSelect.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbStyleSelect.Location = New System.Drawing.Point(151, 89)
        Me.cmbStyleSelect.MaxLength = 50
        Me.cmbStyleSelect.Name = "cmbStyleSelect"
        Me.cmbStyleSelect.Size = New System.Drawing.Size(355, 24)
        Me.cmbStyleSelect.TabIndex = 8
        Me.cmbStyleSelect.Text = "標準○○○○○○○●○○○○○○○○○●"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入（出）力様式"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxTitleflg
        '
        Me.cbxTitleflg.AutoSize = True
        Me.cbxTitleflg.Checked = True
        Me.cbxTitleflg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxTitleflg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxTitleflg.ForeColor = System.Drawing.Color.Ivory
        Me.cbxTitleflg.Location = New System.Drawing.Point(155, 118)
        Me.cbxTitleflg.Name = "cbxTitleflg"
        Me.cbxTitleflg.Size = New System.Drawing.Size(120, 20)
        Me.cbxTitleflg.TabIndex = 29
        Me.cbxTitleflg.Text = "タイトル行あり"
        Me.cbxTitleflg.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(151, 157)
        Me.txtFileName.MaxLength = 100
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(294, 23)
        Me.txtFileName.TabIndex = 1
        Me.txtFileName.Text = "input.csv or output.csv"
        '
        'btnReference
        '
        Me.btnReference.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReference.Location = New System.Drawing.Point(451, 157)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(55, 24)
        Me.btnReference.TabIndex = 3
        Me.btnReference.Text = "参照"
        Me.btnReference.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Ivory
        Me.lblTitle.Location = New System.Drawing.Point(14, 21)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(468, 19)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "CSV形式のファイルまたはExcelよりデータを取り込みます。"
        '
        'CsvForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkOrange
        Me.ClientSize = New System.Drawing.Size(523, 297)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxTitleflg)
        Me.Controls.Add(Me.cmbStyleSelect)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnReference)
        Me.Controls.Add(Me.btnCansel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFileName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(539, 335)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(539, 308)
        Me.Name = "CsvForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "『宛名くん』データ入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCansel As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbStyleSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxTitleflg As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
End Class
