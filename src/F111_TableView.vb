''' <summary>
''' Shows the result of a PostgreSQL query in a grid and lets it be saved to an .xls file. The
''' caller sets SQL110, Count110 and Table110 before the form is shown, because Form_Shown reads
''' them through ShowGrid. ShowGrid runs the query with Npgsql and copies each column into _dt as
''' text while a wait dialog reports progress and can cancel the read. Count110 sets the progress
''' range and the maximum number of rows read. The save button hands _dt to CEx.ExcelSave, and
''' closing the form unbinds and clears _dt.
''' </summary>
Public Class F111_TableView
#Region "変数定義"
    '------------------------------------------------------------------------
    '変数定義
    '------------------------------------------------------------------------
    Private _cnst As String 'コネクションストリング
    ''' <summary>
    ''' テーブルのレコード数
    ''' </summary>
    ''' <remarks></remarks>
    Private _count As Integer
    ''' <summary>
    ''' Built by ShowGrid with untyped columns holding text. It is replaced on each load and set to
    ''' Nothing when the form closes.
    ''' </summary>
    Private _dt As DataTable
    Private _sql As String
    ''' <summary>
    ''' Copied to lblTable only after a load that completes, and that label then supplies the
    ''' default save file name.
    ''' </summary>
    Private _table As String
#End Region '変数定義...

#Region "プロパティ定義"
    '------------------------------------------------------------------------
    'プロパティ定義
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Record Count
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property Count110() As Integer
        Set(ByVal value As Integer)
            ' The Count110 value drives the progress maximum, the row cap and the percentage
            ' divisor. With 0, the loop exits after the first row because 1 > -1, so one row is
            ' loaded.
            _count = value
        End Set
    End Property

    ''' <summary>
    ''' SQL Text
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property SQL110() As String
        Set(ByVal value As String)
            ' ShowGrid runs this text against the server without changing it.
            _sql = value
        End Set
    End Property

    ''' <summary>
    ''' Table Name
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property Table110() As String
        Set(ByVal value As String)
            _table = value
        End Set
    End Property

#End Region 'プロパティ定義...

#Region "コントロールイベント"
    '------------------------------------------------------------------------
    'コントロールイベント
    '------------------------------------------------------------------------
    ''' <summary>
    ''' 「戻る」ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
 ) Handles btnBack.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' 「保存」ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
 ) Handles btnSave.Click
        Dim fname As String = lblTable.Text & ".xls" 'デフォルトのファイル名指定
        ' lblTable is filled only by a completed ShowGrid, so before that the default name is just
        ' ".xls".
        CEx.ExcelSave(Me, fname, SaveFileDlg, _dt)

    End Sub


    ''' <summary>
    ''' フォームを閉じる処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Closing( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs _
 ) Handles Me.FormClosing
        ' The form is disabled while the grid is unbound, and the grid is detached before _dt is
        ' cleared so it does not redraw each removed row.
        Me.Text = "テーブル表示・保存...終了中"
        Me.Enabled = False

        Me.grdView.DataSource = Nothing
        If _dt IsNot Nothing Then
            _dt.Clear()
            _dt = Nothing
        End If

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
 ) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized 'フォームのサイズを最大に

        ' The labels are blanked here so they stay empty until ShowGrid fills them after the form
        ' appears.
        lblField.Text = String.Empty
        lblRecord.Text = String.Empty
        lblTable.Text = String.Empty

    End Sub

    ''' <summary>
    ''' フォームのsizeをresizeする毎に呼ばれる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Resize( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
 ) Handles MyBase.Resize
        ' Integer division centres the title. For example, a client width of 1000 and a label
        ' width of 200 give a Left of 400.
        lblTitle.Left = (Me.ClientRectangle.Width - lblTitle.Width) \ 2

    End Sub

    ''' <summary>
    ''' フォームが表示された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
 ) Handles MyBase.Shown
        Me.Text = "テーブル表示・保存...テーブル読取り中"
        _cnst = My.Settings.CnSt

        ' Loading here rather than in Load lets the window paint before the long read and the
        ' modal-style wait dialog.
        ShowGrid()

        Me.Text = "テーブル表示・保存"
    End Sub
#End Region 'コントロールイベント...

