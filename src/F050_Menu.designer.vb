<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F050_Menu
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントリストをクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnOperate = New System.Windows.Forms.Button
        Me.btnEnd = New System.Windows.Forms.Button
        Me.btnPost = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnCreateTable = New System.Windows.Forms.Button
        Me.btnBackup = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(61, 390)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(125, 48)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnOperate
        '
        Me.btnOperate.BackColor = System.Drawing.SystemColors.Control
        Me.btnOperate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOperate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOperate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOperate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOperate.Location = New System.Drawing.Point(61, 252)
        Me.btnOperate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnOperate.Name = "btnOperate"
        Me.btnOperate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOperate.Size = New System.Drawing.Size(263, 48)
        Me.btnOperate.TabIndex = 3
        Me.btnOperate.Text = "追加・更新・削除"
        Me.btnOperate.UseVisualStyleBackColor = False
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEnd.Location = New System.Drawing.Point(199, 390)
        Me.btnEnd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEnd.Size = New System.Drawing.Size(125, 48)
        Me.btnEnd.TabIndex = 5
        Me.btnEnd.Text = "終 了"
        Me.btnEnd.UseVisualStyleBackColor = False
        '
        'btnPost
        '
        Me.btnPost.BackColor = System.Drawing.SystemColors.Control
        Me.btnPost.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPost.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPost.Location = New System.Drawing.Point(61, 183)
        Me.btnPost.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPost.Size = New System.Drawing.Size(263, 48)
        Me.btnPost.TabIndex = 2
        Me.btnPost.Text = "デ ー タ 転 記"
        Me.btnPost.UseVisualStyleBackColor = False
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRead.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRead.Location = New System.Drawing.Point(61, 114)
        Me.btnRead.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRead.Size = New System.Drawing.Size(263, 48)
        Me.btnRead.TabIndex = 1
        Me.btnRead.Text = "テーブル 読 出"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnCreateTable
        '
        Me.btnCreateTable.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreateTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCreateTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateTable.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCreateTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCreateTable.Location = New System.Drawing.Point(61, 45)
        Me.btnCreateTable.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnCreateTable.Name = "btnCreateTable"
        Me.btnCreateTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCreateTable.Size = New System.Drawing.Size(263, 48)
        Me.btnCreateTable.TabIndex = 0
        Me.btnCreateTable.Text = "テーブル 作 成"
        Me.btnCreateTable.UseVisualStyleBackColor = False
        '
        'btnBackup
        '
        Me.btnBackup.BackColor = System.Drawing.SystemColors.Control
        Me.btnBackup.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackup.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBackup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBackup.Location = New System.Drawing.Point(61, 321)
        Me.btnBackup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBackup.Size = New System.Drawing.Size(263, 48)
        Me.btnBackup.TabIndex = 6
        Me.btnBackup.Text = "バックアップ・復元"
        Me.btnBackup.UseVisualStyleBackColor = False
        '
        'F050_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 481)
        Me.Controls.Add(Me.btnBackup)
        Me.Controls.Add(Me.btnCreateTable)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnOperate)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.btnRead)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F050_Menu"
        Me.Text = "PostgreSQL操作ツール　メニュー"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents btnOperate As System.Windows.Forms.Button
    Public WithEvents btnEnd As System.Windows.Forms.Button
    Public WithEvents btnPost As System.Windows.Forms.Button
    Public WithEvents btnRead As System.Windows.Forms.Button
    Public WithEvents btnCreateTable As System.Windows.Forms.Button
    Public WithEvents btnBackup As System.Windows.Forms.Button
End Class
