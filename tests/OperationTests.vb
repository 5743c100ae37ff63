Imports Xunit

''' <summary>
''' Tests F130_Operation, which builds and runs data-changing SQL against the test database.
''' </summary>
Public Class OperationTests

    Private Shared Function OpenOperation() As F130_Operation
        ' Pg.Rows serves here as a plain executor for several statements; it returns no rows.
        Pg.Rows("CREATE TABLE goods (id integer, name varchar(10)); INSERT INTO goods VALUES (1, 'a'), (2, 'b'), (3, 'c')")
        Click(LogIn().btnOperate)
        Return Shown(Of F130_Operation)()
    End Function

    <Fact>
    Public Sub RunsAnUpdateFromItsTemplate()
        OnUi(Sub()
                 Dim form As F130_Operation = OpenOperation()
                 ' The field box lists goods' columns, one per line.
                 Assert.Equal("id" & vbNewLine & "name", form.txtField.Text)
                 form.rdoUpdate.Checked = True
                 ' The update template quotes each field and leaves its value slot empty for the
                 ' user to fill.
                 Assert.Equal("UPDATE goods SET ""id"" = , ""name"" =   WHERE ", form.txtSQL.Text)
                 form.txtSQL.Text = "UPDATE goods SET ""name"" = 'z' WHERE ""id"" < 3"
                 ' The confirmation box gets OK by default. The count message then reports the two
                 ' rows with id below 3.
                 Assert.Equal({"このSQL文を実行します。", "2件の処理をしました。"}, Click(form.btnExecute))
                 Assert.Equal({"1|z", "2|z", "3|c"}, Pg.Rows("SELECT * FROM goods ORDER BY id"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesDropDatabaseAndReloadsTablesAfterDropTable()
        OnUi(Sub()
                 Dim form As F130_Operation = OpenOperation()
                 ' Lower case and a doubled space are still recognised as DROP DATABASE and
                 ' refused.
                 form.txtSQL.Text = "drop  database " & Pg.TestDb
                 Assert.Equal({"[DROP DATABASE]を含むSQL文は取り扱えません。"}, Click(form.btnExecute))
                 form.txtSQL.Text = "DROP TABLE goods"
                 ' After the table is dropped, the table list is reloaded empty and the field box
                 ' is cleared.
                 Assert.Equal({"このSQL文を実行します。", "OK "}, Click(form.btnExecute))
                 Assert.Empty(form.lbxTable.Items)
                 Assert.Equal("", form.txtField.Text)
                 form.txtSQL.Text = "DROP TABLE goods"
                 ' Index 1 is the message after the confirmation: dropping a table that no longer
                 ' exists fails on the server.
                 Assert.StartsWith("このSQL文は、実施不可能です。", Click(form.btnExecute)(1))
                 ' A server out of reach is told the same way, and the screen is usable again.
                 Pg.AllowConnections(False)
                 ' With connections refused, the same failure message appears. Afterwards the
                 ' button is enabled again and the wait cursor is gone.
                 Assert.StartsWith("このSQL文は、実施不可能です。", Click(form.btnExecute)(1))
                 Assert.True(form.btnExecute.Enabled)
                 Assert.NotEqual(Cursors.WaitCursor, form.Cursor)
             End Sub)
    End Sub

End Class
