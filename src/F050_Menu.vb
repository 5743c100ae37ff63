''' <summary>
''' A menu form that opens one of several follow-on forms, returns to the login form, or ends the
''' application. Two flags record how the form is being left, and the FormClosing handler reads
''' them. If another form was opened, it does nothing more. If ending was chosen, it calls
''' Application.Exit. Any other close shows the login form again.
''' </summary>
Public Class F050_Menu

    Private _toEnd As Boolean = False
    Private _toNext As Boolean = False

    Private Sub Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles btnCreateTable.Click, btnRead.Click, btnOperate.Click, btnPost.Click, _
         btnBackup.Click

        Dim button As System.Windows.Forms.Button
        button = sender
        Dim frm As System.Windows.Forms.Form
        Select Case button.Name

            Case "btnCreateTable"
                frm = New F100_CreateTable

            Case "btnRead"
                ' The read form is not opened when GetTableList returns no tables; a message is
                ' shown and the menu stays open.
                If GetTableList.Count < 1 Then
                    ShowMsg("このデータベースには、テーブルは存在しません。", "EXC")
                    Exit Sub
                End If
                frm = New F110_TableRead

            Case "btnPost"
                frm = New F120_Post1

                Form120 = EF120.Frm120
                ' The post screen's selection lists start as one-element arrays with counts of
                ' zero.
                ListSelectable = New String(0) {}
                CntListSelectable = 0
                ListSelected = New String(0) {}
                CntListSelected = 0

            Case "btnOperate"
                frm = New F130_Operation

            Case "btnBackup"
                frm = New F140_Backup

            Case Else
                ShowMsg("工事中　", "EXC")
                Exit Sub
        End Select
        frm.Show()
        ' This must be set before Close so that Form_Closing does not show the login form again.
        _toNext = True
        Me.Close()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        _toNext = False
        _toEnd = False
        Me.Close()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        DeleteAccessOP()
        _toNext = False
        _toEnd = True
        Me.Close()
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If _toNext = True Then
        ElseIf _toEnd = True Then
            ' Mono's Application.Exit raises this event on this form again; it must then do nothing.
            _toNext = True
            System.Windows.Forms.Application.Exit()
        Else
            F000_LogIn.Show()     'データベースLogInを表示
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetForm(Me)
    End Sub
End Class
