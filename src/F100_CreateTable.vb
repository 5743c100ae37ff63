' Builds a PostgreSQL CREATE TABLE statement from a grid of column definitions and runs it through
' Npgsql. Each grid row holds a name, a type picked from a combo list, a size, key and constraint
' checkboxes, a default and a check expression. The size cell is validated while it is edited, and
' it is unlocked or cleared when the type changes. On create, the table name is checked against
' the database, and the rows are read into SColumn values and checked. GetSql and GetSqlDetail
' then turn them into one statement, which CreateTable executes after confirmation. The up, down
' and delete buttons reorder rows, and their enabled state follows the selection, with the last
' grid row treated as the new-row placeholder.
Option Explicit On
Option Strict On

Imports Npgsql

Public Class F100_CreateTable

#Region " Types "

    ''' <summary>
    ''' One column definition read from a grid row by GetLstColumn. dsize, def and check are trimmed
    ''' text where empty means not set, so GetSqlDetail adds size, DEFAULT and check clauses only
    ''' for non-empty values.
    ''' </summary>
    Private Structure SColumn
        Public clmname As String
        Public clmtype As String
        Public dsize As String
        Public pkey As Boolean
        Public notnull As Boolean
        Public unique As Boolean
        Public def As String
        Public check As String
    End Structure

#End Region

#Region " Constants "

    ''' <summary>
    ''' Win32 class style that disables the window's close button; CreateParams applies it, so the
    ''' form is left through btnBack.
    ''' </summary>
    Private Const CS_NOCLOSE As Integer = &H200

    ''' <summary>
    ''' Names of the grid columns, used as keys for row.Cells lookups; they must match the column
    ''' names set on grdView.
    ''' </summary>
    Private Const CLM_CHK As String = "clmCheck"
    Private Const CLM_DEF As String = "clmDefault"
    Private Const CLM_NAM As String = "clmName"
    Private Const CLM_NNL As String = "clmNNull"
    Private Const CLM_PKY As String = "clmPKey"
    Private Const CLM_SIZ As String = "clmSize"
    Private Const CLM_TYP As String = "clmType"
    Private Const CLM_UNQ As String = "clmUniq"

    Private Const STR_DEF As String = "DEFAULT"
    Private Const STR_NNL As String = "NOT NULL"
    Private Const STR_PKY As String = "PRIMARY KEY"
    Private Const STR_UNQ As String = "UNIQUE"

    ''' <summary>
    ''' Type names written verbatim into the SQL and offered in the type combo. GetSqlDetail,
    ''' CheckSColumn, CheckDgvClmSize and SetDgvColumn compare the chosen text against these values,
    ''' so changing a value here changes all of those decisions.
    ''' </summary>
    Private Const TYP_BIN As String = "bigint"
    Private Const TYP_BOO As String = "boolean"
    Private Const TYP_CHR As String = "char"
    Private Const TYP_DAT As String = "date"
    Private Const TYP_DEC As String = "decimal"
    Private Const TYP_INT As String = "integer"
    Private Const TYP_NUM As String = "numeric"
    Private Const TYP_REA As String = "real"
    Private Const TYP_SIN As String = "smallint"
    Private Const TYP_TST As String = "timestamp"
    Private Const TYP_TXT As String = "text"
    Private Const TYP_VCH As String = "varchar"

    ''' <summary>
    ''' Shown by CheckDgvClmSize when a decimal size fails IsProperDecimal.
    ''' </summary>
    Private Const ERR_MSG_DEC As String = "decimal型の[Size]は、p,q の形で表示してください。" & vbCrLf & _
                                          "　　p ： qより大きい整数" & vbCrLf & _
                                          "　　q ： 0以上の整数"

    ''' <summary>
    ''' Same rule as ERR_MSG_DEC, shown for a numeric size that fails IsProperDecimal.
    ''' </summary>
    Private Const ERR_MSG_NUM As String = "numeric型の[Size]は、p,q の形で表示してください。" & vbCrLf & _
                                          "　　p ： qより大きい整数" & vbCrLf & _
                                          "　　q ： 0以上の整数"

#End Region

