<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorikomi
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmdReturn As System.Windows.Forms.Button
    Public WithEvents cmdTorikomi As System.Windows.Forms.Button
    Public WithEvents cmdRireki As System.Windows.Forms.Button
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblTitleback As System.Windows.Forms.Label
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTorikomi))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.cmdTorikomi = New System.Windows.Forms.Button
        Me.cmdRireki = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmTorikomi
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "公共工事土量調査入力システム"
        Me.ClientSize = New System.Drawing.Size(339, 175)
        Me.Location = New System.Drawing.Point(-3, 174)
        Me.Icon = CType(resources.GetObject("frmTorikomi.Icon"), System.Drawing.Icon)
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
        Me.Name = "frmTorikomi"
        '
        'cmdReturn
        '
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.Size = New System.Drawing.Size(314, 30)
        Me.cmdReturn.Location = New System.Drawing.Point(14, 136)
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
        '
        'cmdTorikomi
        '
        Me.cmdTorikomi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdTorikomi.Text = "取り込み続行"
        Me.cmdTorikomi.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTorikomi.Size = New System.Drawing.Size(314, 30)
        Me.cmdTorikomi.Location = New System.Drawing.Point(14, 60)
        Me.cmdTorikomi.TabIndex = 0
        Me.cmdTorikomi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTorikomi.CausesValidation = True
        Me.cmdTorikomi.Enabled = True
        Me.cmdTorikomi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTorikomi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTorikomi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTorikomi.TabStop = True
        Me.cmdTorikomi.Name = "cmdTorikomi"
        '
        'cmdRireki
        '
        Me.cmdRireki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRireki.Text = "取り込み履歴"
        Me.cmdRireki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRireki.Size = New System.Drawing.Size(314, 30)
        Me.cmdRireki.Location = New System.Drawing.Point(14, 98)
        Me.cmdRireki.TabIndex = 1
        Me.cmdRireki.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRireki.CausesValidation = True
        Me.cmdRireki.Enabled = True
        Me.cmdRireki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRireki.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRireki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRireki.TabStop = True
        Me.cmdRireki.Name = "cmdRireki"
        '
        'lblTitle
        '
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Text = "公共工事土量調査データ取り込み"
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Size = New System.Drawing.Size(290, 19)
        Me.lblTitle.Location = New System.Drawing.Point(26, 22)
        Me.lblTitle.TabIndex = 3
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
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.Size = New System.Drawing.Size(313, 40)
        Me.lblTitleback.Location = New System.Drawing.Point(14, 10)
        Me.lblTitleback.TabIndex = 2
        Me.lblTitleback.Enabled = True
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.UseMnemonic = True
        Me.lblTitleback.Visible = True
        Me.lblTitleback.AutoSize = False
        Me.lblTitleback.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblTitleback.Name = "lblTitleback"
        Me.Controls.Add(cmdReturn)
        Me.Controls.Add(cmdTorikomi)
        Me.Controls.Add(cmdRireki)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblTitleback)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
