' Stand-in for the Jet 4.0 / ACE 12.0 OLE DB providers behind System.Data.OleDb, which are
' Windows DLLs. Built into the program only when it is not built on Windows; these types are then
' taken over the ones in System.Data. The "Access database" of a connection string is an SQLite
' file (Mono.Data.Sqlite; a zero-byte file is an empty database), and with "Extended
' Properties=Excel" the file is a workbook read with NPOI: each sheet is a table "Name$" ("'My
' Sheet$'" where the name has other than letters, digits and _) whose row 1 holds the column
' names. Only the members and the SQL that the transfer forms use are here.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports NPOI.SS.UserModel

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
    End Class

    Public Class OleDbConnection
        Inherits ComponentModel.Component

        Private ReadOnly _file As String
        Private ReadOnly _isExcel As Boolean
        Private _db As SqliteConnection
        Private _book As IWorkbook

        Public Sub New(connectionString As String)
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            _file = builder("Data Source").ToString
            _isExcel = builder.ContainsKey("Extended Properties") AndAlso
                builder("Extended Properties").ToString.StartsWith("Excel")
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _db IsNot Nothing OrElse _book IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If _isExcel Then
                Using fs As New FileStream(_file, FileMode.Open, FileAccess.Read)
                    _book = WorkbookFactory.Create(fs)
                End Using
            Else
                _db = OpenDatabase(_file)
            End If
        End Sub

        Public Sub Close()
            If _db IsNot Nothing Then _db.Dispose()
            _db = Nothing
            _book = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' The tables of the database, or the sheets of the workbook as "Name$", quoted as Jet
        ''' quotes them where the name has other than letters, digits and _.
        ''' </summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim dt As New DataTable
            For Each name As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(name)
            Next
            If _isExcel Then
                For i As Integer = 0 To _book.NumberOfSheets - 1
                    Dim name As String = _book.GetSheetName(i) & "$"
                    If Regex.IsMatch(name, "[^\w$]") Then name = "'" & name & "'"
                    dt.Rows.Add(Nothing, Nothing, name, "TABLE")
                Next
            Else
                Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name", _db)
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            dt.Rows.Add(Nothing, Nothing, rd.GetString(0), "TABLE")
                        End While
                    End Using
                End Using
            End If
            Return dt
        End Function

        ''' <summary>
        ''' Runs a statement. "SELECT * INTO t IN 'file' FROM [source]" makes t in that database
        ''' with the source's columns, types and rows; anything else goes to the SQLite database.
        ''' </summary>
        Friend Function Execute(sql As String) As Integer
            Dim m As Match = Regex.Match(sql, "^SELECT \* INTO (\S+) IN '([^']+)' FROM (\[.+\])$", RegexOptions.IgnoreCase)
            If Not m.Success Then
                Using cmd As New SqliteCommand(sql, Database)
                    Return cmd.ExecuteNonQuery()
                End Using
            End If
            Dim count As Integer = 0
            Using src As DbDataReader = Query("SELECT * FROM " & m.Groups(3).Value),
                  target As SqliteConnection = OpenDatabase(m.Groups(2).Value)
                Dim columns As New List(Of String)
                Dim marks As New List(Of String)
                For i As Integer = 0 To src.FieldCount - 1
                    Dim declared As String = SqlType(src.GetFieldType(i))
                    Dim column As String = "[" & src.GetName(i) & "]"
                    ' A column that is not text refuses '' as Jet's typed columns do.
                    columns.Add(column & " " & declared & If(declared = "TEXT", "", " CHECK(" & column & " <> '')"))
                    marks.Add("@p" & i)
                Next
                Using cmd As New SqliteCommand("CREATE TABLE [" & m.Groups(1).Value & "] (" & String.Join(", ", columns) & ")", target)
                    cmd.ExecuteNonQuery()
                End Using
                Using trn As SqliteTransaction = target.BeginTransaction(),
                      cmd As New SqliteCommand("INSERT INTO [" & m.Groups(1).Value & "] VALUES (" & String.Join(", ", marks) & ")", target, trn)
                    While src.Read()
                        cmd.Parameters.Clear()
                        For i As Integer = 0 To src.FieldCount - 1
                            cmd.Parameters.AddWithValue(marks(i), src.GetValue(i))
                        Next
                        count += cmd.ExecuteNonQuery()
                    End While
                    trn.Commit()
                End Using
            End Using
            Return count
        End Function

        ''' <summary>
        ''' A SELECT on the database, or "SELECT * FROM [Name$]" on the workbook.
        ''' </summary>
        Friend Function Query(sql As String) As DbDataReader
            If Not _isExcel Then Return New SqliteCommand(sql, Database).ExecuteReader()
            Dim m As Match = Regex.Match(sql, "^SELECT \* FROM \[(.+)\$\]$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException(sql)
            Dim sheet As ISheet = _book.GetSheet(m.Groups(1).Value)
            If sheet Is Nothing Then Throw New InvalidOperationException("[" & m.Groups(1).Value & "$] が見つかりません。")
            Return ReadSheet(sheet).CreateDataReader()
        End Function

        Private ReadOnly Property Database As SqliteConnection
            Get
                If _db Is Nothing Then Throw New InvalidOperationException("Excel ブックでは実行できません。")
                Return _db
            End Get
        End Property

        ''' <summary>
        ''' The path is the one the program's File calls see, so backslashes are folder marks.
        ''' </summary>
        Private Shared Function OpenDatabase(file As String) As SqliteConnection
            Dim cn As New SqliteConnection("Data Source=" & file.Replace("\"c, "/"c) & ";FailIfMissing=True")
            cn.Open()
            Return cn
        End Function

        ''' <summary>
        ''' The declared SQLite type that reads back as the same .NET type.
        ''' </summary>
        Private Shared Function SqlType(t As Type) As String
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32
                    Return "INT"
                Case TypeCode.Int64
                    Return "BIGINT"
                Case TypeCode.Single, TypeCode.Double
                    Return "DOUBLE"
                Case TypeCode.Decimal
                    Return "DECIMAL"
                Case TypeCode.DateTime
                    Return "DATETIME"
                Case TypeCode.Boolean
                    Return "BIT"
                Case Else
                    Return "TEXT"
            End Select
        End Function

        ''' <summary>
        ''' Row 1 names the columns (F1, F2, ... where empty). A column whose values are all
        ''' numbers is Double, all dates DateTime, anything else String; empty cells are NULL.
        ''' </summary>
        Private Shared Function ReadSheet(sheet As ISheet) As DataTable
            Dim dt As New DataTable
            Dim header As IRow = sheet.GetRow(sheet.FirstRowNum)
            If header Is Nothing Then Return dt
            Dim width As Integer = header.LastCellNum
            Dim values As New List(Of Object())
            For r As Integer = sheet.FirstRowNum + 1 To sheet.LastRowNum
                Dim row As IRow = sheet.GetRow(r)
                Dim items(width - 1) As Object
                For c As Integer = 0 To width - 1
                    items(c) = If(row Is Nothing, Nothing, CellValue(row.GetCell(c)))
                Next
                values.Add(items)
            Next
            For c As Integer = 0 To width - 1
                Dim name As String = CellValue(header.GetCell(c))?.ToString
                Dim col As Integer = c
                Dim types = values.Where(Function(v) v(col) IsNot Nothing).Select(Function(v) v(col).GetType()).Distinct().ToList()
                dt.Columns.Add(If(String.IsNullOrEmpty(name), "F" & (c + 1), name),
                               If(types.Count = 1, types(0), GetType(String)))
            Next
            For Each items As Object() In values
                Dim row As DataRow = dt.NewRow()
                For c As Integer = 0 To width - 1
                    If items(c) IsNot Nothing Then row(c) = Convert.ChangeType(items(c), dt.Columns(c).DataType)
                Next
                dt.Rows.Add(row)
            Next
            Return dt
        End Function

        Private Shared Function CellValue(cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim kind As CellType = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
            Select Case kind
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case CellType.String
                    If cell.StringCellValue.Length = 0 Then Return Nothing
                    Return cell.StringCellValue
                Case CellType.Boolean
                    Return cell.BooleanCellValue.ToString
                Case Else
                    Return Nothing
            End Select
        End Function

    End Class

    Public Class OleDbCommand
        Inherits ComponentModel.Component

        Public Property Connection As OleDbConnection
        Public Property CommandText As String

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Connection.Execute(CommandText)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Connection.Query(CommandText))
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _reader As DbDataReader

        Friend Sub New(reader As DbDataReader)
            _reader = reader
        End Sub

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return _reader.GetValue(i)
            End Get
        End Property

        Public Function Read() As Boolean
            Return _reader.Read()
        End Function

        Public Function IsDBNull(i As Integer) As Boolean
            Return _reader.IsDBNull(i)
        End Function

        Public Function GetFieldType(i As Integer) As Type
            Return _reader.GetFieldType(i)
        End Function

        Public Sub Close()
            _reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits ComponentModel.Component

        Private ReadOnly _command As OleDbCommand

        Public Sub New(selectCommandText As String, connection As OleDbConnection)
            _command = New OleDbCommand(selectCommandText, connection)
        End Sub

        ''' <summary>
        ''' Opens the connection for the read when it is closed, and closes it again after.
        ''' </summary>
        Public Function Fill(dt As DataTable) As Integer
            Dim cn As OleDbConnection = _command.Connection
            Dim opened As Boolean = Not cn.IsOpen
            If opened Then cn.Open()
            Try
                Using rd As DbDataReader = cn.Query(_command.CommandText)
                    For i As Integer = 0 To rd.FieldCount - 1
                        dt.Columns.Add(rd.GetName(i), rd.GetFieldType(i))
                    Next
                    Dim values(rd.FieldCount - 1) As Object
                    While rd.Read()
                        rd.GetValues(values)
                        dt.Rows.Add(values)
                    End While
                End Using
            Finally
                If opened Then cn.Close()
            End Try
            Return dt.Rows.Count
        End Function
    End Class

End Namespace
