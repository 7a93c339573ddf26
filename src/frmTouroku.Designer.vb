<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTouroku
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdZyuhukuZ As System.Windows.Forms.Button
	Public WithEvents cmdZisseki As System.Windows.Forms.Button
	Public WithEvents cmdYotei As System.Windows.Forms.Button
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents cmdHukugen As System.Windows.Forms.Button
	Public WithEvents cmdZyuhuku As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTouroku))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdZyuhukuZ = New System.Windows.Forms.Button
        Me.cmdZisseki = New System.Windows.Forms.Button
        Me.cmdYotei = New System.Windows.Forms.Button
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.cmdHukugen = New System.Windows.Forms.Button
        Me.cmdZyuhuku = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmTouroku
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "公共工事土量調査入力システム"
        Me.ClientSize = New System.Drawing.Size(294, 292)
        Me.Location = New System.Drawing.Point(62, 106)
        Me.Icon = CType(resources.GetObject("frmTouroku.Icon"), System.Drawing.Icon)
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
        Me.Name = "frmTouroku"
        '
        'cmdZyuhukuZ
        '
        Me.cmdZyuhukuZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdZyuhukuZ.Text = "実績重複データのチェック"
        Me.cmdZyuhukuZ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZyuhukuZ.Size = New System.Drawing.Size(267, 30)
        Me.cmdZyuhukuZ.Location = New System.Drawing.Point(14, 212)
        Me.cmdZyuhukuZ.TabIndex = 4
        Me.cmdZyuhukuZ.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZyuhukuZ.CausesValidation = True
        Me.cmdZyuhukuZ.Enabled = True
        Me.cmdZyuhukuZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZyuhukuZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZyuhukuZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZyuhukuZ.TabStop = True
        Me.cmdZyuhukuZ.Name = "cmdZyuhukuZ"
        '
        'cmdZisseki
        '
        Me.cmdZisseki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdZisseki.Text = "実績工事調査"
        Me.cmdZisseki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZisseki.Size = New System.Drawing.Size(267, 30)
        Me.cmdZisseki.Location = New System.Drawing.Point(14, 98)
        Me.cmdZisseki.TabIndex = 1
        Me.cmdZisseki.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZisseki.CausesValidation = True
        Me.cmdZisseki.Enabled = True
        Me.cmdZisseki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZisseki.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZisseki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZisseki.TabStop = True
        Me.cmdZisseki.Name = "cmdZisseki"
        '
        'cmdYotei
        '
        Me.cmdYotei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdYotei.Text = "予定工事調査"
        Me.cmdYotei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdYotei.Size = New System.Drawing.Size(267, 30)
        Me.cmdYotei.Location = New System.Drawing.Point(14, 60)
        Me.cmdYotei.TabIndex = 0
        Me.cmdYotei.BackColor = System.Drawing.SystemColors.Control
        Me.cmdYotei.CausesValidation = True
        Me.cmdYotei.Enabled = True
        Me.cmdYotei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYotei.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdYotei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdYotei.TabStop = True
        Me.cmdYotei.Name = "cmdYotei"
        '
        'cmdReturn
        '
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.Size = New System.Drawing.Size(267, 30)
        Me.cmdReturn.Location = New System.Drawing.Point(14, 250)
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.TabIndex = 5
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.CausesValidation = True
        Me.cmdReturn.Enabled = True
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.TabStop = True
        Me.cmdReturn.Name = "cmdReturn"
        '
        'cmdHukugen
        '
        Me.cmdHukugen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHukugen.Text = "削除データの復元"
        Me.cmdHukugen.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdHukugen.Size = New System.Drawing.Size(267, 30)
        Me.cmdHukugen.Location = New System.Drawing.Point(14, 136)
        Me.cmdHukugen.TabIndex = 2
        Me.cmdHukugen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHukugen.CausesValidation = True
        Me.cmdHukugen.Enabled = True
        Me.cmdHukugen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHukugen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHukugen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHukugen.TabStop = True
        Me.cmdHukugen.Name = "cmdHukugen"
        '
        'cmdZyuhuku
        '
        Me.cmdZyuhuku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdZyuhuku.Text = "予定重複データのチェック"
        Me.cmdZyuhuku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZyuhuku.Size = New System.Drawing.Size(267, 30)
        Me.cmdZyuhuku.Location = New System.Drawing.Point(14, 174)
        Me.cmdZyuhuku.TabIndex = 3
        Me.cmdZyuhuku.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZyuhuku.CausesValidation = True
        Me.cmdZyuhuku.Enabled = True
        Me.cmdZyuhuku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZyuhuku.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZyuhuku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZyuhuku.TabStop = True
        Me.cmdZyuhuku.Name = "cmdZyuhuku"
        '
        'lblTitle
        '
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Text = "工事登録(追加、変更、削除)"
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Size = New System.Drawing.Size(243, 19)
        Me.lblTitle.Location = New System.Drawing.Point(25, 20)
        Me.lblTitle.TabIndex = 7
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
        Me.lblTitleback.TabIndex = 6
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
        Me.Controls.Add(cmdZyuhukuZ)
        Me.Controls.Add(cmdZisseki)
        Me.Controls.Add(cmdYotei)
        Me.Controls.Add(cmdReturn)
        Me.Controls.Add(cmdHukugen)
        Me.Controls.Add(cmdZyuhuku)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblTitleback)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
