' Declares the designer-generated part of a Windows Forms dialog class: its child controls, its
' private state fields and the fixed integer codes the rest of the class works with. Dispose
' releases the designer's component container and then hands off to the base form. The controls
' are declared WithEvents, so handler methods elsewhere in the class can attach to them through
' Handles clauses. The fields and constants here only hold values and carry no behaviour of their
' own.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PrintPop
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if releasing the container
        ' throws, so the form's own resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched; components stays Nothing if the designer created no
            ' container-owned items.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind with Handles clauses, and Friend exposes each control
    ''' to the rest of the assembly.
    ''' </summary>
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCansel As System.Windows.Forms.Button
    Friend WithEvents pbxLeftRight As System.Windows.Forms.PictureBox
    Friend WithEvents pbxUpDown As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Twelve buttons, btnLabel1 through btnLabel12, are declared as separate fields rather than as
    ''' an array.
    ''' </summary>
    Friend WithEvents btnLabel1 As System.Windows.Forms.Button
    Friend WithEvents btnLabel2 As System.Windows.Forms.Button
    Friend WithEvents btnLabel3 As System.Windows.Forms.Button
    Friend WithEvents btnLabel4 As System.Windows.Forms.Button
    Friend WithEvents btnLabel5 As System.Windows.Forms.Button
    Friend WithEvents btnLabel6 As System.Windows.Forms.Button
    Friend WithEvents btnLabel7 As System.Windows.Forms.Button
    Friend WithEvents btnLabel8 As System.Windows.Forms.Button
    Friend WithEvents btnLabel9 As System.Windows.Forms.Button
    Friend WithEvents btnLabel10 As System.Windows.Forms.Button
    Friend WithEvents btnLabel11 As System.Windows.Forms.Button
    Friend WithEvents btnLabel12 As System.Windows.Forms.Button
    Friend WithEvents pnlInsatsu As System.Windows.Forms.Panel
    Friend WithEvents gbxShitei As System.Windows.Forms.GroupBox
    Friend WithEvents rbnIchi As System.Windows.Forms.RadioButton
    Friend WithEvents rbnLabel As System.Windows.Forms.RadioButton
    Friend WithEvents gbxDirection As System.Windows.Forms.GroupBox
    Friend WithEvents rbnUpDown As System.Windows.Forms.RadioButton
    Friend WithEvents rbnLeftRight As System.Windows.Forms.RadioButton
    Friend WithEvents gbxCopy As System.Windows.Forms.GroupBox
    Friend WithEvents txtCopy As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents cbxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents gbxPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSize As System.Windows.Forms.GroupBox
    Friend WithEvents txtPaperSize As System.Windows.Forms.TextBox
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbnSheet As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSeal As System.Windows.Forms.RadioButton
    Friend WithEvents txtBusuu As System.Windows.Forms.TextBox
    Friend WithEvents gbxKeisyou As System.Windows.Forms.GroupBox
    Friend WithEvents cbxKeisyouichi As System.Windows.Forms.ComboBox
    Friend WithEvents cbxKeisyoumei As System.Windows.Forms.ComboBox
    Friend WithEvents lblErrmsg As System.Windows.Forms.Label
    Friend WithEvents gbxGazou As System.Windows.Forms.GroupBox
    Friend WithEvents cbxImage As System.Windows.Forms.CheckBox
    Friend WithEvents pbxImage As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    Private Pv_CustomerCode As String   '顧客コード
    Private Pv_CustomerName As String   '顧客名称
    ''' <summary>
    ''' The licence count is held as an Integer, while the usage limit below is kept as a String,
    ''' with no date type.
    ''' </summary>
    Private Pv_LicenceCount As Integer  '使用台数
    Private Pv_UsedLimit As String      '使用期限
    Private Pv_Version As String        'バージョン
    Private Pv_SelMode As Boolean       '表選択モード
    Private Pv_ImgCntl As Boolean       '画像操作許可
    Private Pv_ImgFlg As Boolean        '画像使用フラグ(False = 4ピース時)
    Private Pv_ImgFile As String        '使用する画像フルパス
    ''' <summary>
    ''' Holds a reference to a DataGridView object; this part of the class never creates or assigns
    ''' it.
    ''' </summary>
    Private Pv_AtenaGrid As DataGridView     'データグリッド値参照用

    ''' <summary>
    ''' The three return codes are distinct: 0, 9 and -1.
    ''' </summary>
    Private Const Pc_OK As Integer = 0
    Private Const Pc_Cansel As Integer = 9
    Private Const Pc_Error As Integer = -1

    ''' <summary>
    ''' Pc_Point and Pc_Label reuse the values 0 and 1, as do Pc_No/Pc_Yes and
    ''' Pc_LeftRight/Pc_UpDown, so an Integer alone does not show which pair it belongs to.
    ''' </summary>
    Private Const Pc_Point As Integer = 0
    Private Const Pc_Label As Integer = 1

    Private Const Pc_No As Integer = 0
    Private Const Pc_Yes As Integer = 1

    Private Const Pc_LeftRight As Integer = 0
    Private Const Pc_UpDown As Integer = 1

    ''' <summary>
    ''' Integer fields start at 0, which equals Pc_OK, Pc_Point, Pc_No and Pc_LeftRight until
    ''' something assigns them.
    ''' </summary>
    Private _RetCd As Integer       'リターンコード
    Private _Insatsu As Integer     'インクリメント指定
    Private _Direction As Integer   '印刷方向
    Private _Copy As Integer        '部数
End Class