#Region "プライベートメッソド"
    '------------------------------------------------------------------------
    'プライベートメッソド
    '------------------------------------------------------------------------
    ''' <summary>
    ''' テーブルの表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowGrid()
        Dim i As Integer
        Dim c As Integer
        Dim abort As Boolean = False
        Dim rc As Integer = 0
        Dim fc As Integer = 0
        Dim wd As New FWaitDialog
        Try
            'プログレスバーの設定
            wd.Text = "読取り中・・・"
            wd.Owner = Me
            wd.MainMsg = "進行状況を表示しています……"
            wd.ProgressMax = _count
            wd.ProgressMin = 0
            ' The step is 5% of the count. For example, 1000 rows gives 50, so 20 steps fill the
            ' bar.
            wd.ProgressStep = CType(_count * 0.05, Integer)
            wd.ProgressValue = 0

            Using cn As New Npgsql.NpgsqlConnection(_cnst)
                cn.Open()
                Using cm As New Npgsql.NpgsqlCommand(_sql, cn)
                    Using dr As Npgsql.NpgsqlDataReader = cm.ExecuteReader()
                        ' With no rows, the dialog is never shown, fc and rc stay 0, and _dt keeps
                        ' whatever value it had before.
                        If dr.HasRows = True Then
                            Me.Enabled = False
                            _dt = New DataTable()

                            fc = dr.FieldCount
                            wd.Show()

                            i = 0
                            '---- データテーブルの作成
                            Try
                                ' DataTable requires unique column names, so a result with
                                ' repeated names fails here. The message then reports the 1-based
                                ' position of that column (c + 1).
                                For c = 0 To fc - 1
                                    _dt.Columns.Add()
                                    _dt.Columns(c).ColumnName = dr.GetName(c)
                                Next c

                            Catch ex As Exception
                                wd.Close()
                                Dim msg As String = (c + 1).ToString & " 番目の列に問題があるので表示できません。"
                                CC.ShowMsg(msg, "EXC")
                                btnSave.Enabled = False
                                Me.Enabled = True
                                Exit Sub

                            End Try

                            ' Each row is appended at index i and then filled. Database nulls are
                            ' left as DBNull, and every other value becomes its ToString text, so
                            ' the grid shows strings, not typed values.
                            Do While dr.Read()
                                'レコードの内容を行ごとに取得
                                _dt.Rows.Add()
                                For col As Integer = 0 To fc - 1
                                    If IsDBNull(dr(col)) = False Then
                                        _dt.Rows(i)(col) = dr(col).ToString
                                    End If
                                Next

                                '実行中の処理の有無を調べる
                                i += 1
                                ' Reading stops after Count110 rows. For example, with a count of
                                ' 100 the loop exits once i reaches 100, even if the query
                                ' returned more rows.
                                If i > _count - 1 Then Exit Do
                                If wd.IsAborting = True Then
                                    abort = True
                                    Exit Do
                                End If
                                'ステップごとにサブタイトルチェンジ
                                If i = 0 Or i <> 1 And (i Mod 50) = 1 Then wd.SubMsg = "50件ごとに表示を更新しています……：" & (CType(i / 50, Integer) + 1).ToString
                                '読取り件数の表示
                                wd.ProgressMsg = CType(i * 100 / _count, Integer).ToString & "%　（" & i.ToString & " / " & _count.ToString & " 件）"
                                ' Lets the wait dialog repaint and take a cancel click. The form
                                ' was disabled above so the user cannot act on it during this
                                ' pump. The step check below is guarded by _count > 20, so the
                                ' divisor is at least 1 (21 * 0.05 rounds to 1).
                                System.Windows.Forms.Application.DoEvents()
                                'ステップごとにプログレスバーを一つ分増やす
                                If _count > 20 AndAlso (i - 1) Mod System.Convert.ToInt32(_count * 0.05) = 0 Then wd.PerformStep()
                            Loop

                            ' rc is the number of rows actually copied, which can be less than the
                            ' query result because of the Count110 cap.
                            rc = i
                        End If
                    End Using
                End Using
                cn.Close()

            End Using

            ' On cancel, the partly filled _dt is not bound, the labels keep their old text and
            ' saving is blocked.
            If abort = True Then
                wd.Close()
                btnSave.Enabled = False
                Me.Enabled = True
                Exit Sub
            End If
            '処理の結果を表示
            wd.Text = "読取り処理完了中・・・"
            wd.MainMsg = "表示の準備をしています　　　　　　　　"
            wd.SubMsg = "．．．このまましばらくお待ちください"
            wd.ProgressMsg = String.Empty
            ' The dialog is switched to a finished state and repainted before binding, because
            ' binding a large table can take a while with no message pumping.
            wd.DisableButton()
            wd.PerformStep()
            System.Windows.Forms.Application.DoEvents()

            Me.Enabled = True
            ' The form is re-enabled before binding so the grid is not bound while its parent is
            ' disabled.
            grdView.DataSource = _dt

            wd.Close()

            lblField.Text = "フィールド数：" & fc.ToString
            lblRecord.Text = "レコード数：" & rc.ToString
            lblTable.Text = _table

            Me.Activate()

            ' CC.SetGridProperty runs first, then AutoSizeColumnsMode is set to AllCells after it.
            CC.SetGridProperty(grdView) '一覧のプロパティをセット

            grdView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            grdView.ClearSelection()
            btnSave.Enabled = True


        Catch ex As Exception
            ' The dialog may never have been shown or may already be closed, so any error from
            ' closing it is ignored and the original exception message is the one reported.
            Try
                wd.Close()
            Catch ex1 As Exception
                '何もしない
            End Try

            CC.ShowMsg(ex.Message, "EXC")
            btnSave.Enabled = False
            Me.Enabled = True

        End Try

    End Sub
#End Region 'プライベートメッソド...

End Class
