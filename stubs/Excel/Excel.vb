' Stand-in for Microsoft Excel, which MainForm drives through CreateObject("Excel.Application") to
' import .xls/.xlsx files and to fill the address book template. It does that work through NPOI
' (HSSF for .xls, XSSF for .xlsx). Only the members that MainForm calls, late-bound, are here, each
' with Excel's meaning; rows and columns are numbered from 1.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property EnableEvents As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property Visible As Boolean

        ' No process of its own runs, so there is nothing to end.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(ByVal fileName As String) As Workbook
            Return New Workbook(fileName)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Book As IWorkbook
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal fileName As String)
            Using stream As FileStream = File.OpenRead(fileName)
                Book = WorkbookFactory.Create(stream)
            End Using
            Worksheets = New Sheets(Book)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public Sub SaveAs(ByVal fileName As String)
            Using stream As FileStream = File.Create(fileName)
                Book.Write(stream)
            End Using
        End Sub

        ' The book was read into memory, so closing it discards what was not saved.
        Public Sub Close()
            Book.Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Book As IWorkbook
        Private ReadOnly Opened As New Dictionary(Of Integer, Worksheet)

        Friend Sub New(ByVal book As IWorkbook)
            Me.Book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Book.NumberOfSheets
            End Get
        End Property

        ''' <summary>A sheet by its number from 1, or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
            Get
                Dim number As Integer
                If TypeOf index Is String Then
                    number = Book.GetSheetIndex(CStr(index))
                    If number < 0 Then Throw New ArgumentException("No sheet named " & CStr(index))
                Else
                    number = CInt(index) - 1
                End If
                If Not Opened.ContainsKey(number) Then Opened(number) = New Worksheet(Book.GetSheetAt(number))
                Return Opened(number)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As ISheet
        Friend CopiedRow As Integer = -1
        Public ReadOnly Property PageSetup As PageSetup

        Friend Sub New(ByVal sheet As ISheet)
            Me.Sheet = sheet
            PageSetup = New PageSetup(sheet)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Sheet.SheetName
            End Get
        End Property

        Public Function Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Return New Range(Me, row - 1, column - 1)
        End Function

        ''' <summary>A whole row ("5:5") or one cell ("B5").</summary>
        Public Function Range(ByVal address As String) As Range
            If address.Contains(":") Then Return New Range(Me, CInt(address.Split(":"c)(0)) - 1, -1)
            Dim letters As Integer = 0
            Dim column As Integer = 0
            While Char.IsLetter(address(letters))
                column = column * 26 + AscW(Char.ToUpper(address(letters))) - AscW("A"c) + 1
                letters += 1
            End While
            Return New Range(Me, CInt(address.Substring(letters)) - 1, column - 1)
        End Function

        ' Shifts the rows from rowIndex down by one and fills the new row from the copied row, with
        ' its height, styles and values; with nothing copied the new row stays empty.
        Friend Sub InsertRow(ByVal rowIndex As Integer)
            If rowIndex <= Sheet.LastRowNum Then Sheet.ShiftRows(rowIndex, Sheet.LastRowNum, 1)
            Dim target As IRow = Sheet.CreateRow(rowIndex)
            If CopiedRow < 0 Then Return
            Dim source As IRow = Sheet.GetRow(If(CopiedRow >= rowIndex, CopiedRow + 1, CopiedRow))
            If source Is Nothing Then Return
            target.Height = source.Height
            For Each cell As ICell In source
                Dim copy As ICell = target.CreateCell(cell.ColumnIndex)
                copy.CellStyle = cell.CellStyle
                Select Case cell.CellType
                    Case CellType.String : copy.SetCellValue(cell.StringCellValue)
                    Case CellType.Numeric : copy.SetCellValue(cell.NumericCellValue)
                    Case CellType.Boolean : copy.SetCellValue(cell.BooleanCellValue)
                    Case CellType.Formula : copy.SetCellFormula(cell.CellFormula)
                End Select
            Next
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Owner As Worksheet
        Private ReadOnly RowIndex As Integer
        Private ReadOnly ColumnIndex As Integer

        Friend Sub New(ByVal owner As Worksheet, ByVal rowIndex As Integer, ByVal columnIndex As Integer)
            Me.Owner = owner
            Me.RowIndex = rowIndex
            Me.ColumnIndex = columnIndex
        End Sub

        Public Sub Copy()
            Owner.CopiedRow = RowIndex
        End Sub

        Public Sub Insert()
            Owner.InsertRow(RowIndex)
        End Sub

        ''' <summary>
        ''' Nothing for an empty cell, else the text, number or truth value that it holds. A value set
        ''' with a leading apostrophe is stored as the text after it; others as if typed in: a number
        ''' as a number, an empty text as an empty cell.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim row As IRow = Owner.Sheet.GetRow(RowIndex)
                Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(ColumnIndex))
                If cell Is Nothing Then Return Nothing
                Dim kind As CellType = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                Select Case kind
                    Case CellType.String : Return cell.StringCellValue
                    Case CellType.Numeric : Return cell.NumericCellValue
                    Case CellType.Boolean : Return cell.BooleanCellValue
                    Case Else : Return Nothing
                End Select
            End Get
            Set(ByVal value As Object)
                Dim row As IRow = If(Owner.Sheet.GetRow(RowIndex), Owner.Sheet.CreateRow(RowIndex))
                Dim cell As ICell = If(row.GetCell(ColumnIndex), row.CreateCell(ColumnIndex))
                Dim text As String = If(value Is Nothing, String.Empty, value.ToString())
                Dim number As Double
                If text.StartsWith("'") Then
                    cell.SetCellValue(text.Substring(1))
                ElseIf text = String.Empty Then
                    cell.SetBlank()
                ElseIf Double.TryParse(text, number) Then
                    cell.SetCellValue(number)
                Else
                    cell.SetCellValue(text)
                End If
            End Set
        End Property
    End Class

    Public Class PageSetup
        Private ReadOnly Sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.Sheet = sheet
        End Sub

        Public Property RightHeader As String
            Get
                Return Sheet.Header.Right
            End Get
            Set(ByVal value As String)
                Sheet.Header.Right = value
            End Set
        End Property
    End Class

End Namespace
