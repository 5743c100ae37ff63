' Backs up a chosen PostgreSQL database with pg_dump into a plain .sql file, and restores one by
' running psql on such a file, each against the server in My.Settings.F000Computer. Two option
' buttons switch between a backup panel and a restore panel. Each panel has its own user, password
' and port boxes and a database list that CbxDb_DropDown refills from GetDbList whenever it opens.
' Editing those credentials empties the list, which disables that panel's action button until a
' database is chosen again. Each run places the external process between CreatePgPass and
' DeletePgPass, and tool paths, the last folder and the credentials persist in My.Settings, with
' passwords encrypted for the current Windows user.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class F140_Backup
    'デフォルトフォルダー
    Private Const DEF_FLD As String = "C:\"

#Region "イベント"

    '------------------------------------------------------
    'データベースのバックアップ
    '------------------------------------------------------
    Private Sub btnBackup_Click(sender As Object, _
                                e As System.EventArgs) Handles btnBackup.Click
        ' Only emptiness is checked here; a path that cannot be started makes p.Start throw, and
        ' the Catch below reports it.
        Dim pathDumpExe As String = txtDumpPath.Text
        Dim server As String
        Dim port As String
        Dim user As String
        Dim pass As String
        Dim fileSave As String
        Dim dirSave As String
        If pathDumpExe.Length = 0 Then
            ShowMsg("pg_dump.exeのパス を入力してください。", "EXC")
            btnDumpPath.Focus()
            Exit Sub
        End If


        If cbxDbBU.SelectedIndex < 0 Then
            ShowMsg("バックアップ対象DB を選択してください。", "EXC")
            Exit Sub
        End If


        ' The backup and restore dialogs share F140SaveFolder; if that folder does not exist, the
        ' save dialog keeps its own default.
        dirSave = My.Settings.F140SaveFolder
        SaveDlg.FileName = String.Empty
        SaveDlg.Filter = "sqlファイル (*.sql)|*.sql"
        If Directory.Exists(dirSave) Then
            SaveDlg.InitialDirectory = dirSave
        End If

        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fileSave = SaveDlg.FileName
            ' The server whose databases CbxDb_DropDown listed.
            server = My.Settings.F000Computer
            port = txtPort1.Text.Trim
            user = txtUser1.Text.Trim
            pass = txtPW1.Text
            ' CreatePgPass runs only once a file was picked, and DeletePgPass sits after the Try,
            ' so it follows both success and failure.
            CreatePgPass(server, port, user, pass)
            Try
                Using p As New Process
                    p.StartInfo.FileName = pathDumpExe
                    p.StartInfo.WorkingDirectory = _
                            AdjustDir(Path.GetDirectoryName(pathDumpExe))
                    ' Example: server srv, port 5432, user admin, file C:\bk\a.sql and database
                    ' sales give -h srv -p "5432" -U "admin" -F plain -v -f "C:\bk\a.sql" "sales".
                    p.StartInfo.Arguments = "-h " & server & _
                                            " -p " & QuoteArg(port) & _
                                            " -U " & QuoteArg(user) & _
                                            " -F plain -v -f " & _
                                            QuoteArg(fileSave) & " " & _
                                            QuoteArg(cbxDbBU.SelectedItem.ToString)
                    p.StartInfo.CreateNoWindow = True
                    p.StartInfo.UseShellExecute = False
                    p.StartInfo.RedirectStandardInput = True
                    p.StartInfo.RedirectStandardOutput = True
                    p.Start()

                    ' Blocks the UI thread until pg_dump exits, so the form does not respond
                    ' during a long dump.
                    p.WaitForExit()
                    ' pg_dump ends with another code than 0 when it wrote no whole backup.
                    If p.ExitCode <> 0 Then Throw New Exception("バックアップできませんでした。（pg_dump 終了コード " & p.ExitCode.ToString & "）")
                    p.Close()
                    ' Reached only for exit code 0, so only a finished dump moves the next
                    ' dialog's start folder to the written file's folder.
                    ShowMsg("OK", "INF")

                    '終了後、フォルダーを保存
                    My.Settings.F140SaveFolder = Path.GetDirectoryName(fileSave)
                    My.Settings.Save()
                End Using
            Catch ex As Exception
                ' Dialog, start and exit-code failures all end here; by now the Using block has
                ' disposed the process.
                ShowMsg(ex.Message, "EXC")
            End Try
            DeletePgPass()
        End If
    End Sub

    '------------------------------------------------------
    'pg_dump.exeのパスボタンをクリック
    '------------------------------------------------------
    Private Sub btnDumpPath_Click(sender As Object, _
                                  e As System.EventArgs) Handles btnDumpPath.Click

        Dim pathDumpExe As String = txtDumpPath.Text

        ' Opens beside the current pg_dump.exe when it exists, otherwise at DEF_FLD.
        If File.Exists(pathDumpExe) Then
            OpenDlg.InitialDirectory = Path.GetDirectoryName(pathDumpExe)
        Else
            OpenDlg.InitialDirectory = DEF_FLD
        End If

        OpenDlg.FileName = String.Empty
        OpenDlg.Filter = "exeファイル (*.exe)|*.exe"
        OpenDlg.Title = "pg_dump.exeを取得する"

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pathDumpExe = OpenDlg.FileName
            ' The name check ignores case, so PG_DUMP.EXE passes; any other file is rejected and
            ' leaves the text box and the setting unchanged.
            If Path.GetFileName(pathDumpExe).ToLower = "pg_dump.exe" Then
                txtDumpPath.Text = pathDumpExe
                ' Saved at once, so the path is kept even if no backup runs; InitializeForm clears
                ' it at the next start if the file is gone.
                My.Settings.F140PathDumpExe = pathDumpExe
                My.Settings.Save()
            Else
                ShowMsg("[pg_dump.exe]を選択してください。", "EXC")
            End If
        End If
    End Sub

    '------------------------------------------------------
    'psql.exeのパスボタンをクリック
    '------------------------------------------------------
    Private Sub btnPsqlPath_Click(sender As Object, _
                                  e As System.EventArgs) Handles btnPsqlPath.Click
        ' Follows btnDumpPath_Click, but checks for psql.exe and stores the path in
        ' F140PathPsqlExe.
        Dim pathPsqlExe As String = txtPsqlPath.Text

        If File.Exists(pathPsqlExe) Then
            OpenDlg.InitialDirectory = Path.GetDirectoryName(pathPsqlExe)
        Else
            OpenDlg.InitialDirectory = DEF_FLD
        End If

        OpenDlg.FileName = String.Empty
        OpenDlg.Filter = "exeファイル (*.exe)|*.exe"
        OpenDlg.Title = "psql.exeを取得する"

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pathPsqlExe = OpenDlg.FileName
            If Path.GetFileName(pathPsqlExe).ToLower = "psql.exe" Then
                txtPsqlPath.Text = pathPsqlExe
                My.Settings.F140PathPsqlExe = pathPsqlExe
                My.Settings.Save()
            Else
                ShowMsg("[psql.exe]を選択してください。", "EXC")
            End If
        End If
    End Sub

    '------------------------------------------------------
    'データベースの復元
    '------------------------------------------------------
    Private Sub btnRestore_Click(sender As Object, _
                                 e As System.EventArgs) Handles btnRestore.Click
        Dim pathPsqlExe As String = txtPsqlPath.Text
        Dim server As String
        Dim port As String
        Dim user As String
        Dim pass As String
        Dim db As String
        Dim fileBackup As String

        If pathPsqlExe.Length = 0 Then
            ShowMsg("psql.exeのパス を入力してください。", "EXC")
            btnPsqlPath.Focus()
            Exit Sub
        End If

        If cbxDbRS.SelectedIndex < 0 Then
            ShowMsg("復元対象DB を選択してください。", "EXC")
            Exit Sub
        End If

        ' An empty result means the open dialog was cancelled, and the restore stops before asking
        ' for confirmation.
        fileBackup = GetBackupFile()
        If fileBackup.Length = 0 Then Exit Sub

        ' Last point to cancel; after this, CreatePgPass runs and psql runs against the selected
        ' database.
        If MsgCanceled("データベースを復元します。") Then Exit Sub

        server = My.Settings.F000Computer
        port = txtPort2.Text.Trim
        user = txtUser2.Text.Trim
        pass = txtPW2.Text
        ' SelectedIndex was checked above, so SelectedItem is set here.
        db = cbxDbRS.SelectedItem.ToString

        CreatePgPass(server, port, user, pass)
        Try
            Using p As New Process
                p.StartInfo.FileName = pathPsqlExe
                p.StartInfo.WorkingDirectory = _
                            AdjustDir(Path.GetDirectoryName(pathPsqlExe))
                ' Quoted like the backup call; -d names the target database and -f the script that
                ' psql runs into it.
                p.StartInfo.Arguments = "-h " & server & _
                                        " -p " & QuoteArg(port) & _
                                        " -U " & QuoteArg(user) & _
                                        " -d " & QuoteArg(db) & _
                                        " -f " & QuoteArg(fileBackup)
                p.StartInfo.CreateNoWindow = True
                p.StartInfo.UseShellExecute = False
                ' Nothing is redirected, so this form captures none of psql's output, and the exit
                ' code alone decides success.
                p.StartInfo.RedirectStandardInput = False
                p.StartInfo.RedirectStandardOutput = False
                p.Start()

                p.WaitForExit()
                ' psql ends with another code than 0 when it could not connect or read the file.
                If p.ExitCode <> 0 Then Throw New Exception("復元できませんでした。（psql 終了コード " & p.ExitCode.ToString & "）")
                p.Close()
            End Using
            ' This sits after the Using but inside the Try, so an exit-code exception skips this
            ' message.
            ShowMsg("OK", "INF")
        Catch ex As Exception
            ShowMsg(ex.Message, "EXC")
        End Try

        ' Runs after both outcomes, for every restore that got past the confirmation.
        DeletePgPass()
    End Sub

    '------------------------------------------------------
    'DB のドロップダウン
    '------------------------------------------------------
    Private Sub CbxDb_DropDown(sender As Object, _
                               e As System.EventArgs) Handles _
                               cbxDbBU.DropDown, cbxDbRS.DropDown
        ' Both combo boxes share this handler; the sender decides which credential boxes and which
        ' settings are used.
        Dim cbx As ComboBox = DirectCast(sender, ComboBox)
        Dim lstDB As List(Of String)
        Dim i As Integer
        Dim user As String = String.Empty
        Dim pass As String = String.Empty
        Dim port As String = String.Empty

        ' The list is rebuilt each time it opens, so it shows the server's current databases and
        ' drops an old selection.
        cbx.Items.Clear()
        If cbx Is cbxDbBU Then
            user = txtUser1.Text.Trim
            pass = txtPW1.Text
            port = txtPort1.Text
        Else
            user = txtUser2.Text.Trim
            pass = txtPW2.Text
            port = txtPort2.Text
        End If

        Try
            ' Credentials are stored only after this call returns, so the settings keep the last
            ' values that did list the databases.
            lstDB = GetDbList(My.Settings.F000Computer, user, port, pass)
            For i = 0 To lstDB.Count - 1
                cbx.Items.Add(lstDB(i))
            Next
            If cbx Is cbxDbBU Then
                'ID, PWを保存
                My.Settings.F140User1 = user
                ' Stored through ProtectSetting; InitializeForm reads it back through
                ' UnprotectSetting.
                My.Settings.F140PW1 = ProtectSetting(pass)
                My.Settings.F140Port1 = port
                My.Settings.Save()

            Else
                'ID, PWを保存
                My.Settings.F140User2 = user
                My.Settings.F140PW2 = ProtectSetting(pass)
                My.Settings.F140Port2 = port
                My.Settings.Save()
            End If

        Catch ex As Exception
            ' A failed lookup leaves the list empty, so no database can be chosen and the action
            ' button stays disabled.
            cbx.Items.Clear()
            ShowMsg(ex.Message, "EXC")
        End Try
    End Sub

    '------------------------------------------------------
    'DB のインデックス変更
    '------------------------------------------------------
    Private Sub CbxDb_SIChanged(sender As Object, _
                                e As System.EventArgs) Handles _
                                cbxDbBU.SelectedIndexChanged, cbxDbRS.SelectedIndexChanged
        Dim cbx As ComboBox = DirectCast(sender, ComboBox)
        If cbx Is cbxDbBU Then
            ' An action is enabled only while its list has a selection.
            btnBackup.Enabled = (0 <= cbx.SelectedIndex)
        ElseIf cbx Is cbxDbRS Then
            btnRestore.Enabled = (0 <= cbx.SelectedIndex)
        End If
    End Sub

    '------------------------------------------------------
    'Ctrl_KeyDown
    '------------------------------------------------------
    Private Sub Ctrl_KeyDown(sender As Object, _
                             e As System.Windows.Forms.KeyEventArgs) _
                             Handles txtUser1.KeyDown, txtPW1.KeyDown, _
                                     txtPort1.KeyDown, cbxDbBU.KeyDown, _
                                     txtUser2.KeyDown, txtPW2.KeyDown, _
                                     txtPort2.KeyDown, cbxDbRS.KeyDown
        ' Both panels' inputs hand this form and the key event to the shared CtrlKeyDown.
        CtrlKeyDown(Me, e)
    End Sub

    '------------------------------------------------------
    'Close時
    '------------------------------------------------------
    Private Sub Form_Closing(sender As Object, _
                             e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Shows F050_Menu whenever this form closes, whatever the reason.
        F050_Menu.Show()
    End Sub

    '------------------------------------------------------
    'Load時
    '------------------------------------------------------
    Private Sub Form_Load(sender As Object, _
                          e As System.EventArgs) Handles MyBase.Load
        ' SetForm runs before InitializeForm fills the controls.
        SetForm(Me)
        InitializeForm()
    End Sub

    '------------------------------------------------------
    'Rdo_CheckedChanged
    '------------------------------------------------------
    Private Sub Rdo_CheckedChanged(sender As Object, _
                                   e As System.EventArgs) Handles rdoBackup.CheckedChanged, _
                                   rdoRestore.CheckedChanged
        Dim rdo As RadioButton = DirectCast(sender, RadioButton)
        ' A switch fires this for both buttons; the one losing its check exits here, so the panels
        ' are set once per switch.
        If Not rdo.Checked Then Exit Sub
        If rdoBackup.Checked Then
            pnlBackup.Enabled = True
            pnlRestore.Enabled = False
        Else
            pnlBackup.Enabled = False
            pnlRestore.Enabled = True
        End If
    End Sub

    '------------------------------------------------------
    'TB_Enter
    '------------------------------------------------------
    Private Sub TB_Enter(sender As Object, _
                         e As System.EventArgs) Handles txtPort1.Enter, txtUser1.Enter, txtPW1.Enter, _
                                                        txtPort2.Enter, txtUser2.Enter, txtPW2.Enter
        Dim tb As TextBox = DirectCast(sender, TextBox)

        ' Selecting all text on entry lets typing replace the stored user, password or port.
        tb.SelectAll()
    End Sub

    '------------------------------------------------------
    'TxtBU_TextChanged
    '------------------------------------------------------
    Private Sub TxtBU_TextChanged(sender As Object, _
                                  e As System.EventArgs) Handles _
            txtUser1.TextChanged, txtPW1.TextChanged, txtPort1.TextChanged
        ' A list fetched with other credentials no longer applies; if an item was selected, moving
        ' to -1 raises SelectedIndexChanged, and CbxDb_SIChanged disables btnBackup.
        cbxDbBU.SelectedIndex = -1
        cbxDbBU.Items.Clear()

    End Sub

    '------------------------------------------------------
    'TxtRS_TextChanged
    '------------------------------------------------------
    Private Sub TxtRS_TextChanged(sender As Object, _
                                  e As System.EventArgs) Handles _
            txtUser2.TextChanged, txtPW2.TextChanged, txtPort2.TextChanged
        ' Mirrors TxtBU_TextChanged for the restore side, which disables btnRestore.
        cbxDbRS.SelectedIndex = -1
        cbxDbRS.Items.Clear()

    End Sub

#End Region

#Region "メソッド"

    '------------------------------------------------------
    'バックアップファイルを取得する（前回のフォルダー優先）
    '------------------------------------------------------
    Private Function GetBackupFile() As String
        ' Stays empty when the dialog is cancelled, which btnRestore_Click treats as a stop.
        Dim f As String = String.Empty

        Dim dirSave As String = My.Settings.F140SaveFolder

        If Directory.Exists(dirSave) Then
            OpenDlg.InitialDirectory = dirSave
        Else
            OpenDlg.InitialDirectory = DEF_FLD
        End If

        OpenDlg.FileName = String.Empty
        OpenDlg.Filter = "sqlファイル (*.sql)|*.sql"
        OpenDlg.Title = "バックアップファイルを取得する"

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen file's folder becomes the start folder for the next backup save or
            ' restore pick.
            f = OpenDlg.FileName

            'フォルダーを保存
            My.Settings.F140SaveFolder = Path.GetDirectoryName(f)
            My.Settings.Save()
        End If

        Return f
    End Function

    '------------------------------------------------------
    'コマンドライン引数を引用符で囲む
    '------------------------------------------------------
    Private Function QuoteArg(ByVal s As String) As String
        If s Is Nothing Then s = String.Empty
        ' Wraps the value in double quotes and puts a backslash before each inner quote; for
        ' example ab"c becomes "ab\"c", and Nothing becomes "".
        Return """" & s.Replace("""", "\""") & """"
    End Function

    '------------------------------------------------------
    '設定に保存する値を現在のユーザーで暗号化する
    '------------------------------------------------------
    Private Function ProtectSetting(ByVal s As String) As String
        ' An empty input stays empty, so a blank password stores no encrypted value.
        If String.IsNullOrEmpty(s) Then Return String.Empty
        ' Uses DPAPI with CurrentUser scope, so only the same Windows user can decrypt the value,
        ' and Base64 lets the bytes fit a string setting.
        Dim data As Byte() = ProtectedData.Protect(Encoding.UTF8.GetBytes(s), _
                                                   Nothing, DataProtectionScope.CurrentUser)
        Return Convert.ToBase64String(data)
    End Function

    '------------------------------------------------------
    '設定から読んだ値を復号する（以前の形式はそのまま返す）
    '------------------------------------------------------
    Private Function UnprotectSetting(ByVal s As String) As String
        ' Empty or Nothing gives an empty password box.
        If String.IsNullOrEmpty(s) Then Return String.Empty
        ' Text that is not valid Base64, such as "abc" (3 characters), or bytes this user cannot
        ' decrypt, come back unchanged.
        Try
            Dim data As Byte() = ProtectedData.Unprotect(Convert.FromBase64String(s), _
                                                         Nothing, DataProtectionScope.CurrentUser)
            Return Encoding.UTF8.GetString(data)
        Catch ex As FormatException
            Return s
        Catch ex As CryptographicException
            Return s
        End Try
    End Function

    '------------------------------------------------------
    'フォーム初期化
    '------------------------------------------------------
    Private Sub InitializeForm()
        Dim path As String

        path = My.Settings.F140PathDumpExe
        ' A stored exe path that no longer exists is cleared, and the cleared value is saved.
        If Not File.Exists(path) Then
            path = String.Empty
            My.Settings.F140PathDumpExe = path
            My.Settings.Save()
        End If
        txtDumpPath.Text = path

        ' Setting these boxes raises TxtBU_TextChanged, which only empties the database list,
        ' still empty at this point.
        txtUser1.Text = My.Settings.F140User1
        txtPW1.Text = UnprotectSetting(My.Settings.F140PW1)
        txtPort1.Text = My.Settings.F140Port1
        ' Stays disabled until a database is chosen, through CbxDb_SIChanged.
        btnBackup.Enabled = False

        path = My.Settings.F140PathPsqlExe
        If Not File.Exists(path) Then
            path = String.Empty
            My.Settings.F140PathPsqlExe = path
            My.Settings.Save()
        End If
        txtPsqlPath.Text = path

        txtUser2.Text = My.Settings.F140User2
        txtPW2.Text = UnprotectSetting(My.Settings.F140PW2)
        txtPort2.Text = My.Settings.F140Port2
        btnRestore.Enabled = False

        ' If this changes the check, Rdo_CheckedChanged enables the backup panel and disables the
        ' restore panel.
        rdoBackup.Checked = True
    End Sub

#End Region

End Class
