Imports Xunit

''' <summary>
''' Tests F110_TableRead: how it builds the SELECT, which SQL it refuses, and what F111_TableView
''' shows for the result.
''' </summary>
Public Class ReadTests

    ''' <summary>
    ''' What F111_TableView showed when it was ready; it is then closed.
    ''' </summary>
    Private Class Seen
        Public Table As DataTable
        Public Record As String
        Public Field As String
        Public CanSave As Boolean
    End Class

    ''' <summary>
    ''' Matches F111_TableView by its title and records what it shows. It then runs the optional
    ''' extra work and closes the view, so that the outer Click can finish.
    ''' </summary>
    Private Shared Function ViewAndClose(seen As Seen, Optional work As Action(Of F111_TableView) = Nothing) As FormStep
        Return OnForm(Of F111_TableView)(Function(v) v.Text = "テーブル表示・保存",
                                         Sub(v)
                                             ' The table is copied before the view closes, so the
                                             ' asserts see the rows as they were shown. The ?.
                                             ' leaves Nothing when no DataTable is bound.
                                             seen.Table = CType(v.grdView.DataSource, DataTable)?.Copy()
                                             seen.Record = v.lblRecord.Text
                                             seen.Field = v.lblField.Text
                                             seen.CanSave = v.btnSave.Enabled
                                             work?.Invoke(v)
                                             v.Close()
                                         End Sub)
    End Function

    ''' <summary>
    ''' Runs the setup SQL, logs in and opens the read form from the menu; ExcelSaveTests uses it as
    ''' well.
    ''' </summary>
    Friend Shared Function OpenRead(sql As String) As F110_TableRead
        Pg.Rows(sql)
        Click(LogIn().btnRead)
        Return Shown(Of F110_TableRead)()
    End Function

    <Fact>
    Public Sub ReadsTheChosenFieldsUnderTheCondition()
        OnUi(Sub()
                 ' The dropped column gone and the same-named table in schema other check that
                 ' only the live columns of public goods are offered. The INSERT fills the two
                 ' remaining columns, id and name.
                 Dim form As F110_TableRead = OpenRead("CREATE TABLE goods (id integer, gone integer, name varchar(10)); ALTER TABLE goods DROP COLUMN gone; " &
                                                       "CREATE SCHEMA other; CREATE TABLE other.goods (secret integer); INSERT INTO goods VALUES (1, 'a'), (2, 'b'), (3, 'b'), (4, NULL)")
                 ' "*" comes first, followed by the live columns only; neither gone nor secret
                 ' appears.
                 Assert.Equal({"*", "id", "name"}, form.lbxField.Items.Cast(Of String))
                 Assert.Equal("SELECT * FROM goods ", form.txtSQL.Text)
                 ' name is selected, then checked with the keyboard.
                 form.lbxField.SelectedIndex = 2
                 ' Space checks the selected item, and the SQL switches from * to the quoted
                 ' field.
                 Press(form.lbxField, Keys.Space)
                 Assert.Equal("SELECT ""name"" FROM goods ", form.txtSQL.Text)
                 ' Index 1 of cbxSelect adds DISTINCT, as the next assertion shows. The condition
                 ' text is appended verbatim.
                 form.cbxSelect.SelectedIndex = 1
                 form.txtCondition.Text = "WHERE id > 1 ORDER BY 1"
                 Assert.Equal("SELECT DISTINCT ""name"" FROM goods WHERE id > 1 ORDER BY 1", form.txtSQL.Text)
                 Dim seen As New Seen
                 ' No message box opens. For id > 1 the names are b, b and NULL. DISTINCT leaves b
                 ' and NULL, and PostgreSQL sorts NULL last in ascending order. DBNull's ToString
                 ' gives "".
                 Assert.Empty(Click(form.btnRead, ViewAndClose(seen)))
                 Assert.Equal({"b", ""}, seen.Table.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
                 Assert.Equal("レコード数：2", seen.Record)
                 Assert.Equal("フィールド数：1", seen.Field)
                 Assert.True(seen.CanSave)
                 ' The read form is enabled again once the view has closed.
                 Assert.True(form.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub CapsAtFiveThousandRowsWhenAccepted()
        OnUi(Sub()
                 ' 5200 rows is over the 5000 cap, so reading asks first.
                 Dim form As F110_TableRead = OpenRead("CREATE TABLE goods AS SELECT g AS id FROM generate_series(1, 5200) g")
                 form.txtSQL.Text = "select * from goods order by id"
                 Dim seen As New Seen
                 Assert.Equal({"データ数が 5200件と多いので、5000件に絞って読み出しますが、よろしいですか？"},
                              Click(form.btnRead, DialogResult.OK, ViewAndClose(seen)))
                 Assert.Equal(5000, seen.Table.Rows.Count)
                 ' Rows are ordered by id, so index 4999 holds 5000. It equals the text "5000", so
                 ' the grid's table carries the value as a string.
                 Assert.Equal("5000", seen.Table.Rows(4999)(0))
                 Assert.Equal("レコード数：5000", seen.Record)
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesSqlItCannotRead()
        OnUi(Sub()
                 Dim form As F110_TableRead = OpenRead("CREATE TABLE goods (id integer)")
                 ' Each pair holds the SQL and its one expected message: blank text, a statement
                 ' not starting with SELECT, DROP anywhere in the text, and a table with no rows.
                 For Each refusal As String() In {({"  ", "SQL文を入力してください。"}),
                                                  ({"DELETE FROM goods", "SQL文は「SELECT(select)」から始めてください。"}),
                                                  ({"SELECT 1; drop table goods", "[DROP] を含むSQL文は取り扱えません。"}),
                                                  ({"SELECT * FROM goods", "テーブルデータがありません。"})}
                     form.txtSQL.Text = refusal(0)
                     Assert.Equal({refusal(1)}, Click(form.btnRead))
                 Next
                 ' The refused DROP never ran, so goods still exists.
                 Assert.Single(Pg.Rows("SELECT 1 FROM pg_tables WHERE tablename = 'goods'"))
                 ' A data-changing statement after the SELECT does not run.
                 form.txtSQL.Text = "SELECT * FROM goods; INSERT INTO goods VALUES (1)"
                 ' Only the count of message boxes is checked here, not their text.
                 Assert.Single(Click(form.btnRead))
                 Assert.Empty(Pg.Rows("SELECT * FROM goods"))
                 ' A server out of reach is told, and the screen is usable again.
                 Pg.AllowConnections(False)
                 ' The server's own refusal text is passed on in the message.
                 Assert.Contains("not currently accepting connections", Assert.Single(Click(form.btnRead)))
                 Assert.True(form.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ACancelledReadLeavesSavingOff()
        OnUi(Sub()
                 ' 300,000 rows keep the full read running long enough for the wait dialog to be
                 ' cancelled.
                 Dim form As F110_TableRead = OpenRead("CREATE TABLE goods AS SELECT g AS id FROM generate_series(1, 300000) g")
                 Dim seen As New Seen
                 ' The cap is declined and all rows are read, until the dialog's cancel button.
                 Click(form.btnRead, DialogResult.Cancel, DialogResult.OK,
                       OnForm(Of FWaitDialog)(Function(w) w.Visible, Sub(w) w.btnCancel.PerformClick()),
                       ViewAndClose(seen))
                 ' The view still opens after the cancel, but saving is off and no DataTable is
                 ' bound, so Seen.Table stays Nothing.
                 Assert.False(seen.CanSave)
                 Assert.Null(seen.Table)
             End Sub)
    End Sub

End Class
