' Lets the user pick and order columns of the Access table TF120, then either passes that choice
' on to the next form or copies those columns into a new PostgreSQL table. Columns move between
' lbxSelectable and lbxSelected through the select, deselect, select-all and up/down buttons, and
' the order in lbxSelected is the column order used everywhere later. btnNext stores both lists in
' CC arrays and closes with _toNext set. Form_Closing then opens F122_Post3 or F120_Post1
' according to that flag. InitializeForm either reads the column names from TF120 or restores the
' stored lists, depending on CC.Form120, and Post streams TF120 rows through an OleDb reader into
' inserts over a separate Npgsql connection.
Imports System.Data.OleDb
Imports System.Windows.Forms.ListBox
Imports Npgsql

Public Class F121_Post2
    ''' <summary>
    ''' PostgreSQL connection string used by Post for the CREATE TABLE and INSERT commands; the
    ''' Access side uses a different connection string built from CC values.
    ''' </summary>
    Dim _cnst As String = My.Settings.CnSt
    ''' <summary>
    ''' Picks the form Form_Closing opens. It is set True only after btnNext is confirmed; any other
    ''' way of closing leaves it False, which leads back to F120_Post1.
    ''' </summary>
    Dim _toNext As Boolean
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        _toNext = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the highlighted field to the end of lbxSelectable and highlights it there. In
    ''' lbxSelected the highlight stays on the same index, or moves to the previous item when the
    ''' last one was removed: removing index 2 of three leaves two items, so index 1 is selected. An
    ''' emptied list keeps no selection.
    ''' </summary>
    Private Sub btnDisSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisSelect.Click
        Dim WDStr As String
        Dim CntAll As Integer, indx As Integer

        With Me.lbxSelected
            indx = .SelectedIndex
            If indx < 0 Then Exit Sub
            WDStr = Me.lbxSelected.SelectedItem.ToString

            .Items.RemoveAt(indx)
            CntAll = .Items.Count
            If indx < CntAll Then
                .SelectedIndex = indx
            ElseIf 0 < CntAll Then
                .SelectedIndex = indx - 1
            End If
        End With  'Me.lbxSelected　の終了

        With Me.lbxSelectable
            .Items.Add(WDStr)
            .SelectedIndex = .Items.Count - 1
        End With  'Me.lbxSelectable　の終了
    End Sub

    ''' <summary>
    ''' Swaps the highlighted field with the one below it and keeps it highlighted, so repeated
    ''' clicks walk it down; nothing happens with no selection or on the last item.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim WDStr As String, indx As Integer

        With Me.lbxSelected
            indx = .SelectedIndex
            If indx = -1 Then Exit Sub
            If indx = .Items.Count - 1 Then Exit Sub
            WDStr = .SelectedItem.ToString

            .Items.Item(indx) = .Items.Item(indx + 1)
            .Items.Item(indx + 1) = WDStr
            .SelectedIndex = indx + 1
        End With  'Me.lbxSelected　の終了
    End Sub

    ''' <summary>
    ''' Saves lbxSelectable into CC before checking the selection, so the leftover list is stored
    ''' even when the method then stops for an empty lbxSelected.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim i As Integer
        Dim WFields As String, WMsg As String
        Dim Cnt As Integer

        Cnt = lbxSelectable.Items.Count
        If 0 < Cnt Then
            CC.CntListSelectable = Cnt
            ReDim CC.ListSelectable(Cnt - 1)
            For i = 0 To Cnt - 1
                CC.ListSelectable(i) = lbxSelectable.Items.Item(i).ToString
            Next
        Else
            ' Only the count is reset; the old CC.ListSelectable array is left as it is, and
            ' InitializeForm reads it only while CC.CntListSelectable is above zero.
            CC.CntListSelectable = 0
        End If

        Cnt = Me.lbxSelected.Items.Count
        WMsg = String.Empty

        ' Zero selected fields stops here; a single field goes on only when CC.MsgCanceled returns
        ' False.
        If Cnt < 1 Then
            CC.ShowMsg("フィールドを選択してください。", "EXC")
            Exit Sub
        ElseIf Cnt = 1 Then
            WMsg = "１つのフィールドしか選択されていませんが、このまま続けますか？"
            If CC.MsgCanceled(WMsg) = True Then Exit Sub

        End If

        WFields = String.Empty
        CC.CntListSelected = Cnt
        ReDim CC.ListSelected(Cnt - 1)
        For i = 0 To Cnt - 1
            CC.ListSelected(i) = Me.lbxSelected.Items.Item(i).ToString
            ' Builds the confirmation text from each trimmed field name, preceded by CC.Space(2),
            ' in lbxSelected order.
            WFields &= CC.Space(2) + CC.ListSelected(i).Trim
        Next
        WMsg = "以下のフィールドを転記します。" & vbNewLine & vbNewLine & WFields
        ' _toNext must be set before Me.Close, because Form_Closing reads it to decide to open
        ' F122_Post3.
        If Not CC.MsgCanceled(WMsg) Then
            _toNext = True
            Me.Close()
        End If

    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        Try
            Post()
        Catch ex As Exception
            ' Post leaves the wait cursor and its button off when it stops on an error of its own.
            Me.Cursor = Cursors.Default
            CC.ShowMsg(ex.Message, "EXC")
            btnPost.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnDisSelect_Click: moves the highlighted field from lbxSelectable to the end of
    ''' lbxSelected, with the same rule for where the remaining highlight goes.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim WDStr As String = String.Empty
        Dim CntAll As Integer, indx As Integer

        With Me.lbxSelectable
            indx = Me.lbxSelectable.SelectedIndex
            If indx < 0 Then Exit Sub
            WDStr = Me.lbxSelectable.SelectedItem.ToString

            .Items.RemoveAt(indx)
            CntAll = .Items.Count
            If indx < CntAll Then
                .SelectedIndex = indx
            ElseIf 0 < CntAll Then
                .SelectedIndex = indx - 1
            End If
        End With  'Me.lbxSelectable　の終了

        With Me.lbxSelected
            .Items.Add(WDStr)
            .SelectedIndex = .Items.Count - 1
        End With  'Me.lbxSelected　の終了

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer
        Dim CntAll As Integer, WDStr As String = String.Empty

        CntAll = Me.lbxSelectable.Items.Count
        If CntAll < 1 Then Exit Sub
        With Me.lbxSelectable             ' 選択可能フィールド名・Listboxの操作
            ' Always takes index 0 because each RemoveAt shifts the rest up; the loop runs CntAll
            ' times, fixed before any removal, so every item moves in its original order to the
            ' end of lbxSelected.
            For i = 0 To CntAll - 1
                WDStr = .Items.Item(0).ToString
                .Items.RemoveAt(0)
                Me.lbxSelected.Items.Add(WDStr)
            Next
        End With  'Me.lbxSelectable　の終了

        With Me.lbxSelected
            ' Highlights the first selected field, which may be one that was already there before
            ' this click.
            .SelectedIndex = 0
        End With  'Me.lbxSelected　の終了

    End Sub

    ''' <summary>
    ''' Counterpart of btnDown_Click; index 0 and no selection (-1) both exit.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim WDStr As String, indx As Integer

        With Me.lbxSelected
            indx = Me.lbxSelected.SelectedIndex
            If indx <= 0 Then Exit Sub
            WDStr = Me.lbxSelected.SelectedItem.ToString

            .Items.Item(indx) = .Items.Item(indx - 1)
            .Items.Item(indx - 1) = WDStr
            .SelectedIndex = indx - 1
        End With  'Me.lbxSelected　の終了
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Set before the next form is created, so CC.Form120 names this form while that one loads;
        ' InitializeForm here branches on the same value.
        CC.Form120 = EF120.Frm121
        Dim flForm As Form
        If _toNext Then
            flForm = New F122_Post3
        Else
            flForm = New F120_Post1
        End If
        flForm.Show()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CC.SetForm(Me)
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Dim Cnn As OleDbConnection
        Dim i As Integer, Cnt As Integer

        ' With Frm120 the selectable list is rebuilt from the column names of TF120; the whole
        ' table is filled into DT only to read its columns, and Fill opens and closes Cnn itself.
        If CC.Form120 = EF120.Frm120 Then
            lbxSelectable.Items.Clear()
            Cnn = New OleDbConnection(CC.PreCnStAc & CC.AccessOP)
            Dim CmdStr As String = "SELECT * FROM TF120"
            Dim Adp As New OleDbDataAdapter(CmdStr, Cnn)
            Dim DT As New DataTable()

            Adp.Fill(DT)
            Cnt = DT.Columns.Count

            If 0 < Cnt Then
                For i = 0 To Cnt - 1
                    lbxSelectable.Items.Add(DT.Columns.Item(i).ColumnName)
                Next
                lbxSelectable.SelectedIndex = 0                              ' 初期選択

                ' When CC.StateNew is True only Post is left enabled, otherwise only Next.
                If CC.StateNew Then
                    btnNext.Enabled = False
                Else
                    btnPost.Enabled = False
                End If
            Else
                CC.ShowMsg("転記元テーブルの選択が不適切です。", "EXC")
                F120_Post1.Show()
                Me.Close()
            End If
        ElseIf CC.Form120 = EF120.Frm122 Then

            ' With Frm122 both lists are restored from the arrays btnNext stored, keeping the
            ' user's order, and Post stays disabled.
            If 0 < CC.CntListSelectable Then
                lbxSelectable.Items.Clear()
                For i = 0 To CC.CntListSelectable - 1
                    lbxSelectable.Items.Add(CC.ListSelectable(i))
                Next
                lbxSelectable.SelectedIndex = 0                              ' 初期選択
            End If

            lbxSelected.Items.Clear()
            For i = 0 To CC.CntListSelected - 1
                lbxSelected.Items.Add(CC.ListSelected(i))
            Next
            lbxSelected.SelectedIndex = 0                              ' 初期選択
            btnPost.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Copies the selected TF120 columns into a new PostgreSQL table named CC.ToTable120. The
    ''' lbxSelected order drives the SELECT list, the CREATE TABLE columns and the INSERT column and
    ''' parameter lists, so field i lines up with reader column i and parameter i.
    ''' </summary>
    Private Sub Post()
        Dim Cnn As OleDbConnection, Cmd As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim i As Integer
        Dim Cnt As Integer = Me.lbxSelected.Items.Count
        Dim WMsg As String = String.Empty
        If Cnt < 1 Then
            CC.ShowMsg("フィールドを選択してください。", "EXC")
            Exit Sub
        ElseIf Cnt = 1 Then
            WMsg = "１つのフィールドしか選択されていませんが、転記しますか？"
            If CC.MsgCanceled(WMsg) = True Then Exit Sub
        Else
            If CC.MsgCanceled("新規テーブル [" & CC.ToTable120 & "] を作成してデータを転記します。") = True Then Exit Sub
        End If

        ' Turned back on only on the failure paths, so after a finished copy it stays off.
        btnPost.Enabled = False
        Dim WItem(Cnt - 1) As String, WFields As String = String.Empty, WInsFields As String = String.Empty

        For i = 0 To Cnt - 1
            WItem(i) = Me.lbxSelected.Items.Item(i).ToString
            ' Two lists are built: bracketed names for the Access SELECT, and double-quoted names
            ' with inner quotes doubled for the PostgreSQL INSERT. For A and B the loop gives
            ' "[A], [B], "; Trim drops the last space and Substring the last comma, giving "[A],
            ' [B]".
            WFields &= "[" & WItem(i).Trim & "], "
            WInsFields &= Chr(34) & WItem(i).Trim.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34) & ", "
        Next
        WFields = WFields.Trim
        WFields = WFields.Substring(0, WFields.Length - 1)
        WInsFields = WInsFields.Trim
        WInsFields = WInsFields.Substring(0, WInsFields.Length - 1)

        Cnn = New OleDbConnection(CC.PreCnStAc & CC.AccessOP)
        Dim CmdStr As String = String.Empty

        Me.Cursor = Cursors.WaitCursor
        CmdStr = "CREATE TABLE " & CC.ToTable120 & "("
        Cnn.Open()
        Cmd = New OleDbCommand("SELECT " & WFields & " FROM TF120", Cnn)
        Try
            Reader = Cmd.ExecuteReader()
        Catch
            Cnn.Close()
            Throw
        End Try
        Dim WType As String, WFldType As String
        Dim WFTyp(Cnt - 1) As Integer
        For i = 0 To Cnt - 1
            ' GetFieldType gives a .NET type name such as System.DateTime; the three characters
            ' after "System." give DAT. System.Int16, Int32 and Int64 all map to INT, Decimal to
            ' DEC, Double to DOU, and any other type, such as System.String or System.Boolean,
            ' becomes varchar.
            WType = Reader.GetFieldType(i).ToString.Substring(7, 3).ToUpper
            WFldType = String.Empty

            Select Case WType
                Case "DAT"
                    WFldType = " date, "
                    WFTyp(i) = EF122.FvDate
                Case "DEC"
                    WFldType = " decimal, "
                    WFTyp(i) = EF122.FvNumric
                Case "DOU"
                    WFldType = " double precision, "
                    WFTyp(i) = EF122.FvNumric
                Case "INT"
                    WFldType = " integer, "
                    WFTyp(i) = EF122.FvNumric
                Case Else
                    WFldType = " varchar, "
                    WFTyp(i) = EF122.FvText
            End Select
            ' Each column is written as its quoted name with inner quotes doubled, then its type
            ' and a trailing comma.
            CmdStr &= Chr(34) & WItem(i).Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34) & WFldType
        Next
        CmdStr = CmdStr.Trim
        ' Trim removes the space after the last comma and Substring the comma itself before the
        ' closing parenthesis, e.g. CREATE TABLE T("A" date, "B" varchar).
        CmdStr = CmdStr.Substring(0, CmdStr.Length - 1) & ")"   'クローズ

        ' A second connection is needed because Reader keeps Cnn busy for the whole copy.
        Dim Cnn2 As New NpgsqlConnection(_cnst)
        Dim Cmd2 As New NpgsqlCommand
        With Cmd2
            .Connection = Cnn2
            .CommandText = CmdStr       ' CREATE TABLE 実行
            Try
                ' If the server cannot be reached or CREATE TABLE fails, for example because the
                ' table already exists, nothing is inserted. All three connection objects are
                ' closed before returning.
                Cnn2.Open()
                .ExecuteNonQuery()
            Catch ex As Exception
                Cnn2.Close()
                Cnn2 = Nothing
                Reader.Close()
                Reader = Nothing
                Cnn.Close()
                Cnn = Nothing
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg(ex.Message, "EXC")
                btnPost.Enabled = True
                Exit Sub
            End Try
        End With
        Cmd2 = Nothing

        'INSERT文
        Dim WStr As String = "INSERT INTO " & CC.ToTable120 & " (" & WInsFields & ") VALUES ("
        For i = 0 To Cnt - 1
            ' Placeholders are ":f" plus CC.PadLeft0 of the index; the per-row parameter names are
            ' built with the same call without the colon, so they pair up by position.
            Dim WFld As String = ":f" & CC.PadLeft0(i.ToString, 3)
            WStr &= WFld & ","
        Next
        WStr = WStr.Substring(0, WStr.Length - 1)   'カンマ削除
        WStr &= ")"         'クローズ

        ' 1-based number of the row being written, reported if its insert fails.
        Dim RecCnt As Integer = 1
        While Reader.Read  'すべてのレコード

            ' A new command per row keeps each row's parameters separate, since AddWithValue on a
            ' reused command would keep growing one collection. Nulls go in as DBNull.Value; other
            ' values pass through with their reader type.
            Dim Cmd3 As New NpgsqlCommand
            With Cmd3
                .Connection = Cnn2
                .CommandText = WStr  ' Insert 実行
                For i = 0 To Cnt - 1    'パラメータの追加, Npgsqlの場合はパラメータに値セット
                    Dim WFld As String = "f" & CC.PadLeft0(i.ToString, 3)
                    If Reader.IsDBNull(i) Then
                        .Parameters.AddWithValue(WFld, DBNull.Value)
                    Else
                        .Parameters.AddWithValue(WFld, Reader(i))
                    End If
                Next
                ' No transaction wraps the inserts, so the created table and the rows written
                ' before a failing one remain.
                Try
                    .ExecuteNonQuery()
                    Cmd3 = Nothing
                Catch ex As Exception
                    Cmd3 = Nothing
                    Cnn2.Close()
                    Cnn2 = Nothing
                    Reader.Close()
                    Reader = Nothing
                    Cnn.Close()
                    Cnn = Nothing
                    Me.Cursor = Cursors.Default
                    WMsg = RecCnt.ToString & " 番目のデータ書込みに失敗しました。" & vbNewLine & vbNewLine & ex.Message
                    CC.ShowMsg(WMsg, "EXC")
                    btnPost.Enabled = True
                    Exit Sub
                End Try
            End With               ' End With は Try の後
            RecCnt += 1
        End While
        ' Closes the PostgreSQL connection, the reader and then the Access connection, the same
        ' order the failure paths use.
        Cnn2.Close()
        Cnn2 = Nothing
        Reader.Close()
        Reader = Nothing
        Cnn.Close()
        Cnn = Nothing
        Me.Cursor = Cursors.Default
        WMsg = "新規テーブル [" & CC.ToTable120 & "] へのデータ転記を終了しました。"
        CC.ShowMsg(WMsg, "INF")
    End Sub
End Class
