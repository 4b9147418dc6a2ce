' Stand-in for Crystal Reports, the report engine and viewer that PrintPop prints labels through.
' It renders nothing and needs no .rpt file: ReportDocument keeps the data set that it is given,
' and CrystalReportViewer lists that data set's rows, one line per label slot, read-only, so a
' user sees the labels that the program computed. Only the members that the program calls are here.
Imports System.Data
Imports System.Windows.Forms

Namespace CrystalDecisions.Shared
    Public Enum PaperSize
        PaperA4 = 9
    End Enum
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Public ReadOnly Property FileName As String
        Public ReadOnly Property DataSource As DataSet
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public Sub Load(ByVal fileName As String)
            _FileName = fileName
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            _DataSource = dataSet
        End Sub

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Throw New NotSupportedException("The report stand-in has no printer; use the preview.")
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PaperSize As CrystalDecisions.Shared.PaperSize
        Public Property PrinterName As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    ''' <summary>Objects of the report by name. Without a report file each one is a one-inch box.</summary>
    Public Class ReportObjects
        Private ReadOnly Objects As New Dictionary(Of String, ReportObject)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                If Not Objects.ContainsKey(name) Then Objects(name) = New ReportObject With {.Width = 1440, .Height = 1440}
                Return Objects(name)
            End Get
        End Property
    End Class

    ''' <summary>Width and Height are in twips.</summary>
    Public Class ReportObject
        Public Property Width As Integer
        Public Property Height As Integer
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly Rows As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private _ReportSource As Object

        Public Sub New()
            Controls.Add(Rows)
            AddHandler Rows.DataBindingComplete, Sub() HidePictures()
        End Sub

        Public ReadOnly Property ZoomFactor As Integer

        ''' <summary>A ReportDocument: the viewer lists the first table of its data source.</summary>
        Public Property ReportSource As Object
            Get
                Return _ReportSource
            End Get
            Set(ByVal value As Object)
                _ReportSource = value
                Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                If report Is Nothing OrElse report.DataSource Is Nothing Then
                    Rows.DataSource = Nothing
                Else
                    Rows.DataSource = report.DataSource.Tables(0)
                End If
            End Set
        End Property

        Public Sub Zoom(ByVal zoomLevel As Integer)
            _ZoomFactor = zoomLevel
        End Sub

        ' Pictures are not drawn: their byte columns are hidden.
        Private Sub HidePictures()
            For Each column As DataGridViewColumn In Rows.Columns
                If column.ValueType Is GetType(Byte()) Then column.Visible = False
            Next
        End Sub
    End Class
End Namespace
