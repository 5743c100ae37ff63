' Stand-in for CKExcelLB, the outside library that drives Excel through COM automation. Neither it
' nor Excel can be had here, so this class keeps the cells that CEx writes and SaveAs writes a
' real workbook with NPOI: .xlsx by the file's extension, else .xls (BIFF8). Only the members
' that CEx calls are here.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Global.CKExcelLB

    Public Class ExcelLB
        Implements IDisposable

        ''' <summary>
        ''' One cell of a sheet, as GetRange hands it out. Row and Column count from 1.
        ''' </summary>
        Public Class Range
            Public Row As Integer
            Public Column As Integer
            Public NumberFormat As String
            Public Value As Object
        End Class

        ''' <summary>
        ''' A sheet is its cells by (row, column); a book is its list of sheets.
        ''' </summary>
        Public Class Sheet
            Public ReadOnly Cells As New Dictionary(Of Long, Range)
        End Class

        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New List(Of List(Of Sheet))

        Public Function AddBook(books As Object) As Object
            Dim book As New List(Of Sheet) From {New Sheet}
            CType(books, List(Of List(Of Sheet))).Add(book)
            Return book
        End Function

        Public Function GetSheets(book As Object) As Object
            Return book
        End Function

        Public Function GetSheet(sheets As Object, index As Integer) As Object
            Return CType(sheets, List(Of Sheet))(index - 1)
        End Function

        Public Function GetRange(sheet As Object, row As Integer, column As Integer) As Object
            Dim cells As Dictionary(Of Long, Range) = CType(sheet, Sheet).Cells
            Dim key As Long = CLng(row) << 32 Or column
            If Not cells.ContainsKey(key) Then
                cells(key) = New Range With {.Row = row, .Column = column}
            End If
            Return cells(key)
        End Function

        Public Sub SetNumberFormatLocal(range As Object, format As String)
            CType(range, Range).NumberFormat = format
        End Sub

        Public Sub SetRange(range As Object, value As Object)
            CType(range, Range).Value = value
        End Sub

        Public Sub SaveAs(book As Object, fileName As String)
            Dim wb As IWorkbook
            If Path.GetExtension(fileName).ToLower = ".xlsx" Then
                wb = New XSSFWorkbook()
            Else
                wb = New HSSFWorkbook()
            End If
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim number As Integer = 1
            For Each sheet As Sheet In CType(book, List(Of Sheet))
                Dim ws As ISheet = wb.CreateSheet("Sheet" & number)
                number += 1
                For Each r As Range In sheet.Cells.Values
                    Dim row As IRow = If(ws.GetRow(r.Row - 1), ws.CreateRow(r.Row - 1))
                    Dim cell As ICell = row.CreateCell(r.Column - 1)
                    If r.NumberFormat IsNot Nothing Then
                        If Not styles.ContainsKey(r.NumberFormat) Then
                            styles(r.NumberFormat) = wb.CreateCellStyle()
                            styles(r.NumberFormat).DataFormat = wb.CreateDataFormat().GetFormat(r.NumberFormat)
                        End If
                        cell.CellStyle = styles(r.NumberFormat)
                    End If
                    ' Nothing and DBNull leave the cell empty.
                    If r.Value IsNot Nothing AndAlso Not TypeOf r.Value Is DBNull Then
                        cell.SetCellValue(r.Value.ToString)
                    End If
                Next
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        Public Sub CloseBook(book As Object)
            Workbooks.Remove(CType(book, List(Of Sheet)))
        End Sub

        ''' <summary>
        ''' Releases a COM object in the real library; nothing here holds one.
        ''' </summary>
        Public Sub ReleaseObject(obj As Object)
        End Sub

        Public Sub Quit()
            Workbooks.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Quit()
        End Sub

    End Class

End Namespace
