<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHelp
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
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents HScroll1 As System.Windows.Forms.HScrollBar
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents picSample As System.Windows.Forms.PictureBox
    Public WithEvents picBase As System.Windows.Forms.Panel
    Public WithEvents Shape1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHelp))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.HScroll1 = New System.Windows.Forms.HScrollBar
        Me.VScroll1 = New System.Windows.Forms.VScrollBar
        Me.picBase = New System.Windows.Forms.Panel
        Me.picSample = New System.Windows.Forms.PictureBox
        Me.Shape1 = New System.Windows.Forms.Label
        Me.picBase.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "公共工事土量調査入力システム"
        Me.ClientSize = New System.Drawing.Size(787, 542)
        Me.Location = New System.Drawing.Point(159, 136)
        Me.Icon = CType(resources.GetObject("frmHelp.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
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
        Me.Name = "frmHelp"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClose.Size = New System.Drawing.Size(95, 27)
        Me.cmdClose.Location = New System.Drawing.Point(678, 509)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = True
        Me.cmdClose.Enabled = True
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.TabStop = True
        Me.cmdClose.Name = "cmdClose"
        Me.HScroll1.Size = New System.Drawing.Size(770, 16)
        Me.HScroll1.Location = New System.Drawing.Point(1, 483)
        Me.HScroll1.Maximum = 200
        Me.HScroll1.TabIndex = 4
        Me.HScroll1.TabStop = False
        Me.HScroll1.CausesValidation = True
        Me.HScroll1.Enabled = True
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Minimum = 0
        Me.HScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll1.SmallChange = 1
        Me.HScroll1.Value = 0
        Me.HScroll1.Visible = True
        Me.HScroll1.Name = "HScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, 483)
        Me.VScroll1.Location = New System.Drawing.Point(770, 0)
        Me.VScroll1.TabIndex = 3
        Me.VScroll1.TabStop = False
        Me.VScroll1.CausesValidation = True
        Me.VScroll1.Enabled = True
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Maximum = 32767
        Me.VScroll1.Minimum = 0
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VScroll1.SmallChange = 1
        Me.VScroll1.Value = 0
        Me.VScroll1.Visible = True
        Me.VScroll1.Name = "VScroll1"
        Me.picBase.BackColor = System.Drawing.SystemColors.Window
        Me.picBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBase.Size = New System.Drawing.Size(770, 483)
        Me.picBase.Location = New System.Drawing.Point(0, 0)
        Me.picBase.TabIndex = 0
        Me.picBase.TabStop = False
        Me.picBase.Dock = System.Windows.Forms.DockStyle.None
        Me.picBase.CausesValidation = True
        Me.picBase.Enabled = True
        Me.picBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBase.Visible = True
        Me.picBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picBase.Name = "picBase"
        Me.picSample.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picSample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSample.Size = New System.Drawing.Size(342, 272)
        Me.picSample.Location = New System.Drawing.Point(33, 46)
        Me.picSample.TabIndex = 2
        Me.picSample.TabStop = False
        Me.picSample.Dock = System.Windows.Forms.DockStyle.None
        Me.picSample.CausesValidation = True
        Me.picSample.Enabled = True
        Me.picSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSample.Visible = True
        Me.picSample.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSample.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picSample.Name = "picSample"
        Me.Shape1.BackColor = System.Drawing.Color.White
        Me.Shape1.Size = New System.Drawing.Size(21, 19)
        Me.Shape1.Location = New System.Drawing.Point(766, 480)
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Visible = True
        Me.Shape1.Name = "Shape1"
        Me.Controls.Add(cmdClose)
        Me.Controls.Add(HScroll1)
        Me.Controls.Add(VScroll1)
        Me.Controls.Add(picBase)
        Me.Controls.Add(Shape1)
        picBase.Controls.Add(picSample)
        Me.picBase.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
