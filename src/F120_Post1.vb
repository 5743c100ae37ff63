' Lets the user pick a source, either a table in an Access file or a sheet in an Excel file, and a
' destination table name, then copies the source into table TF120 of a work Access file at
' CC.AccessOP before opening F121_Post2. The radio-button handlers enable one source path at a
' time, and writing a path into a text box fires TB_TextChanged, which reloads the table or sheet
' list through CheckMdb or CheckXls. ToNextForm checks the choices, copies the data, records the
' choices in CC fields and My.Settings, then clears _toMenu and closes the form. Form_Closing
' reads _toMenu to open either the next form or F050_Menu. On load, InitializeForm restores the
' earlier choices from the CC fields when CC.Form120 equals EF120.Frm121, and otherwise from the
' saved radio settings.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb

Public Class F120_Post1

#Region "【 共通領域 】"

    ''' <summary>
    ''' Used as the dialog's starting folder when the saved folder setting no longer exists.
    ''' </summary>
    Private Const DEF_FLD As String = "C:\"    'デフォルトフォルダ

    Private _cnst As String = My.Settings.CnSt   'PostgreSQL接続文字列（データベース名を含まない）

    ''' <summary>
    ''' Read by Form_Closing. It starts True, so any close that does not come through ToNextForm,
    ''' including the window's close box, goes back to the menu and deletes the work file.
    ''' </summary>
    Private _toMenu As Boolean = True        'True:メニューへ戻る Fasle:次画面へ進む

#End Region


#Region "【 イベント処理 】"

    ' 戻るボタンクリック時の処理
    '
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ' Set before Close because Form_Closing decides where to go from this flag.
        _toMenu = True
        Me.Close()
    End Sub

    ' Accessファイル参照ボタンクリック時の処理
    '
    Private Sub btnMdbFrom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMdbFrom.Click
        ' Clearing fires TB_TextChanged, so CheckMdb empties the table list at once. If the dialog
        ' is then cancelled, the box and the list both stay empty.
        txtMdbFrom.Clear()
        Dim folder As String = My.Settings.F120AccessFrom
        If Directory.Exists(folder) Then
            OpenDlg.InitialDirectory = folder
        Else
            OpenDlg.InitialDirectory = DEF_FLD
        End If
        OpenDlg.FileName = String.Empty
        OpenDlg.Filter = CC.FilterAc
        OpenDlg.Title = "Accessファイルを取得する"
        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim mdbName As String = OpenDlg.FileName
            txtMdbFrom.Text = mdbName
            Try
                ' Only the folder is remembered, so the next browse starts there. A failure to
                ' save is ignored and the chosen file is still used.
                My.Settings.F120AccessFrom = Path.GetDirectoryName(mdbName)
                My.Settings.Save()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ' 次へボタンクリック時の処理
    '
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Call ToNextForm()
    End Sub

    ' Excelファイル参照ボタンクリック時の処理
    '
    Private Sub btnXlsFrom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnXlsFrom.Click
        ' Clearing fires TB_TextChanged, so CheckXls empties the sheet list before a new file is
        ' chosen.
        txtXlsFrom.Clear()
        Dim folder As String = My.Settings.F120ExcelFrom
        If Directory.Exists(folder) Then
            OpenDlg.InitialDirectory = folder
        Else
            OpenDlg.InitialDirectory = DEF_FLD
        End If
        OpenDlg.FileName = String.Empty
        OpenDlg.Filter = CC.FilterEx
        OpenDlg.Title = "Excelファイルを取得する"
        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim xlsName As String = OpenDlg.FileName
            txtXlsFrom.Text = xlsName
            Try
                ' Remembers the folder for the next browse. Save errors are swallowed.
                My.Settings.F120ExcelFrom = Path.GetDirectoryName(xlsName)
                My.Settings.Save()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ' 閉じる処理
    '
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close. The next form is created and shown from here, so any path that
        ' closes this form must set _toMenu first.
        Dim form As Form
        If _toMenu Then
            Call CC.DeleteAccessOP()    'Accessワークファイルの削除
            form = New F050_Menu
        Else
            form = New F121_Post2
        End If
        form.Show()
    End Sub

    ' ロード処理
    '
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' CC.SetForm runs first, before InitializeForm sets up the controls and restores state.
        Call CC.SetForm(Me)
        Call InitializeForm()
    End Sub

    ' ラジオボタン（mdbファイル OR Excelファイル）選択時の処理
    '
    Private Sub RdoFileFrom_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoAccessFrom.CheckedChanged, rdoExcelFrom.CheckedChanged
        ' Both radios in a pair share this handler. Switching fires it once for the one that was
        ' unchecked and once for the one that was checked.
        Dim rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not rdo.Checked Then
            ' The radio that was just unchecked only loses its highlight. All control changes are
            ' made in the branch for the radio that became checked.
            rdo.BackColor = CC.COL_SCB
            Exit Sub
        Else
            rdo.BackColor = CC.COL_YLW
            '------------------------------------------------------------
            If rdo Is rdoAccessFrom Then
                cbxMdbTableFrom.Enabled = True
                cbxMdbTableFrom.BackColor = CC.COL_WIN
                ' Emptying the Excel path fires CheckXls, which clears the sheet list and focuses
                ' btnXlsFrom. That is why btnXlsFrom is disabled and the focus moved to btnMdbFrom
                ' only afterwards.
                txtXlsFrom.Text = String.Empty
                txtXlsFrom.BackColor = CC.COL_SCB
                cbxXlsSheetFrom.Items.Clear()
                cbxXlsSheetFrom.Enabled = False
                cbxXlsSheetFrom.BackColor = CC.COL_CTR
                txtMdbFrom.BackColor = CC.COL_CTR
                btnXlsFrom.Enabled = False
                btnMdbFrom.Enabled = True
                btnMdbFrom.Focus()
                ' Saved so that InitializeForm picks the same source type on a later fresh load.
                My.Settings.F120RdoExcelFrom = False
                My.Settings.Save()
            Else
                ' Emptying the Access path fires CheckMdb, which clears the table list. The later
                ' Focus call overrides the focus that CheckMdb sets.
                txtMdbFrom.Text = String.Empty
                txtMdbFrom.BackColor = CC.COL_SCB
                cbxMdbTableFrom.Items.Clear()
                cbxMdbTableFrom.Enabled = False
                cbxMdbTableFrom.BackColor = CC.COL_CTR
                cbxXlsSheetFrom.Enabled = True
                cbxXlsSheetFrom.BackColor = CC.COL_WIN
                txtXlsFrom.BackColor = CC.COL_CTR
                btnMdbFrom.Enabled = False
                btnXlsFrom.Enabled = True
                btnXlsFrom.Focus()
                My.Settings.F120RdoExcelFrom = True
                My.Settings.Save()
            End If
            '------------------------------------------------------------
        End If
    End Sub

    ' ラジオボタン（既存テーブル OR 新規テーブル）選択時の処理
    '
    Private Sub RdoToDBTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoToDBTableNew.CheckedChanged, rdoToDBTableOld.CheckedChanged
        Dim rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not rdo.Checked Then
            rdo.BackColor = CC.COL_SCB
            Exit Sub
        Else
            rdo.BackColor = CC.COL_YLW
            '------------------------------------------------------------
            If rdo Is rdoToDBTableOld Then
                With cbxToDBTable
                    .Enabled = True
                    .BackColor = CC.COL_WIN
                End With
                With txtToDBTable
                    .Text = String.Empty
                    .BackColor = CC.COL_CTR
                    .Enabled = False
                End With
                My.Settings.F120RdoToOld = True
                My.Settings.Save()
            Else
                With cbxToDBTable
                    ' Clears any existing-table selection so that only the typed name stays in
                    ' use.
                    .SelectedIndex = -1
                    .BackColor = CC.COL_CTR
                    .Enabled = False
                End With
                With txtToDBTable
                    .Enabled = True
                    .BackColor = CC.COL_WIN
                    .Text = String.Empty
                    .Focus()
                End With
                My.Settings.F120RdoToOld = False
                My.Settings.Save()
            End If
            '------------------------------------------------------------
        End If
    End Sub

    ' テキストボックス on Enter の処理
    '
    Private Sub TB_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtXlsFrom.Enter, txtMdbFrom.Enter
        ' The path boxes are never edited by hand. Focus is sent to whichever browse button is
        ' enabled, so a path arrives only through the file dialog.
        If btnMdbFrom.Enabled Then
            btnMdbFrom.Focus()
        Else
            btnXlsFrom.Focus()
        End If
    End Sub

    ' テキストボックス（転記先テーブル名）on Enter の処理
    '
    Private Sub txtToDBTable_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtToDBTable.Enter
        txtToDBTable.SelectAll()
    End Sub

    ' テキストボックス（転記先テーブル名）on KeyDown の処理
    '
    Private Sub txtToDBTable_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtToDBTable.KeyDown
        ' Enter only moves focus to the Next button. It does not start the transfer.
        If e.KeyCode = Keys.Enter Then
            '--- Enterキーが押されたとき
            btnNext.Focus()
        End If
    End Sub

    ' テキストボックス on TextChanged の処理
    '
    Private Sub TB_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtXlsFrom.TextChanged, txtMdbFrom.TextChanged
        ' Any change to a path, including clearing it, rebuilds the matching list.
        If sender Is txtMdbFrom Then
            Call CheckMdb()
        Else
            Call CheckXls()
        End If
    End Sub

#End Region


#Region "【 private 関数 】"

    ' Accessファイル内のテーブルリストを表示する
    '
    Private Sub CheckMdb()
        ' The list is emptied first, so an empty or missing path, or a failed open, leaves no
        ' stale table names behind.
        cbxMdbTableFrom.Items.Clear()
        Dim connection As OleDbConnection
        Dim mdbName As String = txtMdbFrom.Text
        If mdbName = String.Empty Then
            btnMdbFrom.Focus()
            Exit Sub
        End If
        If Not File.Exists(mdbName) Then
            CC.ShowMsg("このファイルは存在しません。", "EXC")
            btnMdbFrom.Focus()
            Exit Sub
        End If
        '------------------------------------------------------------
        connection = New OleDbConnection(CC.PreCnStAc & mdbName)
        Try
            connection.Open()
        Catch ex As Exception
            connection = Nothing
            Me.Cursor = Cursors.Arrow
            Dim msg As String = "Accessファイルを開くことができません。" & vbCrLf & _
                                ex.Message
            CC.ShowMsg(msg, "EXC")
            btnMdbFrom.Focus()
            Exit Sub
        End Try
        '------------------------------------------------------------
        Dim dt As DataTable
        Dim dr As DataRow
        Try
            ' The fourth OLE DB restriction is TABLE_TYPE. Asking for "TABLE" leaves out views and
            ' system tables, so only user tables are listed.
            dt = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For Each dr In dt.Rows
                cbxMdbTableFrom.Items.Add(CType(dr("TABLE_NAME"), String))
            Next
            dt = Nothing
        Catch ex As Exception
            CC.ShowMsg(ex.Message, "EXC")
        Finally
            ' The Finally block closes the connection whether the listing succeeds or fails.
            connection.Close()
            connection = Nothing
        End Try
    End Sub

    ' Excelファイル内のシートリストを表示する
    '
    Private Sub CheckXls()
        cbxXlsSheetFrom.Items.Clear()
        Dim connection As OleDbConnection
        Dim xlsName As String = txtXlsFrom.Text
        If xlsName.Length = 0 Then
            btnXlsFrom.Focus()
            Exit Sub
        End If
        If Not File.Exists(xlsName) Then
            CC.ShowMsg("このxlsファイルは存在しません。", "EXC")
            ' Unlike CheckMdb, a missing Excel file also clears the path box. That fires this
            ' method again, which then stops at the empty-path check.
            txtXlsFrom.Clear()
            btnXlsFrom.Focus()
            Exit Sub
        End If
        '------------------------------------------------------------
        connection = New OleDbConnection(CC.PreCnStEx & xlsName)
        Try
            connection.Open()
        Catch ex As Exception
            connection = Nothing
            Me.Cursor = Cursors.Arrow
            Dim msg As String = "xlsファイルに問題があります。" & vbCrLf & _
                                ex.Message
            CC.ShowMsg(msg, "EXC")
            btnXlsFrom.Focus()
            Exit Sub
        End Try
        '------------------------------------------------------------
        Dim dt As DataTable
        Dim dr As DataRow
        Dim sheet As String
        Try
            ' For an Excel file, sheets and named ranges both come back as TABLE. That is why the
            ' names are filtered by their "$" form below.
            dt = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For Each dr In dt.Rows
                ' Column 2 of the schema table is TABLE_NAME.
                sheet = dr(2).ToString.Trim                                         ' 全てのシートをリストに表示する（ttl）
                ' Only names ending in "$" are listed, with the "$" removed. ToNextForm adds it
                ' back: "Sheet1$" is listed as "Sheet1" and queried as [Sheet1$]. A name with a
                ' space or sign comes quoted: "'My Sheet$'" is listed as "My Sheet".
                If sheet.Substring(sheet.Length - 1, 1) = "$" Then                  ' $で終わるもの（sheet）
                    sheet = sheet.Substring(0, sheet.Length - 1)
                    cbxXlsSheetFrom.Items.Add(sheet)
                ElseIf sheet.Substring(0, 1) = "'" And sheet.EndsWith("$'") Then
                    ' For "'My Sheet$'" the length is 11. Substring(1, 8) drops the leading quote
                    ' and the trailing "$'".
                    sheet = sheet.Substring(1, sheet.Length - 3)
                    cbxXlsSheetFrom.Items.Add(sheet)
                End If
            Next
            dt = Nothing
        Catch ex As Exception
            CC.ShowMsg(ex.Message, "EXC")
        Finally
            connection.Close()
            connection = Nothing
        End Try
    End Sub

    ' 転記先テーブル名コンボボックスにデータをセットする
    '
    Private Sub FillCbxToDBTable()
        cbxToDBTable.Items.Clear()
        ' The same list is searched in ToNextForm to reject a new-table name that already exists.
        Dim tlist As List(Of String) = CC.GetTableList()
        If 0 < tlist.Count Then
            For i As Integer = 0 To tlist.Count - 1
                cbxToDBTable.Items.Add(tlist(i))
            Next
        End If
    End Sub

    ' フォームの初期設定処理
    '
    Private Sub InitializeForm()
        lblToDb.Text = My.Settings.F000DbName
        Call FillCbxToDBTable()                   'テーブル名リストのフィルアップ（コンボボックス）
        '-----------------------------------------------------------------------
        If CC.Form120 = EF120.Frm121 Then        '「データ転記2」から「データ転記1」にバックしたとき加工するデータ
            If CC.StateNew Then             '＜転記先テーブル＞
                rdoToDBTableNew.Checked = True
                txtToDBTable.Text = CC.ToTable120
            Else
                rdoToDBTableOld.Checked = True
                Try
                    ' The existing table is restored by its position in the list, not by its name.
                    ' An index outside the list throws, and the error is ignored, leaving nothing
                    ' selected.
                    cbxToDBTable.SelectedIndex = My.Settings.F120ToCbxSI
                Catch ex As Exception
                End Try
            End If
            '---------------------------------------------------------------------
            If CC.DBOrig120 = DBase.Access Then         '＜転記元データベース/テーブル/シート＞
                ' The radio is checked first so that its handler enables the combo box. Setting
                ' the path next fires CheckMdb, which fills the table list. Only after that can
                ' the saved index select an item.
                rdoAccessFrom.Checked = True
                txtMdbFrom.Text = CC.FromFile120
                Try
                    cbxMdbTableFrom.SelectedIndex = My.Settings.F120FromCbxSI
                Catch ex As Exception
                End Try
            ElseIf CC.DBOrig120 = DBase.Excel Then
                ' Same order as the Access case: radio, then path (which fills the sheet list
                ' through CheckXls), then the saved index.
                rdoExcelFrom.Checked = True
                txtXlsFrom.Text = CC.FromFile120
                Try
                    cbxXlsSheetFrom.SelectedIndex = My.Settings.F120FromCbxSI
                Catch ex As Exception
                End Try
            End If
        Else                                    'remember（Lastの状態）
            ' A fresh entry restores only the two radio choices. Paths and selections start empty.
            If My.Settings.F120RdoExcelFrom Then
                rdoExcelFrom.Checked = True
            Else
                rdoAccessFrom.Checked = True
            End If
            If My.Settings.F120RdoToOld Then
                rdoToDBTableOld.Checked = True
            Else
                rdoToDBTableNew.Checked = True
            End If
        End If
        '--------------------------------------------------------------------
    End Sub

    ' Accessワークファイルのセット
    '
    Private Sub SetAccessOPFile()
        ' The first use writes the embedded MdbOP bytes out as the work file. Later uses drop
        ' TF120 instead, because SELECT ... INTO fails when the target table already exists. A
        ' failed DROP, such as when the table is missing, is ignored.
        If Not File.Exists(CC.AccessOP) Then
            Dim b() As Byte = My.Resources.MdbOP
            File.WriteAllBytes(CC.AccessOP, b)
        Else
            Using connection As New OleDbConnection(CC.PreCnStAc & CC.AccessOP)
                connection.Open()
                Dim cmd As New OleDbCommand("DROP TABLE TF120", connection)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                connection.Close()
            End Using
        End If
    End Sub

    ' 「データ転記－②」フォームへの変換処理
    '
    Private Sub ToNextForm()
        '-----------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        Dim flgTable As Boolean = False
        Dim tablist As List(Of String)
        Dim i As Integer

        '-----------------------------------------------------------------------
        ' データベース転記先テーブル名２種＝新規テーブル/既存テーブル＞
        '-----------------------------------------------------------------------
        If rdoToDBTableOld.Checked Then
            ' The combo's Text is used, so an empty selection is caught as a zero-length name.
            CC.ToTable120 = cbxToDBTable.Text
            If CC.ToTable120.Length = 0 Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記先のテーブルを選択してください。", "EXC")
                cbxToDBTable.Focus()
                Exit Sub
            End If
            CC.StateNew = False
            ' Read back by InitializeForm when the user returns from the next form.
            My.Settings.F120ToCbxSI = cbxToDBTable.SelectedIndex
            My.Settings.Save()
        Else
            CC.ToTable120 = txtToDBTable.Text
            If CC.ToTable120.Length = 0 Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記先のテーブル名を入力してください。", "EXC")
                txtToDBTable.Focus()
                Exit Sub
            End If
            tablist = CC.GetTableList()
            For i = 0 To tablist.Count - 1
                ' The comparison ignores case: typing "sales" is rejected when "SALES" already
                ' exists.
                If tablist(i).ToUpper = CC.ToTable120.ToUpper Then
                    flgTable = True
                    Exit For
                End If
            Next
            If flgTable Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記先のテーブルは既に存在します。", "EXC")
                txtToDBTable.Focus()
                Exit Sub
            End If
            CC.StateNew = True
        End If

        '-----------------------------------------------------------------------
        ' データベース転記元ファイル名＞
        '-----------------------------------------------------------------------
        If rdoAccessFrom.Checked Then                  'Accessが選択されている場合
            ' These parts build Access SQL that runs on the source connection and creates TF120
            ' inside the work file. For table Orders it gives SELECT * INTO TF120 IN '<work path>'
            ' FROM [Orders].
            Const BD As String = "SELECT * INTO TF120 IN '"
            Const MD As String = "' FROM ["
            Const ED As String = "]"
            '------------------------------------------
            Dim mdbName As String = txtMdbFrom.Text
            Dim tableName As String = cbxMdbTableFrom.Text
            '------------------------------------------
            If mdbName = String.Empty Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のmdbファイル名を入力してください。", "EXC")
                btnMdbFrom.Focus()
                Exit Sub
            End If
            If Not File.Exists(mdbName) Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のmdbファイルは存在しません。", "EXC")
                btnMdbFrom.Focus()
                Exit Sub
            End If
            '------------------------------------------
            If tableName.Length = 0 Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のテーブルを選択してください。", "EXC")
                cbxMdbTableFrom.Focus()
                Exit Sub
            End If
            '------------------------------------------
            Call SetAccessOPFile()                                               'Accessワークファイルのセット
            '------------------------------------------
            Using connection As New OleDbConnection(CC.PreCnStAc & mdbName)
                connection.Open()
                Dim sc As String = BD & CC.AccessOP & MD & tableName & ED
                Try
                    Using cmd As New OleDbCommand     'Accessファイルよりテーブルデータをワークファイルへコピー
                        With cmd
                            .Connection = connection
                            .CommandText = sc
                            .ExecuteNonQuery()
                        End With
                    End Using
                Catch ex As Exception
                    Me.Cursor = Cursors.Arrow
                    Dim msg As String = "転記元テーブルに以下の問題があります。" & vbCrLf & vbCrLf & _
                                        "「" & ex.Message & "」"
                    CC.ShowMsg(msg, "EXC")
                    ' The form stays open because _toMenu is unchanged. Finally still closes the
                    ' connection.
                    Exit Sub
                Finally
                    connection.Close()
                End Try
            End Using
            ' The source is recorded only after the copy succeeds. InitializeForm uses these
            ' values when the user comes back.
            CC.DBOrig120 = DBase.Access
            CC.FromFile120 = mdbName
            My.Settings.F120FromCbxSI = cbxMdbTableFrom.SelectedIndex
            My.Settings.Save()
        ElseIf rdoExcelFrom.Checked Then                'Excelが選択されている場合
            Dim xlsName As String = txtXlsFrom.Text
            '------------------------------------------
            If xlsName.Length = 0 Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のxlsファイル名を入力してください。", "EXC")
                btnXlsFrom.Focus()
                Exit Sub
            End If
            If Not File.Exists(xlsName) Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のxlsファイルは存在しません。", "EXC")
                btnXlsFrom.Focus()
                Exit Sub
            End If
            '------------------------------------------
            Dim sheetName As String = cbxXlsSheetFrom.Text
            If sheetName.Length = 0 Then
                Me.Cursor = Cursors.Arrow
                CC.ShowMsg("転記元のシート名を選択入力してください。", "EXC")
                cbxXlsSheetFrom.Focus()
                Exit Sub
            End If
            '------------------------------------------
            Dim col As Integer
            Dim clmHed() As String
            ' The whole sheet is read into a DataTable first, only to check its column headers
            ' before anything is copied.
            Using connection As New OleDbConnection(CC.PreCnStEx & xlsName)  'Excelシート内容のチェック
                connection.Open()
                Dim dt As New DataTable
                ' The "$" removed by CheckXls is added back here. The brackets let names with
                ' spaces, such as "My Sheet", work as [My Sheet$].
                Dim da As New OleDbDataAdapter("SELECT * FROM [" & sheetName & "$]", connection)
                Try
                    da.Fill(dt)
                Catch ex As Exception
                    connection.Close()
                    Me.Cursor = Cursors.Arrow
                    CC.ShowMsg("転記元のExcelシートのテーブル形式は不適切です。" & vbCrLf & ex.Message, "EXC")
                    Exit Sub
                Finally
                    da.Dispose()
                End Try
                '--- Excel シート描画範囲の横幅と列見出しのチェック -------
                col = dt.Columns.Count
                ' One slot per column: with 3 columns the array holds indices 0 to 2. The names
                ' are kept for the NULL-replacement step below.
                ReDim clmHed(col - 1)
                For i = 0 To col - 1
                    clmHed(i) = dt.Columns(i).ColumnName
                    ' Any column with a zero-length name rejects the sheet before the work file is
                    ' touched.
                    If clmHed(i).Length = 0 Then
                        connection.Close()
                        Me.Cursor = Cursors.Arrow
                        CC.ShowMsg("転記元のExcelシートのテーブル形式は不適切です。", "EXC")
                        cbxXlsSheetFrom.Focus()
                        Exit Sub
                    End If
                Next
                '-----------------------------------------------------------------
                Call SetAccessOPFile()                                               'Accessワークファイルのセット
                '------------------------------------------
                Dim sc As String = "SELECT * INTO TF120 IN '" & CC.AccessOP & "' FROM [" & sheetName & "$]"
                Try
                    Using cmd As New OleDbCommand  'Excelシートよりテーブルデータをワークファイルへコピー
                        With cmd
                            .Connection = connection
                            .CommandText = sc
                            .ExecuteNonQuery()
                        End With
                    End Using
                Catch ex As Exception
                    Me.Cursor = Cursors.Arrow
                    Dim msg As String = "転記元のExcelシートに以下の問題があります。" & vbCrLf & vbCrLf & _
                                        "「" & ex.Message & "」"
                    CC.ShowMsg(msg, "EXC")
                    Exit Sub
                Finally
                    connection.Close()
                End Try
            End Using
            '------------------------------------------
            CC.DBOrig120 = DBase.Excel
            CC.FromFile120 = xlsName
            Using connection As New OleDbConnection(CC.PreCnStAc & CC.AccessOP)    'ワークファイルの空白NULLセット
                connection.Open()
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = connection
                    For i = 0 To col - 1
                        ' Runs once per column, so 3 columns means 3 UPDATE statements. Each one
                        ' replaces NULL with an empty string. A column whose update throws is
                        ' skipped, and the loop goes on with the next column.
                        .CommandText = "UPDATE TF120 SET [" & clmHed(i) & "] = '' WHERE [" & clmHed(i) & "] IS NULL"
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                    Next
                End With
                connection.Close()
            End Using
            '------------------------------------------
            My.Settings.F120FromCbxSI = cbxXlsSheetFrom.SelectedIndex
            My.Settings.Save()
        Else
            ' Reached only when neither source radio is checked.
            Me.Cursor = Cursors.Arrow
            CC.ShowMsg("転記元のファイル形式を選択してください。", "EXC")
            Exit Sub
        End If

        '--------------------------------------------------------------------------
        Me.Cursor = Cursors.Arrow
        ' After this, a later load of this form restores from the CC fields only if CC.Form120 has
        ' been set to EF120.Frm121 in the meantime. Otherwise it falls back to the saved radio
        ' settings.
        CC.Form120 = EF120.Frm120        '「データ転記1」へ戻っても大丈夫なように
        ' Cleared just before Close so that Form_Closing opens F121_Post2 and keeps the work file.
        _toMenu = False
        Me.Close()
    End Sub

#End Region
  
End Class
