<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdInsatu As System.Windows.Forms.Button
    Public WithEvents cmdTorikomi As System.Windows.Forms.Button
    Public WithEvents cmdSyuturyoku As System.Windows.Forms.Button
    Public WithEvents cmdTouroku As System.Windows.Forms.Button
    Public WithEvents lblTitle3 As System.Windows.Forms.Label
    Public WithEvents lblTitle2 As System.Windows.Forms.Label
    Public WithEvents lblTitle1 As System.Windows.Forms.Label
    Public WithEvents lblTitleback As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdInsatu = New System.Windows.Forms.Button
        Me.cmdTorikomi = New System.Windows.Forms.Button
        Me.cmdSyuturyoku = New System.Windows.Forms.Button
        Me.cmdTouroku = New System.Windows.Forms.Button
        Me.lblTitle3 = New System.Windows.Forms.Label
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(13, 248)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(307, 30)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdInsatu
        '
        Me.cmdInsatu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsatu.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsatu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdInsatu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsatu.Location = New System.Drawing.Point(13, 210)
        Me.cmdInsatu.Name = "cmdInsatu"
        Me.cmdInsatu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsatu.Size = New System.Drawing.Size(307, 30)
        Me.cmdInsatu.TabIndex = 3
        Me.cmdInsatu.Text = "登録工事一覧表印刷"
        Me.cmdInsatu.UseVisualStyleBackColor = False
        '
        'cmdTorikomi
        '
        Me.cmdTorikomi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTorikomi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTorikomi.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTorikomi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTorikomi.Location = New System.Drawing.Point(13, 172)
        Me.cmdTorikomi.Name = "cmdTorikomi"
        Me.cmdTorikomi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTorikomi.Size = New System.Drawing.Size(307, 30)
        Me.cmdTorikomi.TabIndex = 2
        Me.cmdTorikomi.Text = "公共工事土量調査データ取り込み"
        Me.cmdTorikomi.UseVisualStyleBackColor = False
        '
        'cmdSyuturyoku
        '
        Me.cmdSyuturyoku.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSyuturyoku.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSyuturyoku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSyuturyoku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSyuturyoku.Location = New System.Drawing.Point(13, 134)
        Me.cmdSyuturyoku.Name = "cmdSyuturyoku"
        Me.cmdSyuturyoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSyuturyoku.Size = New System.Drawing.Size(307, 30)
        Me.cmdSyuturyoku.TabIndex = 1
        Me.cmdSyuturyoku.Text = "公共工事土量調査データ出力"
        Me.cmdSyuturyoku.UseVisualStyleBackColor = False
        '
        'cmdTouroku
        '
        Me.cmdTouroku.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTouroku.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTouroku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTouroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTouroku.Location = New System.Drawing.Point(13, 96)
        Me.cmdTouroku.Name = "cmdTouroku"
        Me.cmdTouroku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTouroku.Size = New System.Drawing.Size(307, 30)
        Me.cmdTouroku.TabIndex = 0
        Me.cmdTouroku.Text = "公共工事土量調査登録"
        Me.cmdTouroku.UseVisualStyleBackColor = False
        '
        'lblTitle3
        '
        Me.lblTitle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle3.Location = New System.Drawing.Point(13, 66)
        Me.lblTitle3.Name = "lblTitle3"
        Me.lblTitle3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle3.Size = New System.Drawing.Size(307, 19)
        Me.lblTitle3.TabIndex = 8
        Me.lblTitle3.Text = "マスタVersionを表示。"
        Me.lblTitle3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle2.Location = New System.Drawing.Point(13, 42)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle2.Size = New System.Drawing.Size(307, 19)
        Me.lblTitle2.TabIndex = 7
        Me.lblTitle2.Text = "exe作成時にVersion設定を行う。"
        Me.lblTitle2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle1
        '
        Me.lblTitle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle1.Location = New System.Drawing.Point(13, 18)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle1.Size = New System.Drawing.Size(307, 27)
        Me.lblTitle1.TabIndex = 6
        Me.lblTitle1.Text = "公共工事土量調査入力システム"
        Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitleback
        '
        Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitleback.Location = New System.Drawing.Point(13, 12)
        Me.lblTitleback.Name = "lblTitleback"
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.Size = New System.Drawing.Size(307, 75)
        Me.lblTitleback.TabIndex = 5
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(333, 285)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdInsatu)
        Me.Controls.Add(Me.cmdTorikomi)
        Me.Controls.Add(Me.cmdSyuturyoku)
        Me.Controls.Add(Me.cmdTouroku)
        Me.Controls.Add(Me.lblTitle3)
        Me.Controls.Add(Me.lblTitle2)
        Me.Controls.Add(Me.lblTitle1)
        Me.Controls.Add(Me.lblTitleback)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(70, 111)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公共工事土量調査入力システム"
        Me.ResumeLayout(False)

    End Sub
End Class
