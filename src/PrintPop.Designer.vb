Partial Class PrintPop
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPop))
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCansel = New System.Windows.Forms.Button()
        Me.pbxLeftRight = New System.Windows.Forms.PictureBox()
        Me.pbxUpDown = New System.Windows.Forms.PictureBox()
        Me.btnLabel1 = New System.Windows.Forms.Button()
        Me.btnLabel2 = New System.Windows.Forms.Button()
        Me.btnLabel3 = New System.Windows.Forms.Button()
        Me.btnLabel4 = New System.Windows.Forms.Button()
        Me.btnLabel5 = New System.Windows.Forms.Button()
        Me.btnLabel6 = New System.Windows.Forms.Button()
        Me.btnLabel7 = New System.Windows.Forms.Button()
        Me.btnLabel8 = New System.Windows.Forms.Button()
        Me.btnLabel9 = New System.Windows.Forms.Button()
        Me.btnLabel10 = New System.Windows.Forms.Button()
        Me.btnLabel11 = New System.Windows.Forms.Button()
        Me.btnLabel12 = New System.Windows.Forms.Button()
        Me.pnlInsatsu = New System.Windows.Forms.Panel()
        Me.gbxShitei = New System.Windows.Forms.GroupBox()
        Me.rbnLabel = New System.Windows.Forms.RadioButton()
        Me.rbnIchi = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbxDirection = New System.Windows.Forms.GroupBox()
        Me.rbnUpDown = New System.Windows.Forms.RadioButton()
        Me.rbnLeftRight = New System.Windows.Forms.RadioButton()
        Me.gbxCopy = New System.Windows.Forms.GroupBox()
        Me.rbnSheet = New System.Windows.Forms.RadioButton()
        Me.rbnSeal = New System.Windows.Forms.RadioButton()
        Me.txtBusuu = New System.Windows.Forms.TextBox()
        Me.txtCopy = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.cbxPrinter = New System.Windows.Forms.ComboBox()
        Me.gbxPrinter = New System.Windows.Forms.GroupBox()
        Me.gbxSize = New System.Windows.Forms.GroupBox()
        Me.txtPaperSize = New System.Windows.Forms.TextBox()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.gbxKeisyou = New System.Windows.Forms.GroupBox()
        Me.cbxKeisyoumei = New System.Windows.Forms.ComboBox()
        Me.cbxKeisyouichi = New System.Windows.Forms.ComboBox()
        Me.lblErrmsg = New System.Windows.Forms.Label()
        Me.gbxGazou = New System.Windows.Forms.GroupBox()
        Me.cbxImage = New System.Windows.Forms.CheckBox()
        Me.pbxImage = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.pbxLeftRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInsatsu.SuspendLayout()
        Me.gbxShitei.SuspendLayout()
        Me.gbxDirection.SuspendLayout()
        Me.gbxCopy.SuspendLayout()
        Me.gbxPrinter.SuspendLayout()
        Me.gbxSize.SuspendLayout()
        Me.gbxKeisyou.SuspendLayout()
        Me.gbxGazou.SuspendLayout()
        CType(Me.pbxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(346, 315)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 50)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "印刷開始"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCansel
        '
        Me.btnCansel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCansel.Location = New System.Drawing.Point(248, 316)
        Me.btnCansel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCansel.Name = "btnCansel"
        Me.btnCansel.Size = New System.Drawing.Size(90, 50)
        Me.btnCansel.TabIndex = 1
        Me.btnCansel.Text = "キャンセル"
        Me.btnCansel.UseVisualStyleBackColor = True
        '
        'pbxLeftRight
        '
        Me.pbxLeftRight.Image = CType(resources.GetObject("pbxLeftRight.Image"), System.Drawing.Image)
        Me.pbxLeftRight.Location = New System.Drawing.Point(104, 28)
        Me.pbxLeftRight.Margin = New System.Windows.Forms.Padding(4)
        Me.pbxLeftRight.Name = "pbxLeftRight"
        Me.pbxLeftRight.Size = New System.Drawing.Size(76, 46)
        Me.pbxLeftRight.TabIndex = 30
        Me.pbxLeftRight.TabStop = False
        '
        'pbxUpDown
        '
        Me.pbxUpDown.Image = CType(resources.GetObject("pbxUpDown.Image"), System.Drawing.Image)
        Me.pbxUpDown.Location = New System.Drawing.Point(104, 28)
        Me.pbxUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.pbxUpDown.Name = "pbxUpDown"
        Me.pbxUpDown.Size = New System.Drawing.Size(76, 46)
        Me.pbxUpDown.TabIndex = 30
        Me.pbxUpDown.TabStop = False
        '
        'btnLabel1
        '
        Me.btnLabel1.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel1.Location = New System.Drawing.Point(21, 16)
        Me.btnLabel1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel1.Name = "btnLabel1"
        Me.btnLabel1.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel1.TabIndex = 11
        Me.btnLabel1.UseVisualStyleBackColor = False
        '
        'btnLabel2
        '
        Me.btnLabel2.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel2.Location = New System.Drawing.Point(85, 16)
        Me.btnLabel2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel2.Name = "btnLabel2"
        Me.btnLabel2.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel2.TabIndex = 12
        Me.btnLabel2.UseVisualStyleBackColor = False
        '
        'btnLabel3
        '
        Me.btnLabel3.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel3.Location = New System.Drawing.Point(21, 43)
        Me.btnLabel3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel3.Name = "btnLabel3"
        Me.btnLabel3.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel3.TabIndex = 13
        Me.btnLabel3.UseVisualStyleBackColor = False
        '
        'btnLabel4
        '
        Me.btnLabel4.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel4.Location = New System.Drawing.Point(85, 43)
        Me.btnLabel4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel4.Name = "btnLabel4"
        Me.btnLabel4.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel4.TabIndex = 14
        Me.btnLabel4.UseVisualStyleBackColor = False
        '
        'btnLabel5
        '
        Me.btnLabel5.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel5.Location = New System.Drawing.Point(21, 70)
        Me.btnLabel5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel5.Name = "btnLabel5"
        Me.btnLabel5.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel5.TabIndex = 15
        Me.btnLabel5.UseVisualStyleBackColor = False
        '
        'btnLabel6
        '
        Me.btnLabel6.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel6.Location = New System.Drawing.Point(85, 70)
        Me.btnLabel6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel6.Name = "btnLabel6"
        Me.btnLabel6.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel6.TabIndex = 16
        Me.btnLabel6.UseVisualStyleBackColor = False
        '
        'btnLabel7
        '
        Me.btnLabel7.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel7.Location = New System.Drawing.Point(21, 97)
        Me.btnLabel7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel7.Name = "btnLabel7"
        Me.btnLabel7.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel7.TabIndex = 17
        Me.btnLabel7.UseVisualStyleBackColor = False
        '
        'btnLabel8
        '
        Me.btnLabel8.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel8.Location = New System.Drawing.Point(85, 97)
        Me.btnLabel8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel8.Name = "btnLabel8"
        Me.btnLabel8.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel8.TabIndex = 18
        Me.btnLabel8.UseVisualStyleBackColor = False
        '
        'btnLabel9
        '
        Me.btnLabel9.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel9.Location = New System.Drawing.Point(21, 124)
        Me.btnLabel9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel9.Name = "btnLabel9"
        Me.btnLabel9.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel9.TabIndex = 19
        Me.btnLabel9.UseVisualStyleBackColor = False
        '
        'btnLabel10
        '
        Me.btnLabel10.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel10.Location = New System.Drawing.Point(85, 124)
        Me.btnLabel10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel10.Name = "btnLabel10"
        Me.btnLabel10.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel10.TabIndex = 20
        Me.btnLabel10.UseVisualStyleBackColor = False
        '
        'btnLabel11
        '
        Me.btnLabel11.BackColor = System.Drawing.Color.Yellow
        Me.btnLabel11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel11.Location = New System.Drawing.Point(21, 151)
        Me.btnLabel11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel11.Name = "btnLabel11"
        Me.btnLabel11.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel11.TabIndex = 21
        Me.btnLabel11.UseVisualStyleBackColor = False
        '
        'btnLabel12
        '
        Me.btnLabel12.BackColor = System.Drawing.Color.White
        Me.btnLabel12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabel12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLabel12.Location = New System.Drawing.Point(85, 151)
        Me.btnLabel12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLabel12.Name = "btnLabel12"
        Me.btnLabel12.Size = New System.Drawing.Size(56, 26)
        Me.btnLabel12.TabIndex = 22
        Me.btnLabel12.UseVisualStyleBackColor = False
        '
        'pnlInsatsu
        '
        Me.pnlInsatsu.BackColor = System.Drawing.Color.Ivory
        Me.pnlInsatsu.Controls.Add(Me.btnLabel1)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel2)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel5)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel3)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel9)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel6)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel4)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel12)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel10)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel11)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel7)
        Me.pnlInsatsu.Controls.Add(Me.btnLabel8)
        Me.pnlInsatsu.ForeColor = System.Drawing.Color.Black
        Me.pnlInsatsu.Location = New System.Drawing.Point(27, 50)
        Me.pnlInsatsu.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlInsatsu.Name = "pnlInsatsu"
        Me.pnlInsatsu.Size = New System.Drawing.Size(163, 192)
        Me.pnlInsatsu.TabIndex = 10
        '
        'gbxShitei
        '
        Me.gbxShitei.Controls.Add(Me.rbnLabel)
        Me.gbxShitei.Controls.Add(Me.rbnIchi)
        Me.gbxShitei.Controls.Add(Me.pnlInsatsu)
        Me.gbxShitei.Controls.Add(Me.Label3)
        Me.gbxShitei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxShitei.ForeColor = System.Drawing.Color.White
        Me.gbxShitei.Location = New System.Drawing.Point(13, 13)
        Me.gbxShitei.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxShitei.Name = "gbxShitei"
        Me.gbxShitei.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxShitei.Size = New System.Drawing.Size(215, 284)
        Me.gbxShitei.TabIndex = 7
        Me.gbxShitei.TabStop = False
        Me.gbxShitei.Text = " 印刷指定 "
        '
        'rbnLabel
        '
        Me.rbnLabel.AutoSize = True
        Me.rbnLabel.Location = New System.Drawing.Point(113, 23)
        Me.rbnLabel.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnLabel.Name = "rbnLabel"
        Me.rbnLabel.Size = New System.Drawing.Size(89, 19)
        Me.rbnLabel.TabIndex = 9
        Me.rbnLabel.Text = "ラベル指定"
        Me.rbnLabel.UseVisualStyleBackColor = True
        '
        'rbnIchi
        '
        Me.rbnIchi.AutoSize = True
        Me.rbnIchi.Checked = True
        Me.rbnIchi.Location = New System.Drawing.Point(20, 23)
        Me.rbnIchi.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnIchi.Name = "rbnIchi"
        Me.rbnIchi.Size = New System.Drawing.Size(85, 19)
        Me.rbnIchi.TabIndex = 8
        Me.rbnIchi.TabStop = True
        Me.rbnIchi.Text = "開始位置"
        Me.rbnIchi.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(13, 256)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "選択したラベルを黄色で表示しています"
        '
        'gbxDirection
        '
        Me.gbxDirection.Controls.Add(Me.rbnUpDown)
        Me.gbxDirection.Controls.Add(Me.pbxLeftRight)
        Me.gbxDirection.Controls.Add(Me.pbxUpDown)
        Me.gbxDirection.Controls.Add(Me.rbnLeftRight)
        Me.gbxDirection.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxDirection.ForeColor = System.Drawing.Color.White
        Me.gbxDirection.Location = New System.Drawing.Point(247, 13)
        Me.gbxDirection.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxDirection.Name = "gbxDirection"
        Me.gbxDirection.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxDirection.Size = New System.Drawing.Size(199, 92)
        Me.gbxDirection.TabIndex = 23
        Me.gbxDirection.TabStop = False
        Me.gbxDirection.Text = " 印刷方向 "
        '
        'rbnUpDown
        '
        Me.rbnUpDown.AutoSize = True
        Me.rbnUpDown.Location = New System.Drawing.Point(19, 53)
        Me.rbnUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnUpDown.Name = "rbnUpDown"
        Me.rbnUpDown.Size = New System.Drawing.Size(77, 19)
        Me.rbnUpDown.TabIndex = 25
        Me.rbnUpDown.Text = "上から下"
        Me.rbnUpDown.UseVisualStyleBackColor = True
        '
        'rbnLeftRight
        '
        Me.rbnLeftRight.AutoSize = True
        Me.rbnLeftRight.Checked = True
        Me.rbnLeftRight.Location = New System.Drawing.Point(19, 28)
        Me.rbnLeftRight.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnLeftRight.Name = "rbnLeftRight"
        Me.rbnLeftRight.Size = New System.Drawing.Size(77, 19)
        Me.rbnLeftRight.TabIndex = 24
        Me.rbnLeftRight.TabStop = True
        Me.rbnLeftRight.Text = "左から右"
        Me.rbnLeftRight.UseVisualStyleBackColor = True
        '
        'gbxCopy
        '
        Me.gbxCopy.Controls.Add(Me.rbnSheet)
        Me.gbxCopy.Controls.Add(Me.rbnSeal)
        Me.gbxCopy.Controls.Add(Me.txtBusuu)
        Me.gbxCopy.Controls.Add(Me.txtCopy)
        Me.gbxCopy.Controls.Add(Me.Label2)
        Me.gbxCopy.ForeColor = System.Drawing.Color.White
        Me.gbxCopy.Location = New System.Drawing.Point(247, 117)
        Me.gbxCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxCopy.Name = "gbxCopy"
        Me.gbxCopy.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxCopy.Size = New System.Drawing.Size(199, 86)
        Me.gbxCopy.TabIndex = 26
        Me.gbxCopy.TabStop = False
        Me.gbxCopy.Text = " 部数（１宛名に対して） "
        '
        'rbnSheet
        '
        Me.rbnSheet.AutoSize = True
        Me.rbnSheet.Location = New System.Drawing.Point(19, 52)
        Me.rbnSheet.Name = "rbnSheet"
        Me.rbnSheet.Size = New System.Drawing.Size(60, 19)
        Me.rbnSheet.TabIndex = 29
        Me.rbnSheet.Text = "シート"
        Me.rbnSheet.UseVisualStyleBackColor = True
        '
        'rbnSeal
        '
        Me.rbnSeal.AutoSize = True
        Me.rbnSeal.Checked = True
        Me.rbnSeal.Location = New System.Drawing.Point(19, 24)
        Me.rbnSeal.Name = "rbnSeal"
        Me.rbnSeal.Size = New System.Drawing.Size(61, 19)
        Me.rbnSeal.TabIndex = 28
        Me.rbnSeal.TabStop = True
        Me.rbnSeal.Text = "シール"
        Me.rbnSeal.UseVisualStyleBackColor = True
        '
        'txtBusuu
        '
        Me.txtBusuu.BackColor = System.Drawing.SystemColors.Window
        Me.txtBusuu.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBusuu.Location = New System.Drawing.Point(104, 50)
        Me.txtBusuu.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBusuu.MaxLength = 2
        Me.txtBusuu.Name = "txtBusuu"
        Me.txtBusuu.Size = New System.Drawing.Size(40, 23)
        Me.txtBusuu.TabIndex = 31
        Me.txtBusuu.Text = "1"
        Me.txtBusuu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCopy
        '
        Me.txtCopy.BackColor = System.Drawing.SystemColors.Window
        Me.txtCopy.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCopy.Location = New System.Drawing.Point(104, 22)
        Me.txtCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCopy.MaxLength = 2
        Me.txtCopy.Name = "txtCopy"
        Me.txtCopy.Size = New System.Drawing.Size(40, 23)
        Me.txtCopy.TabIndex = 30
        Me.txtCopy.Text = "1"
        Me.txtCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(154, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "枚"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(138, 419)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(90, 40)
        Me.btnPreview.TabIndex = 5
        Me.btnPreview.Text = "プレビュー"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'cbxPrinter
        '
        Me.cbxPrinter.FormattingEnabled = True
        Me.cbxPrinter.Location = New System.Drawing.Point(20, 51)
        Me.cbxPrinter.Name = "cbxPrinter"
        Me.cbxPrinter.Size = New System.Drawing.Size(277, 23)
        Me.cbxPrinter.TabIndex = 27
        '
        'gbxPrinter
        '
        Me.gbxPrinter.Controls.Add(Me.cbxPrinter)
        Me.gbxPrinter.ForeColor = System.Drawing.Color.White
        Me.gbxPrinter.Location = New System.Drawing.Point(13, 369)
        Me.gbxPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxPrinter.Name = "gbxPrinter"
        Me.gbxPrinter.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxPrinter.Size = New System.Drawing.Size(317, 64)
        Me.gbxPrinter.TabIndex = 26
        Me.gbxPrinter.TabStop = False
        Me.gbxPrinter.Text = " プリンタ "
        '
        'gbxSize
        '
        Me.gbxSize.Controls.Add(Me.txtPaperSize)
        Me.gbxSize.ForeColor = System.Drawing.Color.White
        Me.gbxSize.Location = New System.Drawing.Point(13, 404)
        Me.gbxSize.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxSize.Name = "gbxSize"
        Me.gbxSize.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxSize.Size = New System.Drawing.Size(96, 64)
        Me.gbxSize.TabIndex = 26
        Me.gbxSize.TabStop = False
        Me.gbxSize.Text = " 用紙サイズ "
        '
        'txtPaperSize
        '
        Me.txtPaperSize.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaperSize.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPaperSize.Location = New System.Drawing.Point(20, 24)
        Me.txtPaperSize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPaperSize.MaxLength = 2
        Me.txtPaperSize.Name = "txtPaperSize"
        Me.txtPaperSize.ReadOnly = True
        Me.txtPaperSize.Size = New System.Drawing.Size(56, 23)
        Me.txtPaperSize.TabIndex = 1
        Me.txtPaperSize.Text = "A4"
        Me.txtPaperSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.Color.MediumOrchid
        Me.Label0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.White
        Me.Label0.Location = New System.Drawing.Point(267, 374)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(179, 120)
        Me.Label0.TabIndex = 27
        Me.Label0.Text = resources.GetString("Label0.Text")
        '
        'gbxKeisyou
        '
        Me.gbxKeisyou.Controls.Add(Me.cbxKeisyoumei)
        Me.gbxKeisyou.Controls.Add(Me.cbxKeisyouichi)
        Me.gbxKeisyou.ForeColor = System.Drawing.Color.White
        Me.gbxKeisyou.Location = New System.Drawing.Point(247, 216)
        Me.gbxKeisyou.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxKeisyou.Name = "gbxKeisyou"
        Me.gbxKeisyou.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxKeisyou.Size = New System.Drawing.Size(199, 64)
        Me.gbxKeisyou.TabIndex = 32
        Me.gbxKeisyou.TabStop = False
        Me.gbxKeisyou.Text = " 敬称指定"
        '
        'cbxKeisyoumei
        '
        Me.cbxKeisyoumei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxKeisyoumei.FormattingEnabled = True
        Me.cbxKeisyoumei.Items.AddRange(New Object() {"なし", "様", "殿", "御中"})
        Me.cbxKeisyoumei.Location = New System.Drawing.Point(112, 24)
        Me.cbxKeisyoumei.Name = "cbxKeisyoumei"
        Me.cbxKeisyoumei.Size = New System.Drawing.Size(66, 23)
        Me.cbxKeisyoumei.TabIndex = 34
        '
        'cbxKeisyouichi
        '
        Me.cbxKeisyouichi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxKeisyouichi.FormattingEnabled = True
        Me.cbxKeisyouichi.Items.AddRange(New Object() {"不要", "宛名１", "宛名２", "宛名３"})
        Me.cbxKeisyouichi.Location = New System.Drawing.Point(17, 24)
        Me.cbxKeisyouichi.Name = "cbxKeisyouichi"
        Me.cbxKeisyouichi.Size = New System.Drawing.Size(80, 23)
        Me.cbxKeisyouichi.TabIndex = 33
        '
        'lblErrmsg
        '
        Me.lblErrmsg.AutoSize = True
        Me.lblErrmsg.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblErrmsg.ForeColor = System.Drawing.Color.Yellow
        Me.lblErrmsg.Location = New System.Drawing.Point(246, 292)
        Me.lblErrmsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblErrmsg.Name = "lblErrmsg"
        Me.lblErrmsg.Size = New System.Drawing.Size(87, 13)
        Me.lblErrmsg.TabIndex = 2
        Me.lblErrmsg.Text = "エラーメッセージ"
        '
        'gbxGazou
        '
        Me.gbxGazou.Controls.Add(Me.cbxImage)
        Me.gbxGazou.Controls.Add(Me.pbxImage)
        Me.gbxGazou.ForeColor = System.Drawing.Color.White
        Me.gbxGazou.Location = New System.Drawing.Point(13, 306)
        Me.gbxGazou.Name = "gbxGazou"
        Me.gbxGazou.Size = New System.Drawing.Size(215, 63)
        Me.gbxGazou.TabIndex = 33
        Me.gbxGazou.TabStop = False
        Me.gbxGazou.Text = "画像指定"
        '
        'cbxImage
        '
        Me.cbxImage.AutoSize = True
        Me.cbxImage.Location = New System.Drawing.Point(73, 28)
        Me.cbxImage.Name = "cbxImage"
        Me.cbxImage.Size = New System.Drawing.Size(121, 19)
        Me.cbxImage.TabIndex = 1
        Me.cbxImage.Text = "画像を表示する"
        Me.cbxImage.UseVisualStyleBackColor = True
        '
        'pbxImage
        '
        Me.pbxImage.Image = CType(resources.GetObject("pbxImage.Image"), System.Drawing.Image)
        Me.pbxImage.InitialImage = Nothing
        Me.pbxImage.Location = New System.Drawing.Point(16, 17)
        Me.pbxImage.Name = "pbxImage"
        Me.pbxImage.Size = New System.Drawing.Size(40, 40)
        Me.pbxImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxImage.TabIndex = 0
        Me.pbxImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxImage, "画像を変更する場合は、ここをダブルクリックしてください。")
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Yellow
        Me.LinkLabel1.Location = New System.Drawing.Point(249, 293)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(187, 15)
        Me.LinkLabel1.TabIndex = 34
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "正規版のご購入はこちらから！"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.Fuchsia
        '
        'PrintPop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.ClientSize = New System.Drawing.Size(458, 387)
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.gbxGazou)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.gbxCopy)
        Me.Controls.Add(Me.gbxDirection)
        Me.Controls.Add(Me.lblErrmsg)
        Me.Controls.Add(Me.btnCansel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gbxShitei)
        Me.Controls.Add(Me.gbxKeisyou)
        Me.Controls.Add(Me.gbxPrinter)
        Me.Controls.Add(Me.gbxSize)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(474, 425)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(474, 425)
        Me.Name = "PrintPop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "『宛名くん』ラベル印刷指定"
        CType(Me.pbxLeftRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInsatsu.ResumeLayout(False)
        Me.gbxShitei.ResumeLayout(False)
        Me.gbxShitei.PerformLayout()
        Me.gbxDirection.ResumeLayout(False)
        Me.gbxDirection.PerformLayout()
        Me.gbxCopy.ResumeLayout(False)
        Me.gbxCopy.PerformLayout()
        Me.gbxPrinter.ResumeLayout(False)
        Me.gbxSize.ResumeLayout(False)
        Me.gbxSize.PerformLayout()
        Me.gbxKeisyou.ResumeLayout(False)
        Me.gbxGazou.ResumeLayout(False)
        Me.gbxGazou.PerformLayout()
        CType(Me.pbxImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
