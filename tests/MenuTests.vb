Imports Xunit

''' <summary>
''' Tests the menu's buttons, starting each time from a fresh log-in.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub ReadingADatabaseWithoutTablesSaysSo()
        OnUi(Sub()
                 Dim menu As F050_Menu = LogIn()
                 ' The freshly recreated database has no tables, so reading is refused with one
                 ' message and F110_TableRead never opens.
                 Assert.Equal({"このデータベースには、テーブルは存在しません。"}, Click(menu.btnRead))
                 Assert.True(menu.Visible)
                 Assert.Empty(Application.OpenForms.OfType(Of F110_TableRead))
             End Sub)
    End Sub

    <Fact>
    Public Sub BackReturnsToLogIn()
        OnUi(Sub()
                 Click(LogIn().btnBack)
                 Assert.True(TelnoTor.My.MyProject.Forms.F000_LogIn.Visible)
                 ' The menu may stay open but hidden, so only visible menus are counted.
                 Assert.Empty(Application.OpenForms.OfType(Of F050_Menu).Where(Function(f) f.Visible))
             End Sub)
    End Sub

    <Fact>
    Public Sub EndDeletesTheWorkFileAndClosesEveryScreen()
        OnUi(Sub()
                 Dim menu As F050_Menu = LogIn()
                 ' An empty file is written at CC.AccessOP so the test can see End delete it.
                 IO.File.WriteAllBytes(TelnoTor.CC.AccessOP, {})
                 Click(menu.btnEnd)
                 Assert.False(IO.File.Exists(TelnoTor.CC.AccessOP))
                 Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))
             End Sub)
    End Sub

End Class
