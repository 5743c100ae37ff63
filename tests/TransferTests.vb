Imports System.IO
Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>
''' Tests the three-step transfer F120_Post1, F121_Post2 and F122_Post3, from an Access or Excel
''' source into a new or an existing table. The destination is checked afterwards with Pg.Rows.
''' </summary>
Public Class TransferTests

    ''' <summary>
    ''' An "Access database" as this machine has it: an SQLite file, here with table items.
    ''' </summary>
    Private Shared Function MakeAccess(rows As String) As String
        ' The file has an .mdb name but SQLite content.
        Dim file As String = Path.Combine(NewFolder(), "source.mdb")
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            ' The rows text is spliced verbatim after VALUES, so callers pass tuples for code,
            ' qty, price and day.
            Using cmd As New SqliteCommand("CREATE TABLE items (code TEXT, qty INT, price DOUBLE, day DATETIME); INSERT INTO items VALUES " & rows, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return file
    End Function

    Private Shared Function OpenTransfer() As F120_Post1
        Click(LogIn().btnPost)
        Return Shown(Of F120_Post1)()
    End Function

    ''' <summary>
    ''' Chooses items of the Access file on F120, and the destination: a new table by its name or
    ''' an existing one; then 次へ.
    ''' </summary>
    Private Shared Function ChooseAccess(form As F120_Post1, file As String, Optional newTable As String = Nothing, Optional oldTable As String = Nothing) As List(Of String)
        form.rdoAccessFrom.Checked = True
        ' The file name is the answer to the open dialog; the table list is then filled from that
        ' file.
        Click(form.btnMdbFrom, file)
        form.cbxMdbTableFrom.SelectedItem = "items"
        ' A new table name takes precedence; without one, the existing table oldTable is chosen.
        If newTable IsNot Nothing Then
            form.rdoToDBTableNew.Checked = True
            form.txtToDBTable.Text = newTable
        Else
            form.rdoToDBTableOld.Checked = True
            form.cbxToDBTable.SelectedItem = oldTable
        End If
        ' Returns the messages of the Next click; empty means F121_Post2 opened.
        Return Click(form.btnNext)
    End Function

    <Fact>
    Public Sub TransfersAnAccessTableIntoANewTable()
        OnUi(Sub()
                 ' The second row is NULL everywhere except in code.
                 Dim file As String = MakeAccess("('a', 1, 1.23456789, '2024-01-02 00:00:00'), ('b', NULL, NULL, NULL)")
                 Assert.Empty(ChooseAccess(OpenTransfer(), file, newTable:="goods"))
                 Dim step2 As F121_Post2 = Shown(Of F121_Post2)()
                 Assert.False(step2.btnNext.Enabled)
                 Click(step2.btnSelectAll)
                 ' A server out of reach is told, and the transfer can be started again.
                 Pg.AllowConnections(False)
                 ' Index 1 is the message after the confirmation box.
                 Assert.Contains("not currently accepting connections", Click(step2.btnPost)(1))
                 Assert.True(step2.btnPost.Enabled)
                 Assert.NotEqual(Cursors.WaitCursor, step2.Cursor)
                 Pg.AllowConnections(True)
                 ' Connections are allowed again, and the same step2 completes: first a
                 ' confirmation, then the end notice.
                 Assert.Equal({"新規テーブル [goods] を作成してデータを転記します。", "新規テーブル [goods] へのデータ転記を終了しました。"}, Click(step2.btnPost))
                 ' The SQLite types map as TEXT to varchar, INT to integer, DOUBLE to double
                 ' precision and DATETIME to date.
                 Assert.Equal({"code|character varying", "qty|integer", "price|double precision", "day|date"},
                              Pg.Rows("SELECT column_name, data_type FROM information_schema.columns WHERE table_name = 'goods' ORDER BY ordinal_position"))
                 ' The price keeps all its digits, NULLs stay NULL, and the date keeps only its
                 ' day.
                 Assert.Equal({"a|1|1.23456789|2024-01-02", "b|NULL|NULL|NULL"}, Pg.Rows("SELECT code, qty, price, to_char(day, 'YYYY-MM-DD') FROM goods ORDER BY code"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TransfersAnExcelSheetIntoANewTable()
        OnUi(Sub()
                 Dim file As String = Path.Combine(NewFolder(), "source.xls")
                 Dim book As New HSSFWorkbook()
                 Dim sheet As ISheet = book.CreateSheet("My Stock")
                 Dim dateStyle As ICellStyle = book.CreateCellStyle()
                 dateStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd")
                 ' Each text is a row of code, qty and day split at "|". Row 0 is the header.
                 For Each text As String In {"code|qty|day", "a|1|2024-01-02", "|2.5|", "c||2024-03-04"}
                     ' PhysicalNumberOfRows counts the rows made so far, so the rows get indexes 0
                     ' to 3 in turn.
                     Dim row As IRow = sheet.CreateRow(sheet.PhysicalNumberOfRows)
                     Dim values As String() = text.Split("|"c)
                     For c As Integer = 0 To 2
                         ' Skipping an empty value leaves no cell at all, which is how the blank
                         ' cells are made.
                         If values(c).Length = 0 Then Continue For
                         ' Headers and the code column are text cells; qty holds numbers.
                         If row.RowNum = 0 OrElse c = 0 Then
                             row.CreateCell(c).SetCellValue(values(c))
                         ElseIf c = 1 Then
                             row.CreateCell(c).SetCellValue(Double.Parse(values(c), Globalization.CultureInfo.InvariantCulture))
                         Else
                             ' Dates are stored as numbers, so the date style on the next line is
                             ' what marks them as dates.
                             row.CreateCell(c).SetCellValue(Date.Parse(values(c), Globalization.CultureInfo.InvariantCulture))
                             row.GetCell(c).CellStyle = dateStyle
                         End If
                     Next
                 Next
                 Using fs As New FileStream(file, FileMode.Create)
                     book.Write(fs)
                 End Using

                 Dim form As F120_Post1 = OpenTransfer()
                 form.rdoExcelFrom.Checked = True
                 ' The file name answers the open dialog, and the sheet list is then read from the
                 ' book.
                 Click(form.btnXlsFrom, file)
                 Assert.Equal({"My Stock"}, form.cbxXlsSheetFrom.Items.Cast(Of String))
                 form.cbxXlsSheetFrom.SelectedIndex = 0
                 form.rdoToDBTableNew.Checked = True
                 form.txtToDBTable.Text = "stock"
                 Assert.Empty(Click(form.btnNext))
                 Dim step2 As F121_Post2 = Shown(Of F121_Post2)()
                 Click(step2.btnSelectAll)
                 Assert.Equal("新規テーブル [stock] へのデータ転記を終了しました。", Click(step2.btnPost)(1))
                 ' Numeric cells give double precision; date-styled cells give date.
                 Assert.Equal({"code|character varying", "qty|double precision", "day|date"},
                              Pg.Rows("SELECT column_name, data_type FROM information_schema.columns WHERE table_name = 'stock' ORDER BY ordinal_position"))
                 ' An empty text cell arrives as '', an empty number or date cell as NULL.
                 Assert.Equal({"|2.5|NULL", "a|1|2024-01-02", "c|NULL|2024-03-04"}, Pg.Rows("SELECT code, qty, to_char(day, 'YYYY-MM-DD') FROM stock ORDER BY code"))
             End Sub)
    End Sub

    ''' <summary>
    ''' From F120 into the existing table stock, through F121 (all fields) to F122, where the
    ''' fields of stock are given in their order.
    ''' </summary>
    Private Shared Function ToExistingTable(rows As String) As F122_Post3
        ' The CHECK on qty lets a row fail on purpose (qty 5). The row 'old' shows whether a post
        ' adds to the table or replaces its contents.
        Pg.Rows("CREATE TABLE stock (code varchar(10), qty integer CHECK (qty < 3), price double precision, day date); INSERT INTO stock VALUES ('old', 0, NULL, NULL)")
        Assert.Empty(ChooseAccess(OpenTransfer(), MakeAccess(rows), oldTable:="stock"))
        Dim step2 As F121_Post2 = Shown(Of F121_Post2)()
        ' For an existing table, Post stays off in step 2, and the way on is Next to F122.
        Assert.False(step2.btnPost.Enabled)
        Click(step2.btnSelectAll)
        Click(step2.btnNext)
        Dim step3 As F122_Post3 = Shown(Of F122_Post3)()
        ' The count shows the two source rows.
        Assert.Equal("2", step3.lblCntRecord.Text)
        ' Four clicks, one for each column of stock.
        For i As Integer = 1 To 4
            Click(step3.btnSelect)
        Next
        Return step3
    End Function

    <Fact>
    Public Sub TransfersIntoAnExistingTableByAddingOrReplacing()
        OnUi(Sub()
                 Dim step3 As F122_Post3 = ToExistingTable("('a', 1, 1.5, '2024-01-02 00:00:00'), ('b', 2, NULL, NULL)")
                 ' The confirmation gets OK by default. Adding keeps the row old beside the two
                 ' new rows.
                 Assert.Equal({"データを転記を実行します。", "OK  "}, Click(step3.btnPost))
                 Assert.Equal({"a|1|1.5|2024-01-02", "b|2|NULL|NULL", "old|0|NULL|NULL"}, Pg.Rows("SELECT code, qty, price, to_char(day, 'YYYY-MM-DD') FROM stock ORDER BY code"))
                 step3.rdoReplace.Checked = True
                 ' In replace mode the row old is gone and only the source rows remain.
                 Click(step3.btnPost)
                 Assert.Equal({"a|1", "b|2"}, Pg.Rows("SELECT code, qty FROM stock ORDER BY code"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TakesNumericTextForANumberColumn()
        OnUi(Sub()
                 Dim step3 As F122_Post3 = ToExistingTable("('12', 1, NULL, NULL), ('7', 2, 2.5, NULL)")
                 ' code becomes integer after the steps are set up, and the old row's code becomes
                 ' NULL.
                 Pg.Rows("ALTER TABLE stock ALTER code TYPE integer USING NULL")
                 Assert.Equal({"データを転記を実行します。", "OK  "}, Click(step3.btnPost))
                 ' The texts '12' and '7' arrive as numbers and sort numerically (7 before 12),
                 ' with NULL last.
                 Assert.Equal({"7|2|2.5", "12|1|NULL", "NULL|0|NULL"}, Pg.Rows("SELECT code, qty, price FROM stock ORDER BY code"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AFailingRowOrServerLeavesTheTableAsItWas()
        OnUi(Sub()
                 ' The second row's qty of 5 breaks CHECK (qty < 3).
                 Dim step3 As F122_Post3 = ToExistingTable("('a', 1, NULL, NULL), ('b', 5, NULL, NULL)")
                 step3.rdoReplace.Checked = True
                 ' The error names the second row. Even in replace mode the row old is still there
                 ' afterwards, and the first row is absent.
                 Assert.StartsWith("2 番目のデータ転記の操作中にエラーが発生しました。", Click(step3.btnPost)(1))
                 Assert.Equal({"old|0"}, Pg.Rows("SELECT code, qty FROM stock"))
                 Pg.AllowConnections(False)
                 ' With connections refused, the server's text is shown, the button is enabled
                 ' again and the wait cursor is gone.
                 Assert.Contains("not currently accepting connections", Click(step3.btnPost)(1))
                 Assert.True(step3.btnPost.Enabled)
                 Assert.NotEqual(Cursors.WaitCursor, step3.Cursor)
             End Sub)
    End Sub

    <Fact>
    Public Sub BackBetweenTheStepsRestoresTheChoices()
        OnUi(Sub()
                 Dim step3 As F122_Post3 = ToExistingTable("('a', 1, NULL, NULL), ('b', 2, NULL, NULL)")
                 Click(step3.btnBack)
                 Dim step2 As F121_Post2 = Shown(Of F121_Post2)()
                 ' Going back keeps the four fields chosen in step 2.
                 Assert.Equal({"code", "qty", "price", "day"}, step2.lbxSelected.Items.Cast(Of String))
                 Click(step2.btnBack)
                 Dim step1 As F120_Post1 = Shown(Of F120_Post1)()
                 Assert.True(step1.rdoAccessFrom.Checked)
                 Assert.EndsWith("source.mdb", step1.txtMdbFrom.Text)
                 Assert.Equal("items", step1.cbxMdbTableFrom.Text)
                 Assert.True(step1.rdoToDBTableOld.Checked)
                 Assert.Equal("stock", step1.cbxToDBTable.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesAMissingSourceOrAnExistingNewTable()
        OnUi(Sub()
                 ' goods exists so that a new table with the same name can be refused later.
                 Pg.Rows("CREATE TABLE goods (id integer)")
                 Dim form As F120_Post1 = OpenTransfer()
                 form.rdoAccessFrom.Checked = True
                 form.rdoToDBTableNew.Checked = True
                 ' The checks report one fault per click, in this order: destination name, source
                 ' file, source table, then an existing destination.
                 Assert.Equal({"転記先のテーブル名を入力してください。"}, Click(form.btnNext))
                 form.txtToDBTable.Text = "items"
                 Assert.Equal({"転記元のmdbファイル名を入力してください。"}, Click(form.btnNext))
                 ' The file path is given directly to the open dialog.
                 Click(form.btnMdbFrom, MakeAccess("('a', 1, NULL, NULL)"))
                 Assert.Equal({"転記元のテーブルを選択してください。"}, Click(form.btnNext))
                 ' Index 0 is items, the only table in the file.
                 form.cbxMdbTableFrom.SelectedIndex = 0
                 ' Unquoted names fold to lower case in PostgreSQL, so GOODS collides with goods.
                 form.txtToDBTable.Text = "GOODS"
                 Assert.Equal({"転記先のテーブルは既に存在します。"}, Click(form.btnNext))
                 Assert.True(form.Visible)
             End Sub)
    End Sub

End Class