#Region " Private Member Variables "

    ''' <summary>
    ''' Items for every type combo cell, ordered alphabetically by value; SetItems2DgvComboTypeCell
    ''' copies them into each new row's cell.
    ''' </summary>
    Private ReadOnly TYPCOL As String() = {TYP_BIN, TYP_BOO, TYP_CHR, TYP_DAT, TYP_DEC, _
                                           TYP_INT, TYP_NUM, TYP_REA, TYP_SIN, _
                                           TYP_TXT, TYP_TST, TYP_VCH}

    ''' <summary>
    ''' Connection string for CreateTable, read from My.Settings when the form is constructed.
    ''' </summary>
    Private _cnst As String = My.Settings.CnSt
    ''' <summary>
    ''' Type combo editing control whose SelectedIndexChanged is hooked; set in grdView_EditCtrlShow
    ''' and reset to Nothing in grdView_CellEndEdit.
    ''' </summary>
    Private _editctrl As DataGridViewComboBoxEditingControl
    ''' <summary>
    ''' Row index of the type cell being edited, captured when the editing control is shown, because
    ''' dgvCbx_SIChanged receives only the control; -1 until the first edit.
    ''' </summary>
    Private _gridRI As Integer = -1

#End Region

#Region " Properties for Windows Form Designer "

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adding CS_NOCLOSE to the class style greys out the title bar's close button, so the
            ' window is closed through btnBack's Close call.
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

#End Region

#Region " Private Eventhandler "

    Private Sub btnBack_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnBack.Click

        ' Closing raises FormClosing, where F050_Menu is shown again.
        Close()

    End Sub

    Private Sub btnClear_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnClear.Click

        ' When CC.MsgCanceled returns True the grid is left untouched.
        If CC.MsgCanceled("画面をクリアーします。") Then Exit Sub

        ClearForm()

    End Sub

    Private Sub btnCreate_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnCreate.Click

        ' The previous statement is cleared first, so lblTest never keeps SQL from an earlier
        ' attempt that failed a check.
        lblTest.Text = String.Empty
        Dim table As String = txtTable.Text.Trim()

        ' Any failed step below ends the handler, and the messages come from the checks
        ' themselves. The table name is checked first, including a lookup in the database, before
        ' the grid is read.
        If CheckTxtTable(table) = False Then Exit Sub

        Dim lstColumn As List(Of SColumn) = GetLstColumn()

        If lstColumn.Count = 0 Then Exit Sub

        Dim sql As String = GetSql(lstColumn, table)

        If sql.Length = 0 Then Exit Sub

        ' lblTest receives the statement before CC.MsgCanceled is called.
        lblTest.Text = sql
        If CC.MsgCanceled("表示されているテーブルを作成します。") Then Exit Sub

        ' The grid is kept when the table could not be created, so the columns can be corrected.
        If CreateTable(sql) Then ClearForm()

    End Sub

    Private Sub btnDelete_Click( _
    ByVal sender As Object, _
    ByVal e As EventArgs) _
    Handles btnDelete.Click

        ' btnDelete is enabled only when EnableBtnUpDown saw a data row selected.
        Dim ridx As Integer = grdView.SelectedRows(0).Index
        If ridx < 0 Then
            Exit Sub
        End If

        ' Rejects the new-row placeholder: with 3 data rows Count is 4, and selecting index 3
        ' gives 4 < 5.
        If grdView.Rows.Count < ridx + 2 Then
            Exit Sub
        End If

        If CC.MsgCanceled("選択されている行を削除します。") Then Exit Sub

        grdView.Rows.RemoveAt(ridx)

        ' Reselects a neighbour. After deleting index 2 of 3 data rows, n is 3 and ridx equals n -
        ' 1 (now the placeholder), so row 1 is selected. Otherwise the row that moved up into ridx
        ' is selected. With n = 1 only the placeholder remains and nothing is selected.
        Dim n As Integer = grdView.Rows.Count
        If 1 < n Then
            If ridx = n - 1 Then
                grdView.Rows(ridx - 1).Selected = True
            Else
                grdView.Rows(ridx).Selected = True
            End If
        End If

        btnDelete.Focus()

    End Sub

    Private Sub btnDown_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnDown.Click

        Dim ridx As Integer = grdView.SelectedRows(0).Index
        Dim cnt As Integer = grdView.Rows.Count

        If ridx = -1 Then Exit Sub

        ' The last data row sits at Count - 2, just above the placeholder, so it cannot move down.
        If ridx = cnt - 2 Then Exit Sub

        ' Moving the row below up to ridx shifts the selected row to ridx + 1, which swaps the two
        ' rows without touching the selected row's cells.
        Dim row As DataGridViewRow = grdView.Rows(ridx + 1)
        grdView.Rows.RemoveAt(ridx + 1)
        grdView.Rows.Insert(ridx, row)

        Dim vidx As Integer = grdView.FirstDisplayedScrollingRowIndex
        ' Scrolls when ridx + 1 falls past vidx + 15. With vidx 0 and ridx 15, 15 < 16 holds, so
        ' the first displayed row becomes 1 and ridx + 1 sits fifteen rows below it.
        If vidx + 16 - 1 < ridx + 1 Then
            grdView.FirstDisplayedScrollingRowIndex = ridx + 2 - 16
        End If

        grdView.ClearSelection()
        ' Selection follows the moved row, and SelectionChanged then updates the buttons through
        ' EnableBtnUpDown.
        grdView.Rows(ridx + 1).Selected = ridx < cnt - 2

        ' If the row reached the last data position, btnDown is now disabled, so focus goes to
        ' btnUp instead.
        If btnDown.Enabled = True Then
            btnDown.Focus()
        Else
            btnUp.Focus()
        End If

    End Sub

    Private Sub btnUp_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnUp.Click

        Dim ridx As Integer = grdView.SelectedRows(0).Index

        ' Index 0 has no row above it.
        If ridx < 1 Then Exit Sub

        ' The row above is moved down to ridx, so the selected row ends at ridx - 1.
        Dim row As DataGridViewRow = grdView.Rows(ridx - 1)
        grdView.Rows.RemoveAt(ridx - 1)
        grdView.Rows.Insert(ridx, row)

        Dim vidx As Integer = grdView.FirstDisplayedScrollingRowIndex
        ' Scrolls up just enough that ridx - 1 becomes the first displayed row when it lies above
        ' the view.
        If ridx - 1 < vidx Then grdView.FirstDisplayedScrollingRowIndex = ridx - 1

        grdView.ClearSelection()
        grdView.Rows(ridx - 1).Selected = True

        ' After reaching index 0 btnUp is disabled, so focus falls to btnDown.
        If btnUp.Enabled = True Then
            btnUp.Focus()
        Else
            btnDown.Focus()
        End If

    End Sub

    Private Sub Form_Closing( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing

        ' Runs on every close of this form, including the one started by btnBack.
        F050_Menu.Show()

    End Sub

    Private Sub Form_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load

        CC.SetForm(Me)
        ' InitializeForm disables the row buttons, because no row is selected yet.
        InitializeForm()

    End Sub

    Private Sub grdView_CellEnter( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles grdView.CellEnter

        If e.ColumnIndex <> 1 Then Exit Sub

        ' F4 is the DataGridView key for opening a cell's drop-down editor; it is sent only when a
        ' cell in column index 1 is entered.
        SendKeys.Send("{F4}")

    End Sub

    Private Sub grdView_CellValidating( _
    ByVal sender As Object, _
    ByVal e As DataGridViewCellValidatingEventArgs) _
    Handles grdView.CellValidating

        ' Only column index 2 is validated. CheckDgvClmSize reads the pending text from
        ' e.FormattedValue, because the cell Value is not committed yet.
        If e.ColumnIndex <> 2 Then Exit Sub

        ' Skipping validation while btnBack is active lets the form close even when the cell holds
        ' a size that would fail.
        If Me.ActiveControl.Name = "btnBack" Then Exit Sub

        CheckDgvClmSize(e.RowIndex, e)

    End Sub

    Private Sub grdView_RowsAdded( _
    ByVal sender As Object, _
    ByVal e As EventArgs) _
    Handles grdView.RowsAdded, grdView.UserAddedRow

        Dim n As Integer = grdView.Rows.Count
        If n <= 1 Then Exit Sub

        ' Count - 2 is the row just before the new-row placeholder. The type column has no list of
        ' its own, so every row gets its items here. Count <= 1 means only the placeholder exists.
        ' Mono raises only UserAddedRow for a row that the user adds, and .NET raises both.
        Dim grow As DataGridViewRow = grdView.Rows(grdView.Rows.Count - 2)
        Dim gcell As DataGridViewCell = grow.Cells(CLM_TYP)
        SetItems2DgvComboTypeCell(gcell)

    End Sub

    Private Sub grdView_SelectionChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles grdView.SelectionChanged

        Dim rowidx As Integer
        Dim n As Integer = grdView.Rows.Count
        Dim m As Integer = grdView.SelectedRows.Count

        ' With Count 2 there is one data row, so 1 < n means at least one data row exists. With
        ' none, or with no selection, -1 disables all three row buttons.
        If 1 < n AndAlso 0 < m Then
            rowidx = grdView.SelectedRows(0).Index
        Else
            rowidx = -1
        End If

        EnableBtnUpDown(rowidx)

    End Sub

    Private Sub TB_Enter( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles txtTable.Enter

        ' Selecting all text on entry lets a new table name replace the old one by typing.
        CType(sender, System.Windows.Forms.TextBox).SelectAll()

    End Sub

    Private Sub TB_KeyDown( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtTable.KeyDown

        CC.CtrlKeyDown(Me, e)

    End Sub

#End Region

#Region " Private Function and Sub procedures "

    '*----------------------------------------------------------------------
    '* 機能：   構造体の各要素をチェックする
    '* 戻値：   True  ： 問題なし
    '*          False ： 問題あり
    '* 引数：   vidx　： 行index
    '*          vclm　： チェックする構造体
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function CheckSColumn( _
    ByVal vidx As Integer, _
    ByVal vclm As SColumn) As Boolean

        ' Only the first matching condition is checked and reported, in this order: missing type,
        ' varchar without size, DEFAULT on a primary key, DEFAULT with UNIQUE, then decimal or
        ' numeric without size. A varchar key with no size and a DEFAULT fails on the size and is
        ' never prompted about the key. False makes GetLstColumn discard every column.
        Dim rtn As Boolean = True

        Dim ctyp As String = vclm.clmtype
        Dim dsiz As String = vclm.dsize
        Dim cerr As String = "[" & vclm.clmname & "]カラム"

        ' Each branch except the last selects the offending row, so the user sees which one
        ' failed.
        If ctyp.Length = 0 Then
            rtn = False
            grdView.ClearSelection()
            grdView.Rows(vidx).Selected = True
            CC.ShowMsg(cerr & "のデータ型が設定されていません。", "EXC")

        ElseIf ctyp = TYP_VCH AndAlso dsiz.Length = 0 Then
            rtn = False
            grdView.ClearSelection()
            grdView.Rows(vidx).Selected = True
            CC.ShowMsg(cerr & "のサイズを入力してください。", "EXC")

        ElseIf vclm.def.Length > 0 And vclm.pkey = True Then
            Dim rsp As DialogResult
            grdView.ClearSelection()
            grdView.Rows(vidx).Selected = True
            Dim msg As String = cerr & "で、主キーにDEFAULT値が設定されていますが、" & vbCrLf & _
                                       "この設定でよろしいですか。"
            rsp = MessageBox.Show( _
                  msg, _
                  "PostgreSQL", _
                  MessageBoxButtons.OKCancel, _
                  MessageBoxIcon.Question, _
                  MessageBoxDefaultButton.Button2 _
            )
            ' The prompts default to Cancel. OK lets GetSqlDetail emit both the DEFAULT and the
            ' key; Cancel stops the whole create.
            rtn = (rsp = DialogResult.OK)

        ElseIf vclm.def.Length > 0 And vclm.unique = True Then
            Dim rsp As DialogResult
            grdView.ClearSelection()
            grdView.Rows(vidx).Selected = True
            Dim msg As String = cerr & "で、DEFAULT値が設定されていて、UNIQUEがチェックされていますが、" & vbCrLf & _
                                       "この設定でよろしいですか。"
            rsp = MessageBox.Show( _
                  msg, _
                  "PostgreSQL", _
                  MessageBoxButtons.OKCancel, _
                  MessageBoxIcon.Question, _
                  MessageBoxDefaultButton.Button2 _
            )
            rtn = (rsp = DialogResult.OK)

        ElseIf _
        (ctyp = TYP_DEC Or ctyp = TYP_NUM) AndAlso dsiz.Length = 0 Then
            ' char may be left without a size, unlike varchar. This branch leaves the selection
            ' unchanged.
            rtn = False
            CC.ShowMsg(cerr & "のサイズを入力してください。", "EXC")

        End If

        CheckSColumn = rtn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   作成テーブル名のチェックをする
    '* 戻値：   True  ： 問題なし
    '*          False ： 問題あり
    '* 引数：   table ： チェックするテーブル名
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function CheckTxtTable( _
    ByVal table As String) As Boolean

        Dim rtn As Boolean = True

        ' Both failures jump to EXT with False. ExistTableInDb shows its own message, so only the
        ' empty-name case shows one here.
        If table.Length = 0 Then
            CC.ShowMsg("作成テーブル名を入力してください。", "EXC")
            txtTable.Focus()
            rtn = False
            GoTo EXT

        ElseIf ExistTableInDb(table) = True Then
            txtTable.Focus()
            rtn = False
            GoTo EXT

        End If

EXT:
        CheckTxtTable = rtn

    End Function

    Private Function ExistSameColumn( _
    ByVal lstColumn As List(Of SColumn), _
    ByVal clmname As String) As Boolean

        Dim rtn As Boolean = False

        Dim i As Integer
        For i = 0 To lstColumn.Count - 1
            ' Names are compared case-insensitively through ToLower, so ID and id count as the
            ' same column; the scan stops at the first match.
            If clmname.ToLower = lstColumn(i).clmname.ToLower Then
                rtn = True
                Exit For
            End If
        Next i

        ExistSameColumn = rtn

    End Function


    '*----------------------------------------------------------------------
    '* 機能：   PostgreSQL上に存在するテーブル名かどうかチェックする
    '* 戻値：   True  ： PostgreSQL上にテーブルが存在する
    '*          False ： PostgreSQL上にテーブルは存在しない
    '* 引数：   table ： チェックするテーブル名
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function ExistTableInDb( _
    ByVal table As String) As Boolean

        Dim result As Boolean = False

        Try

            ' Names from CC.GetTableList are compared case-insensitively, and Exit Try leaves at
            ' the first match with True.
            Dim tables As List(Of String) = CC.GetTableList()

            Dim i As Integer
            For i = 0 To tables.Count - 1
                If tables(i).ToLower() = table.ToLower() Then
                    CC.ShowMsg("[" & table & "] は作成済みです。", "EXC")
                    result = True
                    Exit Try
                End If
            Next i

        Catch ex As Exception
            ' Any exception counts as existing, so no create is attempted when the table list
            ' cannot be read.
            result = True
            CC.ShowMsg(ex.Message, "EXC")

        End Try

        ExistTableInDb = result

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   DataGridViewから"SColumn"構造体リストを取得する
    '* 戻値：   SColumn構造体リスト
    '* 引数：   なし
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function GetLstColumn() As List(Of SColumn)

        ' An empty list is the failure signal to btnCreate_Click, and every error path below
        ' clears the list before returning.
        Dim lstColumn As New List(Of SColumn)

        Try

            Dim clmname As String
            Dim i As Integer

            ' Every grid row is read, including the placeholder. Rows whose name is empty after
            ' CC.NullCheck and CC.RemoveSpace are skipped, so blank rows never reach the SQL.
            For i = 0 To grdView.Rows.Count - 1
                Dim row As DataGridViewRow = grdView.Rows(i)
                clmname = CC.RemoveSpace(CC.NullCheck(row.Cells(CLM_NAM).Value))
                If clmname.Length > 0 Then
                    ' The duplicate test runs against rows already accepted, so the second
                    ' occurrence of a name is the one reported.
                    If Not ExistSameColumn(lstColumn, clmname) Then
                        Dim clmcol As SColumn
                        clmcol.clmname = clmname
                        clmcol.clmtype = CC.NullCheck(row.Cells(CLM_TYP).Value)
                        ' Convert.ToBoolean returns False for Nothing, so a checkbox cell that was
                        ' never touched reads as unchecked.
                        clmcol.pkey = Convert.ToBoolean(row.Cells(CLM_PKY).Value)
                        clmcol.dsize = CC.NullCheck(row.Cells(CLM_SIZ).Value).Trim()
                        clmcol.notnull = Convert.ToBoolean(row.Cells(CLM_NNL).Value)
                        clmcol.unique = Convert.ToBoolean(row.Cells(CLM_UNQ).Value)
                        clmcol.def = CC.NullCheck(row.Cells(CLM_DEF).Value).Trim()
                        clmcol.check = CC.NullCheck(row.Cells(CLM_CHK).Value).Trim()

                        ' The row index i lets CheckSColumn select the failing row.
                        If CheckSColumn(i, clmcol) = False Then
                            lstColumn.Clear()
                            GetLstColumn = lstColumn
                            Exit Function
                        End If

                        lstColumn.Add(clmcol)
                    Else
                        lstColumn.Clear()
                        CC.ShowMsg("複数個の[" & clmname & "]列が存在します。", "EXC")
                        GetLstColumn = lstColumn
                        Exit Function
                    End If
                End If
            Next i

            If lstColumn.Count = 0 Then
                CC.ShowMsg("カラム設定に有効なデータがありません。", "EXC")
            End If

        Catch ex As Exception
            CC.ShowMsg(ex.Message, "EXC")
            lstColumn.Clear()

        End Try

        GetLstColumn = lstColumn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   テーブル作成用のSQL文を取得する
    '* 戻値：   テーブル作成用SQL文(String)
    '* 引数：   lstColumn ： SColumn構造体リスト
    '*          table     ： テーブル名
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function GetSql( _
    ByVal lstColumn As List(Of SColumn), _
    ByVal table As String) As String

        ' Columns are joined with commas, and the trailing comma is cut off before the key clause.
        ' An id integer key plus a name varchar of size 20 with NOT NULL give CREATE TABLE t (id
        ' integer,name varchar(20) NOT NULL, PRIMARY KEY(id)). Names go in as typed.
        Dim rtn As String = "CREATE TABLE " & table & " ("
        ' GetSqlDetail fills this with primary key column names, in grid order, for one
        ' table-level PRIMARY KEY clause.
        Dim lst As New List(Of String)
        Dim cnt As Integer = 0

        Dim i As Integer
        For i = 0 To lstColumn.Count - 1
            Try
                Dim clmcol As SColumn = lstColumn(i)

                rtn += GetSqlDetail(clmcol, lst) & ","
                ' cnt counts the columns actually appended. When it stays 0 the result is an empty
                ' string, which btnCreate_Click treats as a stop.
                cnt += 1

            Catch
            End Try

        Next i

        If cnt > 0 Then
            rtn = rtn.Substring(0, rtn.Length - 1)
            ' GetSqlPKey is called only with a non-empty list.
            If lst.Count > 0 Then
                rtn += GetSqlPKey(lst) & ")"
            Else
                rtn += ")"
            End If
        Else
            rtn = String.Empty
        End If

        GetSql = rtn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   "SColumn"構造体の要素から、テーブル作成用のSQL文の一部を取得する
    '* 戻値：   テーブル作成用SQL文の一部(String)
    '* 引数：   vclm  ： SColumn構造体
    '*          lstPK ： 複数主キー用の、一時的な文字列リスト
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function GetSqlDetail( _
    ByVal vclm As SColumn, _
    ByRef lstPK As List(Of String)) As String

        ' The order of the appends below fixes the clause order: name, type, size, DEFAULT, NOT
        ' NULL, UNIQUE, check. Size text goes in unchanged, so a numeric size of 10,2 yields
        ' numeric(10,2).
        Dim rtn As String = vclm.clmname & " " & vclm.clmtype

        '　１．サイズの設定
        If vclm.dsize.Length > 0 Then
            rtn += "(" & vclm.dsize & ")"
        End If

        '　２．DEFAULT、NOT NULLの設定
        If vclm.pkey Then
            ' Keys are not marked on the column itself. lstPK is shared ByRef across GetSql's
            ' calls and gathers them for a single table-level clause, which also covers composite
            ' keys.
            lstPK.Add(vclm.clmname)
        End If

        ' A primary key keeps its DEFAULT too, once CheckSColumn's prompt was accepted.
        If vclm.def.Length > 0 Then
            rtn += " DEFAULT "
            ' integer and numeric defaults go in unquoted. Every other type gets a quoted literal
            ' with single quotes doubled, so it's becomes 'it''s'.
            Select Case vclm.clmtype
                Case TYP_INT, TYP_NUM
                    rtn += vclm.def
                Case Else
                    rtn += "'" & vclm.def.Replace("'", "''") & "'"
            End Select
        End If

        ' NOT NULL and UNIQUE are left out for key columns, whose PRIMARY KEY constraint already
        ' implies both.
        If Not vclm.pkey Then

            If vclm.notnull Then
                rtn += " NOT NULL"
            End If

            If vclm.unique Then
                rtn += " UNIQUE"
            End If

        End If

        '　３．チェックの設定
        If vclm.check.Length > 0 Then
            ' The check text is inserted as typed: age > 0 gives check(age > 0).
            rtn += " check(" & vclm.check & ")"
        End If

        GetSqlDetail = rtn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   複数主キー用のSQL文の一部を取得する
    '* 戻値：   複数主キー用SQL文の一部(String)
    '* 引数：   lstPK ： 複数主キー用の、一時的な文字列リスト
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function GetSqlPKey( _
    ByVal lstPK As List(Of String)) As String

        ' For lstPK a and b the loop builds ", PRIMARY KEY(a,b," and the last comma is replaced by
        ' ")", giving ", PRIMARY KEY(a,b)". GetSql then adds the table's closing parenthesis.
        Dim rtn As String = ", PRIMARY KEY("
        Dim i As Integer

        For i = 0 To lstPK.Count - 1
            rtn += lstPK(i) & ","
        Next i

        rtn = rtn.Substring(0, rtn.Length - 1) & ")"
        GetSqlPKey = rtn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   decimal型、num型の、"Size"が適切かどうかチェックする
    '* 戻値：   True  ： 適切
    '*          False ： 不適切
    '* 引数：   sizeval　： デリミタ","で区切られた文字列
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function IsProperDecimal( _
    ByVal sizeval As String) As Boolean

        Dim rtn As Boolean = True
        ' One part is a precision alone and fails when it is "0" or CC.IsDigit rejects it. Two
        ' parts are precision and scale, and the precision must be strictly larger: "10,2" passes,
        ' while "5,5" and "2,10" fail. Three or more parts, such as "1,2,3", fail.
        Dim strs As String() = sizeval.Split(","c)

        If strs.Length = 1 Then
            If CC.IsDigit(strs(0).Trim()) = False OrElse _
               strs(0).Trim() = "0" Then
                rtn = False
            End If

        ElseIf strs.Length = 2 Then
            If CC.IsDigit(strs(0).Trim()) = False OrElse _
               CC.IsDigit(strs(1).Trim()) = False Then
                rtn = False
            ElseIf Integer.Parse(strs(0)) <= Integer.Parse(strs(1)) Then
                rtn = False
            End If

        Else
            rtn = False

        End If

        IsProperDecimal = rtn

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   テーブル定義用("Size")に関するチェックを行う
    '* 戻値：   なし
    '* 引数：   ridx ： 行index
    '*          e　　： DataGridViewCellValidatingEventArgs
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub CheckDgvClmSize( _
    ByVal ridx As Integer, _
    ByVal e As DataGridViewCellValidatingEventArgs)

        Dim row As DataGridViewRow = grdView.Rows(ridx)
        Dim siz As String = CC.NullCheck(e.FormattedValue).Trim()
        ' An empty size passes here, and CheckSColumn checks it later at create time. The row is
        ' read only for its type, which decides the rule.
        If siz.Length = 0 Then Exit Sub

        Dim ctyp As String = CC.NullCheck(row.Cells(CLM_TYP).Value)
        Select Case ctyp

            ' char and varchar need a positive integer, and "0" is rejected explicitly.
            Case TYP_CHR, TYP_VCH
                Dim err As Boolean = False

                If CC.IsDigit(siz) = False Then
                    err = True
                ElseIf siz = "0" Then
                    err = True
                End If

                If err = True Then
                    CC.ShowMsg("[Size]は正の整数で入力してください。", "EXC")
                    ' Setting e.Cancel keeps focus in the size cell until the value passes.
                    e.Cancel = True
                End If

            ' A timestamp size must be a single digit: "6" passes, while "10" fails on its length.
            Case TYP_TST
                Dim err As Boolean = False

                If CC.IsDigit(siz) = False Then
                    err = True
                ElseIf siz.Length > 1 Then
                    err = True
                End If

                If err = True Then
                    CC.ShowMsg("[Size]は1桁の整数で入力してください。", "EXC")
                    e.Cancel = True
                End If

            Case TYP_DEC
                If IsProperDecimal(siz) = False Then
                    CC.ShowMsg(ERR_MSG_DEC, "EXC")
                    e.Cancel = True
                End If

            Case TYP_NUM
                If IsProperDecimal(siz) = False Then
                    CC.ShowMsg(ERR_MSG_NUM, "EXC")
                    e.Cancel = True
                End If

        End Select

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   画面表示を全てクリアーする
    '* 戻値：   なし
    '* 引数：   なし
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub ClearForm()

        ' Only the grid is emptied; txtTable keeps its text and receives focus.
        grdView.Rows.Clear()
        txtTable.Focus()

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   テーブルを作成する
    '* 戻値：   True  ： 作成した
    '*          False ： 作成できなかった
    '* 引数：   sql　：　作成用SQL文
    '* 備考：
    '*----------------------------------------------------------------------
    Private Function CreateTable(ByVal sql As String) As Boolean

        ' The Using blocks dispose the command and connection even when ExecuteNonQuery throws.
        ' The function then returns False, its default, after the exception message is shown.
        Try
            Using conn As New NpgsqlConnection(_cnst)
                conn.Open()
                Using cmd As NpgsqlCommand = New NpgsqlCommand(sql, conn)
                    cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using

            CC.ShowMsg("OK", "INF")
            ' True only after the statement ran, which lets btnCreate_Click clear the grid.
            CreateTable = True

        Catch ex As Exception
            CC.ShowMsg(ex.Message, "EXC")

        End Try

    End Function

    '*----------------------------------------------------------------------
    '* 機能：   上下ボタンの利用可非を設定する
    '* 戻値：   なし
    '* 引数：   idx　：　indexNo
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub EnableBtnUpDown(ByVal idx As Integer)

        ' Valid data rows are 0 to Count - 2. With Count 4, idx 0 enables down and delete, idx 2
        ' disables down, and idx 3 (the placeholder) or -1 disables all three.
        If idx = 0 Then
            btnUp.Enabled = False
            ' With Count 2 the first row is the only data row, so it cannot move down.
            If grdView.Rows.Count <= 2 Then
                btnDown.Enabled = False
            Else
                btnDown.Enabled = True
            End If
            btnDelete.Enabled = True

        ElseIf idx < 0 OrElse idx > grdView.Rows.Count - 2 Then
            btnUp.Enabled = False
            btnDown.Enabled = False
            btnDelete.Enabled = False

        ElseIf idx = grdView.Rows.Count - 2 Then
            btnUp.Enabled = True
            btnDown.Enabled = False
            btnDelete.Enabled = True

        Else
            btnUp.Enabled = True
            btnDown.Enabled = True
            btnDelete.Enabled = True

        End If

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   フォームを初期化する
    '* 戻値：   なし
    '* 引数：   なし
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub InitializeForm()

        ' lblTest stays hidden, although btnCreate_Click still writes the SQL into it.
        lblTest.Visible = False
        EnableBtnUpDown(-1)

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   DataGridViewの、"Type"列に属するComboBox列に、"Type"を設定する
    '* 戻値：   なし
    '* 引数：   vcell　：　"Type"列に属するComboBox列(DataGridViewComboBoxCell)
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub SetItems2DgvComboTypeCell( _
    ByVal vcell As DataGridViewCell)

        ' CType throws InvalidCastException if the cell is not a combo cell; the caller passes the
        ' CLM_TYP cell.
        Dim ccmb As DataGridViewComboBoxCell = CType(vcell, DataGridViewComboBoxCell)

        ' The list is filled afresh, because ↑ and ↓ raise RowsAdded for a row that has it already.
        ccmb.Items.Clear()
        Dim i As Integer
        For i = 0 To TYPCOL.Length - 1
            ccmb.Items.Add(TYPCOL(i))
        Next i

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   DataGridViewの、"Size"列のプロパティ設定を行う
    '* 戻値：   なし
    '* 引数：   ridx - 行index
    '*          vtype - 型名
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub SetDgvColumn( _
    ByVal ridx As Integer, _
    ByVal vtype As String)

        Dim row As DataGridViewRow = grdView.Rows(ridx)

        ' Types that take a size get an editable size cell. All others make it read-only and clear
        ' it, so switching a row from varchar(20) to integer drops the 20 and GetSqlDetail adds no
        ' size.
        Select Case vtype
            Case TYP_CHR, TYP_DEC, TYP_NUM, TYP_TST, TYP_VCH
                row.Cells(CLM_SIZ).ReadOnly = False
                row.Cells(CLM_SIZ).Style.BackColor = CC.COL_WIN

            Case Else
                row.Cells(CLM_SIZ).ReadOnly = True
                row.Cells(CLM_SIZ).Style.BackColor = CC.COL_CTR
                row.Cells(CLM_SIZ).Value = String.Empty

        End Select

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   DataGridViewComboBoxColumnの中身が変更された時に発生するイベント
    '* 戻値：   なし
    '* 引数：   sender ： イベント発生元のオブジェクト
    '*          e      ： DataGridViewEditingControlShowingEventArgs
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub grdView_EditCtrlShow( _
    ByVal sender As Object, _
    ByVal e As DataGridViewEditingControlShowingEventArgs) _
    Handles grdView.EditingControlShowing

        If Not TypeOf e.Control Is DataGridViewComboBoxEditingControl Then Exit Sub
        ' Only the type column's combo is hooked.
        If grdView.CurrentCell.OwningColumn.Name <> CLM_TYP Then Exit Sub

        ' The grid reuses its editing control across cells, so the handler added here is removed
        ' in grdView_CellEndEdit. Otherwise each edit would add another subscription, and
        ' dgvCbx_SIChanged would run several times per change.
        _editctrl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
        _gridRI = grdView.CurrentCellAddress.Y
        AddHandler _editctrl.SelectedIndexChanged, AddressOf dgvCbx_SIChanged

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   DataGridView編集終了時に発生するイベント
    '* 戻値：   なし
    '* 引数：   sender ： イベント発生元のオブジェクト
    '*          e      ： DataGridViewCellEventArgs
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub grdView_CellEndEdit( _
    ByVal sender As Object, _
    ByVal e As DataGridViewCellEventArgs) _
    Handles grdView.CellEndEdit

        ' Nothing here means the edit was not on the type column, so there is no handler to
        ' remove.
        If _editctrl Is Nothing Then Exit Sub

        RemoveHandler _editctrl.SelectedIndexChanged, AddressOf dgvCbx_SIChanged
        _editctrl = Nothing

    End Sub

    '*----------------------------------------------------------------------
    '* 機能：   DataGridViewComboBoxColumnの中身が変更 → 選択項目変更された時に発生するイベント
    '* 戻値：   なし
    '* 引数：   sender ： イベント発生元のオブジェクト
    '*          e      ： EventArgs
    '* 備考：
    '*----------------------------------------------------------------------
    Private Sub dgvCbx_SIChanged( _
    ByVal sender As Object, _
    ByVal e As EventArgs)

        Dim cbxCtrl As DataGridViewComboBoxEditingControl = _
                       DirectCast(sender, DataGridViewComboBoxEditingControl)
        ' Runs on each selection in the open list, before the cell value is committed, so the size
        ' cell is unlocked or cleared as soon as a type is picked.
        SetDgvColumn(_gridRI, cbxCtrl.SelectedItem.ToString())

    End Sub

#End Region

End Class
