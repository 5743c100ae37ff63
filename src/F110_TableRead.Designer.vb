<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F110_TableRead
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.txtSQL = New System.Windows.Forms.TextBox()
        Me.txtCondition = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxSelect = New System.Windows.Forms.ComboBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClearSQL = New System.Windows.Forms.Button()
        Me.chkAutoSql = New System.Windows.Forms.CheckBox()
        Me.lbxField = New System.Windows.Forms.CheckedListBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbxTable = New System.Windows.Forms.ListBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSQL
        '
        Me.txtSQL.AcceptsReturn = True
        Me.txtSQL.BackColor = System.Drawing.SystemColors.Window
        Me.txtSQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSQL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSQL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSQL.Location = New System.Drawing.Point(19, 308)
        Me.txtSQL.MaxLength = 0
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSQL.Size = New System.Drawing.Size(685, 125)
        Me.txtSQL.TabIndex = 4
        '
        'txtCondition
        '
        Me.txtCondition.AcceptsReturn = True
        Me.txtCondition.BackColor = System.Drawing.SystemColors.Window
        Me.txtCondition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCondition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCondition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondition.Location = New System.Drawing.Point(487, 89)
        Me.txtCondition.MaxLength = 0
        Me.txtCondition.Multiline = True
        Me.txtCondition.Name = "txtCondition"
        Me.txtCondition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCondition.Size = New System.Drawing.Size(217, 167)
        Me.txtCondition.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(19, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "[SQL文]"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(228, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(313, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "【 テーブル読出 】"
        '
        'cbxSelect
        '
        Me.cbxSelect.BackColor = System.Drawing.SystemColors.Window
        Me.cbxSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxSelect.Location = New System.Drawing.Point(560, 34)
        Me.cbxSelect.Name = "cbxSelect"
        Me.cbxSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxSelect.Size = New System.Drawing.Size(145, 24)
        Me.cbxSelect.TabIndex = 2
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(648, 528)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnClearSQL)
        Me.Panel1.Controls.Add(Me.chkAutoSql)
        Me.Panel1.Controls.Add(Me.lbxField)
        Me.Panel1.Controls.Add(Me.cbxSelect)
        Me.Panel1.Controls.Add(Me.txtSQL)
        Me.Panel1.Controls.Add(Me.txtCondition)
        Me.Panel1.Controls.Add(Me.Text1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lbxTable)
        Me.Panel1.Location = New System.Drawing.Point(21, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(727, 451)
        Me.Panel1.TabIndex = 0
        '
        'btnClearSQL
        '
        Me.btnClearSQL.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearSQL.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClearSQL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearSQL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClearSQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearSQL.Location = New System.Drawing.Point(208, 279)
        Me.btnClearSQL.Name = "btnClearSQL"
        Me.btnClearSQL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClearSQL.Size = New System.Drawing.Size(114, 26)
        Me.btnClearSQL.TabIndex = 43
        Me.btnClearSQL.Text = "SQL文クリア"
        Me.btnClearSQL.UseVisualStyleBackColor = False
        '
        'chkAutoSql
        '
        Me.chkAutoSql.AutoSize = True
        Me.chkAutoSql.Location = New System.Drawing.Point(95, 283)
        Me.chkAutoSql.Name = "chkAutoSql"
        Me.chkAutoSql.Size = New System.Drawing.Size(95, 20)
        Me.chkAutoSql.TabIndex = 42
        Me.chkAutoSql.Text = "自動作成"
        Me.chkAutoSql.UseVisualStyleBackColor = True
        '
        'lbxField
        '
        Me.lbxField.BackColor = System.Drawing.SystemColors.Window
        Me.lbxField.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbxField.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbxField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbxField.Location = New System.Drawing.Point(289, 34)
        Me.lbxField.Name = "lbxField"
        Me.lbxField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbxField.Size = New System.Drawing.Size(181, 218)
        Me.lbxField.TabIndex = 1
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Control
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(487, 34)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(73, 24)
        Me.Text1.TabIndex = 7
        Me.Text1.TabStop = False
        Me.Text1.Text = "SELECT"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(487, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(173, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "[選択条件、ORDER等]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "[テーブル選択]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(289, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(145, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "[フィールド選択]"
        '
        'lbxTable
        '
        Me.lbxTable.BackColor = System.Drawing.SystemColors.Window
        Me.lbxTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbxTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbxTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbxTable.ItemHeight = 16
        Me.lbxTable.Location = New System.Drawing.Point(19, 34)
        Me.lbxTable.Name = "lbxTable"
        Me.lbxTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbxTable.Size = New System.Drawing.Size(252, 226)
        Me.lbxTable.TabIndex = 0
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRead.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRead.Location = New System.Drawing.Point(538, 528)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRead.Size = New System.Drawing.Size(100, 32)
        Me.btnRead.TabIndex = 1
        Me.btnRead.Text = "読出し"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'F110_TableRead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 570)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnRead)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F110_TableRead"
        Me.Text = "テーブル読出"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtSQL As System.Windows.Forms.TextBox
    Public WithEvents txtCondition As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cbxSelect As System.Windows.Forms.ComboBox
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents lbxField As System.Windows.Forms.CheckedListBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lbxTable As System.Windows.Forms.ListBox
    Public WithEvents btnRead As System.Windows.Forms.Button
    Public WithEvents btnClearSQL As System.Windows.Forms.Button
    Private WithEvents chkAutoSql As System.Windows.Forms.CheckBox
End Class
