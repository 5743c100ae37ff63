Imports Xunit

''' <summary>
''' Tests the log-in form F000_LogIn, where both success and failure are judged by settings,
''' visibility and message texts.
''' </summary>
Public Class LogInTests

    <Fact>
    Public Sub LogInOpensTheMenuOnTheChosenDatabase()
        OnUi(Sub()
                 LogIn()
                 ' The connection string setting holds the chosen database in quoted form.
                 Assert.Contains("Database='" & Pg.TestDb & "'", TelnoTor.My.Settings.CnSt)
                 Assert.Equal(Pg.TestDb, TelnoTor.My.Settings.F000DbName)
                 ' After a successful log-in the login form is hidden, not left showing under the
                 ' menu.
                 Assert.False(TelnoTor.My.MyProject.Forms.F000_LogIn.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordStaysWithAMessage()
        OnUi(Sub()
                 Dim main As F000_LogIn = TelnoTor.My.MyProject.Forms.F000_LogIn
                 main.Show()
                 main.txtComputer.Text = Pg.Host
                 main.txtUser.Text = Pg.User
                 main.txtPW.Text = "wrong"
                 ' The list is filled by hand rather than through DropDown, which LogIn uses to
                 ' fill it from the server.
                 main.cbxDb.Items.Clear()
                 main.cbxDb.Items.Add(Pg.TestDb)
                 main.cbxDb.SelectedIndex = 0
                 Dim messages As List(Of String) = Click(main.btnLogIn)
                 ' Exactly one message box appears, and its text begins with the
                 ' connection-failure notice.
                 Assert.StartsWith("データベースに接続できません。", Assert.Single(messages))
                 Assert.True(main.Visible)
                 Assert.Empty(Application.OpenForms.OfType(Of F050_Menu))
             End Sub)
    End Sub

End Class
