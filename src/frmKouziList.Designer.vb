<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKouziList
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdKakutei As System.Windows.Forms.Button
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents lblTourokuNum As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	Public WithEvents lblListName As System.Windows.Forms.Label
	Public WithEvents lblTouroku As System.Windows.Forms.Label
	Public WithEvents lblKen As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKouziList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdKakutei = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.lblTourokuNum = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblTitleback = New System.Windows.Forms.Label()
        Me.lblListName = New System.Windows.Forms.Label()
        Me.lblTouroku = New System.Windows.Forms.Label()
        Me.lblKen = New System.Windows.Forms.Label()
        Me.gridView = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdKakutei
        '
        Me.cmdKakutei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKakutei.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKakutei.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKakutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKakutei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKakutei.Image = CType(resources.GetObject("cmdKakutei.Image"), System.Drawing.Image)
        Me.cmdKakutei.Location = New System.Drawing.Point(432, 388)
        Me.cmdKakutei.Name = "cmdKakutei"
        Me.cmdKakutei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKakutei.Size = New System.Drawing.Size(87, 27)
        Me.cmdKakutei.TabIndex = 7
        Me.cmdKakutei.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdKakutei.UseVisualStyleBackColor = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Location = New System.Drawing.Point(236, 388)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(87, 27)
        Me.cmdReturn.TabIndex = 6
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'lblTourokuNum
        '
        Me.lblTourokuNum.BackColor = System.Drawing.SystemColors.Control
        Me.lblTourokuNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTourokuNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTourokuNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTourokuNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTourokuNum.Location = New System.Drawing.Point(242, 52)
        Me.lblTourokuNum.Name = "lblTourokuNum"
        Me.lblTourokuNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTourokuNum.Size = New System.Drawing.Size(59, 19)
        Me.lblTourokuNum.TabIndex = 8
        Me.lblTourokuNum.Text = "5"
        Me.lblTourokuNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Location = New System.Drawing.Point(0, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(753, 19)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "登録済データの一覧"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitleback
        '
        Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitleback.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleback.Name = "lblTitleback"
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.Size = New System.Drawing.Size(753, 40)
        Me.lblTitleback.TabIndex = 4
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblListName
        '
        Me.lblListName.BackColor = System.Drawing.SystemColors.Control
        Me.lblListName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblListName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblListName.Location = New System.Drawing.Point(22, 54)
        Me.lblListName.Name = "lblListName"
        Me.lblListName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblListName.Size = New System.Drawing.Size(105, 17)
        Me.lblListName.TabIndex = 3
        Me.lblListName.Text = "登録工事リスト"
        '
        'lblTouroku
        '
        Me.lblTouroku.BackColor = System.Drawing.SystemColors.Control
        Me.lblTouroku.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTouroku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTouroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTouroku.Location = New System.Drawing.Point(164, 54)
        Me.lblTouroku.Name = "lblTouroku"
        Me.lblTouroku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTouroku.Size = New System.Drawing.Size(73, 17)
        Me.lblTouroku.TabIndex = 2
        Me.lblTouroku.Text = "検索件数："
        '
        'lblKen
        '
        Me.lblKen.BackColor = System.Drawing.SystemColors.Control
        Me.lblKen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKen.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKen.Location = New System.Drawing.Point(306, 54)
        Me.lblKen.Name = "lblKen"
        Me.lblKen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKen.Size = New System.Drawing.Size(19, 17)
        Me.lblKen.TabIndex = 1
        Me.lblKen.Text = "件"
        '
        'gridView
        '
        Me.gridView.AllowUserToAddRows = False
        Me.gridView.AllowUserToDeleteRows = False
        Me.gridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.gridView.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.gridView.Location = New System.Drawing.Point(23, 84)
        Me.gridView.Name = "gridView"
        Me.gridView.ReadOnly = True
        Me.gridView.RowHeadersVisible = False
        Me.gridView.RowTemplate.Height = 21
        Me.gridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridView.Size = New System.Drawing.Size(717, 298)
        Me.gridView.TabIndex = 9
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "工事ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "予定"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 40
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "実績"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 40
        '
        'Column4
        '
        Me.Column4.HeaderText = "発注機関"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "工事種類"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.HeaderText = "工事名称"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.NullValue = ""
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column7.HeaderText = "施工場所"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 130
        '
        'frmKouziList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(752, 426)
        Me.Controls.Add(Me.gridView)
        Me.Controls.Add(Me.cmdKakutei)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.lblTourokuNum)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleback)
        Me.Controls.Add(Me.lblListName)
        Me.Controls.Add(Me.lblTouroku)
        Me.Controls.Add(Me.lblKen)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmKouziList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公共工事土量調査入力システム"
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridView As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
