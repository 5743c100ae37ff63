Imports Xunit

Public Class MenuTests

    <Fact>
    Public Sub ReadingADatabaseWithoutTablesSaysSo()
        OnUi(Sub()
                 Dim menu As F050_Menu = LogIn()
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
                 Assert.Empty(Application.OpenForms.OfType(Of F050_Menu).Where(Function(f) f.Visible))
             End Sub)
    End Sub

End Class
