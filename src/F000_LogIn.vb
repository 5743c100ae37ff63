Imports Npgsql

''' <summary>
''' The main form. It builds My.Settings.CnSt for the chosen database, opens the menu and hides
''' itself; F050_Menu shows it again when the menu is left.
''' </summary>
Public Class F000_LogIn

#Region "イベント"

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        DeleteAccessOP()
        ' This is the main form, so closing it ends the program.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the four log-in fields and the database choice, then tries the built string with a
    ''' connection that is opened and disposed at once. Only when that open succeeds is the string
    ''' stored in My.Settings.CnSt and the menu shown, so a failed log-in leaves the saved settings
    ''' as they were.
    ''' </summary>
    Private Sub btnLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogIn.Click
        Dim server As String = txtComputer.Text.Trim
        Dim port As String = txtPort.Text.Trim
        Dim user As String = txtUser.Text.Trim
        ' The password alone is not trimmed, so spaces at its ends stay part of it, and a password
        ' of only spaces passes the empty check below.
        Dim pw As String = txtPW.Text
        Dim db As String
        Dim cnst As String

        If server.Length = 0 OrElse port.Length = 0 OrElse user.Length = 0 OrElse pw.Length = 0 Then
            ShowMsg("サーバー名、ポート、ユーザー名、パスワードを入力してください。", EXC)
            Exit Sub
        End If
        If cbxDb.SelectedIndex < 0 Then
            ShowMsg("データベースを選択してください。", EXC)
            cbxDb.Focus()
            Exit Sub
        End If
        db = cbxDb.SelectedItem.ToString

        ' Every value is wrapped in single quotes, e.g. server db1 and port 5432 give
        ' Server='db1';Port='5432';User Id=... with the password kept inside the stored string.
        cnst = "Server='" & server & "';Port='" & port & "';User Id='" & user & "';Password='" & pw & "';Database='" & db & "'"
        Try
            Using cn As New NpgsqlConnection(cnst)
                cn.Open()
            End Using
        Catch ex As Exception
            ShowMsg("データベースに接続できません。" & vbCrLf & ex.Message, EXC)
            Exit Sub
        End Try

        ' Saved before the menu opens, so Form_Load can show this server and database the next
        ' time.
        My.Settings.CnSt = cnst
        My.Settings.F000Computer = server
        My.Settings.F000DbName = db
        My.Settings.Save()

        ' The form hides instead of closing, because closing the main form ends the program.
        F050_Menu.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The list is read on every drop-down, with the login typed at that moment.
    ''' </summary>
    Private Sub cbxDb_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDb.DropDown
        Dim lstDB As List(Of String)

        cbxDb.Items.Clear()
        Try
            ' GetDbList takes server, user, port and password in that order, which is not the
            ' order of the text boxes.
            lstDB = GetDbList(txtComputer.Text.Trim, txtUser.Text.Trim, txtPort.Text.Trim, txtPW.Text)
            For i As Integer = 0 To lstDB.Count - 1
                cbxDb.Items.Add(lstDB(i))
            Next
        Catch ex As Exception
            ' Cleared again so that no partly filled list stays after a failed read.
            cbxDb.Items.Clear()
            ShowMsg(ex.Message, EXC)
        End Try
    End Sub

    Private Sub Ctrl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtComputer.KeyDown, txtPort.KeyDown, txtUser.KeyDown, txtPW.KeyDown, cbxDb.KeyDown
        CtrlKeyDown(Me, e)
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetForm(Me)
        ' The provider check runs only on the first load, and the connection strings and file
        ' filters it picks stay for the rest of the run.
        If IsFirstTime Then
            IsFirstTime = False
            ' The OLE DB providers register their ProgID under HKEY_CLASSES_ROOT.
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Microsoft.ACE.OLEDB.12.0") Is Nothing Then
                PreCnStAc = CNST_AC0
                PreCnStEx = CNST_EX0
                FilterAc = FLT_AC0
                FilterEx = FLT_EX0
            Else
                PreCnStAc = CNST_AC7
                PreCnStEx = CNST_EX7
                FilterAc = FLT_AC7
                FilterEx = FLT_EX7
            End If
        End If

        ' The last server and database come back.
        txtComputer.Text = My.Settings.F000Computer
        ' Only the last database is listed, so it can show as selected without asking the server;
        ' the full list is read on drop-down.
        cbxDb.Items.Clear()
        If 0 < My.Settings.F000DbName.Length Then
            cbxDb.Items.Add(My.Settings.F000DbName)
            cbxDb.SelectedIndex = 0
        End If
    End Sub

    Private Sub TB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComputer.Enter, txtPort.Enter, txtUser.Enter, txtPW.Enter
        CType(sender, TextBox).SelectAll()
    End Sub

#End Region

End Class
