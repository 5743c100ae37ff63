''' <summary>
''' Copies every row of the OleDb table TF120 into the PostgreSQL table ToTable120, using a field
''' mapping the user builds on this form. InitializeForm fills List-A with the chosen source fields
''' and List-B with one numbered slot per source field. It also fills the candidate list with what
''' GetFieldList returns for the target table. btnSelect and btnDisSelect move names between the
''' candidate list and the List-B slot at _lidx, which lbxFieldTo_SIChanged keeps in step with the
''' selection. Post pairs List-B slot i with ListSelected(i), reads the target column types once,
''' then inserts one parameterised row per source record inside a single transaction, optionally
''' after deleting all target rows.
''' </summary>
Public Class F122_Post3
    Private _cnst As String = My.Settings.CnSt  'Postgres接続文字列
    ''' <summary>
    ''' Changed both by lbxFieldTo_SIChanged and directly by btnSelect and btnDisSelect, which then
    ''' set SelectedIndex to the same value so the two stay equal.
    ''' </summary>
    Private _lidx As Integer                    'List-B(登録先)で選択されている行番号
    ''' <summary>
    ''' Row count of TF120 taken at load; Post uses it only to pick the progress-message step.
    ''' </summary>
    Private _record As Integer

#Region " Form Event "

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        'フォームを閉じる
        Me.Close()
    End Sub

    Private Sub btnDisSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisSelect.Click
        '転記先のフィールドの選択を解除

        If Me.lbxFieldTo.Items.Count < 1 Then Exit Sub

        Dim s As String = Me.lbxFieldTo.SelectedItem.ToString()

        With Me.lbxFieldTo
            ' A bare slot is the 3-character right-aligned row number; a filled slot adds two
            ' spaces and the field name, so it is at least 6 characters.
            If s.Length < 6 Then Exit Sub                   '未選択行
            .Items(_lidx) = s.Substring(0, 3)               '選択フィールドの設定を解除
            ' Moving up one row lets repeated presses clear slots from the bottom upward; on the
            ' first row the selection stays put.
            If 0 < _lidx Then
                _lidx -= 1
                .SelectedIndex = _lidx
            End If
        End With

        ' Skips the 5-character number-and-spaces prefix, e.g. "  3  price" gives "price", which
        ' goes back to the end of the candidate list.
        s = s.Substring(5).Trim()   '選択フィールド名取得
        With Me.lbxFieldToAvailable
            'フィールド候補リストに追加してカレントにする
            .Items.Add(s)
            .SelectedIndex = .Items.Count - 1
        End With
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        '<<データを転記>>
        Try
            ' Errors Post handles itself reset the form there; anything it rethrows, such as a
            ' failure opening the source reader, lands in the Catch below.
            Post()
        Catch ex As Exception
            ' Post leaves the wait cursor and its button off when it stops on an error of its own.
            lblMsg.Text = "メッセージ ："
            Me.Cursor = Cursors.Default
            CC.ShowMsg(ex.Message, "EXC")
            btnPost.Enabled = True
        End Try
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        '転記先のフィールドを選択

        If Me.lbxFieldToAvailable.Items.Count < 1 Then Exit Sub

        ' Any slot longer than the 3-character row number already holds a field.
        Dim fText As String = Me.lbxFieldTo.Items(_lidx).ToString()
        If 3 < fText.Length Then
            'すでに選択されているフィールドへの上書きは不可
            CC.ShowMsg("選択済みフィールドへの上書きはできません。", "EXC")
            Exit Sub
        End If

        Dim fStr As String = Me.lbxFieldToAvailable.SelectedItem.ToString()
        With Me.lbxFieldToAvailable
            Dim idx As Integer = .SelectedIndex
            If idx < 0 Then Exit Sub
            .Items.RemoveAt(idx)
            ' After removal the selection stays at the same position, or moves to the new last
            ' item when the removed one was last; an emptied list is left with no selection.
            If idx < .Items.Count Then
                '同じ位置にカレントを移動
                .SelectedIndex = idx
            ElseIf 0 < .Items.Count Then
                '最後の位置にカレントを移動
                .SelectedIndex = idx - 1
            End If
        End With

        Dim wkStr As String = (_lidx + 1).ToString().Trim
        ' For _lidx 0, wkStr is "1" and the slot text gets the same row-number, two-space, name
        ' layout that btnDisSelect and Post read back with Substring(5).
        fStr = CC.Space(3 - wkStr.Length) & wkStr & CC.Space(2) & fStr
        With Me.lbxFieldTo
            .Items(_lidx) = fStr
            ' Advancing to the next slot lets successive presses fill List-B in order; on the last
            ' slot the selection does not move.
            If _lidx < .Items.Count - 1 Then
                '選択位置を一つ下に移動
                _lidx += 1
                .SelectedIndex = _lidx
            End If
        End With
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for both btnBack and the window's own close.
        Form120 = EF120.Frm122
        F121_Post2.Show()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '初期処理

        SetForm(Me)         'フォームイニシャライズ
        InitializeForm()    'フォーム初期処理

    End Sub

    Private Sub lbxFieldFrom_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxFieldFrom.SelectedIndexChanged
        '選択状態を解除
        With Me.lbxFieldFrom
            ' Keeps List-A display-only; setting -1 raises this event again, and the check stops
            ' the second pass.
            If 0 <= .SelectedIndex Then .SelectedIndex = -1
        End With
    End Sub

    Private Sub lbxFieldTo_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxFieldTo.SelectedIndexChanged
        '選択位置を保持
        _lidx = Me.lbxFieldTo.SelectedIndex
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and unchecking one raises it for that one too, so
    ''' both colours change on each switch.
    ''' </summary>
    Private Sub RBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAddData.CheckedChanged, rdoReplace.CheckedChanged
        'ラジオボタンのチェック状態により背景色を変更
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked Then
            rb.BackColor = COL_YLW
        Else
            rb.BackColor = COL_CTR
        End If
    End Sub

#End Region

#Region " Methods "

    Private Sub InitializeForm()
        'テーブル選択フォーム用の初期処理
        '前処理

        '転記先テーブル名
        Me.lblTable2.Text = ToTable120      '確定した転記先のテーブル名を表示
        Me.lbxFieldFrom.Items.Clear()
        Me.lbxFieldTo.Items.Clear()

        Dim lStr, wkStr As String
        lStr = String.Empty
        wkStr = String.Empty

        '転記元フィールド
        Dim icol As Integer
        ' Slot i of List-B starts as the bare row number and, in Post, is paired with source field
        ' ListSelected(i).
        For icol = 0 To CntListSelected - 1
            lStr = (icol + 1).ToString().Trim
            wkStr = Space(3 - lStr.Length) & lStr & Space(2) & ListSelected(icol).Trim
            Me.lbxFieldFrom.Items.Add(wkStr)

            Me.lbxFieldTo.Items.Add(Space(3 - lStr.Length) & lStr)  '行番号のみ暫定的に表示
        Next

        Me.lbxFieldTo.SelectedIndex = 0 '最初のアイテムが選択されている状態にする
        _lidx = 0                       '現在リスト-Bで選択されているアイテム（フィールド）のインデックス

        '選択項目にない転記先フィールド候補
        Dim flds As List(Of String) = GetFieldList(ToTable120)
        If 0 < flds.Count Then
            For icol = 0 To flds.Count - 1
                Me.lbxFieldToAvailable.Items.Add(flds(icol))
            Next
        End If
        ' Preselecting the first candidate lets btnSelect work without a click in the candidate
        ' list.
        If 0 < Me.lbxFieldToAvailable.Items.Count _
            Then Me.lbxFieldToAvailable.SelectedIndex = 0
            '転記先(B)が追加の場合: 最初のフィールドが選択されている状態にする
            '転記先(B)が「上書きの場合」の処理は今回なし

        'レコード数
        Dim cn As New OleDb.OleDbConnection(PreCnStAc & AccessOP)
        Using cn
            '転記元のレコード総数を取得
            Dim wkSelect As String = "SELECT * FROM TF120"  'そのまま全件取得
            ' Fill opens and closes the connection itself; the whole table is loaded only to count
            ' its rows.
            Dim da As New OleDb.OleDbDataAdapter(wkSelect, cn)
            Dim wTbl As New DataTable

            'データテーブル取得
            da.Fill(wTbl)
            _record = wTbl.Rows.Count
            Me.lblCntRecord.Text = _record.ToString
            ' Setting Checked raises RBtn_CheckedChanged, so the initial colour is applied here
            ' too.
            Me.rdoAddData.Checked = True            '“データ追加”を選択状態にする（CheckedChangeイベントも発生）
            wTbl = Nothing
        End Using

    End Sub

    Private Sub Post()
        Dim colTo As Integer = CntListSelected

        '事前チェック: フィールド名が入力されていない場合は処理しない
        Dim pcol As Integer
        Dim fStr As String
        Dim msg As String = String.Empty
        Dim postTo As String = String.Empty
        Dim atoStr As String = String.Empty
        For pcol = 0 To colTo - 1
            atoStr = Me.lbxFieldTo.Items(pcol).ToString()
            ' Every slot must be filled before anything is opened or written.
            If atoStr.Length < 6 Then
                msg = "List-Bの " & (pcol + 1).ToString() & " 番目のフィールド名が入力されていません。" & vbCrLf & vbCrLf & "他のフィールド名の入力も確認して、再実施してください。"
                Call ShowMsg(msg, "EXC") : Exit Sub
            End If
            atoStr = atoStr.Substring(5).Trim()                             'フィールド名を取得
            ' Double quotes make PostgreSQL keep each target column name's exact case.
            postTo = postTo & Chr(34) & atoStr & Chr(34) & ", "
        Next

        '開始確認を取得
        If MsgCanceled("データを転記を実行します。") Then Exit Sub

        '転記ボタンの機能を制限
        btnPost.Enabled = False
        lblMsg.Text = "メッセージ ： 転記操作を開始"
        Application.DoEvents()

        postTo = postTo.Trim
        ' Trim drops the trailing space, then this drops the trailing comma: two fields a and b
        ' give "a", "b" in double quotes.
        postTo = postTo.Substring(0, postTo.Length - 1)

        Me.Cursor = Cursors.WaitCursor

        '転記SELECT文バックエンドフィールド名リスト
        Dim pcFrom As String = String.Empty
        For pcol = 0 To colTo - 1
            fStr = ListSelected(pcol).Trim  'バックエンド フィールド名
            ' Source names are bracketed for the OleDb query and listed in ListSelected order, so
            ' source column pcol matches List-B slot pcol.
            pcFrom = pcFrom & "[" & fStr & "], "
        Next
        pcFrom = pcFrom.Trim
        pcFrom = pcFrom.Substring(0, pcFrom.Length - 1)

        '転記元リーダーの取得
        Dim cn As New OleDb.OleDbConnection(PreCnStAc & AccessOP)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand("SELECT " & pcFrom & " FROM TF120", cn)
        Dim rd As OleDb.OleDbDataReader
        ' If the reader cannot be opened, the source connection is closed and the error goes on to
        ' btnPost_Click.
        Try
            rd = cmd.ExecuteReader
        Catch
            cn.Close()
            Throw
        End Try

        ' One tenth of the row count, rounded by Convert.ToInt32: 250 rows give 25, and 4 rows
        ' give 0.4, which becomes 0 and is raised to 1.
        Dim recStep As Integer = Convert.ToInt32(_record / 10)    '暫定10%単位
        If recStep < 1 Then recStep = 1

        '転記先への接続
        Dim oc As New Npgsql.NpgsqlConnection(_cnst)
        Dim dataTypes(colTo - 1) As String
        ' Selecting the target columns in List-B order makes dataTypes(pcol) describe the same
        ' column that parameter pcol fills.
        Dim ocSelect As String = "SELECT " & postTo & " FROM " & ToTable120

        ' This only reads column types. A server that cannot be reached, or a wrong table or
        ' column name, fails here, before anything is written.
        Using oscmd As New Npgsql.NpgsqlCommand(ocSelect, oc)
            Try
                oc.Open()
                Using ord As Npgsql.NpgsqlDataReader = oscmd.ExecuteReader()
                    For pcol = 0 To colTo - 1                               '転記先フィールド項目の数値だけループ
                        ' Takes the 3 characters after "System.", so Int32 and Int64 give "INT",
                        ' Decimal gives "DEC", Single "SIN", Double "DOU", DateTime "DAT", Boolean
                        ' "BOO" and String "STR".
                        ' Other types fall to Case Else below.
                        dataTypes(pcol) = ord.GetFieldType(pcol).ToString().Substring(7, 3).ToUpper
                        'フィールド種類（3文字大文字）を取得
                    Next
                    ord.Close()
                End Using
            Catch ex As Exception
                ' Every connection opened so far is closed and the form reset, since nothing has
                ' been written yet.
                rd.Close() : rd = Nothing
                cn.Close() : cn = Nothing
                oc.Close() : oc = Nothing
                lblMsg.Text = "メッセージ ："
                Application.DoEvents()
                Me.Cursor = Cursors.Default
                Call ShowMsg(ex.Message, "EXC")
                btnPost.Enabled = True
                Exit Sub
            End Try
        End Using

        '<<転記処理開始>>
        Dim trn As Npgsql.NpgsqlTransaction = oc.BeginTransaction  'トランザクション開始

        ' The delete runs in the same transaction as the inserts, so a later insert failure rolls
        ' it back too.
        If rdoReplace.Checked Then
            '「上書きの場合」: 書き込み前にレコード削除
            Using dcmd As New Npgsql.NpgsqlCommand("DELETE FROM " & ToTable120, oc)
                dcmd.Transaction = trn
                Try
                    dcmd.ExecuteNonQuery()
                Catch ex As Exception
                    rd.Close() : rd = Nothing
                    cn.Close() : cn = Nothing
                    ' Rollback must come before closing oc, because the transaction belongs to
                    ' that connection.
                    trn.Rollback()
                    oc.Close() : oc = Nothing
                    lblMsg.Text = "メッセージ ："
                    Application.DoEvents()
                    Me.Cursor = Cursors.Default
                    Call ShowMsg(ex.Message, "EXC")
                    btnPost.Enabled = True
                    Exit Sub
                End Try
            End Using
        End If

        '転記先用INSERT文の作成
        Dim inSert As String = "INSERT INTO " & ToTable120 & " (" & postTo & ") VALUES ("
        'PlaceHolder:fの付加
        Dim fPH As String
        For pcol = 0 To colTo - 1                       '転記先フィールド項目の数値だけループ
            fPH = ":f" & PadLeft0(pcol.ToString(), 3)
            inSert = inSert & fPH & ","
        Next
        inSert = inSert.Substring(0, inSert.Length - 1)
        inSert = inSert & ")"                           '転記先用INSERT文

        '転記元の行ループ
        Dim irow As Integer = 1                         'レコード番号 ※プログレスバーなし
        While rd.Read

            ' A fresh command for each source row, so each row's parameters are added to an empty
            ' collection.
            Dim osins As New Npgsql.NpgsqlCommand(inSert, oc)

            'フィールドのアタッチ
            For pcol = 0 To colTo - 1
                Dim pstr As String = "f" & PadLeft0(pcol.ToString(), 3)
                ' A null goes in as an empty string for text columns, and as NULL for every other
                ' type, which would refuse an empty string.
                If rd.IsDBNull(pcol) Then
                    Select Case dataTypes(pcol)
                        Case "STR"
                            osins.Parameters.AddWithValue(pstr, String.Empty)
                        Case Else
                            osins.Parameters.AddWithValue(pstr, DBNull.Value)
                    End Select
                Else

                    Dim rWk As Object = rd.Item(pcol)
                    Select Case dataTypes(pcol)
                        Case "INT", "DEC", "SIN", "DOU"
                            ' A non-numeric value for a numeric column is stored as NULL rather
                            ' than failing the row. Numeric text goes as a number, which the
                            ' server takes for the column's type.
                            If IsNumeric(rWk) Then
                                ' IsNumeric accepts numeric text as well as numbers; CDec turns
                                ' such text into a Decimal so the parameter is not sent as text.
                                osins.Parameters.AddWithValue(pstr, If(TypeOf rWk Is String, CDec(rWk), rWk))
                            Else
                                osins.Parameters.AddWithValue(pstr, DBNull.Value)
                            End If
                        Case "BOO"
                            Dim bol As Boolean
                            Dim intVal As Integer
                            ' Text "True" or "False" parses directly; otherwise a whole number
                            ' counts as True unless it is 0, e.g. "-1" gives True; anything else
                            ' becomes NULL.
                            If Boolean.TryParse(rWk.ToString(), bol) Then
                                osins.Parameters.AddWithValue(pstr, bol)
                            ElseIf Integer.TryParse(rWk.ToString(), intVal) Then
                                Try
                                    bol = (intVal <> 0)
                                    osins.Parameters.AddWithValue(pstr, bol)
                                Catch ex As Exception
                                    osins.Parameters.AddWithValue(pstr, DBNull.Value)
                                End Try
                            Else
                                osins.Parameters.AddWithValue(pstr, DBNull.Value)
                            End If
                        Case "DAT"
                            Dim dat As Date
                            ' Date.TryParse uses the current culture, so text that does not parse
                            ' in that format is stored as NULL.
                            If Date.TryParse(rWk.ToString(), dat) Then
                                osins.Parameters.AddWithValue(pstr, dat)
                            Else
                                osins.Parameters.AddWithValue(pstr, DBNull.Value)
                            End If
                        Case Else
                            ' Types outside the listed codes pass the source value through
                            ' unchanged and leave the conversion to Npgsql and the server.
                            osins.Parameters.AddWithValue(pstr, rWk)
                    End Select

                End If
            Next

            ' Without the transaction, the command would not take part in the transaction begun on
            ' oc.
            osins.Transaction = trn

            Try
                osins.ExecuteNonQuery()
            Catch ex As Exception
                rd.Close() : rd = Nothing
                cn.Close() : cn = Nothing
                trn.Rollback()
                oc.Close() : oc = Nothing
                lblMsg.Text = "メッセージ ："
                Application.DoEvents()
                Me.Cursor = Cursors.Default
                ' irow counts rows from 1 in reader order, so the message names the failing source
                ' row; every earlier insert and any delete are undone.
                msg = irow.ToString() & " 番目のデータ転記の操作中にエラーが発生しました。" & vbCrLf & vbCrLf & ex.Message
                Call ShowMsg(msg, "EXC")
                btnPost.Enabled = True
                Exit Sub
            End Try

            osins = Nothing

            '進捗メッセージ
            If irow Mod recStep = 0 Then              '暫定10%単位
                ' Example: with recStep 25, row 50 shows 50 \ 25 * 10 = 20 %.
                lblMsg.Text = "メッセージ ：" & (irow \ recStep * 10).ToString() & " ％まで、転記終了"
                Application.DoEvents()
            End If

            irow += 1

        End While

        rd.Close() : rd = Nothing
        cn.Close() : cn = Nothing
        ' Committing only after the last row makes any delete and all inserts take effect
        ' together.
        trn.Commit()                        'トランザクション終了
        oc.Close() : oc = Nothing

        lblMsg.Text = "メッセージ ："
        Application.DoEvents()

        ' Restores the pointer; the Catch in btnPost_Click does the same with Cursors.Default when
        ' Post rethrows.
        Me.Cursor = Cursors.Arrow

        Call ShowMsg("OK  ", "INF")

        'データ転記ボタン再使用可
        btnPost.Enabled = True

    End Sub

#End Region

End Class
