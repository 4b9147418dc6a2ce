' Print-options dialog that takes an address grid and two mode flags through its constructor and
' reports its outcome through RetCd, Insatsu, Direction, Copy and the indexed Label property. The
' 12 Label slots are kept in step with the colours of btnLabel1 to btnLabel12, with yellow meaning
' selected and white meaning not selected. Loading the form runs FormClear. After that, the two
' radio buttons switch between whole-sheet mode, which selects every label and sets Pv_SelectNo to
' 1, and per-label mode, which clears every label and sets Pv_SelectNo to 0.
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine


Imports log4net

Partial Public Class PrintPop
    Inherits System.Windows.Forms.Form
    ' Mono leaves the form's MinimumSize and MaximumSize as designed when it scales the form (ScaleSizeLimits).
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ' The base scaling is passed in as a delegate, so ScaleSizeLimits decides when the
        ' standard scaling runs relative to its own handling of the size limits.
        ScaleSizeLimits(Me, factor, Sub() MyBase.ScaleControl(factor, specified))
    End Sub

    '---------<< エリア内定義 >>-------------------------------------------------
    Private log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Starts at 1, the same value rbnIchi sets, and rbnLabel sets it to 0, so it tracks which of
    ''' the two modes was last chosen.
    ''' </summary>
    Private Pv_SelectNo As Integer = 1

    '---- 返却値 ---------------------------

    Public Property RetCd() As Integer
        Get
            Return _RetCd
        End Get
        Set(ByVal value As Integer)
            _RetCd = value
        End Set
    End Property

    '---- 表示データ -----------------------
    ''' <summary>
    ''' The upper bound is 12, so the array has 13 slots. Slot 0 is never set here, and slots 1 to
    ''' 12 match btnLabel1 to btnLabel12.
    ''' </summary>
    Private _Label(12) As Boolean

    '---------<< プロパティ定義 >>-------------------------------------------------

    '返却用プロパティ
    Public Property Insatsu() As Integer
        Get
            Return _Insatsu
        End Get
        Set(ByVal value As Integer)
            _Insatsu = value
        End Set
    End Property

    ''' <summary>
    ''' As the default property, this lets callers write form(3) in place of form.Label(3). The
    ''' index goes straight to the array, so any value outside 0 to 12 raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public Property Label(ByVal index As Integer) As Boolean
        Get
            Return _Label(index)
        End Get
        Set(ByVal value As Boolean)
            _Label(index) = value
        End Set
    End Property

    Public Property Direction() As Integer
        Get
            Return _Direction
        End Get
        Set(ByVal value As Integer)
            _Direction = value
        End Set
    End Property

    Public Property Copy() As Integer
        Get
            Return _Copy
        End Get
        Set(ByVal value As Integer)
            _Copy = value
        End Set
    End Property

    Public Sub New()

        ' この呼び出しは、Windowsフォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Keeps the grid and both flags in Pv_ fields for use elsewhere in the class. It also presets
    ''' the return properties before the form is shown.
    ''' </summary>
    Public Sub New(ByVal AtenaGrid As DataGridView, ByVal SelMode As Boolean, ByVal ImgFlg As Boolean)
        MyBase.New()

        ' この呼び出しは、Windowsフォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Insatsu = 0
        ' Direction starts as Pc_LeftRight, while Insatsu and Copy start at 0.
        Direction = Pc_LeftRight
        Copy = 0

        ' RetCd stays Pc_Error unless other code replaces it before the caller reads it.
        RetCd = Pc_Error

        Me.Pv_AtenaGrid = AtenaGrid

        Me.Pv_SelMode = SelMode
        Me.Pv_ImgCntl = ImgFlg

    End Sub

    '******************************************************************************
    '* 処理概要   : Form_Load イベントを処理するプロシージャ
    '* 関数名     : PrintPop_Load
    '* 引数       : sender
    '*            : e
    '* 戻り値     :
    '*            :
    '*            :
    '* 備考       :
    '*            :
    '******************************************************************************
    Private Sub PrintPop_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                             Handles MyBase.Load
        ' FormClear runs on every Load event, after the constructor has already set the defaults.
        Call FormClear()

    End Sub

    '******************************************************************************
    '* 処理概要   : 一枚刷 ラジオボタン押下イベントを処理するプロシージャ
    '* 関数名     : rbnIchi_CheckedChanged
    '* 引数       : sender
    '*            : e
    '* 戻り値     :
    '*            :
    '*            :
    '* 備考       :
    '*            :
    '******************************************************************************
    Private Sub rbnIchi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                             Handles rbnIchi.CheckedChanged

        ' CheckedChanged fires when the button becomes unchecked as well as checked, so this test
        ' makes only the newly checked state do any work.
        If rbnIchi.Checked = True Then
            Pv_SelectNo = 1
            ' Each slot is set through the default property, and its button is coloured right
            ' after, so the array and the display never disagree. Slot 0 is not touched.
            Me.Label(1) = True
            Me.btnLabel1.BackColor = Color.Yellow
            Me.Label(2) = True
            Me.btnLabel2.BackColor = Color.Yellow
            Me.Label(3) = True
            Me.btnLabel3.BackColor = Color.Yellow

            Me.Label(4) = True
            Me.btnLabel4.BackColor = Color.Yellow
            Me.Label(5) = True
            Me.btnLabel5.BackColor = Color.Yellow
            Me.Label(6) = True
            Me.btnLabel6.BackColor = Color.Yellow

            Me.Label(7) = True
            Me.btnLabel7.BackColor = Color.Yellow
            Me.Label(8) = True
            Me.btnLabel8.BackColor = Color.Yellow
            Me.Label(9) = True
            Me.btnLabel9.BackColor = Color.Yellow

            Me.Label(10) = True
            Me.btnLabel10.BackColor = Color.Yellow
            Me.Label(11) = True
            Me.btnLabel11.BackColor = Color.Yellow
            Me.Label(12) = True
            Me.btnLabel12.BackColor = Color.Yellow

        End If

    End Sub

    '******************************************************************************
    '* 処理概要   : ラベル単位 ラジオボタン押下イベントを処理するプロシージャ
    '* 関数名     : rbnLabel_CheckedChanged
    '* 引数       : sender
    '*            : e
    '* 戻り値     :
    '*            :
    '*            :
    '* 備考       :
    '*            :
    '******************************************************************************
    Private Sub rbnLabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                             Handles rbnLabel.CheckedChanged

        ' Per-label mode starts from nothing selected: all 12 slots become False and all buttons
        ' turn white. For example, switching over after whole-sheet mode turns every yellow button
        ' back to white.
        If rbnLabel.Checked = True Then
            Pv_SelectNo = 0
            Me.Label(1) = False
            Me.btnLabel1.BackColor = Color.White
            Me.Label(2) = False
            Me.btnLabel2.BackColor = Color.White
            Me.Label(3) = False
            Me.btnLabel3.BackColor = Color.White

            Me.Label(4) = False
            Me.btnLabel4.BackColor = Color.White
            Me.Label(5) = False
            Me.btnLabel5.BackColor = Color.White
            Me.Label(6) = False
            Me.btnLabel6.BackColor = Color.White

            Me.Label(7) = False
            Me.btnLabel7.BackColor = Color.White
            Me.Label(8) = False
            Me.btnLabel8.BackColor = Color.White
            Me.Label(9) = False
            Me.btnLabel9.BackColor = Color.White

            Me.Label(10) = False
            Me.btnLabel10.BackColor = Color.White
            Me.Label(11) = False
            Me.btnLabel11.BackColor = Color.White
            Me.Label(12) = False
            Me.btnLabel12.BackColor = Color.White

        End If

    End Sub


End Class
