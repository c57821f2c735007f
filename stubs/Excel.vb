' Stand-in for Microsoft Excel, the program that CreateObject("Excel.Application") starts and
' GetObject(file) opens through COM: neither can be had here. Only the members that エクセル作成
' and インポート call, late bound: Workbooks.Add, Worksheets.Add(Count:=, before:=),
' Worksheets(n), Name, Cells(r, c) with ColumnWidth, HorizontalAlignment, NumberFormatLocal and
' Value, SaveAs(filename:=), Close(SaveChanges:=) and Quit. NPOI does the real work: SaveAs writes .xlsx, or .xls
' for any other name, and Open reads the first sheet of a .xls or .xlsx.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ''' <summary>A new workbook with one sheet, Sheet1.</summary>
        Public Function Add() As Workbook
            Dim book As New Workbook
            book.Worksheets.Add()
            Return book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Worksheets

        ''' <summary>Opens a .xls or .xlsx file: its first sheet with the values of its cells.</summary>
        Public Shared Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook
            Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read)
                Dim first As ISheet = WorkbookFactory.Create(fs).GetSheetAt(0)
                Dim sheet As Worksheet = book.Worksheets.Add()
                sheet.Name = first.SheetName
                For Each row As IRow In first
                    For Each c As ICell In row
                        sheet.Cells(row.RowNum + 1, c.ColumnIndex + 1) = CellValue(c)
                    Next
                Next
            End Using
            Return book
        End Function

        Private Shared Function CellValue(ByVal c As ICell) As Object
            Select Case If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(c) Then Return c.DateCellValue
                    Return c.NumericCellValue
                Case CellType.String
                    Return c.StringCellValue
                Case CellType.Boolean
                    Return c.BooleanCellValue
            End Select
            Return Nothing
        End Function

        ''' <summary>Writes every sheet to the file: .xlsx by that extension, else .xls.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            Dim book As IWorkbook
            If LCase(Path.GetExtension(Filename)) = ".xlsx" Then
                book = New NPOI.XSSF.UserModel.XSSFWorkbook()
            Else
                book = New NPOI.HSSF.UserModel.HSSFWorkbook()
            End If
            For Each sheet As Worksheet In Worksheets.Items
                sheet.WriteTo(book)
            Next
            Using fs As New FileStream(Filename, FileMode.Create)
                book.Write(fs)
            End Using
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>Inserts Count new sheets before the sheet Before (at the end without it).</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal Count As Object = 1) As Worksheet
            Dim at As Integer = If(Before Is Nothing, Items.Count, Items.IndexOf(Before))
            For n As Integer = 1 To CInt(Count)
                Items.Insert(at, New Worksheet With {.Name = "Sheet" & (Items.Count + 1)})
            Next
            Return Items(at)
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String
        Private ReadOnly places As New Dictionary(Of String, Range)
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double)

        ''' <summary>The cell at row, column (from 1). Cells(r, c) = value sets its Value, as Excel's default member does.</summary>
        Public Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Get
                Dim key As String = RowIndex & "," & ColumnIndex
                If Not places.ContainsKey(key) Then places(key) = New Range(Me, CInt(RowIndex), CInt(ColumnIndex))
                Return places(key)
            End Get
            Set(ByVal value As Object)
                CType(Cells(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Friend Sub WriteTo(ByVal book As IWorkbook)
            Dim sheet As ISheet = book.CreateSheet(Name)
            For Each w In Widths
                sheet.SetColumnWidth(w.Key - 1, CInt(w.Value * 256))
            Next
            Dim styles As New Dictionary(Of String, ICellStyle)
            For Each r As Range In places.Values
                If r.Value Is Nothing AndAlso r.NumberFormatLocal Is Nothing AndAlso r.HorizontalAlignment Is Nothing Then Continue For
                Dim row As IRow = If(sheet.GetRow(r.Row - 1), sheet.CreateRow(r.Row - 1))
                Dim cell As ICell = row.CreateCell(r.Column - 1)
                If TypeOf r.Value Is String Then
                    cell.SetCellValue(CStr(r.Value))
                ElseIf TypeOf r.Value Is Boolean Then
                    cell.SetCellValue(CBool(r.Value))
                ElseIf r.Value IsNot Nothing Then
                    cell.SetCellValue(CDbl(r.Value))
                End If
                Dim key As String = r.NumberFormatLocal & "|" & r.HorizontalAlignment
                If key = "|" Then Continue For
                If Not styles.ContainsKey(key) Then
                    Dim style As ICellStyle = book.CreateCellStyle()
                    If r.NumberFormatLocal IsNot Nothing Then style.DataFormat = book.CreateDataFormat().GetFormat(CStr(r.NumberFormatLocal))
                    ' Excel's xlLeft, xlCenter and xlRight
                    Select Case r.HorizontalAlignment
                        Case -4131 : style.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                        Case -4108 : style.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        Case -4152 : style.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    End Select
                    styles(key) = style
                End If
                cell.CellStyle = styles(key)
            Next
        End Sub
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Friend ReadOnly Row, Column As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            Me.sheet = sheet
            Me.Row = row
            Me.Column = column
        End Sub

        Public Property Value As Object
        Public Property NumberFormatLocal As Object
        Public Property HorizontalAlignment As Object

        ''' <summary>The width of the cell's column in characters (Excel's standard 8.43 when not set).</summary>
        Public Property ColumnWidth As Object
            Get
                Return If(sheet.Widths.ContainsKey(Column), sheet.Widths(Column), 8.43)
            End Get
            Set(ByVal value As Object)
                sheet.Widths(Column) = CDbl(value)
            End Set
        End Property
    End Class

End Namespace

''' <summary>
''' Stand-in for Microsoft.VisualBasic.Interaction.GetObject(file), which opens a workbook through
''' COM and fails under Mono. A module of the global namespace: VB finds it before the
''' project-wide Imports Microsoft.VisualBasic, so インポート's GetObject(Smfn) opens the file
''' through the Excel stand-in above.
''' </summary>
Public Module ExcelGetObject
    Public Function GetObject(ByVal PathName As String) As Object
        Return Excel.Workbook.Open(PathName)
    End Function
End Module
