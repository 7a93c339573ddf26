<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKensaku
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームが既存のコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents cboTyousaTime As System.Windows.Forms.ComboBox
	Public WithEvents lblTyousaTime As System.Windows.Forms.Label
	Public WithEvents fraTyousa As System.Windows.Forms.GroupBox
	Public WithEvents cboHatyuSai As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuSyo As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuTyu As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuDai As System.Windows.Forms.ComboBox
	Public WithEvents _lblHatyuKKind_3 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_2 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_1 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_0 As System.Windows.Forms.Label
	Public WithEvents fraHatyuKikan As System.Windows.Forms.GroupBox
	Public WithEvents _cboSekouAddres_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboSekouAddres_1 As System.Windows.Forms.ComboBox
	Public WithEvents _lblSekouAddres_0 As System.Windows.Forms.Label
	Public WithEvents _lblSekouAddres_1 As System.Windows.Forms.Label
	Public WithEvents _lblSekouAddres_2 As System.Windows.Forms.Label
	Public WithEvents fraSekouBasyo As System.Windows.Forms.GroupBox
	Public WithEvents cboTyousaRank As System.Windows.Forms.ComboBox
	Public WithEvents lblTyousaRank As System.Windows.Forms.Label
	Public WithEvents fraKouzi As System.Windows.Forms.GroupBox
	Public WithEvents cboZyokyo As System.Windows.Forms.ComboBox
	Public WithEvents cboHanKubun As System.Windows.Forms.ComboBox
	Public WithEvents cboDKubun As System.Windows.Forms.ComboBox
	Public WithEvents cboKikanS As System.Windows.Forms.ComboBox
	Public WithEvents cboKikanE As System.Windows.Forms.ComboBox
	Public WithEvents txtDoryoKiboMin As System.Windows.Forms.TextBox
	Public WithEvents txtDoryoKiboMax As System.Windows.Forms.TextBox
	Public WithEvents txtKikanS As System.Windows.Forms.TextBox
	Public WithEvents txtKikanE As System.Windows.Forms.TextBox
	Public WithEvents lblRiyouZyoukyo As System.Windows.Forms.Label
	Public WithEvents lblHanKubun As System.Windows.Forms.Label
	Public WithEvents lblDKubun As System.Windows.Forms.Label
	Public WithEvents _lblKikan_0 As System.Windows.Forms.Label
	Public WithEvents _lblKikan_1 As System.Windows.Forms.Label
	Public WithEvents _lblKikan_2 As System.Windows.Forms.Label
	Public WithEvents _lblKikan_3 As System.Windows.Forms.Label
	Public WithEvents _lblKikan_4 As System.Windows.Forms.Label
	Public WithEvents _lblDoryoKibo_0 As System.Windows.Forms.Label
	Public WithEvents _lblDoryoKibo_1 As System.Windows.Forms.Label
	Public WithEvents fraDoryou As System.Windows.Forms.GroupBox
	Public WithEvents cmdReturn As System.Windows.Forms.Button
	Public WithEvents cmdKakutei As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblTitleback As System.Windows.Forms.Label
	Public WithEvents cboSekouAddres As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents lblDoryoKibo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblHatyuKKind As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblKikan As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSekouAddres As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'注意: 以下のプロシージャは Windows フォーム デザイナで必要です
	'変更するには、Windows フォーム デザイナを使用してください。  
	'コード エディタを使って変更しないでください。 
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKensaku))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraTyousa = New System.Windows.Forms.GroupBox
		Me.cboTyousaTime = New System.Windows.Forms.ComboBox
		Me.lblTyousaTime = New System.Windows.Forms.Label
		Me.fraKouzi = New System.Windows.Forms.GroupBox
		Me.fraHatyuKikan = New System.Windows.Forms.GroupBox
		Me.cboHatyuSai = New System.Windows.Forms.ComboBox
		Me.cboHatyuSyo = New System.Windows.Forms.ComboBox
		Me.cboHatyuTyu = New System.Windows.Forms.ComboBox
		Me.cboHatyuDai = New System.Windows.Forms.ComboBox
		Me._lblHatyuKKind_3 = New System.Windows.Forms.Label
		Me._lblHatyuKKind_2 = New System.Windows.Forms.Label
		Me._lblHatyuKKind_1 = New System.Windows.Forms.Label
		Me._lblHatyuKKind_0 = New System.Windows.Forms.Label
		Me.fraSekouBasyo = New System.Windows.Forms.GroupBox
		Me._cboSekouAddres_2 = New System.Windows.Forms.ComboBox
		Me._cboSekouAddres_0 = New System.Windows.Forms.ComboBox
		Me._cboSekouAddres_1 = New System.Windows.Forms.ComboBox
		Me._lblSekouAddres_0 = New System.Windows.Forms.Label
		Me._lblSekouAddres_1 = New System.Windows.Forms.Label
		Me._lblSekouAddres_2 = New System.Windows.Forms.Label
		Me.cboTyousaRank = New System.Windows.Forms.ComboBox
		Me.lblTyousaRank = New System.Windows.Forms.Label
		Me.fraDoryou = New System.Windows.Forms.GroupBox
		Me.cboZyokyo = New System.Windows.Forms.ComboBox
		Me.cboHanKubun = New System.Windows.Forms.ComboBox
		Me.cboDKubun = New System.Windows.Forms.ComboBox
		Me.cboKikanS = New System.Windows.Forms.ComboBox
		Me.cboKikanE = New System.Windows.Forms.ComboBox
		Me.txtDoryoKiboMin = New System.Windows.Forms.TextBox
		Me.txtDoryoKiboMax = New System.Windows.Forms.TextBox
		Me.txtKikanS = New System.Windows.Forms.TextBox
		Me.txtKikanE = New System.Windows.Forms.TextBox
		Me.lblRiyouZyoukyo = New System.Windows.Forms.Label
		Me.lblHanKubun = New System.Windows.Forms.Label
		Me.lblDKubun = New System.Windows.Forms.Label
		Me._lblKikan_0 = New System.Windows.Forms.Label
		Me._lblKikan_1 = New System.Windows.Forms.Label
		Me._lblKikan_2 = New System.Windows.Forms.Label
		Me._lblKikan_3 = New System.Windows.Forms.Label
		Me._lblKikan_4 = New System.Windows.Forms.Label
		Me._lblDoryoKibo_0 = New System.Windows.Forms.Label
		Me._lblDoryoKibo_1 = New System.Windows.Forms.Label
		Me.cmdReturn = New System.Windows.Forms.Button
		Me.cmdKakutei = New System.Windows.Forms.Button
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblTitleback = New System.Windows.Forms.Label
		Me.cboSekouAddres = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.lblDoryoKibo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblHatyuKKind = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblKikan = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblSekouAddres = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.fraTyousa.SuspendLayout()
		Me.fraKouzi.SuspendLayout()
		Me.fraHatyuKikan.SuspendLayout()
		Me.fraSekouBasyo.SuspendLayout()
		Me.fraDoryou.SuspendLayout()
		CType(Me.cboSekouAddres, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblDoryoKibo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHatyuKKind, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblKikan, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblSekouAddres, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fraTyousa
		'
		Me.fraTyousa.BackColor = System.Drawing.SystemColors.Control
		Me.fraTyousa.Controls.Add(Me.cboTyousaTime)
		Me.fraTyousa.Controls.Add(Me.lblTyousaTime)
		Me.fraTyousa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.fraTyousa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTyousa.Location = New System.Drawing.Point(10, 48)
		Me.fraTyousa.Name = "fraTyousa"
		Me.fraTyousa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTyousa.Size = New System.Drawing.Size(558, 51)
		Me.fraTyousa.TabIndex = 0
		Me.fraTyousa.TabStop = False
		Me.fraTyousa.Text = "調査情報"
		'
		'cboTyousaTime
		'
		Me.cboTyousaTime.BackColor = System.Drawing.SystemColors.Window
		Me.cboTyousaTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTyousaTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTyousaTime.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboTyousaTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTyousaTime.Items.AddRange(New Object() {"平成１６年度", "平成１７年度", "平成１８年度"})
		Me.cboTyousaTime.Location = New System.Drawing.Point(82, 22)
		Me.cboTyousaTime.Name = "cboTyousaTime"
		Me.cboTyousaTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTyousaTime.Size = New System.Drawing.Size(125, 20)
		Me.cboTyousaTime.TabIndex = 0
		'
		'lblTyousaTime
		'
		Me.lblTyousaTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblTyousaTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTyousaTime.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTyousaTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTyousaTime.Location = New System.Drawing.Point(20, 26)
		Me.lblTyousaTime.Name = "lblTyousaTime"
		Me.lblTyousaTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTyousaTime.Size = New System.Drawing.Size(54, 12)
		Me.lblTyousaTime.TabIndex = 40
		Me.lblTyousaTime.Text = "調査年度"
		'
		'fraKouzi
		'
		Me.fraKouzi.BackColor = System.Drawing.SystemColors.Control
		Me.fraKouzi.Controls.Add(Me.fraHatyuKikan)
		Me.fraKouzi.Controls.Add(Me.fraSekouBasyo)
		Me.fraKouzi.Controls.Add(Me.cboTyousaRank)
		Me.fraKouzi.Controls.Add(Me.lblTyousaRank)
		Me.fraKouzi.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.fraKouzi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraKouzi.Location = New System.Drawing.Point(10, 104)
		Me.fraKouzi.Name = "fraKouzi"
		Me.fraKouzi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraKouzi.Size = New System.Drawing.Size(558, 187)
		Me.fraKouzi.TabIndex = 1
		Me.fraKouzi.TabStop = False
		Me.fraKouzi.Text = "工事情報"
		'
		'fraHatyuKikan
		'
		Me.fraHatyuKikan.BackColor = System.Drawing.SystemColors.Control
		Me.fraHatyuKikan.Controls.Add(Me.cboHatyuSai)
		Me.fraHatyuKikan.Controls.Add(Me.cboHatyuSyo)
		Me.fraHatyuKikan.Controls.Add(Me.cboHatyuTyu)
		Me.fraHatyuKikan.Controls.Add(Me.cboHatyuDai)
		Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_3)
		Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_2)
		Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_1)
		Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_0)
		Me.fraHatyuKikan.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.fraHatyuKikan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHatyuKikan.Location = New System.Drawing.Point(14, 45)
		Me.fraHatyuKikan.Name = "fraHatyuKikan"
		Me.fraHatyuKikan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHatyuKikan.Size = New System.Drawing.Size(281, 129)
		Me.fraHatyuKikan.TabIndex = 2
		Me.fraHatyuKikan.TabStop = False
		Me.fraHatyuKikan.Text = "発注機関"
		'
		'cboHatyuSai
		'
		Me.cboHatyuSai.BackColor = System.Drawing.SystemColors.Window
		Me.cboHatyuSai.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHatyuSai.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboHatyuSai.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHatyuSai.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.cboHatyuSai.Location = New System.Drawing.Point(68, 96)
		Me.cboHatyuSai.MaxDropDownItems = 15
		Me.cboHatyuSai.Name = "cboHatyuSai"
		Me.cboHatyuSai.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHatyuSai.Size = New System.Drawing.Size(200, 20)
		Me.cboHatyuSai.TabIndex = 3
		'
		'cboHatyuSyo
		'
		Me.cboHatyuSyo.BackColor = System.Drawing.SystemColors.Window
		Me.cboHatyuSyo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHatyuSyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHatyuSyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboHatyuSyo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHatyuSyo.Items.AddRange(New Object() {"北海道開発局", "東北地方整備局", "関東地方整備局", "北陸地方整備局", "中部地方整備局", "近畿地方整備局", "中国地方整備局", "四国地方整備局", "九州地方整備局", "沖縄総合事務局"})
		Me.cboHatyuSyo.Location = New System.Drawing.Point(68, 71)
		Me.cboHatyuSyo.Name = "cboHatyuSyo"
		Me.cboHatyuSyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHatyuSyo.Size = New System.Drawing.Size(200, 20)
		Me.cboHatyuSyo.TabIndex = 2
		'
		'cboHatyuTyu
		'
		Me.cboHatyuTyu.BackColor = System.Drawing.SystemColors.Window
		Me.cboHatyuTyu.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHatyuTyu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHatyuTyu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboHatyuTyu.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHatyuTyu.Location = New System.Drawing.Point(68, 47)
		Me.cboHatyuTyu.MaxDropDownItems = 15
		Me.cboHatyuTyu.Name = "cboHatyuTyu"
		Me.cboHatyuTyu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHatyuTyu.Size = New System.Drawing.Size(200, 20)
		Me.cboHatyuTyu.TabIndex = 1
		'
		'cboHatyuDai
		'
		Me.cboHatyuDai.BackColor = System.Drawing.SystemColors.Window
		Me.cboHatyuDai.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHatyuDai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHatyuDai.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboHatyuDai.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHatyuDai.Location = New System.Drawing.Point(68, 22)
		Me.cboHatyuDai.Name = "cboHatyuDai"
		Me.cboHatyuDai.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHatyuDai.Size = New System.Drawing.Size(200, 20)
		Me.cboHatyuDai.TabIndex = 0
		'
		'_lblHatyuKKind_3
		'
		Me._lblHatyuKKind_3.AutoSize = True
		Me._lblHatyuKKind_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblHatyuKKind_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHatyuKKind_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblHatyuKKind_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_3, CType(3, Short))
		Me._lblHatyuKKind_3.Location = New System.Drawing.Point(12, 100)
		Me._lblHatyuKKind_3.Name = "_lblHatyuKKind_3"
		Me._lblHatyuKKind_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHatyuKKind_3.Size = New System.Drawing.Size(41, 12)
		Me._lblHatyuKKind_3.TabIndex = 37
		Me._lblHatyuKKind_3.Text = "細分類"
		'
		'_lblHatyuKKind_2
		'
		Me._lblHatyuKKind_2.AutoSize = True
		Me._lblHatyuKKind_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblHatyuKKind_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHatyuKKind_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblHatyuKKind_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_2, CType(2, Short))
		Me._lblHatyuKKind_2.Location = New System.Drawing.Point(12, 75)
		Me._lblHatyuKKind_2.Name = "_lblHatyuKKind_2"
		Me._lblHatyuKKind_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHatyuKKind_2.Size = New System.Drawing.Size(41, 12)
		Me._lblHatyuKKind_2.TabIndex = 36
		Me._lblHatyuKKind_2.Text = "小分類"
		'
		'_lblHatyuKKind_1
		'
		Me._lblHatyuKKind_1.AutoSize = True
		Me._lblHatyuKKind_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblHatyuKKind_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHatyuKKind_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblHatyuKKind_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_1, CType(1, Short))
		Me._lblHatyuKKind_1.Location = New System.Drawing.Point(12, 51)
		Me._lblHatyuKKind_1.Name = "_lblHatyuKKind_1"
		Me._lblHatyuKKind_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHatyuKKind_1.Size = New System.Drawing.Size(41, 12)
		Me._lblHatyuKKind_1.TabIndex = 35
		Me._lblHatyuKKind_1.Text = "中分類"
		'
		'_lblHatyuKKind_0
		'
		Me._lblHatyuKKind_0.AutoSize = True
		Me._lblHatyuKKind_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblHatyuKKind_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHatyuKKind_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblHatyuKKind_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_0, CType(0, Short))
		Me._lblHatyuKKind_0.Location = New System.Drawing.Point(12, 26)
		Me._lblHatyuKKind_0.Name = "_lblHatyuKKind_0"
		Me._lblHatyuKKind_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHatyuKKind_0.Size = New System.Drawing.Size(41, 12)
		Me._lblHatyuKKind_0.TabIndex = 34
		Me._lblHatyuKKind_0.Text = "大分類"
		'
		'fraSekouBasyo
		'
		Me.fraSekouBasyo.BackColor = System.Drawing.SystemColors.Control
		Me.fraSekouBasyo.Controls.Add(Me._cboSekouAddres_2)
		Me.fraSekouBasyo.Controls.Add(Me._cboSekouAddres_0)
		Me.fraSekouBasyo.Controls.Add(Me._cboSekouAddres_1)
		Me.fraSekouBasyo.Controls.Add(Me._lblSekouAddres_0)
		Me.fraSekouBasyo.Controls.Add(Me._lblSekouAddres_1)
		Me.fraSekouBasyo.Controls.Add(Me._lblSekouAddres_2)
		Me.fraSekouBasyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.fraSekouBasyo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSekouBasyo.Location = New System.Drawing.Point(312, 45)
		Me.fraSekouBasyo.Name = "fraSekouBasyo"
		Me.fraSekouBasyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSekouBasyo.Size = New System.Drawing.Size(215, 111)
		Me.fraSekouBasyo.TabIndex = 3
		Me.fraSekouBasyo.TabStop = False
		Me.fraSekouBasyo.Text = "施工場所"
		'
		'_cboSekouAddres_2
		'
		Me._cboSekouAddres_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboSekouAddres_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSekouAddres_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cboSekouAddres_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_2, CType(2, Short))
		Me._cboSekouAddres_2.Items.AddRange(New Object() {"茨城県", "栃木県", "山梨県", "群馬県", "埼玉県", "千葉県", "東京都", "神奈川県", "石川県", "長野県"})
		Me._cboSekouAddres_2.Location = New System.Drawing.Point(75, 78)
		Me._cboSekouAddres_2.MaxDropDownItems = 15
		Me._cboSekouAddres_2.Name = "_cboSekouAddres_2"
		Me._cboSekouAddres_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSekouAddres_2.Size = New System.Drawing.Size(120, 20)
		Me._cboSekouAddres_2.TabIndex = 46
		'
		'_cboSekouAddres_0
		'
		Me._cboSekouAddres_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboSekouAddres_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSekouAddres_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboSekouAddres_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cboSekouAddres_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_0, CType(0, Short))
		Me._cboSekouAddres_0.Items.AddRange(New Object() {"北海道エリア", "東北エリア", "関東エリア", "北陸エリア", "中部エリア", "近畿エリア", "中国エリア", "四国エリア", "九州エリア", "沖縄エリア"})
		Me._cboSekouAddres_0.Location = New System.Drawing.Point(75, 24)
		Me._cboSekouAddres_0.Name = "_cboSekouAddres_0"
		Me._cboSekouAddres_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSekouAddres_0.Size = New System.Drawing.Size(120, 20)
		Me._cboSekouAddres_0.TabIndex = 0
		'
		'_cboSekouAddres_1
		'
		Me._cboSekouAddres_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboSekouAddres_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSekouAddres_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboSekouAddres_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cboSekouAddres_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_1, CType(1, Short))
		Me._cboSekouAddres_1.Items.AddRange(New Object() {"茨城県", "栃木県", "山梨県", "群馬県", "埼玉県", "千葉県", "東京都", "神奈川県", "石川県", "長野県"})
		Me._cboSekouAddres_1.Location = New System.Drawing.Point(75, 51)
		Me._cboSekouAddres_1.Name = "_cboSekouAddres_1"
		Me._cboSekouAddres_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSekouAddres_1.Size = New System.Drawing.Size(120, 20)
		Me._cboSekouAddres_1.TabIndex = 1
		'
		'_lblSekouAddres_0
		'
		Me._lblSekouAddres_0.AutoSize = True
		Me._lblSekouAddres_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblSekouAddres_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSekouAddres_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblSekouAddres_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSekouAddres.SetIndex(Me._lblSekouAddres_0, CType(0, Short))
		Me._lblSekouAddres_0.Location = New System.Drawing.Point(10, 28)
		Me._lblSekouAddres_0.Name = "_lblSekouAddres_0"
		Me._lblSekouAddres_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSekouAddres_0.Size = New System.Drawing.Size(60, 12)
		Me._lblSekouAddres_0.TabIndex = 45
		Me._lblSekouAddres_0.Text = "地区エリア"
		'
		'_lblSekouAddres_1
		'
		Me._lblSekouAddres_1.AutoSize = True
		Me._lblSekouAddres_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblSekouAddres_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSekouAddres_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblSekouAddres_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSekouAddres.SetIndex(Me._lblSekouAddres_1, CType(1, Short))
		Me._lblSekouAddres_1.Location = New System.Drawing.Point(10, 55)
		Me._lblSekouAddres_1.Name = "_lblSekouAddres_1"
		Me._lblSekouAddres_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSekouAddres_1.Size = New System.Drawing.Size(53, 12)
		Me._lblSekouAddres_1.TabIndex = 44
		Me._lblSekouAddres_1.Text = "都道府県"
		'
		'_lblSekouAddres_2
		'
		Me._lblSekouAddres_2.AutoSize = True
		Me._lblSekouAddres_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblSekouAddres_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSekouAddres_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblSekouAddres_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSekouAddres.SetIndex(Me._lblSekouAddres_2, CType(2, Short))
		Me._lblSekouAddres_2.Location = New System.Drawing.Point(10, 81)
		Me._lblSekouAddres_2.Name = "_lblSekouAddres_2"
		Me._lblSekouAddres_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSekouAddres_2.Size = New System.Drawing.Size(53, 12)
		Me._lblSekouAddres_2.TabIndex = 43
		Me._lblSekouAddres_2.Text = "市区町村"
		'
		'cboTyousaRank
		'
		Me.cboTyousaRank.BackColor = System.Drawing.SystemColors.Window
		Me.cboTyousaRank.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTyousaRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTyousaRank.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboTyousaRank.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTyousaRank.Location = New System.Drawing.Point(82, 20)
		Me.cboTyousaRank.Name = "cboTyousaRank"
		Me.cboTyousaRank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTyousaRank.Size = New System.Drawing.Size(125, 20)
		Me.cboTyousaRank.TabIndex = 1
		'
		'lblTyousaRank
		'
		Me.lblTyousaRank.BackColor = System.Drawing.SystemColors.Control
		Me.lblTyousaRank.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTyousaRank.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTyousaRank.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTyousaRank.Location = New System.Drawing.Point(20, 24)
		Me.lblTyousaRank.Name = "lblTyousaRank"
		Me.lblTyousaRank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTyousaRank.Size = New System.Drawing.Size(66, 17)
		Me.lblTyousaRank.TabIndex = 38
		Me.lblTyousaRank.Text = "調査ランク"
		'
		'fraDoryou
		'
		Me.fraDoryou.BackColor = System.Drawing.SystemColors.Control
		Me.fraDoryou.Controls.Add(Me.cboZyokyo)
		Me.fraDoryou.Controls.Add(Me.cboHanKubun)
		Me.fraDoryou.Controls.Add(Me.cboDKubun)
		Me.fraDoryou.Controls.Add(Me.cboKikanS)
		Me.fraDoryou.Controls.Add(Me.cboKikanE)
		Me.fraDoryou.Controls.Add(Me.txtDoryoKiboMin)
		Me.fraDoryou.Controls.Add(Me.txtDoryoKiboMax)
		Me.fraDoryou.Controls.Add(Me.txtKikanS)
		Me.fraDoryou.Controls.Add(Me.txtKikanE)
		Me.fraDoryou.Controls.Add(Me.lblRiyouZyoukyo)
		Me.fraDoryou.Controls.Add(Me.lblHanKubun)
		Me.fraDoryou.Controls.Add(Me.lblDKubun)
		Me.fraDoryou.Controls.Add(Me._lblKikan_0)
		Me.fraDoryou.Controls.Add(Me._lblKikan_1)
		Me.fraDoryou.Controls.Add(Me._lblKikan_2)
		Me.fraDoryou.Controls.Add(Me._lblKikan_3)
		Me.fraDoryou.Controls.Add(Me._lblKikan_4)
		Me.fraDoryou.Controls.Add(Me._lblDoryoKibo_0)
		Me.fraDoryou.Controls.Add(Me._lblDoryoKibo_1)
		Me.fraDoryou.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.fraDoryou.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDoryou.Location = New System.Drawing.Point(12, 298)
		Me.fraDoryou.Name = "fraDoryou"
		Me.fraDoryou.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDoryou.Size = New System.Drawing.Size(554, 157)
		Me.fraDoryou.TabIndex = 2
		Me.fraDoryou.TabStop = False
		Me.fraDoryou.Text = "土量情報"
		'
		'cboZyokyo
		'
		Me.cboZyokyo.BackColor = System.Drawing.SystemColors.Window
		Me.cboZyokyo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboZyokyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboZyokyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboZyokyo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboZyokyo.Location = New System.Drawing.Point(162, 21)
		Me.cboZyokyo.Name = "cboZyokyo"
		Me.cboZyokyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboZyokyo.Size = New System.Drawing.Size(200, 20)
		Me.cboZyokyo.TabIndex = 9
		'
		'cboHanKubun
		'
		Me.cboHanKubun.BackColor = System.Drawing.SystemColors.Window
		Me.cboHanKubun.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHanKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHanKubun.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboHanKubun.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHanKubun.Location = New System.Drawing.Point(162, 44)
		Me.cboHanKubun.Name = "cboHanKubun"
		Me.cboHanKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHanKubun.Size = New System.Drawing.Size(94, 20)
		Me.cboHanKubun.TabIndex = 10
		'
		'cboDKubun
		'
		Me.cboDKubun.BackColor = System.Drawing.SystemColors.Window
		Me.cboDKubun.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDKubun.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboDKubun.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDKubun.Items.AddRange(New Object() {"第1種発生土(砂、礫など)", "第2種発生土(砂質土、礫質土など)", "第3種発生土(通常の施工性が確保される粘性土)", "第4種発生土(粘性土)", "泥土（建設汚泥を除く）"})
		Me.cboDKubun.Location = New System.Drawing.Point(162, 68)
		Me.cboDKubun.Name = "cboDKubun"
		Me.cboDKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDKubun.Size = New System.Drawing.Size(267, 20)
		Me.cboDKubun.TabIndex = 11
		'
		'cboKikanS
		'
		Me.cboKikanS.BackColor = System.Drawing.SystemColors.Window
		Me.cboKikanS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboKikanS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboKikanS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboKikanS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboKikanS.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
		Me.cboKikanS.Location = New System.Drawing.Point(239, 93)
		Me.cboKikanS.MaxDropDownItems = 13
		Me.cboKikanS.Name = "cboKikanS"
		Me.cboKikanS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboKikanS.Size = New System.Drawing.Size(40, 20)
		Me.cboKikanS.TabIndex = 13
		'
		'cboKikanE
		'
		Me.cboKikanE.BackColor = System.Drawing.SystemColors.Window
		Me.cboKikanE.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboKikanE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboKikanE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboKikanE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboKikanE.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
		Me.cboKikanE.Location = New System.Drawing.Point(435, 93)
		Me.cboKikanE.MaxDropDownItems = 13
		Me.cboKikanE.Name = "cboKikanE"
		Me.cboKikanE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboKikanE.Size = New System.Drawing.Size(42, 20)
		Me.cboKikanE.TabIndex = 15
		'
		'txtDoryoKiboMin
		'
		Me.txtDoryoKiboMin.AcceptsReturn = True
		Me.txtDoryoKiboMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtDoryoKiboMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDoryoKiboMin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDoryoKiboMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDoryoKiboMin.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtDoryoKiboMin.Location = New System.Drawing.Point(162, 119)
		Me.txtDoryoKiboMin.MaxLength = 9
		Me.txtDoryoKiboMin.Name = "txtDoryoKiboMin"
		Me.txtDoryoKiboMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDoryoKiboMin.Size = New System.Drawing.Size(67, 19)
		Me.txtDoryoKiboMin.TabIndex = 16
		'
		'txtDoryoKiboMax
		'
		Me.txtDoryoKiboMax.AcceptsReturn = True
		Me.txtDoryoKiboMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtDoryoKiboMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDoryoKiboMax.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDoryoKiboMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDoryoKiboMax.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtDoryoKiboMax.Location = New System.Drawing.Point(321, 120)
		Me.txtDoryoKiboMax.MaxLength = 9
		Me.txtDoryoKiboMax.Name = "txtDoryoKiboMax"
		Me.txtDoryoKiboMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDoryoKiboMax.Size = New System.Drawing.Size(67, 19)
		Me.txtDoryoKiboMax.TabIndex = 17
		'
		'txtKikanS
		'
		Me.txtKikanS.AcceptsReturn = True
		Me.txtKikanS.BackColor = System.Drawing.SystemColors.Window
		Me.txtKikanS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKikanS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtKikanS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKikanS.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtKikanS.Location = New System.Drawing.Point(162, 93)
		Me.txtKikanS.MaxLength = 4
		Me.txtKikanS.Name = "txtKikanS"
		Me.txtKikanS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKikanS.Size = New System.Drawing.Size(49, 19)
		Me.txtKikanS.TabIndex = 12
		'
		'txtKikanE
		'
		Me.txtKikanE.AcceptsReturn = True
		Me.txtKikanE.BackColor = System.Drawing.SystemColors.Window
		Me.txtKikanE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKikanE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtKikanE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKikanE.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtKikanE.Location = New System.Drawing.Point(361, 93)
		Me.txtKikanE.MaxLength = 4
		Me.txtKikanE.Name = "txtKikanE"
		Me.txtKikanE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKikanE.Size = New System.Drawing.Size(49, 19)
		Me.txtKikanE.TabIndex = 14
		'
		'lblRiyouZyoukyo
		'
		Me.lblRiyouZyoukyo.AutoSize = True
		Me.lblRiyouZyoukyo.BackColor = System.Drawing.SystemColors.Control
		Me.lblRiyouZyoukyo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRiyouZyoukyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblRiyouZyoukyo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRiyouZyoukyo.Location = New System.Drawing.Point(24, 24)
		Me.lblRiyouZyoukyo.Name = "lblRiyouZyoukyo"
		Me.lblRiyouZyoukyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRiyouZyoukyo.Size = New System.Drawing.Size(125, 12)
		Me.lblRiyouZyoukyo.TabIndex = 30
		Me.lblRiyouZyoukyo.Text = "工事間利用の決定状況"
		'
		'lblHanKubun
		'
		Me.lblHanKubun.AutoSize = True
		Me.lblHanKubun.BackColor = System.Drawing.SystemColors.Control
		Me.lblHanKubun.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHanKubun.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblHanKubun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHanKubun.Location = New System.Drawing.Point(24, 49)
		Me.lblHanKubun.Name = "lblHanKubun"
		Me.lblHanKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHanKubun.Size = New System.Drawing.Size(65, 12)
		Me.lblHanKubun.TabIndex = 29
		Me.lblHanKubun.Text = "搬出入区分"
		'
		'lblDKubun
		'
		Me.lblDKubun.AutoSize = True
		Me.lblDKubun.BackColor = System.Drawing.SystemColors.Control
		Me.lblDKubun.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDKubun.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblDKubun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDKubun.Location = New System.Drawing.Point(24, 73)
		Me.lblDKubun.Name = "lblDKubun"
		Me.lblDKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDKubun.Size = New System.Drawing.Size(53, 12)
		Me.lblDKubun.TabIndex = 28
		Me.lblDKubun.Text = "土質区分"
		'
		'_lblKikan_0
		'
		Me._lblKikan_0.AutoSize = True
		Me._lblKikan_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblKikan_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKikan_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblKikan_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKikan.SetIndex(Me._lblKikan_0, CType(0, Short))
		Me._lblKikan_0.Location = New System.Drawing.Point(24, 98)
		Me._lblKikan_0.Name = "_lblKikan_0"
		Me._lblKikan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKikan_0.Size = New System.Drawing.Size(85, 12)
		Me._lblKikan_0.TabIndex = 27
		Me._lblKikan_0.Text = "土工期間(開始)"
		'
		'_lblKikan_1
		'
		Me._lblKikan_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblKikan_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKikan_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblKikan_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKikan.SetIndex(Me._lblKikan_1, CType(1, Short))
		Me._lblKikan_1.Location = New System.Drawing.Point(215, 97)
		Me._lblKikan_1.Name = "_lblKikan_1"
		Me._lblKikan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKikan_1.Size = New System.Drawing.Size(18, 13)
		Me._lblKikan_1.TabIndex = 26
		Me._lblKikan_1.Text = "年"
		'
		'_lblKikan_2
		'
		Me._lblKikan_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblKikan_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKikan_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblKikan_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKikan.SetIndex(Me._lblKikan_2, CType(2, Short))
		Me._lblKikan_2.Location = New System.Drawing.Point(278, 97)
		Me._lblKikan_2.Name = "_lblKikan_2"
		Me._lblKikan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKikan_2.Size = New System.Drawing.Size(88, 16)
		Me._lblKikan_2.TabIndex = 25
		Me._lblKikan_2.Text = "月　～　(終了)"
		'
		'_lblKikan_3
		'
		Me._lblKikan_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblKikan_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKikan_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblKikan_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKikan.SetIndex(Me._lblKikan_3, CType(3, Short))
		Me._lblKikan_3.Location = New System.Drawing.Point(412, 97)
		Me._lblKikan_3.Name = "_lblKikan_3"
		Me._lblKikan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKikan_3.Size = New System.Drawing.Size(19, 13)
		Me._lblKikan_3.TabIndex = 24
		Me._lblKikan_3.Text = "年"
		'
		'_lblKikan_4
		'
		Me._lblKikan_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblKikan_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKikan_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblKikan_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKikan.SetIndex(Me._lblKikan_4, CType(4, Short))
		Me._lblKikan_4.Location = New System.Drawing.Point(478, 98)
		Me._lblKikan_4.Name = "_lblKikan_4"
		Me._lblKikan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKikan_4.Size = New System.Drawing.Size(18, 13)
		Me._lblKikan_4.TabIndex = 23
		Me._lblKikan_4.Text = "月"
		'
		'_lblDoryoKibo_0
		'
		Me._lblDoryoKibo_0.AutoSize = True
		Me._lblDoryoKibo_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblDoryoKibo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDoryoKibo_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblDoryoKibo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDoryoKibo.SetIndex(Me._lblDoryoKibo_0, CType(0, Short))
		Me._lblDoryoKibo_0.Location = New System.Drawing.Point(24, 125)
		Me._lblDoryoKibo_0.Name = "_lblDoryoKibo_0"
		Me._lblDoryoKibo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDoryoKibo_0.Size = New System.Drawing.Size(109, 12)
		Me._lblDoryoKibo_0.TabIndex = 22
		Me._lblDoryoKibo_0.Text = "土量規模(最小数量)"
		'
		'_lblDoryoKibo_1
		'
		Me._lblDoryoKibo_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblDoryoKibo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDoryoKibo_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._lblDoryoKibo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDoryoKibo.SetIndex(Me._lblDoryoKibo_1, CType(1, Short))
		Me._lblDoryoKibo_1.Location = New System.Drawing.Point(233, 124)
		Me._lblDoryoKibo_1.Name = "_lblDoryoKibo_1"
		Me._lblDoryoKibo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDoryoKibo_1.Size = New System.Drawing.Size(103, 13)
		Me._lblDoryoKibo_1.TabIndex = 21
		Me._lblDoryoKibo_1.Text = "～　(最大数量)"
		'
		'cmdReturn
		'
		Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
		Me.cmdReturn.Location = New System.Drawing.Point(142, 464)
		Me.cmdReturn.Name = "cmdReturn"
		Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReturn.Size = New System.Drawing.Size(87, 27)
		Me.cmdReturn.TabIndex = 18
		Me.cmdReturn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdReturn.UseVisualStyleBackColor = False
		'
		'cmdKakutei
		'
		Me.cmdKakutei.BackColor = System.Drawing.SystemColors.Control
		Me.cmdKakutei.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdKakutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdKakutei.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdKakutei.Image = CType(resources.GetObject("cmdKakutei.Image"), System.Drawing.Image)
		Me.cmdKakutei.Location = New System.Drawing.Point(354, 464)
		Me.cmdKakutei.Name = "cmdKakutei"
		Me.cmdKakutei.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdKakutei.Size = New System.Drawing.Size(87, 27)
		Me.cmdKakutei.TabIndex = 19
		Me.cmdKakutei.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdKakutei.UseVisualStyleBackColor = False
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblTitle.Location = New System.Drawing.Point(194, 12)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(183, 19)
		Me.lblTitle.TabIndex = 42
		Me.lblTitle.Text = "登録済データの検索"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTitleback
		'
		Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(10, Byte), Integer))
		Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleback.Location = New System.Drawing.Point(-4, 2)
		Me.lblTitleback.Name = "lblTitleback"
		Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleback.Size = New System.Drawing.Size(587, 40)
		Me.lblTitleback.TabIndex = 41
		Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmKensaku
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(577, 498)
		Me.Controls.Add(Me.fraTyousa)
		Me.Controls.Add(Me.fraKouzi)
		Me.Controls.Add(Me.fraDoryou)
		Me.Controls.Add(Me.cmdReturn)
		Me.Controls.Add(Me.cmdKakutei)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblTitleback)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(373, 198)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmKensaku"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "公共工事土量調査入力システム"
		Me.fraTyousa.ResumeLayout(False)
		Me.fraKouzi.ResumeLayout(False)
		Me.fraHatyuKikan.ResumeLayout(False)
		Me.fraHatyuKikan.PerformLayout()
		Me.fraSekouBasyo.ResumeLayout(False)
		Me.fraSekouBasyo.PerformLayout()
		Me.fraDoryou.ResumeLayout(False)
		Me.fraDoryou.PerformLayout()
		CType(Me.cboSekouAddres, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblDoryoKibo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHatyuKKind, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblKikan, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSekouAddres, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents _cboSekouAddres_2 As System.Windows.Forms.ComboBox
#End Region 
End Class
