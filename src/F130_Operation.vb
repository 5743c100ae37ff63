' Runs SQL text typed by the user against a PostgreSQL database through Npgsql, and lists tables
' and their fields to help build that text. Picking a table fills the field box; while auto mode
' is on, the checked radio button turns those fields into an INSERT, UPDATE or DELETE skeleton in
' the SQL box. Two flags gate handlers: _eventLbx mutes the list's selection handler while the
' list is refilled, and _eventTb lets the code rewrite the SQL box without the change handler
' switching auto mode off. Execution refuses empty text and DROP DATABASE, asks for confirmation,
' and reloads the table list after a DROP TABLE.
Imports Npgsql

Public Class F130_Operation

#Region "変数等"

    ' 接続文字列
    Private _cnst As String = My.Settings.CnSt

    ' テーブル一覧イベント制御
    Private _eventLbx As Boolean = False
    ' テキストボックスイベント制御
    Private _eventTb As Boolean = True

#End Region

#Region "ボタン"

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnClearSQL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearSQL.Click
        ' Clearing with _eventTb off keeps txtSQL_TextChanged from unchecking auto mode; the
        ' radios are then unchecked so the next pick raises CheckedChanged again.
        _eventTb = False
        Me.txtSQL.Clear()
        _eventTb = True
        If chkAutoSql.Checked Then
            rdoDelete.Checked = False
            rdoInsert.Checked = False
            rdoUpdate.Checked = False
        End If
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim str As String = Me.txtSQL.Text.Trim

        If str.Length = 0 Then
            CC.ShowMsg("SQL文を入力してください。", "EXC")
            txtSQL.Focus()
            Exit Sub
        End If

        ' This check runs before the confirmation, so no connection is opened for such text.
        If ContainDropDatabase(str) Then
            CC.ShowMsg("[DROP DATABASE]を含むSQL文は取り扱えません。", "EXC")
            txtSQL.Focus()
            Exit Sub
        End If

        If CC.MsgCanceled("このSQL文を実行します。") Then
            txtSQL.Focus()
            Exit Sub
        End If

        ' Disabled so the statement cannot be started twice; the Finally block always re-enables
        ' it.
        Me.btnExecute.Enabled = False
        Cursor = Cursors.WaitCursor

        Using cn As New NpgsqlConnection(_cnst)

            Dim cm As New NpgsqlCommand(str, cn)

            Try
                cn.Open()
                Dim iCnt As Integer = cm.ExecuteNonQuery

                ' After a DROP TABLE the dropped table may still be listed, so the list is
                ' refilled and the field box emptied.
                If ContainDropTable(str) Then
                    CC.ShowMsg("OK ", "INF")
                    If chkAutoSql.Checked Then
                        _eventTb = False
                        txtSQL.Clear()
                        _eventTb = True
                    End If
                    FillLbxTable()
                    txtField.Clear()
                Else
                    CC.ShowMsg(iCnt.ToString & "件の処理をしました。", "INF")
                End If

            Catch ex As Exception
                ' The cursor is reset before the error dialog so it does not show the wait cursor.
                Cursor = Cursors.Arrow
                Dim msg As String = "このSQL文は、実施不可能です。" & vbNewLine & ex.Message
                CC.ShowMsg(msg, "EXC")
            Finally
                cn.Close()
                Cursor = Cursors.Arrow
                Me.btnExecute.Enabled = True
            End Try

        End Using
        txtSQL.Focus()
    End Sub

#End Region

#Region "チェックボックス"

    Private Sub chkAutoSql_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoSql.CheckedChanged
        ' Turning auto mode on shows the radios and empties the SQL box. Turning it off unchecks
        ' and hides them, so re-enabling starts with none selected.
        If chkAutoSql.Checked Then
            rdoDelete.Visible = True
            rdoInsert.Visible = True
            rdoUpdate.Visible = True
            _eventTb = False
            txtSQL.Clear()
            _eventTb = True
        Else
            rdoDelete.Checked = False
            rdoDelete.Visible = False
            rdoInsert.Checked = False
            rdoInsert.Visible = False
            rdoUpdate.Checked = False
            rdoUpdate.Visible = False
        End If
    End Sub

#End Region

#Region "フォーム"

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        ' Closing this form brings the menu form back.
        F050_Menu.Show()
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CC.SetForm(Me)
        ' By the time InitializeForm selects the first table, _eventLbx is true, so
        ' lbxTable_SIChanged runs and fills the field box.
        InitializeForm()
    End Sub

#End Region

#Region "リストボックス"

    Private Sub lbxTable_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxTable.SelectedIndexChanged
        ' False only while FillLbxTable is rebuilding the items.
        If Not _eventLbx Then Exit Sub

        txtField.Clear()

        If lbxTable.SelectedIndex < 0 Then
            If chkAutoSql.Checked Then
                _eventTb = False
                txtSQL.Clear()
                _eventTb = True
            End If
            Exit Sub
        End If

        Dim targetTable As String = lbxTable.SelectedItem.ToString
        Dim LstField As List(Of String) = CC.GetFieldList(targetTable)

        ' Fields are joined by newlines; for fields id and name the box holds two lines. PutSQL2TB
        ' later splits on the same separator.
        Dim str As String = String.Empty
        If 0 < LstField.Count Then
            For ii As Integer = 0 To LstField.Count - 1
                If ii = 0 Then
                    str &= LstField(ii)
                Else
                    str &= vbNewLine & LstField(ii)
                End If
            Next
            Me.txtField.Text = str

            If chkAutoSql.Checked Then
                _eventTb = False
                ' PutSQL2TB writes an empty text when no radio is checked.
                Call PutSQL2TB()
                _eventTb = True
                txtSQL.Focus()
            End If
        End If
    End Sub

