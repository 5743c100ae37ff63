Imports Xunit

''' <summary>
''' Drives F100_CreateTable, whose grid describes the columns, through creating a table, moving and
''' deleting rows, and each refusal it gives.
''' </summary>
Public Class CreateTableTests

    ''' <summary>
    ''' Types a value into a grid cell through its editing control, as the user would.
    ''' </summary>
    Private Shared Function SetCell(grid As DataGridView, row As Integer, column As String, value As Object) As List(Of String)
        ' A check box cell takes its value directly, since it has no text editing control; a combo
        ' box selects the item; any other cell takes the text. EndEdit commits the value so the
        ' grid's checks run, and the messages they show are what is returned.
        Return Answering(Sub()
                             grid.CurrentCell = grid.Rows(row).Cells(column)
                             If TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
                                 grid.CurrentCell.Value = value
                                 Exit Sub
                             End If
                             grid.BeginEdit(True)
                             If TypeOf grid.EditingControl Is ComboBox Then
                                 CType(grid.EditingControl, ComboBox).SelectedItem = value
                             Else
                                 grid.EditingControl.Text = CStr(value)
                             End If
                             grid.EndEdit()
                         End Sub)
    End Function

    Private Shared Function OpenCreateTable() As F100_CreateTable
        Click(LogIn().btnCreateTable)
        Return Shown(Of F100_CreateTable)()
    End Function

    Private Shared Sub AddColumn(grid As DataGridView, name As String, type As String, Optional size As String = Nothing)
        ' The name is typed into the new-row placeholder, which makes it a row, as the user's typing does.
        Dim row As Integer = grid.NewRowIndex
        ' The name goes first because it is what turns the placeholder into a row; type and then
        ' size follow.
        SetCell(grid, row, "clmName", name)
        SetCell(grid, row, "clmType", type)
        ' The size is left out for types that take none, such as integer and text.
        If size IsNot Nothing Then SetCell(grid, row, "clmSize", size)
    End Sub

    <Fact>
    Public Sub CreatesTheTableOfTheGrid()
        OnUi(Sub()
                 Dim form As F100_CreateTable = OpenCreateTable()
                 Dim grid As DataGridView = Find(Of DataGridView)(form, "grdView")
                 Find(Of TextBox)(form, "txtTable").Text = "goods"
                 ' The grid rows are 0 name, 1 id, 2 price and 3 dropped.
                 AddColumn(grid, "name", "varchar", "20")
                 AddColumn(grid, "id", "integer")
                 AddColumn(grid, "price", "decimal", "10,2")
                 AddColumn(grid, "dropped", "text")
                 ' Giving id a primary key and a default of 7 draws a warning when the table is
                 ' created.
                 SetCell(grid, 1, "clmPKey", True)
                 SetCell(grid, 1, "clmDefault", "7")
                 SetCell(grid, 0, "clmNNull", True)
                 SetCell(grid, 2, "clmDefault", "0")
                 SetCell(grid, 2, "clmCheck", "price >= 0")
                 ' id moves above name, and the last row is deleted.
                 grid.ClearSelection()
                 grid.Rows(1).Selected = True
                 Click(form.btnUp)
                 grid.ClearSelection()
                 ' Index 3 is still dropped, because moving id up only swaps rows 0 and 1.
                 grid.Rows(3).Selected = True
                 Assert.Equal({"選択されている行を削除します。"}, Click(form.btnDelete))
                 Dim messages As List(Of String) = Click(Find(Of Button)(form, "btnCreate"))
                 ' Three messages come in order: the warning about the primary key's default, the
                 ' question, and OK.
                 Assert.Equal({"[id]カラムで、主キーにDEFAULT値が設定されていますが、" & vbCrLf & "この設定でよろしいですか。", "表示されているテーブルを作成します。", "OK"}, messages)
                 ' The statement keeps the grid order after the move: id's default 7 stays bare
                 ' while price's 0 is quoted, the size goes in parentheses, and the primary key
                 ' comes last after a space.
                 Assert.Equal("CREATE TABLE goods (id integer DEFAULT 7,name varchar(20) NOT NULL,price decimal(10,2) DEFAULT '0' check(price >= 0), PRIMARY KEY(id))",
                              Find(Of Label)(form, "lblTest").Text)
                 ' The server names varchar as character varying and decimal as numeric; id reads
                 ' NO because a primary key column is always NOT NULL.
                 Assert.Equal({"id|integer|NO", "name|character varying|NO", "price|numeric|YES"},
                              Pg.Rows("SELECT column_name, data_type, is_nullable FROM information_schema.columns WHERE table_name = 'goods' ORDER BY ordinal_position"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesWhatCannotBeCreated()
        OnUi(Sub()
                 Pg.Rows("CREATE TABLE goods (id integer)")
                 Dim form As F100_CreateTable = OpenCreateTable()
                 Dim grid As DataGridView = Find(Of DataGridView)(form, "grdView")
                 Dim table As TextBox = Find(Of TextBox)(form, "txtTable")
                 Dim create As Button = Find(Of Button)(form, "btnCreate")
                 Assert.Equal({"作成テーブル名を入力してください。"}, Click(create))
                 table.Text = "Goods"
                 ' Goods is refused because the goods table already exists, so the name check does
                 ' not depend on case.
                 Assert.Equal({"[Goods] は作成済みです。"}, Click(create))
                 table.Text = "items"
                 AddColumn(grid, "code", "varchar")
                 ' A varchar without a size is refused before anything is sent.
                 Assert.Equal({"[code]カラムのサイズを入力してください。"}, Click(create))
                 ' The server refuses the CHECK, and the grid is kept to correct it.
                 SetCell(grid, 0, "clmSize", "5")
                 SetCell(grid, 0, "clmCheck", "nosuch > 0")
                 Assert.Equal("表示されているテーブルを作成します。", Click(create)(0))
                 ' The refused CHECK leaves the grid as it was.
                 Assert.Equal("code", grid.Rows(0).Cells("clmName").Value)
                 Assert.Empty(Pg.Rows("SELECT 1 FROM pg_tables WHERE tablename = 'items'"))
                 AddColumn(grid, "price", "decimal")
                 ' A decimal size of 2,2 is refused while it is typed, with a single message, and
                 ' the cell stays in edit mode.
                 Assert.StartsWith("decimal型の[Size]は", Assert.Single(SetCell(grid, 1, "clmSize", "2,2")))
                 Assert.True(grid.IsCurrentCellInEditMode)
             End Sub)
    End Sub

End Class
