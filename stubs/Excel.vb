' Stand-in for Excel's automation objects (Microsoft.Office.Interop.Excel), which need Excel and COM.
' It holds only the members that src/Main.vb calls and hands the reading and writing of .xls files
' on to NPOI.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class Application
    ''' <summary>
    ''' Both are only stored in this stub and change nothing, unlike Excel, where they show the
    ''' window and switch its prompts.
    ''' </summary>
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean
    Public ReadOnly Property Workbooks As New Workbooks

    ''' <summary>The workbook opened last.</summary>
    Public ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return Workbooks.Active
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return New Worksheet(ActiveWorkbook.Book.GetSheetAt(ActiveWorkbook.Book.ActiveSheetIndex))
        End Get
    End Property

    ''' <summary>A sheet of the active workbook, counted from 1.</summary>
    Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
        Get
            Return New Worksheet(ActiveWorkbook.Book.GetSheetAt(Index - 1))
        End Get
    End Property

    ''' <summary>Ends this Excel: it opens no workbook after that.</summary>
    Public Sub Quit()
        Workbooks.Close()
        Workbooks.HasQuit = True
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly opened As New List(Of Workbook)
    Friend HasQuit As Boolean

    Friend ReadOnly Property Active As Workbook
        Get
            Return opened.LastOrDefault
        End Get
    End Property

    Public Sub Open(ByVal Filename As String)
        If HasQuit Then Throw New InvalidOperationException("Excel has quit.")
        Using stream As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            opened.Add(New Workbook(New HSSFWorkbook(stream)))
        End Using
    End Sub

    Public Sub Close()
        opened.Clear()
    End Sub
End Class

Public Class Workbook
    Friend ReadOnly Book As HSSFWorkbook

    Friend Sub New(ByVal book As HSSFWorkbook)
        Me.Book = book
    End Sub

    Public Sub SaveAs(ByVal Filename As String)
        Using stream As New FileStream(Filename, FileMode.Create, FileAccess.Write)
            Book.Write(stream)
        End Using
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly sheet As ISheet

    Friend Sub New(ByVal sheet As ISheet)
        Me.sheet = sheet
    End Sub

    Public Sub Activate()
        sheet.Workbook.SetActiveSheet(sheet.Workbook.GetSheetIndex(sheet))
    End Sub

    Public Function Range(ByVal Cell1 As String) As Range
        Return New Range(sheet, CellRangeAddress.ValueOf(Cell1))
    End Function
End Class

Public Class Range
    Private ReadOnly sheet As ISheet
    Private ReadOnly address As CellRangeAddress

    Friend Sub New(ByVal sheet As ISheet, ByVal address As CellRangeAddress)
        Me.sheet = sheet
        Me.address = address
    End Sub

    ''' <summary>The cells' values as an array counted from 1, rows first; a blank cell is Nothing.</summary>
    Public Property Value As Object
        Get
            ' This is always an array here, even for a single cell, where Excel returns the bare
            ' value.
            Dim values = Array.CreateInstance(GetType(Object), {address.LastRow - address.FirstRow + 1, address.LastColumn - address.FirstColumn + 1}, {1, 1})
            For r = address.FirstRow To address.LastRow
                Dim row = sheet.GetRow(r)
                For c = address.FirstColumn To address.LastColumn
                    Dim cell = row?.GetCell(c)
                    If cell IsNot Nothing Then values.SetValue(CellValue(cell), r - address.FirstRow + 1, c - address.FirstColumn + 1)
                Next
            Next
            Return values
        End Get
        Set(ByVal values As Object)
            ' A single value throws here, while Excel writes it into every cell of the range.
            Dim array = CType(values, Array)
            For i = 0 To Math.Min(array.GetLength(0), address.LastRow - address.FirstRow + 1) - 1
                Dim row = If(sheet.GetRow(address.FirstRow + i), sheet.CreateRow(address.FirstRow + i))
                For j = 0 To Math.Min(array.GetLength(1), address.LastColumn - address.FirstColumn + 1) - 1
                    Dim value = array.GetValue(array.GetLowerBound(0) + i, array.GetLowerBound(1) + j)
                    Dim cell = row.GetCell(address.FirstColumn + j)
                    If value Is Nothing Then
                        If cell IsNot Nothing Then row.RemoveCell(cell)
                        Continue For
                    End If
                    If cell Is Nothing Then cell = row.CreateCell(address.FirstColumn + j)
                    If TypeOf value Is Boolean Then
                        cell.SetCellValue(CBool(value))
                    ElseIf TypeOf value Is Double Then
                        cell.SetCellValue(CDbl(value))
                    Else
                        ' Any other value, numbers of other types included, is stored as text
                        ' here, not as a number as Excel would store it.
                        cell.SetCellValue(value.ToString)
                    End If
                Next
            Next
        End Set
    End Property

    Private Shared Function CellValue(ByVal cell As ICell) As Object
        Dim type = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
        Select Case type
            Case CellType.Numeric
                ' Date-formatted cells come back as Double here, where Excel's Value gives a Date.
                Return cell.NumericCellValue
            Case CellType.String
                Return cell.StringCellValue
            Case CellType.Boolean
                Return cell.BooleanCellValue
            Case Else
                Return Nothing
        End Select
    End Function
End Class
