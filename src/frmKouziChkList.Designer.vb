<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKouziChkList
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents cmdAllOff As System.Windows.Forms.Button
	Public WithEvents cmdAllOn As System.Windows.Forms.Button
	Public WithEvents cmdKakutei As System.Windows.Forms.Button
    Public WithEvents lblTyuui As System.Windows.Forms.Label
    Public WithEvents lblTourokuNum As System.Windows.Forms.Label
    Public WithEvents lblmsg As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblTitleback As System.Windows.Forms.Label
    Public WithEvents _lblKen_1 As System.Windows.Forms.Label
    Public WithEvents lblTouroku As System.Windows.Forms.Label
    Public WithEvents lblListName As System.Windows.Forms.Label
	Public WithEvents lblKen As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKouziChkList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.cmdAllOff = New System.Windows.Forms.Button
        Me.cmdAllOn = New System.Windows.Forms.Button
        Me.cmdKakutei = New System.Windows.Forms.Button
        Me.lblTyuui = New System.Windows.Forms.Label
        Me.lblTourokuNum = New System.Windows.Forms.Label
        Me.lblmsg = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me._lblKen_1 = New System.Windows.Forms.Label
        Me.lblTouroku = New System.Windows.Forms.Label
        Me.lblListName = New System.Windows.Forms.Label
        Me.lblKen = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.gridView = New System.Windows.Forms.DataGridView
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.lblKen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Location = New System.Drawing.Point(326, 412)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(95, 27)
        Me.cmdReturn.TabIndex = 0
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'cmdAllOff
        '
        Me.cmdAllOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAllOff.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAllOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAllOff.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAllOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAllOff.Location = New System.Drawing.Point(438, 412)
        Me.cmdAllOff.Name = "cmdAllOff"
        Me.cmdAllOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAllOff.Size = New System.Drawing.Size(95, 27)
        Me.cmdAllOff.TabIndex = 1
        Me.cmdAllOff.Text = "すべて解除"
        Me.cmdAllOff.UseVisualStyleBackColor = False
        '
        'cmdAllOn
        '
        Me.cmdAllOn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAllOn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAllOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAllOn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAllOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAllOn.Location = New System.Drawing.Point(550, 412)
        Me.cmdAllOn.Name = "cmdAllOn"
        Me.cmdAllOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAllOn.Size = New System.Drawing.Size(95, 27)
        Me.cmdAllOn.TabIndex = 2
        Me.cmdAllOn.Text = "すべて選択"
        Me.cmdAllOn.UseVisualStyleBackColor = False
        '
        'cmdKakutei
        '
        Me.cmdKakutei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKakutei.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKakutei.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKakutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKakutei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKakutei.Image = CType(resources.GetObject("cmdKakutei.Image"), System.Drawing.Image)
        Me.cmdKakutei.Location = New System.Drawing.Point(658, 412)
        Me.cmdKakutei.Name = "cmdKakutei"
        Me.cmdKakutei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKakutei.Size = New System.Drawing.Size(95, 27)
        Me.cmdKakutei.TabIndex = 3
        Me.cmdKakutei.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdKakutei.UseVisualStyleBackColor = False
        '
        'lblTyuui
        '
        Me.lblTyuui.AutoSize = True
        Me.lblTyuui.BackColor = System.Drawing.SystemColors.Control
        Me.lblTyuui.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTyuui.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTyuui.ForeColor = System.Drawing.Color.Blue
        Me.lblTyuui.Location = New System.Drawing.Point(18, 414)
        Me.lblTyuui.Name = "lblTyuui"
        Me.lblTyuui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTyuui.Size = New System.Drawing.Size(263, 15)
        Me.lblTyuui.TabIndex = 12
        Me.lblTyuui.Text = "青字：土量情報未入力により出力対象外"
        '
        'lblTourokuNum
        '
        Me.lblTourokuNum.BackColor = System.Drawing.SystemColors.Control
        Me.lblTourokuNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTourokuNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTourokuNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTourokuNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTourokuNum.Location = New System.Drawing.Point(243, 73)
        Me.lblTourokuNum.Name = "lblTourokuNum"
        Me.lblTourokuNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTourokuNum.Size = New System.Drawing.Size(59, 19)
        Me.lblTourokuNum.TabIndex = 11
        Me.lblTourokuNum.Text = "0"
        Me.lblTourokuNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblmsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblmsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmsg.Location = New System.Drawing.Point(28, 50)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblmsg.Size = New System.Drawing.Size(312, 15)
        Me.lblmsg.TabIndex = 10
        Me.lblmsg.Text = "マークにチェックが付いている工事を出力します。"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Location = New System.Drawing.Point(0, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(775, 19)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "発生土システム標準フォーマット出力"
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
        Me.lblTitleback.Size = New System.Drawing.Size(775, 40)
        Me.lblTitleback.TabIndex = 8
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblKen_1
        '
        Me._lblKen_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblKen_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKen_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKen_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKen.SetIndex(Me._lblKen_1, CType(1, Short))
        Me._lblKen_1.Location = New System.Drawing.Point(308, 75)
        Me._lblKen_1.Name = "_lblKen_1"
        Me._lblKen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKen_1.Size = New System.Drawing.Size(19, 17)
        Me._lblKen_1.TabIndex = 7
        Me._lblKen_1.Text = "件"
        '
        'lblTouroku
        '
        Me.lblTouroku.AutoSize = True
        Me.lblTouroku.BackColor = System.Drawing.SystemColors.Control
        Me.lblTouroku.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTouroku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTouroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTouroku.Location = New System.Drawing.Point(166, 75)
        Me.lblTouroku.Name = "lblTouroku"
        Me.lblTouroku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTouroku.Size = New System.Drawing.Size(75, 15)
        Me.lblTouroku.TabIndex = 6
        Me.lblTouroku.Text = "検索件数："
        '
        'lblListName
        '
        Me.lblListName.AutoSize = True
        Me.lblListName.BackColor = System.Drawing.SystemColors.Control
        Me.lblListName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblListName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblListName.Location = New System.Drawing.Point(26, 75)
        Me.lblListName.Name = "lblListName"
        Me.lblListName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblListName.Size = New System.Drawing.Size(102, 15)
        Me.lblListName.TabIndex = 5
        Me.lblListName.Text = "登録工事リスト"
        '
        'gridView
        '
        Me.gridView.AllowUserToAddRows = False
        Me.gridView.AllowUserToDeleteRows = False
        Me.gridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.gridView.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.gridView.Location = New System.Drawing.Point(18, 95)
        Me.gridView.Name = "gridView"
        Me.gridView.RowHeadersVisible = False
        Me.gridView.RowTemplate.Height = 21
        Me.gridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridView.Size = New System.Drawing.Size(737, 311)
        Me.gridView.TabIndex = 13
        '
        'Column8
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.NullValue = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column8.HeaderText = "マーク"
        Me.Column8.Name = "Column8"
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column8.Width = 60
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "工事ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 65
        '
        'Column2
        '
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "予定"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "実績"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "発注機関"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column5.HeaderText = "工事種類"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 80
        '
        'Column6
        '
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column6.HeaderText = "工事名称"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 80
        '
        'Column7
        '
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7.HeaderText = "施工場所"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 80
        '
        'frmKouziChkList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(767, 449)
        Me.Controls.Add(Me.gridView)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdAllOff)
        Me.Controls.Add(Me.cmdAllOn)
        Me.Controls.Add(Me.cmdKakutei)
        Me.Controls.Add(Me.lblTyuui)
        Me.Controls.Add(Me.lblTourokuNum)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleback)
        Me.Controls.Add(Me._lblKen_1)
        Me.Controls.Add(Me.lblTouroku)
        Me.Controls.Add(Me.lblListName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(114, 151)
        Me.Name = "frmKouziChkList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公共工事土量調査入力システム"
        CType(Me.lblKen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridView As System.Windows.Forms.DataGridView
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
