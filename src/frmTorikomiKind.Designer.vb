<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorikomiKind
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
    Public WithEvents btnReturn As System.Windows.Forms.Button
    Public WithEvents cmdDel As System.Windows.Forms.Button
    Public WithEvents cmdLast As System.Windows.Forms.Button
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTorikomiKind))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnReturn = New System.Windows.Forms.Button
        Me.cmdDel = New System.Windows.Forms.Button
        Me.cmdLast = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmTorikomiKind
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "公共工事土量調査入力システム"
        Me.ClientSize = New System.Drawing.Size(341, 174)
        Me.Location = New System.Drawing.Point(62, 294)
        Me.Icon = CType(resources.GetObject("frmTorikomiKind.Icon"), System.Drawing.Icon)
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
        Me.Name = "frmTorikomiKind"
        '
        'btnReturn
        '
        Me.btnReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReturn.Size = New System.Drawing.Size(313, 30)
        Me.btnReturn.Location = New System.Drawing.Point(15, 136)
        Me.btnReturn.Image = CType(resources.GetObject("btnReturn.Image"), System.Drawing.Image)
        Me.btnReturn.TabIndex = 2
        Me.btnReturn.BackColor = System.Drawing.SystemColors.Control
        Me.btnReturn.CausesValidation = True
        Me.btnReturn.Enabled = True
        Me.btnReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReturn.TabStop = True
        Me.btnReturn.Name = "btnReturn"
        '
        'cmdDel
        '
        Me.cmdDel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdDel.Text = "全登録済みデータ削除後、取り込み"
        Me.cmdDel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDel.Size = New System.Drawing.Size(313, 30)
        Me.cmdDel.Location = New System.Drawing.Point(15, 98)
        Me.cmdDel.TabIndex = 1
        Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDel.CausesValidation = True
        Me.cmdDel.Enabled = True
        Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.TabStop = True
        Me.cmdDel.Name = "cmdDel"
        '
        'cmdLast
        '
        Me.cmdLast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.cmdLast
        Me.cmdLast.Text = "データ取り込み"
        Me.cmdLast.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLast.Size = New System.Drawing.Size(313, 30)
        Me.cmdLast.Location = New System.Drawing.Point(15, 60)
        Me.cmdLast.TabIndex = 0
        Me.cmdLast.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLast.CausesValidation = True
        Me.cmdLast.Enabled = True
        Me.cmdLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLast.TabStop = True
        Me.cmdLast.Name = "cmdLast"
        '
        'lblTitle
        '
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Text = "公共工事土量調査データ取り込み"
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Size = New System.Drawing.Size(290, 19)
        Me.lblTitle.Location = New System.Drawing.Point(26, 21)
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
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.Size = New System.Drawing.Size(313, 40)
        Me.lblTitleback.Location = New System.Drawing.Point(15, 10)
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
        Me.Controls.Add(btnReturn)
        Me.Controls.Add(cmdDel)
        Me.Controls.Add(cmdLast)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblTitleback)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
