<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelectFile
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
	Public WithEvents cmdKakutei As System.Windows.Forms.Button
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents cmdSansyou As System.Windows.Forms.Button
	Public WithEvents txtFName As System.Windows.Forms.TextBox
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	Public WithEvents lblInOutFName As System.Windows.Forms.Label
	Public WithEvents lblmsg As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectFile))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdKakutei = New System.Windows.Forms.Button
		Me.cmdReturn = New System.Windows.Forms.Button
		Me.cmdSansyou = New System.Windows.Forms.Button
		Me.txtFName = New System.Windows.Forms.TextBox
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblTitleback = New System.Windows.Forms.Label
		Me.lblInOutFName = New System.Windows.Forms.Label
		Me.lblmsg = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cmdKakutei
		'
		Me.cmdKakutei.BackColor = System.Drawing.SystemColors.Control
		Me.cmdKakutei.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdKakutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdKakutei.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdKakutei.Image = CType(resources.GetObject("cmdKakutei.Image"), System.Drawing.Image)
		Me.cmdKakutei.Location = New System.Drawing.Point(258, 115)
		Me.cmdKakutei.Name = "cmdKakutei"
		Me.cmdKakutei.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdKakutei.Size = New System.Drawing.Size(87, 27)
		Me.cmdKakutei.TabIndex = 3
		Me.cmdKakutei.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdKakutei.UseVisualStyleBackColor = False
		'
		'cmdReturn
		'
		Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
		Me.cmdReturn.Location = New System.Drawing.Point(126, 115)
		Me.cmdReturn.Name = "cmdReturn"
		Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReturn.Size = New System.Drawing.Size(87, 27)
		Me.cmdReturn.TabIndex = 2
		Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdReturn.UseVisualStyleBackColor = False
		'
		'cmdSansyou
		'
		Me.cmdSansyou.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSansyou.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSansyou.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdSansyou.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSansyou.Location = New System.Drawing.Point(396, 82)
		Me.cmdSansyou.Name = "cmdSansyou"
		Me.cmdSansyou.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSansyou.Size = New System.Drawing.Size(53, 22)
		Me.cmdSansyou.TabIndex = 1
		Me.cmdSansyou.Text = "参照"
		Me.cmdSansyou.UseVisualStyleBackColor = False
		'
		'txtFName
		'
		Me.txtFName.AcceptsReturn = True
		Me.txtFName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtFName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFName.Location = New System.Drawing.Point(22, 82)
		Me.txtFName.MaxLength = 0
		Me.txtFName.Name = "txtFName"
		Me.txtFName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFName.Size = New System.Drawing.Size(371, 22)
		Me.txtFName.TabIndex = 0
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblTitle.Location = New System.Drawing.Point(91, 11)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(298, 19)
		Me.lblTitle.TabIndex = 7
		Me.lblTitle.Text = "公共工事土量調査データ取り込み"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTitleback
		'
		Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
		Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleback.Location = New System.Drawing.Point(-4, 0)
		Me.lblTitleback.Name = "lblTitleback"
		Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleback.Size = New System.Drawing.Size(480, 40)
		Me.lblTitleback.TabIndex = 6
		Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInOutFName
		'
		Me.lblInOutFName.AutoSize = True
		Me.lblInOutFName.BackColor = System.Drawing.SystemColors.Control
		Me.lblInOutFName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInOutFName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInOutFName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInOutFName.Location = New System.Drawing.Point(22, 68)
		Me.lblInOutFName.Name = "lblInOutFName"
		Me.lblInOutFName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInOutFName.Size = New System.Drawing.Size(103, 12)
		Me.lblInOutFName.TabIndex = 5
		Me.lblInOutFName.Text = "取り込みファイル名"
		'
		'lblmsg
		'
		Me.lblmsg.AutoSize = True
		Me.lblmsg.BackColor = System.Drawing.SystemColors.Control
		Me.lblmsg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblmsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblmsg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblmsg.Location = New System.Drawing.Point(22, 52)
		Me.lblmsg.Name = "lblmsg"
		Me.lblmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblmsg.Size = New System.Drawing.Size(434, 12)
		Me.lblmsg.TabIndex = 4
		Me.lblmsg.Text = "ドライブとフォルダを指定し、ファイル名を入力して「確定」ボタンをクリックしてくださ" & _
			"い。"
		'
		'frmSelectFile
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(472, 149)
		Me.Controls.Add(Me.cmdKakutei)
		Me.Controls.Add(Me.cmdReturn)
		Me.Controls.Add(Me.cmdSansyou)
		Me.Controls.Add(Me.txtFName)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblTitleback)
		Me.Controls.Add(Me.lblInOutFName)
		Me.Controls.Add(Me.lblmsg)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(159, 198)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSelectFile"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "公共工事土量調査入力システム"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
