Option Explicit On
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F100_CreateTable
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.label2 = New System.Windows.Forms.Label()
        Me.txtTable = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.grdView = New System.Windows.Forms.DataGridView()
        Me.clmName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clmSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmPKey = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmNNull = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmUniq = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmDefault = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmCheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblTest = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(294, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(313, 33)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "【 テーブル作成 】"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCreate
        '
        Me.btnCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCreate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCreate.Location = New System.Drawing.Point(564, 541)
        Me.btnCreate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCreate.Size = New System.Drawing.Size(100, 32)
        Me.btnCreate.TabIndex = 1
        Me.btnCreate.Text = "作 成"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.btnDelete)
        Me.pnlMain.Controls.Add(Me.label2)
        Me.pnlMain.Controls.Add(Me.txtTable)
        Me.pnlMain.Controls.Add(Me.label1)
        Me.pnlMain.Controls.Add(Me.btnDown)
        Me.pnlMain.Controls.Add(Me.btnUp)
        Me.pnlMain.Controls.Add(Me.grdView)
        Me.pnlMain.Location = New System.Drawing.Point(17, 58)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(867, 469)
        Me.pnlMain.TabIndex = 0
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label2.Location = New System.Drawing.Point(16, 48)
        Me.label2.Name = "label2"
        Me.label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label2.Size = New System.Drawing.Size(93, 16)
        Me.label2.TabIndex = 25
        Me.label2.Text = "カラム設定"
        '
        'txtTable
        '
        Me.txtTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTable.Location = New System.Drawing.Point(149, 16)
        Me.txtTable.Name = "txtTable"
        Me.txtTable.Size = New System.Drawing.Size(285, 23)
        Me.txtTable.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label1.Location = New System.Drawing.Point(16, 18)
        Me.label1.Name = "label1"
        Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label1.Size = New System.Drawing.Size(127, 16)
        Me.label1.TabIndex = 23
        Me.label1.Text = "作成テーブル名"
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDown.Location = New System.Drawing.Point(820, 237)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDown.Size = New System.Drawing.Size(32, 32)
        Me.btnDown.TabIndex = 4
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUp.Location = New System.Drawing.Point(820, 189)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUp.Size = New System.Drawing.Size(32, 32)
        Me.btnUp.TabIndex = 3
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'grdView
        '
        Me.grdView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmName, Me.clmType, Me.clmSize, Me.clmPKey, Me.clmNNull, Me.clmUniq, Me.clmDefault, Me.clmCheck})
        Me.grdView.Location = New System.Drawing.Point(18, 67)
        Me.grdView.MultiSelect = False
        Me.grdView.Name = "grdView"
        Me.grdView.RowHeadersWidth = 25
        Me.grdView.RowTemplate.Height = 21
        Me.grdView.Size = New System.Drawing.Size(788, 383)
        Me.grdView.TabIndex = 1
        '
        'clmName
        '
        Me.clmName.Frozen = True
        Me.clmName.HeaderText = "カラム名"
        Me.clmName.Name = "clmName"
        Me.clmName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmType
        '
        Me.clmType.HeaderText = "データ型"
        Me.clmType.Name = "clmType"
        Me.clmType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.clmType.Width = 120
        '
        'clmSize
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.clmSize.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmSize.HeaderText = "Size"
        Me.clmSize.Name = "clmSize"
        '
        'clmPKey
        '
        Me.clmPKey.HeaderText = "主キー"
        Me.clmPKey.Name = "clmPKey"
        Me.clmPKey.Width = 70
        '
        'clmNNull
        '
        Me.clmNNull.HeaderText = "Not Null"
        Me.clmNNull.Name = "clmNNull"
        Me.clmNNull.Width = 70
        '
        'clmUniq
        '
        Me.clmUniq.HeaderText = "Unique"
        Me.clmUniq.Name = "clmUniq"
        Me.clmUniq.Width = 80
        '
        'clmDefault
        '
        Me.clmDefault.HeaderText = "Default"
        Me.clmDefault.Name = "clmDefault"
        Me.clmDefault.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmDefault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmCheck
        '
        Me.clmCheck.HeaderText = "Check"
        Me.clmCheck.Name = "clmCheck"
        Me.clmCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(784, 541)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'lblTest
        '
        Me.lblTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTest.Location = New System.Drawing.Point(17, 537)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(533, 39)
        Me.lblTest.TabIndex = 4
        Me.lblTest.Text = "SQL文(テスト用)"
        Me.lblTest.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(820, 301)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(32, 62)
        Me.btnDelete.TabIndex = 26
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(674, 541)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClear.Size = New System.Drawing.Size(100, 32)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'F100_CreateTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 588)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.btnBack)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F100_CreateTable"
        Me.Text = "テーブル作成"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents btnCreate As System.Windows.Forms.Button
    Private WithEvents pnlMain As System.Windows.Forms.Panel
    Public WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents txtTable As System.Windows.Forms.TextBox
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents btnDown As System.Windows.Forms.Button
    Public WithEvents btnUp As System.Windows.Forms.Button
    Private WithEvents grdView As System.Windows.Forms.DataGridView
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents lblTest As System.Windows.Forms.Label
    Friend WithEvents clmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmPKey As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmNNull As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmUniq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmDefault As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmCheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Private WithEvents btnClear As System.Windows.Forms.Button

End Class
