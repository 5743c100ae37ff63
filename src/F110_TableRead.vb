' Lets the user pick a PostgreSQL table and its columns, builds a SELECT statement from those
' choices, and passes a checked statement to F111_TableView for display. Selecting a table fills
' the field list through ShowField. Each change to the fields, the DISTINCT choice, the condition
' text or the auto check box calls PutSQL, which rewrites txtSQL. The _eventTb flag is cleared
' around each write to txtSQL made by the code, so that only typing by the user turns automatic
' building off. Before the view opens, CheckBeforeRead runs the statement once in a read-only
' session to check its columns and count its rows.
Imports Npgsql

Public Class F110_TableRead
    ''' <summary>
    ''' Stays False while InitializeForm fills cbxSelect, so setting SelectedIndex there does not
    ''' rebuild the SQL before any table is loaded.
    ''' </summary>
    Dim _bCbxSelect As Boolean
    Dim _cnst As String = My.Settings.CnSt      '接続文字列
    ''' <summary>
    ''' False marks a write to txtSQL made by the code; txtSQL_TextChanged then leaves chkAutoSql as
    ''' it is.
    ''' </summary>
    Dim _eventTb As Boolean = True

#Region "イベントプロシージャ"
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnClearSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSQL.Click
        _eventTb = False
        txtSQL.Clear()
        _eventTb = True
        ' With automatic building on, all fields are unchecked; setting SelectedIndex to -1 may
        ' raise SelectedIndexChanged, and PutSQL then finds no checked item and keeps txtSQL
        ' empty.
        If chkAutoSql.Checked Then
            For i = 0 To lbxField.Items.Count - 1
                lbxField.SetItemChecked(i, False)
            Next
            lbxField.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim table, msg, sql As String
        Dim e_count As Integer
        ' A table must be selected here; FillLbxTable selects the first table whenever any exist.
        table = lbxTable.SelectedItem.ToString
        sql = txtSQL.Text.Trim
        msg = String.Empty

        If sql.Length = 0 Then
            ShowMsg("SQL文を入力してください。", "EXC")
            Exit Sub
        End If
        ' The first six characters are compared upper-cased, so "select" or "Select" pass, while a
        ' leading comment or parenthesis is refused.
        If sql.Length < 6 OrElse sql.Substring(0, 6).ToUpper <> "SELECT" Then
            ShowMsg("SQL文は「SELECT(select)」から始めてください。", "EXC")
            Exit Sub
        End If
        ' The search covers the whole text, so a column or table name containing DROP is refused
        ' as well.
        If sql.ToUpper.Contains("DROP") Then
            msg = "[DROP] を含むSQL文は取り扱えません。"
            ShowMsg(msg, "EXC")
            txtSQL.Focus()
            Exit Sub
        End If

        e_count = 0
        ' The form stays disabled while the query runs and while the view dialog is open, and is
        ' enabled again whichever way CheckBeforeRead returns.
        Me.Enabled = False
        If CheckBeforeRead(sql, e_count) Then
            ' e_count now holds the row count, or 5000 if the user accepted the cut, and is handed
            ' to the view with the SQL and table name before ShowDialog.
            F111_TableView.Count110 = e_count
            F111_TableView.SQL110 = sql
            F111_TableView.Table110 = table
            F111_TableView.ShowDialog()
        End If
        Me.Enabled = True
    End Sub

    Private Sub cbxSelect_SIChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSelect.SelectedIndexChanged
        If _bCbxSelect Then
            PutSQL()
        End If
    End Sub

    Private Sub chkAutoSql_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoSql.CheckedChanged
        Call PutSQL()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form shows the menu form again.
        F050_Menu.Show()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetForm(Me)
        InitializeForm()
    End Sub

    Private Sub lbxField_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxField.ItemCheck
        ' 最初の項目（*）が選択されたらその他のフィールドのチェックを外す
        If lbxField.Items(0).ToString = "*" Then
            Select Case e.Index
                Case 0
                    If e.NewValue = CheckState.Checked Then
                        For index = 1 To lbxField.Items.Count - 1
                            lbxField.SetItemChecked(index, False)
                        Next
                    End If
                ' Checking any single column takes the check off "*", so after a user click the
                ' wildcard and named columns are not both checked.
                Case Else
                    If e.NewValue = CheckState.Checked Then
                        lbxField.SetItemChecked(0, False)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The SQL is rebuilt here rather than in ItemCheck, because inside ItemCheck the checked items
    ''' still hold the old state. A click or key on the item already selected toggles its check
    ''' without a selection change, so the SQL is also rebuilt when the mouse button or key is let go.
    ''' </summary>
    Private Sub lbxField_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxField.SelectedIndexChanged, lbxField.MouseUp, lbxField.KeyUp
        Call PutSQL()
    End Sub

    Private Sub lbxTable_SIChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxTable.SelectedIndexChanged
        ' An index of -1 means no table is selected, and nothing is rebuilt then.
        If lbxTable.SelectedIndex < 0 Then Exit Sub
        Call ShowField()            ' フィールドホールド
        Call PutSQL()
    End Sub

    Private Sub TB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQL.Enter, txtCondition.Enter
        CType(sender, System.Windows.Forms.TextBox).SelectAll()
    End Sub

    Private Sub txtCondition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCondition.KeyDown
        Call CtrlKeyDown(Me, e)
    End Sub

    Private Sub txtCondition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCondition.TextChanged
        PutSQL()
    End Sub

    Private Sub txtSQL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSQL.KeyPress
        ' Return adds no line break; focus moves to btnRead instead.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            btnRead.Focus()
        End If
    End Sub

    Private Sub txtSQL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQL.TextChanged
        ' Any edit by the user turns chkAutoSql off, which stops PutSQL from overwriting the
        ' hand-written statement.
        If _eventTb Then
            If chkAutoSql.Checked Then chkAutoSql.Checked = False
        End If
    End Sub
#End Region

#Region "関数宣言"
    ''' <summary>
    ''' vcount gives the starting count and, on True, receives the final row count; on False it is
    ''' left unchanged.
    ''' </summary>
    Private Function CheckBeforeRead(ByVal vsql As String, ByRef vcount As Integer) As Boolean
        Dim msg As String = String.Empty
        Dim i, tcount As Integer

        tcount = vcount
        Using cn As New NpgsqlConnection(_cnst)
            Try
                cn.Open()
                ' The session is read-only, so a data-changing statement after the SELECT fails
                ' instead of running.
                Using ro As New NpgsqlCommand("SET SESSION CHARACTERISTICS AS TRANSACTION READ ONLY", cn)
                    ro.ExecuteNonQuery()
                End Using
                Using command As New NpgsqlCommand(vsql, cn)
                    Dim dr As NpgsqlDataReader = command.ExecuteReader()
                    ' A statement that returns no columns gives FieldCount 0 and is refused.
                    Dim fc As Integer = dr.FieldCount
                    If fc < 1 Then
                        dr.Close() : dr = Nothing
                        ShowMsg("読出す列が存在しません。", "EXC")
                        Return False
                    End If
                    Dim col_name As String = String.Empty
                    For i = 0 To fc - 1
                        col_name = dr.GetName(i)
                        ' Each column name must be non-blank; the message counts from 1, e.g. a
                        ' blank name in the third column reports 3.
                        If col_name.Trim.Length = 0 Then
                            dr.Close() : dr = Nothing
                            msg = (i + 1).ToString & " 番目の列名が不適切です。"
                            ShowMsg(msg, "EXC")
                            Return False
                        End If
                    Next
                    ' Rows are counted by reading them all; none of the data is kept.
                    Do While dr.Read()
                        tcount += 1
                    Loop
                    dr.Close() : dr = Nothing
                End Using
            Catch ex As Exception
                ShowMsg(ex.Message, "EXC")
                ' The form is re-enabled here too; btnRead_Click also does so after the return.
                Me.Enabled = True
                txtSQL.Focus()
                Return False
            Finally
                cn.Close()
            End Try
        End Using
        ' The count is checked after the connection is closed, and zero rows stop the read.
        If tcount = 0 Then
            ShowMsg("テーブルデータがありません。", "EXC")
            Return False
        End If
        ' When MsgCanceled returns False for the first question, the count is capped at 5000. When
        ' it returns True, a second question is asked, and a True result there ends the read;
        ' otherwise the full count is kept, e.g. 12000 stays 12000.
        If 5000 < tcount Then
            msg = "データ数が " & tcount.ToString _
                  & "件と多いので、" & 5000.ToString & "件に絞って読み出しますが、よろしいですか？"

            If MsgCanceled(msg) Then
                If MsgCanceled("全件のデータを読み出しますか？", True) Then
                    ShowMsg("データ読出しを中止します。", "INF")
                    Return False
                End If
            Else
                tcount = 5000
            End If
        End If
        vcount = tcount
        Return True
    End Function

    Private Sub FillLbxTable()
        ' Tables are added in the order GetTableList returns them; selecting the first raises
        ' lbxTable_SIChanged, which loads its fields.
        Dim tbl As List(Of String) = GetTableList()
        If 0 < tbl.Count Then
            For index = 0 To tbl.Count - 1
                lbxTable.Items.Add(tbl(index))
            Next
            lbxTable.SelectedIndex = 0
        End If
    End Sub

    Private Sub InitializeForm()
        ' A single click checks a field rather than first selecting it.
        lbxField.CheckOnClick = True

        _bCbxSelect = False
        cbxSelect.Items.Add("なし")
        cbxSelect.Items.Add("DISTINCT")
        cbxSelect.SelectedIndex = 0
        _bCbxSelect = True

        Call FillLbxTable()
        ' Set after the lists are filled, so the PutSQL raised by this change finds a table
        ' selected.
        chkAutoSql.Checked = True
    End Sub

    Private Sub PutSQL()
        Dim sqlMold, sqlField, sqlCondition, sqlTable As String

        If chkAutoSql.Checked = False Then Exit Sub
        If lbxField.CheckedItems.Count = 0 Then
            ' フィールドがチェックされてなかったらSQL文をクリア
            _eventTb = False
            txtSQL.Clear()
            _eventTb = True
            Exit Sub
        End If

        sqlTable = lbxTable.SelectedItem.ToString
        sqlCondition = txtCondition.Text.Trim

        ' Item 0 is "*" whenever ShowField found any field. "*" gives SELECT * with the condition
        ' text appended and ignores the DISTINCT choice.
        If lbxField.GetItemChecked(0) Then
            ' 「*」がチェックされていたら
            _eventTb = False
            txtSQL.Text = "SELECT * FROM " & sqlTable & " " & sqlCondition
            _eventTb = True
            Exit Sub
        End If

        ' "なし" means no modifier, so the keyword is padded with spaces or replaced by a single
        ' space.
        sqlMold = cbxSelect.Text
        If sqlMold = "なし" Then
            sqlMold = " "
        Else
            sqlMold = " " & sqlMold & " "
        End If

        sqlField = String.Empty
        For index = 1 To lbxField.Items.Count - 1
            If lbxField.GetItemChecked(index) Then
                ' Each checked column is double-quoted and prefixed with a comma, e.g. id and name
                ' give ,"id","name"; the leading comma is cut off below.
                sqlField &= ",""" & lbxField.Items(index).ToString & """"
            End If
        Next
        ' An empty list means no named column is checked.
        If sqlField.Length <= 1 Then
            _eventTb = False
            txtSQL.Clear()
            _eventTb = True
            Exit Sub
        End If
        sqlField = sqlField.Substring(1)

        _eventTb = False
        ' E.g. DISTINCT on table t with columns id and name and the condition WHERE id>1 gives
        ' SELECT DISTINCT "id","name" FROM t WHERE id>1.
        txtSQL.Text = "SELECT" & sqlMold & sqlField & " FROM " & sqlTable & " " & sqlCondition
        _eventTb = True
    End Sub

    Private Sub ShowField()
        Dim flist As List(Of String)
        Dim table As String

        ' A new table resets the condition and the DISTINCT choice. Any rebuild these raise while
        ' the old fields are still listed is overwritten by the PutSQL call in lbxTable_SIChanged
        ' after this returns.
        txtCondition.Text = String.Empty
        cbxSelect.SelectedIndex = 0

        table = lbxTable.SelectedItem.ToString
        lbxField.Items.Clear()
        flist = GetFieldList(table)

        If 0 < flist.Count Then
            ' "*" goes at index 0 and starts checked, which PutSQL and the ItemCheck handler rely
            ' on; a table with no fields leaves the list empty.
            lbxField.Items.Add("*")
            For index = 0 To flist.Count - 1
                lbxField.Items.Add(flist(index))
            Next
            lbxField.SetItemChecked(0, True)
        End If
    End Sub
#End Region

End Class