#End Region

#Region "ラジオボタン"

    Private Sub RBtn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rdoInsert.CheckedChanged, rdoUpdate.CheckedChanged, rdoDelete.CheckedChanged

        ' All three radios share this handler, and unchecking the previous one also arrives here,
        ' resetting its colour.
        Dim rb As RadioButton = CType(sender, RadioButton)

        If rb.Checked Then
            rb.BackColor = CC.COL_YLW
            _eventTb = False
            Call PutSQL2TB()
            txtSQL.Focus()
            _eventTb = True
        Else
            rb.BackColor = CC.COL_SCB
        End If
    End Sub

#End Region

#Region "テキストボックス"

    Private Sub txtField_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.Enter
        lbxTable.Focus()
    End Sub

    Private Sub txtSQL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSQL.Enter
        txtSQL.SelectionStart = txtSQL.Text.Length
    End Sub

    Private Sub Ctrl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles lbxTable.KeyDown
        CC.CtrlKeyDown(Me, e)
    End Sub

    Private Sub txtSQL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtSQL.KeyPress
        ' Enter moves focus to the Execute button instead of inserting a line, matching
        ' AcceptsReturn set to False at load.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            Me.btnExecute.Focus()
        End If
    End Sub

    Private Sub txtSQL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQL.TextChanged
        ' A user edit switches auto mode off, so picking another table or radio will not overwrite
        ' typed SQL.
        If Not _eventTb Then Exit Sub

        If chkAutoSql.Checked Then
            chkAutoSql.Checked = False
        End If
    End Sub

#End Region

#Region "判定"

    ' [DROP DATABASE]を含んでいるか
    Private Function ContainDropDatabase(ByVal vsql As String) As Boolean
        ' Matches "DROPDATABASE" anywhere in the upper-cased text returned by CC.RemoveSpace,
        ' including inside literals; ContainDropTable applies the same test to "DROPTABLE".
        Dim str As String = CC.RemoveSpace(vsql)
        If str.ToUpper.Contains("DROPDATABASE") Then
            Return True
        End If
        Return False
    End Function

    ' [DROP TABLE]を含んでいるか
    Private Function ContainDropTable(ByVal vsql As String) As Boolean
        Dim str As String = CC.RemoveSpace(vsql)
        If str.ToUpper.Contains("DROPTABLE") Then
            Return True
        End If
        Return False
    End Function

#End Region

#Region "フォーム・コントロール等の設定"

    Private Sub FillLbxTable()
        _eventLbx = False

        lbxTable.Items.Clear()
        Dim lst As List(Of String) = CC.GetTableList()
        If 0 < lst.Count Then
            For ii As Integer = 0 To lst.Count - 1
                lbxTable.Items.Add(lst(ii))
            Next
        End If

        _eventLbx = True
    End Sub

    '  フォームの設定
    Private Sub InitializeForm()
        Call FillLbxTable()

        txtSQL.AcceptsReturn = False

        ' When this changes the state, chkAutoSql_CheckedChanged shows the radios and empties the
        ' SQL box.
        chkAutoSql.Checked = True

        If 0 < lbxTable.Items.Count Then
            lbxTable.SelectedIndex = 0
        End If
    End Sub

    ' SQL文をテキストボックスへ
    Private Sub PutSQL2TB()
        ' Does nothing unless auto mode is on, a table is selected and the field box has text.
        If Not chkAutoSql.Checked Then Exit Sub

        If lbxTable.SelectedIndex < 0 Then Exit Sub

        If txtField.Text.Length = 0 Then Exit Sub

        Dim targetTable As String = lbxTable.SelectedItem.ToString
        Dim targetFields() As String = Split(txtField.Text, vbNewLine)

        For ii As Integer = 0 To targetFields.Length - 1
            ' Each field is wrapped in double quotes so PostgreSQL keeps its case; the table name
            ' is left unquoted.
            targetFields(ii) = """" & targetFields(ii) & """"
        Next

        ' At most 20 fields are used; a table with 25 fields yields only the first 20.
        Dim countFields As Integer = Math.Min(targetFields.Length, 20)
        Dim sBuf As String = String.Empty

        If rdoInsert.Checked Then
            ' For fields a, b, c: INSERT INTO t ("a", "b", "c") VALUES ( , , ). sValue starts as
            ' one space and gains ", " per extra field.
            sBuf = "INSERT INTO " & targetTable & " (" & targetFields(0)
            Dim sValue As String = " "
            If 1 < countFields Then
                For ii As Integer = 1 To countFields - 1
                    sBuf &= ", " & targetFields(ii)
                    sValue &= ", "
                Next
            End If
            sBuf &= ") VALUES (" & sValue & ")"
        ElseIf rdoUpdate.Checked Then
            ' For fields a, b the text is UPDATE t SET "a" = , "b" = followed by WHERE, leaving
            ' values and condition to be typed.
            sBuf = "UPDATE " & targetTable & " SET " & targetFields(0) & " = "
            If 1 < countFields Then
                For ii As Integer = 1 To countFields - 1
                    sBuf &= ", " & targetFields(ii) & " = "
                Next
            End If
            sBuf &= "  WHERE "
        ElseIf rdoDelete.Checked Then
            ' DELETE uses only the table name, so the field list is ignored.
            sBuf = "DELETE FROM " & targetTable & " WHERE "
        End If

        ' Written with _eventTb off so this generated text does not switch auto mode off.
        _eventTb = False
        txtSQL.Text = sBuf
        _eventTb = True
    End Sub

#End Region

End Class
