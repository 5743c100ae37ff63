<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F130_Operation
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

    ' Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' Windows フォーム デザイナーを使用して変更できます。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSQL = New System.Windows.Forms.TextBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.lbxTable = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClearSQL = New System.Windows.Forms.Button
        Me.chkAutoSql = New System.Windows.Forms.CheckBox
        Me.rdoDelete = New System.Windows.Forms.RadioButton
        Me.rdoUpdate = New System.Windows.Forms.RadioButton
        Me.rdoInsert = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtField = New System.Windows.Forms.TextBox
        Me.btnExecute = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(79, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(379, 33)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "【 追加・更新・削除 】"
        '
        'txtSQL
        '
        Me.txtSQL.BackColor = System.Drawing.SystemColors.Window
        Me.txtSQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSQL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSQL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSQL.Location = New System.Drawing.Point(18, 282)
        Me.txtSQL.MaxLength = 0
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSQL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQL.Size = New System.Drawing.Size(433, 103)
        Me.txtSQL.TabIndex = 6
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
        Me.btnBack.Location = New System.Drawing.Point(405, 502)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'lbxTable
        '
        Me.lbxTable.BackColor = System.Drawing.SystemColors.Window
        Me.lbxTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbxTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbxTable.ItemHeight = 16
        Me.lbxTable.Location = New System.Drawing.Point(18, 33)
        Me.lbxTable.Name = "lbxTable"
        Me.lbxTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbxTable.Size = New System.Drawing.Size(235, 212)
        Me.lbxTable.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "[テーブル選択]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 259)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "[SQL文]"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnClearSQL)
        Me.Panel1.Controls.Add(Me.chkAutoSql)
        Me.Panel1.Controls.Add(Me.rdoDelete)
        Me.Panel1.Controls.Add(Me.rdoUpdate)
        Me.Panel1.Controls.Add(Me.rdoInsert)
        Me.Panel1.Controls.Add(Me.txtSQL)
        Me.Panel1.Controls.Add(Me.lbxTable)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtField)
        Me.Panel1.Location = New System.Drawing.Point(32, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 428)
        Me.Panel1.TabIndex = 0
        '
        'btnClearSQL
        '
        Me.btnClearSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearSQL.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearSQL.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClearSQL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearSQL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClearSQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearSQL.Location = New System.Drawing.Point(336, 391)
        Me.btnClearSQL.Name = "btnClearSQL"
        Me.btnClearSQL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClearSQL.Size = New System.Drawing.Size(114, 26)
        Me.btnClearSQL.TabIndex = 5
        Me.btnClearSQL.Text = "SQL文クリア"
        Me.btnClearSQL.UseVisualStyleBackColor = False
        '
        'chkAutoSql
        '
        Me.chkAutoSql.AutoSize = True
        Me.chkAutoSql.Location = New System.Drawing.Point(95, 258)
        Me.chkAutoSql.Name = "chkAutoSql"
        Me.chkAutoSql.Size = New System.Drawing.Size(95, 20)
        Me.chkAutoSql.TabIndex = 1
        Me.chkAutoSql.Text = "自動作成"
        Me.chkAutoSql.UseVisualStyleBackColor = True
        '
        'rdoDelete
        '
        Me.rdoDelete.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoDelete.Location = New System.Drawing.Point(369, 256)
        Me.rdoDelete.Name = "rdoDelete"
        Me.rdoDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoDelete.Size = New System.Drawing.Size(81, 22)
        Me.rdoDelete.TabIndex = 4
        Me.rdoDelete.TabStop = True
        Me.rdoDelete.Text = "DELETE"
        Me.rdoDelete.UseVisualStyleBackColor = False
        '
        'rdoUpdate
        '
        Me.rdoUpdate.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoUpdate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoUpdate.Location = New System.Drawing.Point(282, 256)
        Me.rdoUpdate.Name = "rdoUpdate"
        Me.rdoUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoUpdate.Size = New System.Drawing.Size(81, 22)
        Me.rdoUpdate.TabIndex = 3
        Me.rdoUpdate.TabStop = True
        Me.rdoUpdate.Text = "UPDATE"
        Me.rdoUpdate.UseVisualStyleBackColor = False
        '
        'rdoInsert
        '
        Me.rdoInsert.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoInsert.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoInsert.Location = New System.Drawing.Point(195, 256)
        Me.rdoInsert.Name = "rdoInsert"
        Me.rdoInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoInsert.Size = New System.Drawing.Size(81, 22)
        Me.rdoInsert.TabIndex = 2
        Me.rdoInsert.TabStop = True
        Me.rdoInsert.Text = "INSERT"
        Me.rdoInsert.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(271, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(145, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "[フィールド一覧]"
        '
        'txtField
        '
        Me.txtField.AcceptsReturn = True
        Me.txtField.BackColor = System.Drawing.SystemColors.Control
        Me.txtField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtField.Location = New System.Drawing.Point(269, 33)
        Me.txtField.MaxLength = 0
        Me.txtField.Multiline = True
        Me.txtField.Name = "txtField"
        Me.txtField.ReadOnly = True
        Me.txtField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtField.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtField.Size = New System.Drawing.Size(181, 214)
        Me.txtField.TabIndex = 7
        Me.txtField.TabStop = False
        Me.txtField.WordWrap = False
        '
        'btnExecute
        '
        Me.btnExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecute.BackColor = System.Drawing.SystemColors.Control
        Me.btnExecute.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExecute.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExecute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExecute.Location = New System.Drawing.Point(295, 502)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnExecute.Size = New System.Drawing.Size(100, 32)
        Me.btnExecute.TabIndex = 1
        Me.btnExecute.Text = "実 行"
        Me.btnExecute.UseVisualStyleBackColor = False
        '
        'F130_Operation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 548)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnExecute)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F130_Operation"
        Me.Text = "追加・更新・削除"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtSQL As System.Windows.Forms.TextBox
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents lbxTable As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtField As System.Windows.Forms.TextBox
    Public WithEvents btnExecute As System.Windows.Forms.Button
    Public WithEvents btnClearSQL As System.Windows.Forms.Button
    Private WithEvents chkAutoSql As System.Windows.Forms.CheckBox
    Public WithEvents rdoDelete As System.Windows.Forms.RadioButton
    Public WithEvents rdoUpdate As System.Windows.Forms.RadioButton
    Public WithEvents rdoInsert As System.Windows.Forms.RadioButton
End Class
