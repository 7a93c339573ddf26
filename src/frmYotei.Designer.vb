<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYotei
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
	Public WithEvents cmdKousin As System.Windows.Forms.Button
	Public WithEvents cmdSinki As System.Windows.Forms.Button
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmYotei))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdKousin = New System.Windows.Forms.Button
        Me.cmdSinki = New System.Windows.Forms.Button
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmYotei
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "公共工事土量調査入力システム"
        Me.ClientSize = New System.Drawing.Size(291, 253)
        Me.Location = New System.Drawing.Point(379, 130)
        Me.Icon = CType(resources.GetObject("frmYotei.Icon"), System.Drawing.Icon)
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
        Me.Name = "frmYotei"
        '
        'cmdKousin
        '
        Me.cmdKousin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdKousin.Text = "予定工事の更新、削除"
        Me.cmdKousin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKousin.Size = New System.Drawing.Size(267, 30)
        Me.cmdKousin.Location = New System.Drawing.Point(14, 98)
        Me.cmdKousin.TabIndex = 1
        Me.cmdKousin.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKousin.CausesValidation = True
        Me.cmdKousin.Enabled = True
        Me.cmdKousin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKousin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKousin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKousin.TabStop = True
        Me.cmdKousin.Name = "cmdKousin"
        '
        'cmdSinki
        '
        Me.cmdSinki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSinki.Text = "予定工事の新規登録"
        Me.cmdSinki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSinki.Size = New System.Drawing.Size(267, 30)
        Me.cmdSinki.Location = New System.Drawing.Point(14, 60)
        Me.cmdSinki.TabIndex = 0
        Me.cmdSinki.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSinki.CausesValidation = True
        Me.cmdSinki.Enabled = True
        Me.cmdSinki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSinki.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSinki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSinki.TabStop = True
        Me.cmdSinki.Name = "cmdSinki"
        '
        'cmdReturn
        '
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.Size = New System.Drawing.Size(267, 30)
        Me.cmdReturn.Location = New System.Drawing.Point(14, 216)
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.TabIndex = 2
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.CausesValidation = True
        Me.cmdReturn.Enabled = True
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.TabStop = True
        Me.cmdReturn.Name = "cmdReturn"
        '
        'lblTitle
        '
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Text = "予定工事調査"
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Size = New System.Drawing.Size(121, 19)
        Me.lblTitle.Location = New System.Drawing.Point(86, 20)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Enabled = True
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.UseMnemonic = True
        Me.lblTitle.Visible = True
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblTitle.Name = "lblTitle"
        '
        'lblTitleback
        '
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.Size = New System.Drawing.Size(267, 40)
        Me.lblTitleback.Location = New System.Drawing.Point(13, 11)
        Me.lblTitleback.TabIndex = 3
        Me.lblTitleback.Enabled = True
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.UseMnemonic = True
        Me.lblTitleback.Visible = True
        Me.lblTitleback.AutoSize = False
        Me.lblTitleback.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblTitleback.Name = "lblTitleback"
        '
        'frmYotei
        '
        Me.Controls.Add(cmdKousin)
        Me.Controls.Add(cmdSinki)
        Me.Controls.Add(cmdReturn)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblTitleback)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
