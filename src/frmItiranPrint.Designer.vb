Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmItiranPrint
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
	Public WithEvents cmdDosituList As System.Windows.Forms.Button
	Public WithEvents cmdItiranList As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItiranPrint))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.cmdDosituList = New System.Windows.Forms.Button
        Me.cmdItiranList = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Location = New System.Drawing.Point(8, 138)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(267, 30)
        Me.cmdReturn.TabIndex = 2
        Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'cmdDosituList
        '
        Me.cmdDosituList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDosituList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDosituList.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDosituList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDosituList.Location = New System.Drawing.Point(8, 100)
        Me.cmdDosituList.Name = "cmdDosituList"
        Me.cmdDosituList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDosituList.Size = New System.Drawing.Size(267, 30)
        Me.cmdDosituList.TabIndex = 1
        Me.cmdDosituList.Text = "土量情報一覧リスト"
        Me.cmdDosituList.UseVisualStyleBackColor = False
        '
        'cmdItiranList
        '
        Me.cmdItiranList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdItiranList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdItiranList.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdItiranList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdItiranList.Location = New System.Drawing.Point(8, 62)
        Me.cmdItiranList.Name = "cmdItiranList"
        Me.cmdItiranList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdItiranList.Size = New System.Drawing.Size(267, 30)
        Me.cmdItiranList.TabIndex = 0
        Me.cmdItiranList.Text = "工事情報一覧リスト"
        Me.cmdItiranList.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTitle.Location = New System.Drawing.Point(50, 21)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(189, 19)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "登録工事一覧表印刷"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitleback
        '
        Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitleback.Location = New System.Drawing.Point(7, 10)
        Me.lblTitleback.Name = "lblTitleback"
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.Size = New System.Drawing.Size(267, 40)
        Me.lblTitleback.TabIndex = 4
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmItiranPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(280, 174)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdDosituList)
        Me.Controls.Add(Me.cmdItiranList)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleback)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(544, 122)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItiranPrint"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公共工事土量調査入力システム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
