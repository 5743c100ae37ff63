<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F120_Post1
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnMdbFrom = New System.Windows.Forms.Button()
        Me.txtMdbFrom = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cbxMdbTableFrom = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnXlsFrom = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.cbxXlsSheetFrom = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdoExcelFrom = New System.Windows.Forms.RadioButton()
        Me.rdoAccessFrom = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtXlsFrom = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblToDb = New System.Windows.Forms.Label()
        Me.txtToDBTable = New System.Windows.Forms.TextBox()
        Me.rdoToDBTableNew = New System.Windows.Forms.RadioButton()
        Me.rdoToDBTableOld = New System.Windows.Forms.RadioButton()
        Me.cbxToDBTable = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMdbFrom
        '
        Me.btnMdbFrom.BackColor = System.Drawing.SystemColors.Control
        Me.btnMdbFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMdbFrom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMdbFrom.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMdbFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMdbFrom.Location = New System.Drawing.Point(54, 33)
        Me.btnMdbFrom.Name = "btnMdbFrom"
        Me.btnMdbFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMdbFrom.Size = New System.Drawing.Size(64, 26)
        Me.btnMdbFrom.TabIndex = 0
        Me.btnMdbFrom.Text = "参照"
        Me.btnMdbFrom.UseVisualStyleBackColor = False
        '
        'txtMdbFrom
        '
        Me.txtMdbFrom.AcceptsReturn = True
        Me.txtMdbFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtMdbFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMdbFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMdbFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMdbFrom.Location = New System.Drawing.Point(130, 33)
        Me.txtMdbFrom.MaxLength = 0
        Me.txtMdbFrom.Multiline = True
        Me.txtMdbFrom.Name = "txtMdbFrom"
        Me.txtMdbFrom.ReadOnly = True
        Me.txtMdbFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMdbFrom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMdbFrom.Size = New System.Drawing.Size(254, 64)
        Me.txtMdbFrom.TabIndex = 1
        Me.txtMdbFrom.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(305, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(346, 33)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "【 データ転記－① 】"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxMdbTableFrom
        '
        Me.cbxMdbTableFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cbxMdbTableFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxMdbTableFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMdbTableFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxMdbTableFrom.Location = New System.Drawing.Point(130, 107)
        Me.cbxMdbTableFrom.Name = "cbxMdbTableFrom"
        Me.cbxMdbTableFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxMdbTableFrom.Size = New System.Drawing.Size(254, 24)
        Me.cbxMdbTableFrom.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "テーブル"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Excelファイル"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(130, 16)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Accessファイル"
        '
        'btnXlsFrom
        '
        Me.btnXlsFrom.BackColor = System.Drawing.SystemColors.Control
        Me.btnXlsFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnXlsFrom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXlsFrom.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnXlsFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnXlsFrom.Location = New System.Drawing.Point(54, 32)
        Me.btnXlsFrom.Name = "btnXlsFrom"
        Me.btnXlsFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnXlsFrom.Size = New System.Drawing.Size(64, 26)
        Me.btnXlsFrom.TabIndex = 0
        Me.btnXlsFrom.Text = "参照"
        Me.btnXlsFrom.UseVisualStyleBackColor = False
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
        Me.btnBack.Location = New System.Drawing.Point(839, 421)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'cbxXlsSheetFrom
        '
        Me.cbxXlsSheetFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cbxXlsSheetFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxXlsSheetFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxXlsSheetFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxXlsSheetFrom.Location = New System.Drawing.Point(130, 103)
        Me.cbxXlsSheetFrom.Name = "cbxXlsSheetFrom"
        Me.cbxXlsSheetFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxXlsSheetFrom.Size = New System.Drawing.Size(254, 24)
        Me.cbxXlsSheetFrom.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.rdoExcelFrom)
        Me.Panel4.Controls.Add(Me.rdoAccessFrom)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Location = New System.Drawing.Point(18, 65)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(438, 388)
        Me.Panel4.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(14, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(195, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "転記元テーブル・シート"
        '
        'rdoExcelFrom
        '
        Me.rdoExcelFrom.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoExcelFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoExcelFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoExcelFrom.Location = New System.Drawing.Point(191, 33)
        Me.rdoExcelFrom.Name = "rdoExcelFrom"
        Me.rdoExcelFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoExcelFrom.Size = New System.Drawing.Size(140, 21)
        Me.rdoExcelFrom.TabIndex = 1
        Me.rdoExcelFrom.TabStop = True
        Me.rdoExcelFrom.Text = "Excelファイル"
        Me.rdoExcelFrom.UseVisualStyleBackColor = False
        '
        'rdoAccessFrom
        '
        Me.rdoAccessFrom.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoAccessFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoAccessFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoAccessFrom.Location = New System.Drawing.Point(28, 33)
        Me.rdoAccessFrom.Name = "rdoAccessFrom"
        Me.rdoAccessFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoAccessFrom.Size = New System.Drawing.Size(148, 21)
        Me.rdoAccessFrom.TabIndex = 0
        Me.rdoAccessFrom.TabStop = True
        Me.rdoAccessFrom.Text = "Accessファイル"
        Me.rdoAccessFrom.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnMdbFrom)
        Me.Panel3.Controls.Add(Me.txtMdbFrom)
        Me.Panel3.Controls.Add(Me.cbxMdbTableFrom)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(17, 64)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(402, 149)
        Me.Panel3.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cbxXlsSheetFrom)
        Me.Panel1.Controls.Add(Me.txtXlsFrom)
        Me.Panel1.Controls.Add(Me.btnXlsFrom)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(17, 225)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(402, 145)
        Me.Panel1.TabIndex = 3
        '
        'txtXlsFrom
        '
        Me.txtXlsFrom.AcceptsReturn = True
        Me.txtXlsFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtXlsFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXlsFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXlsFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXlsFrom.Location = New System.Drawing.Point(130, 32)
        Me.txtXlsFrom.MaxLength = 0
        Me.txtXlsFrom.Multiline = True
        Me.txtXlsFrom.Name = "txtXlsFrom"
        Me.txtXlsFrom.ReadOnly = True
        Me.txtXlsFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXlsFrom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtXlsFrom.Size = New System.Drawing.Size(254, 64)
        Me.txtXlsFrom.TabIndex = 1
        Me.txtXlsFrom.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(14, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(59, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "シート"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Location = New System.Drawing.Point(729, 421)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNext.Size = New System.Drawing.Size(100, 32)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "次 へ"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Panel7)
        Me.Panel8.Location = New System.Drawing.Point(476, 65)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(463, 181)
        Me.Panel8.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(14, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(127, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "転記先テーブル"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lblToDb)
        Me.Panel7.Controls.Add(Me.txtToDBTable)
        Me.Panel7.Controls.Add(Me.rdoToDBTableNew)
        Me.Panel7.Controls.Add(Me.rdoToDBTableOld)
        Me.Panel7.Controls.Add(Me.cbxToDBTable)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Location = New System.Drawing.Point(16, 36)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(427, 128)
        Me.Panel7.TabIndex = 0
        '
        'lblToDb
        '
        Me.lblToDb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.lblToDb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToDb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToDb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToDb.Location = New System.Drawing.Point(154, 30)
        Me.lblToDb.Name = "lblToDb"
        Me.lblToDb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToDb.Size = New System.Drawing.Size(254, 23)
        Me.lblToDb.TabIndex = 5
        Me.lblToDb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtToDBTable
        '
        Me.txtToDBTable.AcceptsReturn = True
        Me.txtToDBTable.BackColor = System.Drawing.SystemColors.Window
        Me.txtToDBTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToDBTable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtToDBTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToDBTable.Location = New System.Drawing.Point(154, 90)
        Me.txtToDBTable.MaxLength = 0
        Me.txtToDBTable.Name = "txtToDBTable"
        Me.txtToDBTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtToDBTable.Size = New System.Drawing.Size(254, 23)
        Me.txtToDBTable.TabIndex = 3
        '
        'rdoToDBTableNew
        '
        Me.rdoToDBTableNew.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoToDBTableNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoToDBTableNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoToDBTableNew.Location = New System.Drawing.Point(15, 92)
        Me.rdoToDBTableNew.Name = "rdoToDBTableNew"
        Me.rdoToDBTableNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoToDBTableNew.Size = New System.Drawing.Size(130, 21)
        Me.rdoToDBTableNew.TabIndex = 1
        Me.rdoToDBTableNew.TabStop = True
        Me.rdoToDBTableNew.Text = "新規テーブル"
        Me.rdoToDBTableNew.UseVisualStyleBackColor = False
        '
        'rdoToDBTableOld
        '
        Me.rdoToDBTableOld.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.rdoToDBTableOld.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoToDBTableOld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoToDBTableOld.Location = New System.Drawing.Point(15, 62)
        Me.rdoToDBTableOld.Name = "rdoToDBTableOld"
        Me.rdoToDBTableOld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoToDBTableOld.Size = New System.Drawing.Size(130, 21)
        Me.rdoToDBTableOld.TabIndex = 0
        Me.rdoToDBTableOld.TabStop = True
        Me.rdoToDBTableOld.Text = "既存テーブル"
        Me.rdoToDBTableOld.UseVisualStyleBackColor = False
        '
        'cbxToDBTable
        '
        Me.cbxToDBTable.BackColor = System.Drawing.SystemColors.Window
        Me.cbxToDBTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxToDBTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxToDBTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxToDBTable.Location = New System.Drawing.Point(154, 60)
        Me.cbxToDBTable.Name = "cbxToDBTable"
        Me.cbxToDBTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxToDBTable.Size = New System.Drawing.Size(254, 24)
        Me.cbxToDBTable.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(30, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "データベース"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(98, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "PostgreSQL"
        '
        'F120_Post1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 468)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.Panel8)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F120_Post1"
        Me.Text = "データ転記1"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents btnMdbFrom As System.Windows.Forms.Button
    Public WithEvents txtMdbFrom As System.Windows.Forms.TextBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents cbxMdbTableFrom As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents btnXlsFrom As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents cbxXlsSheetFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents rdoExcelFrom As System.Windows.Forms.RadioButton
    Public WithEvents rdoAccessFrom As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents txtXlsFrom As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents lblToDb As System.Windows.Forms.Label
    Public WithEvents txtToDBTable As System.Windows.Forms.TextBox
    Public WithEvents rdoToDBTableNew As System.Windows.Forms.RadioButton
    Public WithEvents rdoToDBTableOld As System.Windows.Forms.RadioButton
    Public WithEvents cbxToDBTable As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
End Class
