<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZyuhuku
#Region "Windows フォーム デザイナ で生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Windows フォーム デザイナ で必要です。
		InitializeComponent()
	End Sub
	'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents cmdZyuhuku As System.Windows.Forms.Button
	Public WithEvents cmdZyuhukuG As System.Windows.Forms.Button
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents cmdZyuhukuC As System.Windows.Forms.Button
	Public WithEvents cmdZyuhukuK As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	'メモ:以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmZyuhuku))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdZyuhuku = New System.Windows.Forms.Button
		Me.cmdZyuhukuG = New System.Windows.Forms.Button
		Me.cmdReturn = New System.Windows.Forms.Button
		Me.cmdZyuhukuC = New System.Windows.Forms.Button
		Me.cmdZyuhukuK = New System.Windows.Forms.Button
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblTitleback = New System.Windows.Forms.Label
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = "公共工事土量調査入力システム"
		Me.ClientSize = New System.Drawing.Size(291, 217)
		Me.Location = New System.Drawing.Point(155, 253)
		Me.Icon = CType(resources.GetObject("frmZyuhuku.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmZyuhuku"
		Me.cmdZyuhuku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdZyuhuku.Text = "重複条件(通常)"
		Me.cmdZyuhuku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdZyuhuku.Size = New System.Drawing.Size(267, 30)
		Me.cmdZyuhuku.Location = New System.Drawing.Point(14, 62)
		Me.cmdZyuhuku.TabIndex = 0
		Me.cmdZyuhuku.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZyuhuku.CausesValidation = True
		Me.cmdZyuhuku.Enabled = True
		Me.cmdZyuhuku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZyuhuku.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZyuhuku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZyuhuku.TabStop = True
		Me.cmdZyuhuku.Name = "cmdZyuhuku"
		Me.cmdZyuhukuG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdZyuhukuG.Text = "重複条件(厳)"
		Me.cmdZyuhukuG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdZyuhukuG.Size = New System.Drawing.Size(267, 30)
		Me.cmdZyuhukuG.Location = New System.Drawing.Point(15, 100)
		Me.cmdZyuhukuG.TabIndex = 1
		Me.cmdZyuhukuG.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZyuhukuG.CausesValidation = True
		Me.cmdZyuhukuG.Enabled = True
		Me.cmdZyuhukuG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZyuhukuG.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZyuhukuG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZyuhukuG.TabStop = True
		Me.cmdZyuhukuG.Name = "cmdZyuhukuG"
		Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdReturn.Size = New System.Drawing.Size(267, 30)
		Me.cmdReturn.Location = New System.Drawing.Point(15, 178)
		Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
		Me.cmdReturn.TabIndex = 4
		Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReturn.CausesValidation = True
		Me.cmdReturn.Enabled = True
		Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReturn.TabStop = True
		Me.cmdReturn.Name = "cmdReturn"
		Me.cmdZyuhukuC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdZyuhukuC.Text = "重複条件(中)"
		Me.cmdZyuhukuC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdZyuhukuC.Size = New System.Drawing.Size(267, 30)
		Me.cmdZyuhukuC.Location = New System.Drawing.Point(118, 204)
		Me.cmdZyuhukuC.TabIndex = 2
		Me.cmdZyuhukuC.Visible = False
		Me.cmdZyuhukuC.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZyuhukuC.CausesValidation = True
		Me.cmdZyuhukuC.Enabled = True
		Me.cmdZyuhukuC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZyuhukuC.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZyuhukuC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZyuhukuC.TabStop = True
		Me.cmdZyuhukuC.Name = "cmdZyuhukuC"
		Me.cmdZyuhukuK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdZyuhukuK.Text = "重複条件(緩)"
		Me.cmdZyuhukuK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdZyuhukuK.Size = New System.Drawing.Size(267, 30)
		Me.cmdZyuhukuK.Location = New System.Drawing.Point(15, 138)
		Me.cmdZyuhukuK.TabIndex = 3
		Me.cmdZyuhukuK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZyuhukuK.CausesValidation = True
		Me.cmdZyuhukuK.Enabled = True
		Me.cmdZyuhukuK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZyuhukuK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZyuhukuK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZyuhukuK.TabStop = True
		Me.cmdZyuhukuK.Name = "cmdZyuhukuK"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.Color.FromARGB(113, 182, 10)
		Me.lblTitle.Text = "重複データのチェック"
		Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblTitle.Size = New System.Drawing.Size(177, 19)
		Me.lblTitle.Location = New System.Drawing.Point(57, 22)
		Me.lblTitle.TabIndex = 6
		Me.lblTitle.Enabled = True
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.UseMnemonic = True
		Me.lblTitle.Visible = True
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitleback.BackColor = System.Drawing.Color.FromARGB(113, 182, 10)
		Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitleback.Size = New System.Drawing.Size(267, 40)
		Me.lblTitleback.Location = New System.Drawing.Point(14, 11)
		Me.lblTitleback.TabIndex = 5
		Me.lblTitleback.Enabled = True
		Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleback.UseMnemonic = True
		Me.lblTitleback.Visible = True
		Me.lblTitleback.AutoSize = False
		Me.lblTitleback.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTitleback.Name = "lblTitleback"
		Me.Controls.Add(cmdZyuhuku)
		Me.Controls.Add(cmdZyuhukuG)
		Me.Controls.Add(cmdReturn)
		Me.Controls.Add(cmdZyuhukuC)
		Me.Controls.Add(cmdZyuhukuK)
		Me.Controls.Add(lblTitle)
		Me.Controls.Add(lblTitleback)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
