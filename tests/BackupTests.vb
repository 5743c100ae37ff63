Imports System.IO
Imports Xunit

''' <summary>
''' Drives the F140_Backup screen from start to end through the installed pg_dump and psql, with a
''' backup, a restore and the failures of each.
''' </summary>
Public Class BackupTests

    ''' <summary>
    ''' The installed PostgreSQL's own program under the name the screen takes, as the README says.
    ''' </summary>
    Private Shared Function Program(name As String, folder As String) As String
        ' ReadToEnd sits inside ln's arguments, so pg_config's full output is read before the link
        ' is made, e.g. pg_dump gives folder/pg_dump.exe pointing at bindir/pg_dump; WaitForExit
        ' makes sure the link exists before its path is returned.
        Dim link As String = Path.Combine(folder, name & ".exe")
        Using config As Process = Process.Start(New ProcessStartInfo("pg_config", "--bindir") With {.RedirectStandardOutput = True, .UseShellExecute = False}),
              ln As Process = Process.Start("ln", "-s " & Path.Combine(config.StandardOutput.ReadToEnd().Trim(), name) & " " & link)
            ln.WaitForExit()
        End Using
        Return link
    End Function

    Private Shared Function OpenBackup() As F140_Backup
        Click(LogIn().btnBackup)
        Return Shown(Of F140_Backup)()
    End Function

    ''' <summary>
    ''' Gives the backup side pg_dump and the log-in, and chooses the test database from its list.
    ''' </summary>
    Private Shared Sub ChooseBackup(form As F140_Backup, folder As String)
        ' DropDown is raised only after user, password and port are set, so the list is read with
        ' those values.
        Click(form.btnDumpPath, Program("pg_dump", folder))
        form.txtUser1.Text = Pg.User
        form.txtPW1.Text = Pg.Password
        form.txtPort1.Text = Pg.Port
        Raise(form.cbxDbBU, "DropDown")
        form.cbxDbBU.SelectedItem = Pg.TestDb
    End Sub

    ''' <summary>
    ''' Turns to the restore side, gives it psql and the log-in, and chooses db from its list.
    ''' </summary>
    Private Shared Sub ChooseRestore(form As F140_Backup, folder As String, db As String)
        form.rdoRestore.Checked = True
        Click(form.btnPsqlPath, Program("psql", folder))
        form.txtUser2.Text = Pg.User
        form.txtPW2.Text = Pg.Password
        form.txtPort2.Text = Pg.Port
        Raise(form.cbxDbRS, "DropDown")
        form.cbxDbRS.SelectedItem = db
    End Sub

    <Fact>
    Public Sub BacksUpADatabaseAndRestoresItIntoAnother()
        OnUi(Sub()
                 Dim folder As String = NewFolder()
                 Dim file As String = Path.Combine(folder, "backup.sql")
                 Pg.Rows("CREATE TABLE goods (id integer, name varchar(10)); INSERT INTO goods VALUES (1, 'a'), (2, 'b')")
                 Pg.Recreate("telnotor_restore")
                 Dim form As F140_Backup = OpenBackup()
                 ChooseBackup(form, folder)
                 ' The password as typed must not be what ends up in F140PW1.
                 Assert.NotEqual(Pg.Password, TelnoTor.My.Settings.F140PW1)
                 ' A backup that works shows exactly one message, OK, and remembers the folder of
                 ' the chosen file.
                 Assert.Equal({"OK"}, Click(form.btnBackup, file))
                 Assert.Equal(folder, TelnoTor.My.Settings.F140SaveFolder)
                 Dim dump As String = IO.File.ReadAllText(file)
                 ' pg_dump writes the table schema-qualified and the COPY data tab-separated, so
                 ' the row (1, 'a') appears as 1, a tab, and a.
                 Assert.Contains("CREATE TABLE public.goods", dump)
                 Assert.Contains("1" & vbTab & "a", dump)

                 ' The same form and the same backup file are used for the restore, but into the
                 ' second database.
                 ChooseRestore(form, folder, "telnotor_restore")
                 Assert.Equal({"データベースを復元します。", "OK"}, Click(form.btnRestore, file))
                 Assert.Equal({"1|a", "2|b"}, Pg.Rows("SELECT * FROM goods ORDER BY id", "telnotor_restore"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ABackupOrRestoreThatFailsSaysSo()
        OnUi(Sub()
                 Dim folder As String = NewFolder()
                 Dim file As String = Path.Combine(folder, "backup.sql")
                 ' A file that psql can run, so the restore fails at the connection and not on
                 ' what the file holds.
                 IO.File.WriteAllText(file, "SELECT 1;")
                 Dim form As F140_Backup = OpenBackup()
                 ChooseBackup(form, folder)
                 ' The database listed stops taking connections before pg_dump and psql reach it.
                 Pg.AllowConnections(False)
                 ' Emptied first, so the assertion below shows that a failed backup does not save
                 ' its folder.
                 TelnoTor.My.Settings.F140SaveFolder = String.Empty
                 Assert.StartsWith("バックアップできませんでした。", Assert.Single(Click(form.btnBackup, Path.Combine(folder, "new.sql"))))
                 Assert.Equal(String.Empty, TelnoTor.My.Settings.F140SaveFolder)

                 ChooseRestore(form, folder, Pg.TestDb)
                 ' A restore asks first, so its failure is the second message, after the question.
                 Assert.StartsWith("復元できませんでした。", Click(form.btnRestore, file)(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub AWrongPasswordListsNoDatabases()
        OnUi(Sub()
                 Dim form As F140_Backup = OpenBackup()
                 form.txtUser1.Text = Pg.User
                 form.txtPW1.Text = "wrong"
                 form.txtPort1.Text = Pg.Port
                 ' The failed list read gives a single message carrying the server's error; the
                 ' list stays empty and btnBackup stays disabled.
                 Assert.Contains("password authentication failed", Assert.Single(Answering(Sub() Raise(form.cbxDbBU, "DropDown"))))
                 Assert.Empty(form.cbxDbBU.Items)
                 Assert.False(form.btnBackup.Enabled)
             End Sub)
    End Sub

End Class
