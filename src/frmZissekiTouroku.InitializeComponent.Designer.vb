Partial Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZissekiTouroku))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboTourokuTime = New System.Windows.Forms.ComboBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.chkDel = New System.Windows.Forms.CheckBox
        Me.cmdKanryo = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.stabZisseki = New System.Windows.Forms.TabControl
        Me._stabZisseki_TabPage0 = New System.Windows.Forms.TabPage
        Me.fraHatyusya = New System.Windows.Forms.GroupBox
        Me._txtFax_2 = New System.Windows.Forms.TextBox
        Me._txtFax_0 = New System.Windows.Forms.TextBox
        Me._txtFax_1 = New System.Windows.Forms.TextBox
        Me._txtTel_2 = New System.Windows.Forms.TextBox
        Me._txtTel_0 = New System.Windows.Forms.TextBox
        Me._txtTel_1 = New System.Windows.Forms.TextBox
        Me.txtNaisen = New System.Windows.Forms.TextBox
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.txtTantou = New System.Windows.Forms.TextBox
        Me.txtYaku = New System.Windows.Forms.TextBox
        Me.txtSyozoku = New System.Windows.Forms.TextBox
        Me._lbltelkugiri_2 = New System.Windows.Forms.Label
        Me._lbltelkugiri_3 = New System.Windows.Forms.Label
        Me._lbltelkugiri_0 = New System.Windows.Forms.Label
        Me._lbltelkugiri_1 = New System.Windows.Forms.Label
        Me.lblNaisen = New System.Windows.Forms.Label
        Me.lblTel = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.lblSyozoku = New System.Windows.Forms.Label
        Me.lblYaku = New System.Windows.Forms.Label
        Me.lblTantou = New System.Windows.Forms.Label
        Me.lblMail = New System.Windows.Forms.Label
        Me.fraKouzi = New System.Windows.Forms.GroupBox
        Me.txtHMoney = New System.Windows.Forms.TextBox
        Me.txtMesh = New System.Windows.Forms.TextBox
        Me._cboSekouAddres_2 = New System.Windows.Forms.ComboBox
        Me._cboSekouAddres_1 = New System.Windows.Forms.ComboBox
        Me._cboSekouAddres_0 = New System.Windows.Forms.ComboBox
        Me.txtKouziName = New System.Windows.Forms.TextBox
        Me.txtSekouBasyo = New System.Windows.Forms.TextBox
        Me.cboRank = New System.Windows.Forms.ComboBox
        Me.cboKouziKind = New System.Windows.Forms.ComboBox
        Me.cboOkiba = New System.Windows.Forms.ComboBox
        Me.EdBoxIdo = New System.Windows.Forms.MaskedTextBox
        Me.EdBoxKeido = New System.Windows.Forms.MaskedTextBox
        Me._lblHMoney_1 = New System.Windows.Forms.Label
        Me._lblHMoney_0 = New System.Windows.Forms.Label
        Me.lblOkiba = New System.Windows.Forms.Label
        Me.lblSekouBasyo = New System.Windows.Forms.Label
        Me.lblSekouAddres = New System.Windows.Forms.Label
        Me.lblKouziName = New System.Windows.Forms.Label
        Me.lblKouziKind = New System.Windows.Forms.Label
        Me.lblRank = New System.Windows.Forms.Label
        Me.lblMeshNo = New System.Windows.Forms.Label
        Me.lblIdo = New System.Windows.Forms.Label
        Me.lblKeido = New System.Windows.Forms.Label
        Me.lblSekouZahyo = New System.Windows.Forms.Label
        Me.fraHatyuKikan = New System.Windows.Forms.GroupBox
        Me._lblHatyuKKind_0 = New System.Windows.Forms.Label
        Me._lblHatyu_2 = New System.Windows.Forms.Label
        Me._lblHatyu_3 = New System.Windows.Forms.Label
        Me._lblHatyu_1 = New System.Windows.Forms.Label
        Me._lblHatyu_0 = New System.Windows.Forms.Label
        Me._lblHatyuKKind_3 = New System.Windows.Forms.Label
        Me._lblHatyuKKind_2 = New System.Windows.Forms.Label
        Me._lblHatyuKKind_1 = New System.Windows.Forms.Label
        Me._stabZisseki_TabPage1 = New System.Windows.Forms.TabPage
        Me._fraDoryou_0 = New System.Windows.Forms.GroupBox
        Me._txtSonota2_0 = New System.Windows.Forms.TextBox
        Me._txtSonota1_0 = New System.Windows.Forms.TextBox
        Me._cboSyobunUmu_0 = New System.Windows.Forms.ComboBox
        Me._txtKikanE_0 = New System.Windows.Forms.TextBox
        Me._txtKikanS_0 = New System.Windows.Forms.TextBox
        Me._cboRiyouUmu_0 = New System.Windows.Forms.ComboBox
        Me._cboRiyuu_0 = New System.Windows.Forms.ComboBox
        Me._cboSaisyuu_0 = New System.Windows.Forms.ComboBox
        Me._cboHanKubun_0 = New System.Windows.Forms.ComboBox
        Me._cboZyokyo_0 = New System.Windows.Forms.ComboBox
        Me._txtDoryou_0 = New System.Windows.Forms.TextBox
        Me._txtDosituName_0 = New System.Windows.Forms.TextBox
        Me._cboDKubun_0 = New System.Windows.Forms.ComboBox
        Me._cboYouto_0 = New System.Windows.Forms.ComboBox
        Me._cboKikanE_0 = New System.Windows.Forms.ComboBox
        Me._cboKikanS_0 = New System.Windows.Forms.ComboBox
        Me._cmdDel_0 = New System.Windows.Forms.Button
        Me._cmdHelp_0 = New System.Windows.Forms.Button
        Me._lblDosituRei_0 = New System.Windows.Forms.Label
        Me._lblSyobunUmu_0 = New System.Windows.Forms.Label
        Me._lblRiyouUmu_0 = New System.Windows.Forms.Label
        Me._lblRiyuu_0 = New System.Windows.Forms.Label
        Me._lblSaisyuu_0 = New System.Windows.Forms.Label
        Me._lblHanKubun_0 = New System.Windows.Forms.Label
        Me._lblDKubun_0 = New System.Windows.Forms.Label
        Me._lblDosituName_0 = New System.Windows.Forms.Label
        Me._lblDoryou_0 = New System.Windows.Forms.Label
        Me._lblZyokyo_0 = New System.Windows.Forms.Label
        Me._lblYouto_0 = New System.Windows.Forms.Label
        Me._lbltani1_1 = New System.Windows.Forms.Label
        Me._lblKikan_10 = New System.Windows.Forms.Label
        Me._lblKikan_9 = New System.Windows.Forms.Label
        Me._lblKikan_6 = New System.Windows.Forms.Label
        Me._lblKikan_3 = New System.Windows.Forms.Label
        Me._lblKikan_0 = New System.Windows.Forms.Label
        Me._lbltani_0 = New System.Windows.Forms.Label
        Me._fraDoryou_1 = New System.Windows.Forms.GroupBox
        Me._txtSonota2_1 = New System.Windows.Forms.TextBox
        Me._txtSonota1_1 = New System.Windows.Forms.TextBox
        Me._cboSyobunUmu_1 = New System.Windows.Forms.ComboBox
        Me._txtKikanE_1 = New System.Windows.Forms.TextBox
        Me._txtKikanS_1 = New System.Windows.Forms.TextBox
        Me._cmdHelp_1 = New System.Windows.Forms.Button
        Me._cmdDel_1 = New System.Windows.Forms.Button
        Me._cboKikanS_1 = New System.Windows.Forms.ComboBox
        Me._cboKikanE_1 = New System.Windows.Forms.ComboBox
        Me._cboYouto_1 = New System.Windows.Forms.ComboBox
        Me._cboDKubun_1 = New System.Windows.Forms.ComboBox
        Me._txtDosituName_1 = New System.Windows.Forms.TextBox
        Me._txtDoryou_1 = New System.Windows.Forms.TextBox
        Me._cboZyokyo_1 = New System.Windows.Forms.ComboBox
        Me._cboHanKubun_1 = New System.Windows.Forms.ComboBox
        Me._cboSaisyuu_1 = New System.Windows.Forms.ComboBox
        Me._cboRiyuu_1 = New System.Windows.Forms.ComboBox
        Me._cboRiyouUmu_1 = New System.Windows.Forms.ComboBox
        Me._lblDosituRei_1 = New System.Windows.Forms.Label
        Me._lblSyobunUmu_1 = New System.Windows.Forms.Label
        Me._lblKikan_1 = New System.Windows.Forms.Label
        Me._lblKikan_2 = New System.Windows.Forms.Label
        Me._lblKikan_4 = New System.Windows.Forms.Label
        Me._lblKikan_5 = New System.Windows.Forms.Label
        Me._lblKikan_7 = New System.Windows.Forms.Label
        Me._lbltani1_0 = New System.Windows.Forms.Label
        Me._lbltani_1 = New System.Windows.Forms.Label
        Me._lblYouto_1 = New System.Windows.Forms.Label
        Me._lblZyokyo_1 = New System.Windows.Forms.Label
        Me._lblDoryou_1 = New System.Windows.Forms.Label
        Me._lblDosituName_1 = New System.Windows.Forms.Label
        Me._lblDKubun_1 = New System.Windows.Forms.Label
        Me._lblHanKubun_1 = New System.Windows.Forms.Label
        Me._lblSaisyuu_1 = New System.Windows.Forms.Label
        Me._lblRiyuu_1 = New System.Windows.Forms.Label
        Me._lblRiyouUmu_1 = New System.Windows.Forms.Label
        Me.cmdPre = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblTourokuTime = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.lblDel = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTyuui = New System.Windows.Forms.Label
        Me.lblTitleback = New System.Windows.Forms.Label
        Me.cboDKubun = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboHanKubun = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboKikanE = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboKikanS = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboRiyouUmu = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboRiyuu = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSaisyuu = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSekouAddres = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSyobunUmu = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboYouto = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboZyokyo = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cmdDel = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdHelp = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraDoryou = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblDKubun = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblDoryou = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblDosituName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblDosituRei = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblHMoney = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblHanKubun = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblHatyu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblHatyuKKind = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblKikan = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblRiyouUmu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblRiyuu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSaisyuu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSyobunUmu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblYouto = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblZyokyo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lbltani = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lbltani1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lbltelkugiri = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtDoryou = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDosituName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtFax = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtKikanE = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtKikanS = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtSonota1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtSonota2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTel = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.stabZisseki.SuspendLayout()
        Me._stabZisseki_TabPage0.SuspendLayout()
        Me.fraHatyusya.SuspendLayout()
        Me.fraKouzi.SuspendLayout()
        Me.fraHatyuKikan.SuspendLayout()
        Me._stabZisseki_TabPage1.SuspendLayout()
        Me._fraDoryou_0.SuspendLayout()
        Me._fraDoryou_1.SuspendLayout()
        CType(Me.cboDKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHanKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKikanE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKikanS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRiyouUmu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRiyuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSaisyuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSekouAddres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSyobunUmu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboYouto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboZyokyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraDoryou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDoryou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDosituName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDosituRei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHanKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHatyu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHatyuKKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKikan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRiyouUmu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRiyuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSaisyuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSyobunUmu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYouto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblZyokyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbltani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbltani1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbltelkugiri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDoryou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDosituName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKikanE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKikanS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSonota1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSonota2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboTourokuTime
        '
        Me.cboTourokuTime.BackColor = System.Drawing.SystemColors.Window
        Me.cboTourokuTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTourokuTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTourokuTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTourokuTime.Location = New System.Drawing.Point(614, 44)
        Me.cboTourokuTime.Name = "cboTourokuTime"
        Me.cboTourokuTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTourokuTime.Size = New System.Drawing.Size(97, 20)
        Me.cboTourokuTime.TabIndex = 0
        '
        'txtID
        '
        Me.txtID.AcceptsReturn = True
        Me.txtID.BackColor = System.Drawing.SystemColors.Control
        Me.txtID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtID.Enabled = False
        Me.txtID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.Location = New System.Drawing.Point(74, 44)
        Me.txtID.MaxLength = 0
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtID.Size = New System.Drawing.Size(81, 22)
        Me.txtID.TabIndex = 80
        Me.txtID.TabStop = False
        Me.txtID.Text = "1"
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkDel
        '
        Me.chkDel.BackColor = System.Drawing.SystemColors.Control
        Me.chkDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDel.Location = New System.Drawing.Point(508, 47)
        Me.chkDel.Name = "chkDel"
        Me.chkDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDel.Size = New System.Drawing.Size(15, 17)
        Me.chkDel.TabIndex = 79
        Me.chkDel.TabStop = False
        Me.chkDel.UseVisualStyleBackColor = False
        Me.chkDel.Visible = False
        '
        'cmdKanryo
        '
        Me.cmdKanryo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKanryo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKanryo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKanryo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKanryo.Image = CType(resources.GetObject("cmdKanryo.Image"), System.Drawing.Image)
        Me.cmdKanryo.Location = New System.Drawing.Point(624, 519)
        Me.cmdKanryo.Name = "cmdKanryo"
        Me.cmdKanryo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKanryo.Size = New System.Drawing.Size(133, 30)
        Me.cmdKanryo.TabIndex = 64
        Me.cmdKanryo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdKanryo.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(472, 519)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(133, 30)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'stabZisseki
        '
        Me.stabZisseki.Controls.Add(Me._stabZisseki_TabPage0)
        Me.stabZisseki.Controls.Add(Me._stabZisseki_TabPage1)
        Me.stabZisseki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.stabZisseki.ItemSize = New System.Drawing.Size(42, 18)
        Me.stabZisseki.Location = New System.Drawing.Point(4, 70)
        Me.stabZisseki.Name = "stabZisseki"
        Me.stabZisseki.SelectedIndex = 1
        Me.stabZisseki.Size = New System.Drawing.Size(751, 447)
        Me.stabZisseki.TabIndex = 24
        '
        '_stabZisseki_TabPage0
        '
        Me._stabZisseki_TabPage0.Controls.Add(Me.fraHatyusya)
        Me._stabZisseki_TabPage0.Controls.Add(Me.fraKouzi)
        Me._stabZisseki_TabPage0.Controls.Add(Me.fraHatyuKikan)
        Me._stabZisseki_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._stabZisseki_TabPage0.Name = "_stabZisseki_TabPage0"
        Me._stabZisseki_TabPage0.Size = New System.Drawing.Size(743, 421)
        Me._stabZisseki_TabPage0.TabIndex = 0
        Me._stabZisseki_TabPage0.Text = "工事情報"
        '
        'fraHatyusya
        '
        Me.fraHatyusya.BackColor = System.Drawing.SystemColors.Control
        Me.fraHatyusya.Controls.Add(Me._txtFax_2)
        Me.fraHatyusya.Controls.Add(Me._txtFax_0)
        Me.fraHatyusya.Controls.Add(Me._txtFax_1)
        Me.fraHatyusya.Controls.Add(Me._txtTel_2)
        Me.fraHatyusya.Controls.Add(Me._txtTel_0)
        Me.fraHatyusya.Controls.Add(Me._txtTel_1)
        Me.fraHatyusya.Controls.Add(Me.txtNaisen)
        Me.fraHatyusya.Controls.Add(Me.txtMail)
        Me.fraHatyusya.Controls.Add(Me.txtTantou)
        Me.fraHatyusya.Controls.Add(Me.txtYaku)
        Me.fraHatyusya.Controls.Add(Me.txtSyozoku)
        Me.fraHatyusya.Controls.Add(Me._lbltelkugiri_2)
        Me.fraHatyusya.Controls.Add(Me._lbltelkugiri_3)
        Me.fraHatyusya.Controls.Add(Me._lbltelkugiri_0)
        Me.fraHatyusya.Controls.Add(Me._lbltelkugiri_1)
        Me.fraHatyusya.Controls.Add(Me.lblNaisen)
        Me.fraHatyusya.Controls.Add(Me.lblTel)
        Me.fraHatyusya.Controls.Add(Me.lblFax)
        Me.fraHatyusya.Controls.Add(Me.lblSyozoku)
        Me.fraHatyusya.Controls.Add(Me.lblYaku)
        Me.fraHatyusya.Controls.Add(Me.lblTantou)
        Me.fraHatyusya.Controls.Add(Me.lblMail)
        Me.fraHatyusya.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fraHatyusya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHatyusya.Location = New System.Drawing.Point(356, 28)
        Me.fraHatyusya.Name = "fraHatyusya"
        Me.fraHatyusya.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHatyusya.Size = New System.Drawing.Size(369, 177)
        Me.fraHatyusya.TabIndex = 65
        Me.fraHatyusya.TabStop = False
        Me.fraHatyusya.Text = "発注者"
        '
        '_txtFax_2
        '
        Me._txtFax_2.AcceptsReturn = True
        Me._txtFax_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFax_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFax_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtFax_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFax_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax.SetIndex(Me._txtFax_2, CType(2, Short))
        Me._txtFax_2.Location = New System.Drawing.Point(212, 40)
        Me._txtFax_2.MaxLength = 4
        Me._txtFax_2.Name = "_txtFax_2"
        Me._txtFax_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFax_2.Size = New System.Drawing.Size(37, 19)
        Me._txtFax_2.TabIndex = 6
        '
        '_txtFax_0
        '
        Me._txtFax_0.AcceptsReturn = True
        Me._txtFax_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFax_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFax_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtFax_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFax_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax.SetIndex(Me._txtFax_0, CType(0, Short))
        Me._txtFax_0.Location = New System.Drawing.Point(107, 40)
        Me._txtFax_0.MaxLength = 4
        Me._txtFax_0.Name = "_txtFax_0"
        Me._txtFax_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFax_0.Size = New System.Drawing.Size(37, 19)
        Me._txtFax_0.TabIndex = 4
        '
        '_txtFax_1
        '
        Me._txtFax_1.AcceptsReturn = True
        Me._txtFax_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFax_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFax_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtFax_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFax_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax.SetIndex(Me._txtFax_1, CType(1, Short))
        Me._txtFax_1.Location = New System.Drawing.Point(160, 40)
        Me._txtFax_1.MaxLength = 4
        Me._txtFax_1.Name = "_txtFax_1"
        Me._txtFax_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFax_1.Size = New System.Drawing.Size(37, 19)
        Me._txtFax_1.TabIndex = 5
        '
        '_txtTel_2
        '
        Me._txtTel_2.AcceptsReturn = True
        Me._txtTel_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTel_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTel_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtTel_2.ForeColor = System.Drawing.Color.Red
        Me._txtTel_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.SetIndex(Me._txtTel_2, CType(2, Short))
        Me._txtTel_2.Location = New System.Drawing.Point(212, 18)
        Me._txtTel_2.MaxLength = 4
        Me._txtTel_2.Name = "_txtTel_2"
        Me._txtTel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTel_2.Size = New System.Drawing.Size(37, 19)
        Me._txtTel_2.TabIndex = 3
        '
        '_txtTel_0
        '
        Me._txtTel_0.AcceptsReturn = True
        Me._txtTel_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtTel_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTel_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtTel_0.ForeColor = System.Drawing.Color.Red
        Me._txtTel_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.SetIndex(Me._txtTel_0, CType(0, Short))
        Me._txtTel_0.Location = New System.Drawing.Point(107, 18)
        Me._txtTel_0.MaxLength = 4
        Me._txtTel_0.Name = "_txtTel_0"
        Me._txtTel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTel_0.Size = New System.Drawing.Size(37, 19)
        Me._txtTel_0.TabIndex = 1
        '
        '_txtTel_1
        '
        Me._txtTel_1.AcceptsReturn = True
        Me._txtTel_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTel_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTel_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtTel_1.ForeColor = System.Drawing.Color.Red
        Me._txtTel_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.SetIndex(Me._txtTel_1, CType(1, Short))
        Me._txtTel_1.Location = New System.Drawing.Point(160, 18)
        Me._txtTel_1.MaxLength = 4
        Me._txtTel_1.Name = "_txtTel_1"
        Me._txtTel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTel_1.Size = New System.Drawing.Size(37, 19)
        Me._txtTel_1.TabIndex = 2
        '
        'txtNaisen
        '
        Me.txtNaisen.AcceptsReturn = True
        Me.txtNaisen.BackColor = System.Drawing.SystemColors.Window
        Me.txtNaisen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNaisen.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNaisen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNaisen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNaisen.Location = New System.Drawing.Point(107, 62)
        Me.txtNaisen.MaxLength = 10
        Me.txtNaisen.Name = "txtNaisen"
        Me.txtNaisen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNaisen.Size = New System.Drawing.Size(73, 19)
        Me.txtNaisen.TabIndex = 7
        '
        'txtMail
        '
        Me.txtMail.AcceptsReturn = True
        Me.txtMail.BackColor = System.Drawing.SystemColors.Window
        Me.txtMail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMail.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.Location = New System.Drawing.Point(107, 152)
        Me.txtMail.MaxLength = 40
        Me.txtMail.Name = "txtMail"
        Me.txtMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMail.Size = New System.Drawing.Size(247, 19)
        Me.txtMail.TabIndex = 11
        '
        'txtTantou
        '
        Me.txtTantou.AcceptsReturn = True
        Me.txtTantou.BackColor = System.Drawing.SystemColors.Window
        Me.txtTantou.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTantou.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTantou.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTantou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTantou.Location = New System.Drawing.Point(107, 129)
        Me.txtTantou.MaxLength = 10
        Me.txtTantou.Name = "txtTantou"
        Me.txtTantou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTantou.Size = New System.Drawing.Size(134, 19)
        Me.txtTantou.TabIndex = 10
        '
        'txtYaku
        '
        Me.txtYaku.AcceptsReturn = True
        Me.txtYaku.BackColor = System.Drawing.SystemColors.Window
        Me.txtYaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYaku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYaku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYaku.Location = New System.Drawing.Point(107, 107)
        Me.txtYaku.MaxLength = 15
        Me.txtYaku.Name = "txtYaku"
        Me.txtYaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYaku.Size = New System.Drawing.Size(200, 19)
        Me.txtYaku.TabIndex = 9
        '
        'txtSyozoku
        '
        Me.txtSyozoku.AcceptsReturn = True
        Me.txtSyozoku.BackColor = System.Drawing.SystemColors.Window
        Me.txtSyozoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSyozoku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSyozoku.ForeColor = System.Drawing.Color.Red
        Me.txtSyozoku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSyozoku.Location = New System.Drawing.Point(107, 84)
        Me.txtSyozoku.MaxLength = 20
        Me.txtSyozoku.Name = "txtSyozoku"
        Me.txtSyozoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSyozoku.Size = New System.Drawing.Size(240, 19)
        Me.txtSyozoku.TabIndex = 8
        '
        '_lbltelkugiri_2
        '
        Me._lbltelkugiri_2.AutoSize = True
        Me._lbltelkugiri_2.BackColor = System.Drawing.SystemColors.Control
        Me._lbltelkugiri_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltelkugiri_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltelkugiri_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltelkugiri.SetIndex(Me._lbltelkugiri_2, CType(2, Short))
        Me._lbltelkugiri_2.Location = New System.Drawing.Point(150, 44)
        Me._lbltelkugiri_2.Name = "_lbltelkugiri_2"
        Me._lbltelkugiri_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltelkugiri_2.Size = New System.Drawing.Size(12, 12)
        Me._lbltelkugiri_2.TabIndex = 142
        Me._lbltelkugiri_2.Text = "-"
        '
        '_lbltelkugiri_3
        '
        Me._lbltelkugiri_3.AutoSize = True
        Me._lbltelkugiri_3.BackColor = System.Drawing.SystemColors.Control
        Me._lbltelkugiri_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltelkugiri_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltelkugiri_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltelkugiri.SetIndex(Me._lbltelkugiri_3, CType(3, Short))
        Me._lbltelkugiri_3.Location = New System.Drawing.Point(202, 44)
        Me._lbltelkugiri_3.Name = "_lbltelkugiri_3"
        Me._lbltelkugiri_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltelkugiri_3.Size = New System.Drawing.Size(12, 12)
        Me._lbltelkugiri_3.TabIndex = 141
        Me._lbltelkugiri_3.Text = "-"
        '
        '_lbltelkugiri_0
        '
        Me._lbltelkugiri_0.AutoSize = True
        Me._lbltelkugiri_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbltelkugiri_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltelkugiri_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltelkugiri_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltelkugiri.SetIndex(Me._lbltelkugiri_0, CType(0, Short))
        Me._lbltelkugiri_0.Location = New System.Drawing.Point(150, 22)
        Me._lbltelkugiri_0.Name = "_lbltelkugiri_0"
        Me._lbltelkugiri_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltelkugiri_0.Size = New System.Drawing.Size(12, 12)
        Me._lbltelkugiri_0.TabIndex = 140
        Me._lbltelkugiri_0.Text = "-"
        '
        '_lbltelkugiri_1
        '
        Me._lbltelkugiri_1.AutoSize = True
        Me._lbltelkugiri_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbltelkugiri_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltelkugiri_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltelkugiri_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltelkugiri.SetIndex(Me._lbltelkugiri_1, CType(1, Short))
        Me._lbltelkugiri_1.Location = New System.Drawing.Point(202, 22)
        Me._lbltelkugiri_1.Name = "_lbltelkugiri_1"
        Me._lbltelkugiri_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltelkugiri_1.Size = New System.Drawing.Size(12, 12)
        Me._lbltelkugiri_1.TabIndex = 139
        Me._lbltelkugiri_1.Text = "-"
        '
        'lblNaisen
        '
        Me.lblNaisen.AutoSize = True
        Me.lblNaisen.BackColor = System.Drawing.SystemColors.Control
        Me.lblNaisen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNaisen.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaisen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNaisen.Location = New System.Drawing.Point(22, 65)
        Me.lblNaisen.Name = "lblNaisen"
        Me.lblNaisen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNaisen.Size = New System.Drawing.Size(53, 12)
        Me.lblNaisen.TabIndex = 134
        Me.lblNaisen.Text = "内線番号"
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTel.ForeColor = System.Drawing.Color.Red
        Me.lblTel.Location = New System.Drawing.Point(22, 20)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTel.Size = New System.Drawing.Size(53, 12)
        Me.lblTel.TabIndex = 90
        Me.lblTel.Text = "電話番号"
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.BackColor = System.Drawing.SystemColors.Control
        Me.lblFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFax.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFax.Location = New System.Drawing.Point(22, 43)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(51, 12)
        Me.lblFax.TabIndex = 89
        Me.lblFax.Text = "FAX番号"
        '
        'lblSyozoku
        '
        Me.lblSyozoku.AutoSize = True
        Me.lblSyozoku.BackColor = System.Drawing.SystemColors.Control
        Me.lblSyozoku.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSyozoku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyozoku.ForeColor = System.Drawing.Color.Red
        Me.lblSyozoku.Location = New System.Drawing.Point(22, 88)
        Me.lblSyozoku.Name = "lblSyozoku"
        Me.lblSyozoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSyozoku.Size = New System.Drawing.Size(53, 12)
        Me.lblSyozoku.TabIndex = 88
        Me.lblSyozoku.Text = "部課係名"
        '
        'lblYaku
        '
        Me.lblYaku.AutoSize = True
        Me.lblYaku.BackColor = System.Drawing.SystemColors.Control
        Me.lblYaku.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYaku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYaku.Location = New System.Drawing.Point(22, 111)
        Me.lblYaku.Name = "lblYaku"
        Me.lblYaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYaku.Size = New System.Drawing.Size(41, 12)
        Me.lblYaku.TabIndex = 87
        Me.lblYaku.Text = "役職名"
        '
        'lblTantou
        '
        Me.lblTantou.AutoSize = True
        Me.lblTantou.BackColor = System.Drawing.SystemColors.Control
        Me.lblTantou.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTantou.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTantou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTantou.Location = New System.Drawing.Point(22, 133)
        Me.lblTantou.Name = "lblTantou"
        Me.lblTantou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTantou.Size = New System.Drawing.Size(53, 12)
        Me.lblTantou.TabIndex = 86
        Me.lblTantou.Text = "担当者名"
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.BackColor = System.Drawing.SystemColors.Control
        Me.lblMail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMail.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMail.Location = New System.Drawing.Point(22, 154)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMail.Size = New System.Drawing.Size(79, 12)
        Me.lblMail.TabIndex = 85
        Me.lblMail.Text = "E-mailアドレス"
        '
        'fraKouzi
        '
        Me.fraKouzi.BackColor = System.Drawing.SystemColors.Control
        Me.fraKouzi.Controls.Add(Me.txtHMoney)
        Me.fraKouzi.Controls.Add(Me.txtMesh)
        Me.fraKouzi.Controls.Add(Me._cboSekouAddres_2)
        Me.fraKouzi.Controls.Add(Me._cboSekouAddres_1)
        Me.fraKouzi.Controls.Add(Me._cboSekouAddres_0)
        Me.fraKouzi.Controls.Add(Me.txtKouziName)
        Me.fraKouzi.Controls.Add(Me.txtSekouBasyo)
        Me.fraKouzi.Controls.Add(Me.cboRank)
        Me.fraKouzi.Controls.Add(Me.cboKouziKind)
        Me.fraKouzi.Controls.Add(Me.cboOkiba)
        Me.fraKouzi.Controls.Add(Me.EdBoxIdo)
        Me.fraKouzi.Controls.Add(Me.EdBoxKeido)
        Me.fraKouzi.Controls.Add(Me._lblHMoney_1)
        Me.fraKouzi.Controls.Add(Me._lblHMoney_0)
        Me.fraKouzi.Controls.Add(Me.lblOkiba)
        Me.fraKouzi.Controls.Add(Me.lblSekouBasyo)
        Me.fraKouzi.Controls.Add(Me.lblSekouAddres)
        Me.fraKouzi.Controls.Add(Me.lblKouziName)
        Me.fraKouzi.Controls.Add(Me.lblKouziKind)
        Me.fraKouzi.Controls.Add(Me.lblRank)
        Me.fraKouzi.Controls.Add(Me.lblMeshNo)
        Me.fraKouzi.Controls.Add(Me.lblIdo)
        Me.fraKouzi.Controls.Add(Me.lblKeido)
        Me.fraKouzi.Controls.Add(Me.lblSekouZahyo)
        Me.fraKouzi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraKouzi.Location = New System.Drawing.Point(22, 210)
        Me.fraKouzi.Name = "fraKouzi"
        Me.fraKouzi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraKouzi.Size = New System.Drawing.Size(703, 207)
        Me.fraKouzi.TabIndex = 69
        Me.fraKouzi.TabStop = False
        Me.fraKouzi.Text = "工事概要"
        '
        'txtHMoney
        '
        Me.txtHMoney.AcceptsReturn = True
        Me.txtHMoney.BackColor = System.Drawing.SystemColors.Window
        Me.txtHMoney.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHMoney.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHMoney.ForeColor = System.Drawing.Color.Red
        Me.txtHMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtHMoney.Location = New System.Drawing.Point(107, 88)
        Me.txtHMoney.MaxLength = 15
        Me.txtHMoney.Name = "txtHMoney"
        Me.txtHMoney.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHMoney.Size = New System.Drawing.Size(111, 19)
        Me.txtHMoney.TabIndex = 15
        '
        'txtMesh
        '
        Me.txtMesh.AcceptsReturn = True
        Me.txtMesh.BackColor = System.Drawing.SystemColors.Window
        Me.txtMesh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMesh.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMesh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMesh.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMesh.Location = New System.Drawing.Point(180, 156)
        Me.txtMesh.MaxLength = 6
        Me.txtMesh.Name = "txtMesh"
        Me.txtMesh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMesh.Size = New System.Drawing.Size(57, 19)
        Me.txtMesh.TabIndex = 20
        '
        '_cboSekouAddres_2
        '
        Me._cboSekouAddres_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboSekouAddres_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSekouAddres_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSekouAddres_2.ForeColor = System.Drawing.Color.Red
        Me._cboSekouAddres_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_2, CType(2, Short))
        Me._cboSekouAddres_2.Location = New System.Drawing.Point(300, 110)
        Me._cboSekouAddres_2.MaxDropDownItems = 15
        Me._cboSekouAddres_2.Name = "_cboSekouAddres_2"
        Me._cboSekouAddres_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSekouAddres_2.Size = New System.Drawing.Size(113, 20)
        Me._cboSekouAddres_2.TabIndex = 18
        '
        '_cboSekouAddres_1
        '
        Me._cboSekouAddres_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboSekouAddres_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSekouAddres_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSekouAddres_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSekouAddres_1.ForeColor = System.Drawing.Color.Red
        Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_1, CType(1, Short))
        Me._cboSekouAddres_1.Location = New System.Drawing.Point(202, 110)
        Me._cboSekouAddres_1.Name = "_cboSekouAddres_1"
        Me._cboSekouAddres_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSekouAddres_1.Size = New System.Drawing.Size(95, 20)
        Me._cboSekouAddres_1.TabIndex = 17
        '
        '_cboSekouAddres_0
        '
        Me._cboSekouAddres_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboSekouAddres_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSekouAddres_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSekouAddres_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSekouAddres_0.ForeColor = System.Drawing.Color.Red
        Me.cboSekouAddres.SetIndex(Me._cboSekouAddres_0, CType(0, Short))
        Me._cboSekouAddres_0.Location = New System.Drawing.Point(107, 110)
        Me._cboSekouAddres_0.Name = "_cboSekouAddres_0"
        Me._cboSekouAddres_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSekouAddres_0.Size = New System.Drawing.Size(92, 20)
        Me._cboSekouAddres_0.TabIndex = 16
        '
        'txtKouziName
        '
        Me.txtKouziName.AcceptsReturn = True
        Me.txtKouziName.BackColor = System.Drawing.SystemColors.Window
        Me.txtKouziName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKouziName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouziName.ForeColor = System.Drawing.Color.Red
        Me.txtKouziName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouziName.Location = New System.Drawing.Point(107, 66)
        Me.txtKouziName.MaxLength = 40
        Me.txtKouziName.Name = "txtKouziName"
        Me.txtKouziName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKouziName.Size = New System.Drawing.Size(467, 19)
        Me.txtKouziName.TabIndex = 14
        '
        'txtSekouBasyo
        '
        Me.txtSekouBasyo.AcceptsReturn = True
        Me.txtSekouBasyo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSekouBasyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSekouBasyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSekouBasyo.ForeColor = System.Drawing.Color.Red
        Me.txtSekouBasyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSekouBasyo.Location = New System.Drawing.Point(107, 132)
        Me.txtSekouBasyo.MaxLength = 30
        Me.txtSekouBasyo.Name = "txtSekouBasyo"
        Me.txtSekouBasyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSekouBasyo.Size = New System.Drawing.Size(347, 19)
        Me.txtSekouBasyo.TabIndex = 19
        '
        'cboRank
        '
        Me.cboRank.BackColor = System.Drawing.SystemColors.Window
        Me.cboRank.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRank.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboRank.ForeColor = System.Drawing.Color.Red
        Me.cboRank.Location = New System.Drawing.Point(107, 20)
        Me.cboRank.Name = "cboRank"
        Me.cboRank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRank.Size = New System.Drawing.Size(200, 20)
        Me.cboRank.TabIndex = 12
        '
        'cboKouziKind
        '
        Me.cboKouziKind.BackColor = System.Drawing.SystemColors.Window
        Me.cboKouziKind.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboKouziKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKouziKind.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboKouziKind.ForeColor = System.Drawing.Color.Red
        Me.cboKouziKind.Location = New System.Drawing.Point(107, 43)
        Me.cboKouziKind.Name = "cboKouziKind"
        Me.cboKouziKind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboKouziKind.Size = New System.Drawing.Size(200, 20)
        Me.cboKouziKind.TabIndex = 13
        '
        'cboOkiba
        '
        Me.cboOkiba.BackColor = System.Drawing.SystemColors.Window
        Me.cboOkiba.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOkiba.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOkiba.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboOkiba.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOkiba.Items.AddRange(New Object() {"有", "無", "未確定"})
        Me.cboOkiba.Location = New System.Drawing.Point(180, 180)
        Me.cboOkiba.Name = "cboOkiba"
        Me.cboOkiba.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOkiba.Size = New System.Drawing.Size(61, 20)
        Me.cboOkiba.TabIndex = 23
        '
        'EdBoxIdo
        '
        Me.EdBoxIdo.AllowPromptAsInput = False
        Me.EdBoxIdo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EdBoxIdo.Location = New System.Drawing.Point(273, 156)
        Me.EdBoxIdo.Mask = "##°##′##″"
        Me.EdBoxIdo.Name = "EdBoxIdo"
        Me.EdBoxIdo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.EdBoxIdo.Size = New System.Drawing.Size(87, 19)
        Me.EdBoxIdo.TabIndex = 21
        '
        'EdBoxKeido
        '
        Me.EdBoxKeido.AllowPromptAsInput = False
        Me.EdBoxKeido.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EdBoxKeido.Location = New System.Drawing.Point(395, 156)
        Me.EdBoxKeido.Mask = "###°##′##″"
        Me.EdBoxKeido.Name = "EdBoxKeido"
        Me.EdBoxKeido.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.EdBoxKeido.Size = New System.Drawing.Size(87, 19)
        Me.EdBoxKeido.TabIndex = 22
        '
        '_lblHMoney_1
        '
        Me._lblHMoney_1.AutoSize = True
        Me._lblHMoney_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblHMoney_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHMoney_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHMoney_1.ForeColor = System.Drawing.Color.Red
        Me.lblHMoney.SetIndex(Me._lblHMoney_1, CType(1, Short))
        Me._lblHMoney_1.Location = New System.Drawing.Point(224, 92)
        Me._lblHMoney_1.Name = "_lblHMoney_1"
        Me._lblHMoney_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHMoney_1.Size = New System.Drawing.Size(53, 12)
        Me._lblHMoney_1.TabIndex = 148
        Me._lblHMoney_1.Text = "円（税込）"
        '
        '_lblHMoney_0
        '
        Me._lblHMoney_0.AutoSize = True
        Me._lblHMoney_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblHMoney_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHMoney_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHMoney_0.ForeColor = System.Drawing.Color.Red
        Me.lblHMoney.SetIndex(Me._lblHMoney_0, CType(0, Short))
        Me._lblHMoney_0.Location = New System.Drawing.Point(22, 92)
        Me._lblHMoney_0.Name = "_lblHMoney_0"
        Me._lblHMoney_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHMoney_0.Size = New System.Drawing.Size(53, 12)
        Me._lblHMoney_0.TabIndex = 147
        Me._lblHMoney_0.Text = "請負金額"
        '
        'lblOkiba
        '
        Me.lblOkiba.AutoSize = True
        Me.lblOkiba.BackColor = System.Drawing.SystemColors.Control
        Me.lblOkiba.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOkiba.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOkiba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOkiba.Location = New System.Drawing.Point(22, 185)
        Me.lblOkiba.Name = "lblOkiba"
        Me.lblOkiba.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOkiba.Size = New System.Drawing.Size(140, 12)
        Me.lblOkiba.TabIndex = 100
        Me.lblOkiba.Text = "仮置場（ｽﾄｯｸﾔｰﾄﾞ）の有無"
        '
        'lblSekouBasyo
        '
        Me.lblSekouBasyo.AutoSize = True
        Me.lblSekouBasyo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSekouBasyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSekouBasyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSekouBasyo.ForeColor = System.Drawing.Color.Red
        Me.lblSekouBasyo.Location = New System.Drawing.Point(22, 138)
        Me.lblSekouBasyo.Name = "lblSekouBasyo"
        Me.lblSekouBasyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSekouBasyo.Size = New System.Drawing.Size(53, 12)
        Me.lblSekouBasyo.TabIndex = 99
        Me.lblSekouBasyo.Text = "施工場所"
        '
        'lblSekouAddres
        '
        Me.lblSekouAddres.AutoSize = True
        Me.lblSekouAddres.BackColor = System.Drawing.SystemColors.Control
        Me.lblSekouAddres.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSekouAddres.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSekouAddres.ForeColor = System.Drawing.Color.Red
        Me.lblSekouAddres.Location = New System.Drawing.Point(22, 114)
        Me.lblSekouAddres.Name = "lblSekouAddres"
        Me.lblSekouAddres.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSekouAddres.Size = New System.Drawing.Size(77, 12)
        Me.lblSekouAddres.TabIndex = 98
        Me.lblSekouAddres.Text = "施工場所住所"
        '
        'lblKouziName
        '
        Me.lblKouziName.AutoSize = True
        Me.lblKouziName.BackColor = System.Drawing.SystemColors.Control
        Me.lblKouziName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKouziName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouziName.ForeColor = System.Drawing.Color.Red
        Me.lblKouziName.Location = New System.Drawing.Point(22, 68)
        Me.lblKouziName.Name = "lblKouziName"
        Me.lblKouziName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKouziName.Size = New System.Drawing.Size(53, 12)
        Me.lblKouziName.TabIndex = 97
        Me.lblKouziName.Text = "工事名称"
        '
        'lblKouziKind
        '
        Me.lblKouziKind.AutoSize = True
        Me.lblKouziKind.BackColor = System.Drawing.SystemColors.Control
        Me.lblKouziKind.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKouziKind.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouziKind.ForeColor = System.Drawing.Color.Red
        Me.lblKouziKind.Location = New System.Drawing.Point(22, 46)
        Me.lblKouziKind.Name = "lblKouziKind"
        Me.lblKouziKind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKouziKind.Size = New System.Drawing.Size(53, 12)
        Me.lblKouziKind.TabIndex = 96
        Me.lblKouziKind.Text = "工事種類"
        '
        'lblRank
        '
        Me.lblRank.AutoSize = True
        Me.lblRank.BackColor = System.Drawing.SystemColors.Control
        Me.lblRank.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRank.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRank.ForeColor = System.Drawing.Color.Red
        Me.lblRank.Location = New System.Drawing.Point(22, 24)
        Me.lblRank.Name = "lblRank"
        Me.lblRank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRank.Size = New System.Drawing.Size(59, 12)
        Me.lblRank.TabIndex = 95
        Me.lblRank.Text = "情報ランク"
        '
        'lblMeshNo
        '
        Me.lblMeshNo.AutoSize = True
        Me.lblMeshNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblMeshNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeshNo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeshNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeshNo.Location = New System.Drawing.Point(104, 159)
        Me.lblMeshNo.Name = "lblMeshNo"
        Me.lblMeshNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeshNo.Size = New System.Drawing.Size(68, 12)
        Me.lblMeshNo.TabIndex = 94
        Me.lblMeshNo.Text = "メッシュ番号"
        '
        'lblIdo
        '
        Me.lblIdo.AutoSize = True
        Me.lblIdo.BackColor = System.Drawing.SystemColors.Control
        Me.lblIdo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIdo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdo.Location = New System.Drawing.Point(243, 159)
        Me.lblIdo.Name = "lblIdo"
        Me.lblIdo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIdo.Size = New System.Drawing.Size(29, 12)
        Me.lblIdo.TabIndex = 93
        Me.lblIdo.Text = "緯度"
        '
        'lblKeido
        '
        Me.lblKeido.AutoSize = True
        Me.lblKeido.BackColor = System.Drawing.SystemColors.Control
        Me.lblKeido.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeido.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKeido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeido.Location = New System.Drawing.Point(366, 159)
        Me.lblKeido.Name = "lblKeido"
        Me.lblKeido.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeido.Size = New System.Drawing.Size(29, 12)
        Me.lblKeido.TabIndex = 92
        Me.lblKeido.Text = "経度"
        '
        'lblSekouZahyo
        '
        Me.lblSekouZahyo.AutoSize = True
        Me.lblSekouZahyo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSekouZahyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSekouZahyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSekouZahyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSekouZahyo.Location = New System.Drawing.Point(22, 159)
        Me.lblSekouZahyo.Name = "lblSekouZahyo"
        Me.lblSekouZahyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSekouZahyo.Size = New System.Drawing.Size(77, 12)
        Me.lblSekouZahyo.TabIndex = 91
        Me.lblSekouZahyo.Text = "施工場所座標"
        '
        'fraHatyuKikan
        '
        Me.fraHatyuKikan.BackColor = System.Drawing.SystemColors.Control
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_0)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyu_2)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyu_3)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyu_1)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyu_0)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_3)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_2)
        Me.fraHatyuKikan.Controls.Add(Me._lblHatyuKKind_1)
        Me.fraHatyuKikan.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fraHatyuKikan.ForeColor = System.Drawing.Color.Black
        Me.fraHatyuKikan.Location = New System.Drawing.Point(22, 28)
        Me.fraHatyuKikan.Name = "fraHatyuKikan"
        Me.fraHatyuKikan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHatyuKikan.Size = New System.Drawing.Size(323, 177)
        Me.fraHatyuKikan.TabIndex = 70
        Me.fraHatyuKikan.TabStop = False
        Me.fraHatyuKikan.Text = "発注機関"
        '
        '_lblHatyuKKind_0
        '
        Me._lblHatyuKKind_0.AutoSize = True
        Me._lblHatyuKKind_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblHatyuKKind_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyuKKind_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyuKKind_0.ForeColor = System.Drawing.Color.Black
        Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_0, CType(0, Short))
        Me._lblHatyuKKind_0.Location = New System.Drawing.Point(22, 26)
        Me._lblHatyuKKind_0.Name = "_lblHatyuKKind_0"
        Me._lblHatyuKKind_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyuKKind_0.Size = New System.Drawing.Size(41, 12)
        Me._lblHatyuKKind_0.TabIndex = 84
        Me._lblHatyuKKind_0.Text = "大分類"
        '
        '_lblHatyu_2
        '
        Me._lblHatyu_2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._lblHatyu_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblHatyu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyu_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyu_2.ForeColor = System.Drawing.Color.Black
        Me.lblHatyu.SetIndex(Me._lblHatyu_2, CType(2, Short))
        Me._lblHatyu_2.Location = New System.Drawing.Point(78, 68)
        Me._lblHatyu_2.Name = "_lblHatyu_2"
        Me._lblHatyu_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyu_2.Size = New System.Drawing.Size(206, 20)
        Me._lblHatyu_2.TabIndex = 78
        '
        '_lblHatyu_3
        '
        Me._lblHatyu_3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._lblHatyu_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblHatyu_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyu_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyu_3.ForeColor = System.Drawing.Color.Black
        Me.lblHatyu.SetIndex(Me._lblHatyu_3, CType(3, Short))
        Me._lblHatyu_3.Location = New System.Drawing.Point(78, 92)
        Me._lblHatyu_3.Name = "_lblHatyu_3"
        Me._lblHatyu_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyu_3.Size = New System.Drawing.Size(206, 20)
        Me._lblHatyu_3.TabIndex = 77
        '
        '_lblHatyu_1
        '
        Me._lblHatyu_1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._lblHatyu_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblHatyu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyu_1.ForeColor = System.Drawing.Color.Black
        Me.lblHatyu.SetIndex(Me._lblHatyu_1, CType(1, Short))
        Me._lblHatyu_1.Location = New System.Drawing.Point(78, 46)
        Me._lblHatyu_1.Name = "_lblHatyu_1"
        Me._lblHatyu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyu_1.Size = New System.Drawing.Size(206, 20)
        Me._lblHatyu_1.TabIndex = 76
        '
        '_lblHatyu_0
        '
        Me._lblHatyu_0.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._lblHatyu_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblHatyu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyu_0.ForeColor = System.Drawing.Color.Black
        Me.lblHatyu.SetIndex(Me._lblHatyu_0, CType(0, Short))
        Me._lblHatyu_0.Location = New System.Drawing.Point(78, 22)
        Me._lblHatyu_0.Name = "_lblHatyu_0"
        Me._lblHatyu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyu_0.Size = New System.Drawing.Size(206, 20)
        Me._lblHatyu_0.TabIndex = 75
        '
        '_lblHatyuKKind_3
        '
        Me._lblHatyuKKind_3.AutoSize = True
        Me._lblHatyuKKind_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblHatyuKKind_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyuKKind_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyuKKind_3.ForeColor = System.Drawing.Color.Black
        Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_3, CType(3, Short))
        Me._lblHatyuKKind_3.Location = New System.Drawing.Point(22, 96)
        Me._lblHatyuKKind_3.Name = "_lblHatyuKKind_3"
        Me._lblHatyuKKind_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyuKKind_3.Size = New System.Drawing.Size(41, 12)
        Me._lblHatyuKKind_3.TabIndex = 73
        Me._lblHatyuKKind_3.Text = "細分類"
        '
        '_lblHatyuKKind_2
        '
        Me._lblHatyuKKind_2.AutoSize = True
        Me._lblHatyuKKind_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblHatyuKKind_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyuKKind_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyuKKind_2.ForeColor = System.Drawing.Color.Black
        Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_2, CType(2, Short))
        Me._lblHatyuKKind_2.Location = New System.Drawing.Point(22, 73)
        Me._lblHatyuKKind_2.Name = "_lblHatyuKKind_2"
        Me._lblHatyuKKind_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyuKKind_2.Size = New System.Drawing.Size(41, 12)
        Me._lblHatyuKKind_2.TabIndex = 72
        Me._lblHatyuKKind_2.Text = "小分類"
        '
        '_lblHatyuKKind_1
        '
        Me._lblHatyuKKind_1.AutoSize = True
        Me._lblHatyuKKind_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblHatyuKKind_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHatyuKKind_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHatyuKKind_1.ForeColor = System.Drawing.Color.Black
        Me.lblHatyuKKind.SetIndex(Me._lblHatyuKKind_1, CType(1, Short))
        Me._lblHatyuKKind_1.Location = New System.Drawing.Point(22, 49)
        Me._lblHatyuKKind_1.Name = "_lblHatyuKKind_1"
        Me._lblHatyuKKind_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHatyuKKind_1.Size = New System.Drawing.Size(41, 12)
        Me._lblHatyuKKind_1.TabIndex = 71
        Me._lblHatyuKKind_1.Text = "中分類"
        '
        '_stabZisseki_TabPage1
        '
        Me._stabZisseki_TabPage1.Controls.Add(Me._fraDoryou_0)
        Me._stabZisseki_TabPage1.Controls.Add(Me._fraDoryou_1)
        Me._stabZisseki_TabPage1.Controls.Add(Me.cmdPre)
        Me._stabZisseki_TabPage1.Controls.Add(Me.cmdNext)
        Me._stabZisseki_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._stabZisseki_TabPage1.Name = "_stabZisseki_TabPage1"
        Me._stabZisseki_TabPage1.Size = New System.Drawing.Size(743, 421)
        Me._stabZisseki_TabPage1.TabIndex = 1
        Me._stabZisseki_TabPage1.Text = "土量情報"
        '
        '_fraDoryou_0
        '
        Me._fraDoryou_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraDoryou_0.Controls.Add(Me._txtSonota2_0)
        Me._fraDoryou_0.Controls.Add(Me._txtSonota1_0)
        Me._fraDoryou_0.Controls.Add(Me._cboSyobunUmu_0)
        Me._fraDoryou_0.Controls.Add(Me._txtKikanE_0)
        Me._fraDoryou_0.Controls.Add(Me._txtKikanS_0)
        Me._fraDoryou_0.Controls.Add(Me._cboRiyouUmu_0)
        Me._fraDoryou_0.Controls.Add(Me._cboRiyuu_0)
        Me._fraDoryou_0.Controls.Add(Me._cboSaisyuu_0)
        Me._fraDoryou_0.Controls.Add(Me._cboHanKubun_0)
        Me._fraDoryou_0.Controls.Add(Me._cboZyokyo_0)
        Me._fraDoryou_0.Controls.Add(Me._txtDoryou_0)
        Me._fraDoryou_0.Controls.Add(Me._txtDosituName_0)
        Me._fraDoryou_0.Controls.Add(Me._cboDKubun_0)
        Me._fraDoryou_0.Controls.Add(Me._cboYouto_0)
        Me._fraDoryou_0.Controls.Add(Me._cboKikanE_0)
        Me._fraDoryou_0.Controls.Add(Me._cboKikanS_0)
        Me._fraDoryou_0.Controls.Add(Me._cmdDel_0)
        Me._fraDoryou_0.Controls.Add(Me._cmdHelp_0)
        Me._fraDoryou_0.Controls.Add(Me._lblDosituRei_0)
        Me._fraDoryou_0.Controls.Add(Me._lblSyobunUmu_0)
        Me._fraDoryou_0.Controls.Add(Me._lblRiyouUmu_0)
        Me._fraDoryou_0.Controls.Add(Me._lblRiyuu_0)
        Me._fraDoryou_0.Controls.Add(Me._lblSaisyuu_0)
        Me._fraDoryou_0.Controls.Add(Me._lblHanKubun_0)
        Me._fraDoryou_0.Controls.Add(Me._lblDKubun_0)
        Me._fraDoryou_0.Controls.Add(Me._lblDosituName_0)
        Me._fraDoryou_0.Controls.Add(Me._lblDoryou_0)
        Me._fraDoryou_0.Controls.Add(Me._lblZyokyo_0)
        Me._fraDoryou_0.Controls.Add(Me._lblYouto_0)
        Me._fraDoryou_0.Controls.Add(Me._lbltani1_1)
        Me._fraDoryou_0.Controls.Add(Me._lblKikan_10)
        Me._fraDoryou_0.Controls.Add(Me._lblKikan_9)
        Me._fraDoryou_0.Controls.Add(Me._lblKikan_6)
        Me._fraDoryou_0.Controls.Add(Me._lblKikan_3)
        Me._fraDoryou_0.Controls.Add(Me._lblKikan_0)
        Me._fraDoryou_0.Controls.Add(Me._lbltani_0)
        Me._fraDoryou_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._fraDoryou_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraDoryou.SetIndex(Me._fraDoryou_0, CType(0, Short))
        Me._fraDoryou_0.Location = New System.Drawing.Point(12, 0)
        Me._fraDoryou_0.Name = "_fraDoryou_0"
        Me._fraDoryou_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDoryou_0.Size = New System.Drawing.Size(711, 209)
        Me._fraDoryou_0.TabIndex = 67
        Me._fraDoryou_0.TabStop = False
        Me._fraDoryou_0.Text = "土量情報1"
        '
        '_txtSonota2_0
        '
        Me._txtSonota2_0.AcceptsReturn = True
        Me._txtSonota2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtSonota2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSonota2_0.Enabled = False
        Me._txtSonota2_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtSonota2_0.ForeColor = System.Drawing.Color.Red
        Me._txtSonota2_0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSonota2.SetIndex(Me._txtSonota2_0, CType(0, Short))
        Me._txtSonota2_0.Location = New System.Drawing.Point(160, 184)
        Me._txtSonota2_0.MaxLength = 50
        Me._txtSonota2_0.Name = "_txtSonota2_0"
        Me._txtSonota2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSonota2_0.Size = New System.Drawing.Size(544, 19)
        Me._txtSonota2_0.TabIndex = 40
        '
        '_txtSonota1_0
        '
        Me._txtSonota1_0.AcceptsReturn = True
        Me._txtSonota1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtSonota1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSonota1_0.Enabled = False
        Me._txtSonota1_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtSonota1_0.ForeColor = System.Drawing.Color.Red
        Me._txtSonota1_0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSonota1.SetIndex(Me._txtSonota1_0, CType(0, Short))
        Me._txtSonota1_0.Location = New System.Drawing.Point(160, 143)
        Me._txtSonota1_0.MaxLength = 50
        Me._txtSonota1_0.Name = "_txtSonota1_0"
        Me._txtSonota1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSonota1_0.Size = New System.Drawing.Size(544, 19)
        Me._txtSonota1_0.TabIndex = 38
        '
        '_cboSyobunUmu_0
        '
        Me._cboSyobunUmu_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboSyobunUmu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSyobunUmu_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSyobunUmu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSyobunUmu_0.ForeColor = System.Drawing.Color.Red
        Me.cboSyobunUmu.SetIndex(Me._cboSyobunUmu_0, CType(0, Short))
        Me._cboSyobunUmu_0.Items.AddRange(New Object() {"指定処分A", "指定処分B", "自由処分"})
        Me._cboSyobunUmu_0.Location = New System.Drawing.Point(302, 59)
        Me._cboSyobunUmu_0.Name = "_cboSyobunUmu_0"
        Me._cboSyobunUmu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSyobunUmu_0.Size = New System.Drawing.Size(154, 20)
        Me._cboSyobunUmu_0.TabIndex = 33
        '
        '_txtKikanE_0
        '
        Me._txtKikanE_0.AcceptsReturn = True
        Me._txtKikanE_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtKikanE_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKikanE_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtKikanE_0.ForeColor = System.Drawing.Color.Red
        Me._txtKikanE_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKikanE.SetIndex(Me._txtKikanE_0, CType(0, Short))
        Me._txtKikanE_0.Location = New System.Drawing.Point(518, 15)
        Me._txtKikanE_0.MaxLength = 4
        Me._txtKikanE_0.Name = "_txtKikanE_0"
        Me._txtKikanE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKikanE_0.Size = New System.Drawing.Size(53, 19)
        Me._txtKikanE_0.TabIndex = 28
        '
        '_txtKikanS_0
        '
        Me._txtKikanS_0.AcceptsReturn = True
        Me._txtKikanS_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtKikanS_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKikanS_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtKikanS_0.ForeColor = System.Drawing.Color.Red
        Me._txtKikanS_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKikanS.SetIndex(Me._txtKikanS_0, CType(0, Short))
        Me._txtKikanS_0.Location = New System.Drawing.Point(307, 15)
        Me._txtKikanS_0.MaxLength = 4
        Me._txtKikanS_0.Name = "_txtKikanS_0"
        Me._txtKikanS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKikanS_0.Size = New System.Drawing.Size(53, 19)
        Me._txtKikanS_0.TabIndex = 26
        '
        '_cboRiyouUmu_0
        '
        Me._cboRiyouUmu_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboRiyouUmu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRiyouUmu_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRiyouUmu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboRiyouUmu_0.ForeColor = System.Drawing.Color.Red
        Me.cboRiyouUmu.SetIndex(Me._cboRiyouUmu_0, CType(0, Short))
        Me._cboRiyouUmu_0.Location = New System.Drawing.Point(160, 102)
        Me._cboRiyouUmu_0.Name = "_cboRiyouUmu_0"
        Me._cboRiyouUmu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRiyouUmu_0.Size = New System.Drawing.Size(200, 20)
        Me._cboRiyouUmu_0.TabIndex = 36
        '
        '_cboRiyuu_0
        '
        Me._cboRiyuu_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboRiyuu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRiyuu_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRiyuu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboRiyuu_0.ForeColor = System.Drawing.Color.Red
        Me.cboRiyuu.SetIndex(Me._cboRiyuu_0, CType(0, Short))
        Me._cboRiyuu_0.Location = New System.Drawing.Point(160, 123)
        Me._cboRiyuu_0.Name = "_cboRiyuu_0"
        Me._cboRiyuu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRiyuu_0.Size = New System.Drawing.Size(254, 20)
        Me._cboRiyuu_0.TabIndex = 37
        '
        '_cboSaisyuu_0
        '
        Me._cboSaisyuu_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboSaisyuu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSaisyuu_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSaisyuu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSaisyuu_0.ForeColor = System.Drawing.Color.Red
        Me.cboSaisyuu.SetIndex(Me._cboSaisyuu_0, CType(0, Short))
        Me._cboSaisyuu_0.Location = New System.Drawing.Point(160, 163)
        Me._cboSaisyuu_0.Name = "_cboSaisyuu_0"
        Me._cboSaisyuu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSaisyuu_0.Size = New System.Drawing.Size(354, 20)
        Me._cboSaisyuu_0.TabIndex = 39
        '
        '_cboHanKubun_0
        '
        Me._cboHanKubun_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboHanKubun_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboHanKubun_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboHanKubun_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboHanKubun_0.ForeColor = System.Drawing.Color.Red
        Me.cboHanKubun.SetIndex(Me._cboHanKubun_0, CType(0, Short))
        Me._cboHanKubun_0.Location = New System.Drawing.Point(116, 15)
        Me._cboHanKubun_0.Name = "_cboHanKubun_0"
        Me._cboHanKubun_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboHanKubun_0.Size = New System.Drawing.Size(94, 20)
        Me._cboHanKubun_0.TabIndex = 25
        '
        '_cboZyokyo_0
        '
        Me._cboZyokyo_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboZyokyo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboZyokyo_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboZyokyo_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboZyokyo_0.ForeColor = System.Drawing.Color.Red
        Me.cboZyokyo.SetIndex(Me._cboZyokyo_0, CType(0, Short))
        Me._cboZyokyo_0.Location = New System.Drawing.Point(160, 81)
        Me._cboZyokyo_0.Name = "_cboZyokyo_0"
        Me._cboZyokyo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboZyokyo_0.Size = New System.Drawing.Size(200, 20)
        Me._cboZyokyo_0.TabIndex = 34
        Me._cboZyokyo_0.Tag = "1220"
        '
        '_txtDoryou_0
        '
        Me._txtDoryou_0.AcceptsReturn = True
        Me._txtDoryou_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDoryou_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDoryou_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtDoryou_0.ForeColor = System.Drawing.Color.Red
        Me._txtDoryou_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDoryou.SetIndex(Me._txtDoryou_0, CType(0, Short))
        Me._txtDoryou_0.Location = New System.Drawing.Point(117, 59)
        Me._txtDoryou_0.MaxLength = 9
        Me._txtDoryou_0.Name = "_txtDoryou_0"
        Me._txtDoryou_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDoryou_0.Size = New System.Drawing.Size(53, 19)
        Me._txtDoryou_0.TabIndex = 32
        '
        '_txtDosituName_0
        '
        Me._txtDosituName_0.AcceptsReturn = True
        Me._txtDosituName_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDosituName_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDosituName_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtDosituName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDosituName_0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDosituName.SetIndex(Me._txtDosituName_0, CType(0, Short))
        Me._txtDosituName_0.Location = New System.Drawing.Point(485, 37)
        Me._txtDosituName_0.MaxLength = 10
        Me._txtDosituName_0.Name = "_txtDosituName_0"
        Me._txtDosituName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDosituName_0.Size = New System.Drawing.Size(187, 19)
        Me._txtDosituName_0.TabIndex = 31
        '
        '_cboDKubun_0
        '
        Me._cboDKubun_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboDKubun_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboDKubun_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboDKubun_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboDKubun_0.ForeColor = System.Drawing.Color.Red
        Me.cboDKubun.SetIndex(Me._cboDKubun_0, CType(0, Short))
        Me._cboDKubun_0.Location = New System.Drawing.Point(116, 37)
        Me._cboDKubun_0.Name = "_cboDKubun_0"
        Me._cboDKubun_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboDKubun_0.Size = New System.Drawing.Size(274, 20)
        Me._cboDKubun_0.TabIndex = 30
        '
        '_cboYouto_0
        '
        Me._cboYouto_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboYouto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboYouto_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboYouto_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboYouto_0.ForeColor = System.Drawing.Color.Red
        Me.cboYouto.SetIndex(Me._cboYouto_0, CType(0, Short))
        Me._cboYouto_0.Location = New System.Drawing.Point(470, 81)
        Me._cboYouto_0.Name = "_cboYouto_0"
        Me._cboYouto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboYouto_0.Size = New System.Drawing.Size(233, 20)
        Me._cboYouto_0.TabIndex = 35
        '
        '_cboKikanE_0
        '
        Me._cboKikanE_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboKikanE_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboKikanE_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboKikanE_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboKikanE_0.ForeColor = System.Drawing.Color.Red
        Me.cboKikanE.SetIndex(Me._cboKikanE_0, CType(0, Short))
        Me._cboKikanE_0.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me._cboKikanE_0.Location = New System.Drawing.Point(594, 15)
        Me._cboKikanE_0.MaxDropDownItems = 13
        Me._cboKikanE_0.Name = "_cboKikanE_0"
        Me._cboKikanE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboKikanE_0.Size = New System.Drawing.Size(40, 20)
        Me._cboKikanE_0.TabIndex = 29
        '
        '_cboKikanS_0
        '
        Me._cboKikanS_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboKikanS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboKikanS_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboKikanS_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboKikanS_0.ForeColor = System.Drawing.Color.Red
        Me.cboKikanS.SetIndex(Me._cboKikanS_0, CType(0, Short))
        Me._cboKikanS_0.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me._cboKikanS_0.Location = New System.Drawing.Point(383, 15)
        Me._cboKikanS_0.MaxDropDownItems = 13
        Me._cboKikanS_0.Name = "_cboKikanS_0"
        Me._cboKikanS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboKikanS_0.Size = New System.Drawing.Size(40, 20)
        Me._cboKikanS_0.TabIndex = 27
        '
        '_cmdDel_0
        '
        Me._cmdDel_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.SetIndex(Me._cmdDel_0, CType(0, Short))
        Me._cmdDel_0.Location = New System.Drawing.Point(664, 10)
        Me._cmdDel_0.Name = "_cmdDel_0"
        Me._cmdDel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDel_0.Size = New System.Drawing.Size(41, 24)
        Me._cmdDel_0.TabIndex = 42
        Me._cmdDel_0.Text = "削除"
        Me._cmdDel_0.UseVisualStyleBackColor = False
        '
        '_cmdHelp_0
        '
        Me._cmdHelp_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdHelp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cmdHelp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelp_0.Image = CType(resources.GetObject("_cmdHelp_0.Image"), System.Drawing.Image)
        Me.cmdHelp.SetIndex(Me._cmdHelp_0, CType(0, Short))
        Me._cmdHelp_0.Location = New System.Drawing.Point(69, 37)
        Me._cmdHelp_0.Name = "_cmdHelp_0"
        Me._cmdHelp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_0.Size = New System.Drawing.Size(31, 20)
        Me._cmdHelp_0.TabIndex = 41
        Me._cmdHelp_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelp_0.UseVisualStyleBackColor = False
        '
        '_lblDosituRei_0
        '
        Me._lblDosituRei_0.AutoSize = True
        Me._lblDosituRei_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblDosituRei_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDosituRei_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDosituRei_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDosituRei.SetIndex(Me._lblDosituRei_0, CType(0, Short))
        Me._lblDosituRei_0.Location = New System.Drawing.Point(482, 59)
        Me._lblDosituRei_0.Name = "_lblDosituRei_0"
        Me._lblDosituRei_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDosituRei_0.Size = New System.Drawing.Size(81, 12)
        Me._lblDosituRei_0.TabIndex = 144
        Me._lblDosituRei_0.Text = "例：関東ローム"
        '
        '_lblSyobunUmu_0
        '
        Me._lblSyobunUmu_0.AutoSize = True
        Me._lblSyobunUmu_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSyobunUmu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSyobunUmu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSyobunUmu_0.ForeColor = System.Drawing.Color.Red
        Me.lblSyobunUmu.SetIndex(Me._lblSyobunUmu_0, CType(0, Short))
        Me._lblSyobunUmu_0.Location = New System.Drawing.Point(206, 63)
        Me._lblSyobunUmu_0.Name = "_lblSyobunUmu_0"
        Me._lblSyobunUmu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSyobunUmu_0.Size = New System.Drawing.Size(89, 12)
        Me._lblSyobunUmu_0.TabIndex = 143
        Me._lblSyobunUmu_0.Text = "指定処分の有無"
        '
        '_lblRiyouUmu_0
        '
        Me._lblRiyouUmu_0.AutoSize = True
        Me._lblRiyouUmu_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblRiyouUmu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRiyouUmu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblRiyouUmu_0.ForeColor = System.Drawing.Color.Red
        Me.lblRiyouUmu.SetIndex(Me._lblRiyouUmu_0, CType(0, Short))
        Me._lblRiyouUmu_0.Location = New System.Drawing.Point(10, 106)
        Me._lblRiyouUmu_0.Name = "_lblRiyouUmu_0"
        Me._lblRiyouUmu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRiyouUmu_0.Size = New System.Drawing.Size(101, 12)
        Me._lblRiyouUmu_0.TabIndex = 116
        Me._lblRiyouUmu_0.Text = "工事間利用の有無"
        '
        '_lblRiyuu_0
        '
        Me._lblRiyuu_0.AutoSize = True
        Me._lblRiyuu_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblRiyuu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRiyuu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblRiyuu_0.ForeColor = System.Drawing.Color.Red
        Me.lblRiyuu.SetIndex(Me._lblRiyuu_0, CType(0, Short))
        Me._lblRiyuu_0.Location = New System.Drawing.Point(10, 128)
        Me._lblRiyuu_0.Name = "_lblRiyuu_0"
        Me._lblRiyuu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRiyuu_0.Size = New System.Drawing.Size(106, 12)
        Me._lblRiyuu_0.TabIndex = 115
        Me._lblRiyuu_0.Text = "実現しなかった理由"
        '
        '_lblSaisyuu_0
        '
        Me._lblSaisyuu_0.AutoSize = True
        Me._lblSaisyuu_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSaisyuu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSaisyuu_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSaisyuu_0.ForeColor = System.Drawing.Color.Red
        Me.lblSaisyuu.SetIndex(Me._lblSaisyuu_0, CType(0, Short))
        Me._lblSaisyuu_0.Location = New System.Drawing.Point(10, 168)
        Me._lblSaisyuu_0.Name = "_lblSaisyuu_0"
        Me._lblSaisyuu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSaisyuu_0.Size = New System.Drawing.Size(130, 12)
        Me._lblSaisyuu_0.TabIndex = 114
        Me._lblSaisyuu_0.Text = "最終的な搬出先・搬入元"
        '
        '_lblHanKubun_0
        '
        Me._lblHanKubun_0.AutoSize = True
        Me._lblHanKubun_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblHanKubun_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHanKubun_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHanKubun_0.ForeColor = System.Drawing.Color.Red
        Me.lblHanKubun.SetIndex(Me._lblHanKubun_0, CType(0, Short))
        Me._lblHanKubun_0.Location = New System.Drawing.Point(10, 19)
        Me._lblHanKubun_0.Name = "_lblHanKubun_0"
        Me._lblHanKubun_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHanKubun_0.Size = New System.Drawing.Size(65, 12)
        Me._lblHanKubun_0.TabIndex = 113
        Me._lblHanKubun_0.Text = "搬出入区分"
        '
        '_lblDKubun_0
        '
        Me._lblDKubun_0.AutoSize = True
        Me._lblDKubun_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblDKubun_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDKubun_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDKubun_0.ForeColor = System.Drawing.Color.Red
        Me.lblDKubun.SetIndex(Me._lblDKubun_0, CType(0, Short))
        Me._lblDKubun_0.Location = New System.Drawing.Point(10, 41)
        Me._lblDKubun_0.Name = "_lblDKubun_0"
        Me._lblDKubun_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDKubun_0.Size = New System.Drawing.Size(53, 12)
        Me._lblDKubun_0.TabIndex = 112
        Me._lblDKubun_0.Text = "土質区分"
        '
        '_lblDosituName_0
        '
        Me._lblDosituName_0.AutoSize = True
        Me._lblDosituName_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblDosituName_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDosituName_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDosituName_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDosituName.SetIndex(Me._lblDosituName_0, CType(0, Short))
        Me._lblDosituName_0.Location = New System.Drawing.Point(428, 41)
        Me._lblDosituName_0.Name = "_lblDosituName_0"
        Me._lblDosituName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDosituName_0.Size = New System.Drawing.Size(53, 12)
        Me._lblDosituName_0.TabIndex = 111
        Me._lblDosituName_0.Text = "土質情報"
        '
        '_lblDoryou_0
        '
        Me._lblDoryou_0.AutoSize = True
        Me._lblDoryou_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblDoryou_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDoryou_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDoryou_0.ForeColor = System.Drawing.Color.Red
        Me.lblDoryou.SetIndex(Me._lblDoryou_0, CType(0, Short))
        Me._lblDoryou_0.Location = New System.Drawing.Point(10, 63)
        Me._lblDoryou_0.Name = "_lblDoryou_0"
        Me._lblDoryou_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDoryou_0.Size = New System.Drawing.Size(29, 12)
        Me._lblDoryou_0.TabIndex = 110
        Me._lblDoryou_0.Text = "土量"
        '
        '_lblZyokyo_0
        '
        Me._lblZyokyo_0.AutoSize = True
        Me._lblZyokyo_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblZyokyo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblZyokyo_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblZyokyo_0.ForeColor = System.Drawing.Color.Red
        Me.lblZyokyo.SetIndex(Me._lblZyokyo_0, CType(0, Short))
        Me._lblZyokyo_0.Location = New System.Drawing.Point(10, 85)
        Me._lblZyokyo_0.Name = "_lblZyokyo_0"
        Me._lblZyokyo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblZyokyo_0.Size = New System.Drawing.Size(125, 12)
        Me._lblZyokyo_0.TabIndex = 109
        Me._lblZyokyo_0.Text = "工事間利用の決定状況"
        '
        '_lblYouto_0
        '
        Me._lblYouto_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblYouto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblYouto_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblYouto_0.ForeColor = System.Drawing.Color.Red
        Me.lblYouto.SetIndex(Me._lblYouto_0, CType(0, Short))
        Me._lblYouto_0.Location = New System.Drawing.Point(381, 85)
        Me._lblYouto_0.Name = "_lblYouto_0"
        Me._lblYouto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblYouto_0.Size = New System.Drawing.Size(86, 12)
        Me._lblYouto_0.TabIndex = 108
        Me._lblYouto_0.Text = "搬入(利用)用途"
        '
        '_lbltani1_1
        '
        Me._lbltani1_1.AutoSize = True
        Me._lbltani1_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbltani1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltani1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltani1_1.ForeColor = System.Drawing.Color.Red
        Me.lbltani1.SetIndex(Me._lbltani1_1, CType(1, Short))
        Me._lbltani1_1.Location = New System.Drawing.Point(186, 61)
        Me._lbltani1_1.Name = "_lbltani1_1"
        Me._lbltani1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltani1_1.Size = New System.Drawing.Size(11, 11)
        Me._lbltani1_1.TabIndex = 106
        Me._lbltani1_1.Text = "3"
        '
        '_lblKikan_10
        '
        Me._lblKikan_10.AutoSize = True
        Me._lblKikan_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_10.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_10, CType(10, Short))
        Me._lblKikan_10.Location = New System.Drawing.Point(636, 19)
        Me._lblKikan_10.Name = "_lblKikan_10"
        Me._lblKikan_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_10.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_10.TabIndex = 105
        Me._lblKikan_10.Text = "月"
        '
        '_lblKikan_9
        '
        Me._lblKikan_9.AutoSize = True
        Me._lblKikan_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_9.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_9, CType(9, Short))
        Me._lblKikan_9.Location = New System.Drawing.Point(574, 19)
        Me._lblKikan_9.Name = "_lblKikan_9"
        Me._lblKikan_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_9.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_9.TabIndex = 104
        Me._lblKikan_9.Text = "年"
        '
        '_lblKikan_6
        '
        Me._lblKikan_6.AutoSize = True
        Me._lblKikan_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_6.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_6, CType(6, Short))
        Me._lblKikan_6.Location = New System.Drawing.Point(429, 19)
        Me._lblKikan_6.Name = "_lblKikan_6"
        Me._lblKikan_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_6.Size = New System.Drawing.Size(77, 12)
        Me._lblKikan_6.TabIndex = 103
        Me._lblKikan_6.Text = "月　～　(終了)"
        '
        '_lblKikan_3
        '
        Me._lblKikan_3.AutoSize = True
        Me._lblKikan_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_3.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_3, CType(3, Short))
        Me._lblKikan_3.Location = New System.Drawing.Point(361, 19)
        Me._lblKikan_3.Name = "_lblKikan_3"
        Me._lblKikan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_3.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_3.TabIndex = 102
        Me._lblKikan_3.Text = "年"
        '
        '_lblKikan_0
        '
        Me._lblKikan_0.AutoSize = True
        Me._lblKikan_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_0.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_0, CType(0, Short))
        Me._lblKikan_0.Location = New System.Drawing.Point(216, 17)
        Me._lblKikan_0.Name = "_lblKikan_0"
        Me._lblKikan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_0.Size = New System.Drawing.Size(85, 12)
        Me._lblKikan_0.TabIndex = 101
        Me._lblKikan_0.Text = "土工期間(開始)"
        '
        '_lbltani_0
        '
        Me._lbltani_0.AutoSize = True
        Me._lbltani_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbltani_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltani_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltani_0.ForeColor = System.Drawing.Color.Red
        Me.lbltani.SetIndex(Me._lbltani_0, CType(0, Short))
        Me._lbltani_0.Location = New System.Drawing.Point(173, 61)
        Me._lbltani_0.Name = "_lbltani_0"
        Me._lbltani_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltani_0.Size = New System.Drawing.Size(18, 15)
        Me._lbltani_0.TabIndex = 107
        Me._lbltani_0.Text = "m"
        '
        '_fraDoryou_1
        '
        Me._fraDoryou_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraDoryou_1.Controls.Add(Me._txtSonota2_1)
        Me._fraDoryou_1.Controls.Add(Me._txtSonota1_1)
        Me._fraDoryou_1.Controls.Add(Me._cboSyobunUmu_1)
        Me._fraDoryou_1.Controls.Add(Me._txtKikanE_1)
        Me._fraDoryou_1.Controls.Add(Me._txtKikanS_1)
        Me._fraDoryou_1.Controls.Add(Me._cmdHelp_1)
        Me._fraDoryou_1.Controls.Add(Me._cmdDel_1)
        Me._fraDoryou_1.Controls.Add(Me._cboKikanS_1)
        Me._fraDoryou_1.Controls.Add(Me._cboKikanE_1)
        Me._fraDoryou_1.Controls.Add(Me._cboYouto_1)
        Me._fraDoryou_1.Controls.Add(Me._cboDKubun_1)
        Me._fraDoryou_1.Controls.Add(Me._txtDosituName_1)
        Me._fraDoryou_1.Controls.Add(Me._txtDoryou_1)
        Me._fraDoryou_1.Controls.Add(Me._cboZyokyo_1)
        Me._fraDoryou_1.Controls.Add(Me._cboHanKubun_1)
        Me._fraDoryou_1.Controls.Add(Me._cboSaisyuu_1)
        Me._fraDoryou_1.Controls.Add(Me._cboRiyuu_1)
        Me._fraDoryou_1.Controls.Add(Me._cboRiyouUmu_1)
        Me._fraDoryou_1.Controls.Add(Me._lblDosituRei_1)
        Me._fraDoryou_1.Controls.Add(Me._lblSyobunUmu_1)
        Me._fraDoryou_1.Controls.Add(Me._lblKikan_1)
        Me._fraDoryou_1.Controls.Add(Me._lblKikan_2)
        Me._fraDoryou_1.Controls.Add(Me._lblKikan_4)
        Me._fraDoryou_1.Controls.Add(Me._lblKikan_5)
        Me._fraDoryou_1.Controls.Add(Me._lblKikan_7)
        Me._fraDoryou_1.Controls.Add(Me._lbltani1_0)
        Me._fraDoryou_1.Controls.Add(Me._lbltani_1)
        Me._fraDoryou_1.Controls.Add(Me._lblYouto_1)
        Me._fraDoryou_1.Controls.Add(Me._lblZyokyo_1)
        Me._fraDoryou_1.Controls.Add(Me._lblDoryou_1)
        Me._fraDoryou_1.Controls.Add(Me._lblDosituName_1)
        Me._fraDoryou_1.Controls.Add(Me._lblDKubun_1)
        Me._fraDoryou_1.Controls.Add(Me._lblHanKubun_1)
        Me._fraDoryou_1.Controls.Add(Me._lblSaisyuu_1)
        Me._fraDoryou_1.Controls.Add(Me._lblRiyuu_1)
        Me._fraDoryou_1.Controls.Add(Me._lblRiyouUmu_1)
        Me._fraDoryou_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._fraDoryou_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraDoryou.SetIndex(Me._fraDoryou_1, CType(1, Short))
        Me._fraDoryou_1.Location = New System.Drawing.Point(12, 209)
        Me._fraDoryou_1.Name = "_fraDoryou_1"
        Me._fraDoryou_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDoryou_1.Size = New System.Drawing.Size(711, 209)
        Me._fraDoryou_1.TabIndex = 117
        Me._fraDoryou_1.TabStop = False
        Me._fraDoryou_1.Text = "土量情報2"
        '
        '_txtSonota2_1
        '
        Me._txtSonota2_1.AcceptsReturn = True
        Me._txtSonota2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtSonota2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSonota2_1.Enabled = False
        Me._txtSonota2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtSonota2_1.ForeColor = System.Drawing.Color.Red
        Me._txtSonota2_1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSonota2.SetIndex(Me._txtSonota2_1, CType(1, Short))
        Me._txtSonota2_1.Location = New System.Drawing.Point(160, 183)
        Me._txtSonota2_1.MaxLength = 50
        Me._txtSonota2_1.Name = "_txtSonota2_1"
        Me._txtSonota2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSonota2_1.Size = New System.Drawing.Size(544, 19)
        Me._txtSonota2_1.TabIndex = 58
        '
        '_txtSonota1_1
        '
        Me._txtSonota1_1.AcceptsReturn = True
        Me._txtSonota1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtSonota1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSonota1_1.Enabled = False
        Me._txtSonota1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtSonota1_1.ForeColor = System.Drawing.Color.Red
        Me._txtSonota1_1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSonota1.SetIndex(Me._txtSonota1_1, CType(1, Short))
        Me._txtSonota1_1.Location = New System.Drawing.Point(160, 144)
        Me._txtSonota1_1.MaxLength = 50
        Me._txtSonota1_1.Name = "_txtSonota1_1"
        Me._txtSonota1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSonota1_1.Size = New System.Drawing.Size(544, 19)
        Me._txtSonota1_1.TabIndex = 56
        '
        '_cboSyobunUmu_1
        '
        Me._cboSyobunUmu_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboSyobunUmu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSyobunUmu_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSyobunUmu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSyobunUmu_1.ForeColor = System.Drawing.Color.Red
        Me.cboSyobunUmu.SetIndex(Me._cboSyobunUmu_1, CType(1, Short))
        Me._cboSyobunUmu_1.Items.AddRange(New Object() {"指定処分A", "指定処分B", "自由処分"})
        Me._cboSyobunUmu_1.Location = New System.Drawing.Point(302, 59)
        Me._cboSyobunUmu_1.Name = "_cboSyobunUmu_1"
        Me._cboSyobunUmu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSyobunUmu_1.Size = New System.Drawing.Size(154, 20)
        Me._cboSyobunUmu_1.TabIndex = 51
        '
        '_txtKikanE_1
        '
        Me._txtKikanE_1.AcceptsReturn = True
        Me._txtKikanE_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtKikanE_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKikanE_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtKikanE_1.ForeColor = System.Drawing.Color.Red
        Me._txtKikanE_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKikanE.SetIndex(Me._txtKikanE_1, CType(1, Short))
        Me._txtKikanE_1.Location = New System.Drawing.Point(518, 15)
        Me._txtKikanE_1.MaxLength = 4
        Me._txtKikanE_1.Name = "_txtKikanE_1"
        Me._txtKikanE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKikanE_1.Size = New System.Drawing.Size(53, 19)
        Me._txtKikanE_1.TabIndex = 46
        '
        '_txtKikanS_1
        '
        Me._txtKikanS_1.AcceptsReturn = True
        Me._txtKikanS_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtKikanS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKikanS_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtKikanS_1.ForeColor = System.Drawing.Color.Red
        Me._txtKikanS_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKikanS.SetIndex(Me._txtKikanS_1, CType(1, Short))
        Me._txtKikanS_1.Location = New System.Drawing.Point(307, 15)
        Me._txtKikanS_1.MaxLength = 4
        Me._txtKikanS_1.Name = "_txtKikanS_1"
        Me._txtKikanS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKikanS_1.Size = New System.Drawing.Size(53, 19)
        Me._txtKikanS_1.TabIndex = 44
        '
        '_cmdHelp_1
        '
        Me._cmdHelp_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdHelp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cmdHelp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelp_1.Image = CType(resources.GetObject("_cmdHelp_1.Image"), System.Drawing.Image)
        Me.cmdHelp.SetIndex(Me._cmdHelp_1, CType(1, Short))
        Me._cmdHelp_1.Location = New System.Drawing.Point(69, 37)
        Me._cmdHelp_1.Name = "_cmdHelp_1"
        Me._cmdHelp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_1.Size = New System.Drawing.Size(31, 20)
        Me._cmdHelp_1.TabIndex = 59
        Me._cmdHelp_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelp_1.UseVisualStyleBackColor = False
        '
        '_cmdDel_1
        '
        Me._cmdDel_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.SetIndex(Me._cmdDel_1, CType(1, Short))
        Me._cmdDel_1.Location = New System.Drawing.Point(664, 10)
        Me._cmdDel_1.Name = "_cmdDel_1"
        Me._cmdDel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDel_1.Size = New System.Drawing.Size(41, 24)
        Me._cmdDel_1.TabIndex = 60
        Me._cmdDel_1.Text = "削除"
        Me._cmdDel_1.UseVisualStyleBackColor = False
        '
        '_cboKikanS_1
        '
        Me._cboKikanS_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboKikanS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboKikanS_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboKikanS_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboKikanS_1.ForeColor = System.Drawing.Color.Red
        Me.cboKikanS.SetIndex(Me._cboKikanS_1, CType(1, Short))
        Me._cboKikanS_1.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me._cboKikanS_1.Location = New System.Drawing.Point(383, 15)
        Me._cboKikanS_1.MaxDropDownItems = 13
        Me._cboKikanS_1.Name = "_cboKikanS_1"
        Me._cboKikanS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboKikanS_1.Size = New System.Drawing.Size(40, 20)
        Me._cboKikanS_1.TabIndex = 45
        '
        '_cboKikanE_1
        '
        Me._cboKikanE_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboKikanE_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboKikanE_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboKikanE_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboKikanE_1.ForeColor = System.Drawing.Color.Red
        Me.cboKikanE.SetIndex(Me._cboKikanE_1, CType(1, Short))
        Me._cboKikanE_1.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me._cboKikanE_1.Location = New System.Drawing.Point(594, 15)
        Me._cboKikanE_1.MaxDropDownItems = 13
        Me._cboKikanE_1.Name = "_cboKikanE_1"
        Me._cboKikanE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboKikanE_1.Size = New System.Drawing.Size(40, 20)
        Me._cboKikanE_1.TabIndex = 47
        '
        '_cboYouto_1
        '
        Me._cboYouto_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboYouto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboYouto_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboYouto_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboYouto_1.ForeColor = System.Drawing.Color.Red
        Me.cboYouto.SetIndex(Me._cboYouto_1, CType(1, Short))
        Me._cboYouto_1.Location = New System.Drawing.Point(470, 80)
        Me._cboYouto_1.Name = "_cboYouto_1"
        Me._cboYouto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboYouto_1.Size = New System.Drawing.Size(233, 20)
        Me._cboYouto_1.TabIndex = 53
        '
        '_cboDKubun_1
        '
        Me._cboDKubun_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboDKubun_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboDKubun_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboDKubun_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboDKubun_1.ForeColor = System.Drawing.Color.Red
        Me.cboDKubun.SetIndex(Me._cboDKubun_1, CType(1, Short))
        Me._cboDKubun_1.Location = New System.Drawing.Point(116, 37)
        Me._cboDKubun_1.Name = "_cboDKubun_1"
        Me._cboDKubun_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboDKubun_1.Size = New System.Drawing.Size(274, 20)
        Me._cboDKubun_1.TabIndex = 48
        '
        '_txtDosituName_1
        '
        Me._txtDosituName_1.AcceptsReturn = True
        Me._txtDosituName_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDosituName_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDosituName_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtDosituName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDosituName_1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDosituName.SetIndex(Me._txtDosituName_1, CType(1, Short))
        Me._txtDosituName_1.Location = New System.Drawing.Point(485, 37)
        Me._txtDosituName_1.MaxLength = 10
        Me._txtDosituName_1.Name = "_txtDosituName_1"
        Me._txtDosituName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDosituName_1.Size = New System.Drawing.Size(187, 19)
        Me._txtDosituName_1.TabIndex = 49
        '
        '_txtDoryou_1
        '
        Me._txtDoryou_1.AcceptsReturn = True
        Me._txtDoryou_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDoryou_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDoryou_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._txtDoryou_1.ForeColor = System.Drawing.Color.Red
        Me._txtDoryou_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDoryou.SetIndex(Me._txtDoryou_1, CType(1, Short))
        Me._txtDoryou_1.Location = New System.Drawing.Point(116, 59)
        Me._txtDoryou_1.MaxLength = 9
        Me._txtDoryou_1.Name = "_txtDoryou_1"
        Me._txtDoryou_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDoryou_1.Size = New System.Drawing.Size(53, 19)
        Me._txtDoryou_1.TabIndex = 50
        '
        '_cboZyokyo_1
        '
        Me._cboZyokyo_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboZyokyo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboZyokyo_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboZyokyo_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboZyokyo_1.ForeColor = System.Drawing.Color.Red
        Me.cboZyokyo.SetIndex(Me._cboZyokyo_1, CType(1, Short))
        Me._cboZyokyo_1.Location = New System.Drawing.Point(160, 80)
        Me._cboZyokyo_1.Name = "_cboZyokyo_1"
        Me._cboZyokyo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboZyokyo_1.Size = New System.Drawing.Size(200, 20)
        Me._cboZyokyo_1.TabIndex = 52
        Me._cboZyokyo_1.Tag = "1220"
        '
        '_cboHanKubun_1
        '
        Me._cboHanKubun_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboHanKubun_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboHanKubun_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboHanKubun_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboHanKubun_1.ForeColor = System.Drawing.Color.Red
        Me.cboHanKubun.SetIndex(Me._cboHanKubun_1, CType(1, Short))
        Me._cboHanKubun_1.Location = New System.Drawing.Point(116, 15)
        Me._cboHanKubun_1.Name = "_cboHanKubun_1"
        Me._cboHanKubun_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboHanKubun_1.Size = New System.Drawing.Size(94, 20)
        Me._cboHanKubun_1.TabIndex = 43
        '
        '_cboSaisyuu_1
        '
        Me._cboSaisyuu_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboSaisyuu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSaisyuu_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSaisyuu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboSaisyuu_1.ForeColor = System.Drawing.Color.Red
        Me.cboSaisyuu.SetIndex(Me._cboSaisyuu_1, CType(1, Short))
        Me._cboSaisyuu_1.Location = New System.Drawing.Point(160, 164)
        Me._cboSaisyuu_1.Name = "_cboSaisyuu_1"
        Me._cboSaisyuu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSaisyuu_1.Size = New System.Drawing.Size(354, 20)
        Me._cboSaisyuu_1.TabIndex = 57
        '
        '_cboRiyuu_1
        '
        Me._cboRiyuu_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboRiyuu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRiyuu_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRiyuu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboRiyuu_1.ForeColor = System.Drawing.Color.Red
        Me.cboRiyuu.SetIndex(Me._cboRiyuu_1, CType(1, Short))
        Me._cboRiyuu_1.Location = New System.Drawing.Point(160, 124)
        Me._cboRiyuu_1.Name = "_cboRiyuu_1"
        Me._cboRiyuu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRiyuu_1.Size = New System.Drawing.Size(254, 20)
        Me._cboRiyuu_1.TabIndex = 55
        '
        '_cboRiyouUmu_1
        '
        Me._cboRiyouUmu_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboRiyouUmu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRiyouUmu_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRiyouUmu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cboRiyouUmu_1.ForeColor = System.Drawing.Color.Red
        Me.cboRiyouUmu.SetIndex(Me._cboRiyouUmu_1, CType(1, Short))
        Me._cboRiyouUmu_1.Location = New System.Drawing.Point(160, 101)
        Me._cboRiyouUmu_1.Name = "_cboRiyouUmu_1"
        Me._cboRiyouUmu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRiyouUmu_1.Size = New System.Drawing.Size(200, 20)
        Me._cboRiyouUmu_1.TabIndex = 54
        '
        '_lblDosituRei_1
        '
        Me._lblDosituRei_1.AutoSize = True
        Me._lblDosituRei_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblDosituRei_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDosituRei_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDosituRei_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDosituRei.SetIndex(Me._lblDosituRei_1, CType(1, Short))
        Me._lblDosituRei_1.Location = New System.Drawing.Point(482, 61)
        Me._lblDosituRei_1.Name = "_lblDosituRei_1"
        Me._lblDosituRei_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDosituRei_1.Size = New System.Drawing.Size(81, 12)
        Me._lblDosituRei_1.TabIndex = 146
        Me._lblDosituRei_1.Text = "例：関東ローム"
        '
        '_lblSyobunUmu_1
        '
        Me._lblSyobunUmu_1.AutoSize = True
        Me._lblSyobunUmu_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblSyobunUmu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSyobunUmu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSyobunUmu_1.ForeColor = System.Drawing.Color.Red
        Me.lblSyobunUmu.SetIndex(Me._lblSyobunUmu_1, CType(1, Short))
        Me._lblSyobunUmu_1.Location = New System.Drawing.Point(206, 63)
        Me._lblSyobunUmu_1.Name = "_lblSyobunUmu_1"
        Me._lblSyobunUmu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSyobunUmu_1.Size = New System.Drawing.Size(89, 12)
        Me._lblSyobunUmu_1.TabIndex = 145
        Me._lblSyobunUmu_1.Text = "指定処分の有無"
        '
        '_lblKikan_1
        '
        Me._lblKikan_1.AutoSize = True
        Me._lblKikan_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_1.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_1, CType(1, Short))
        Me._lblKikan_1.Location = New System.Drawing.Point(216, 19)
        Me._lblKikan_1.Name = "_lblKikan_1"
        Me._lblKikan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_1.Size = New System.Drawing.Size(85, 12)
        Me._lblKikan_1.TabIndex = 133
        Me._lblKikan_1.Text = "土工期間(開始)"
        '
        '_lblKikan_2
        '
        Me._lblKikan_2.AutoSize = True
        Me._lblKikan_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_2.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_2, CType(2, Short))
        Me._lblKikan_2.Location = New System.Drawing.Point(361, 19)
        Me._lblKikan_2.Name = "_lblKikan_2"
        Me._lblKikan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_2.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_2.TabIndex = 132
        Me._lblKikan_2.Text = "年"
        '
        '_lblKikan_4
        '
        Me._lblKikan_4.AutoSize = True
        Me._lblKikan_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_4.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_4, CType(4, Short))
        Me._lblKikan_4.Location = New System.Drawing.Point(427, 19)
        Me._lblKikan_4.Name = "_lblKikan_4"
        Me._lblKikan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_4.Size = New System.Drawing.Size(77, 12)
        Me._lblKikan_4.TabIndex = 131
        Me._lblKikan_4.Text = "月　～　(終了)"
        '
        '_lblKikan_5
        '
        Me._lblKikan_5.AutoSize = True
        Me._lblKikan_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_5.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_5, CType(5, Short))
        Me._lblKikan_5.Location = New System.Drawing.Point(574, 19)
        Me._lblKikan_5.Name = "_lblKikan_5"
        Me._lblKikan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_5.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_5.TabIndex = 130
        Me._lblKikan_5.Text = "年"
        '
        '_lblKikan_7
        '
        Me._lblKikan_7.AutoSize = True
        Me._lblKikan_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblKikan_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKikan_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblKikan_7.ForeColor = System.Drawing.Color.Red
        Me.lblKikan.SetIndex(Me._lblKikan_7, CType(7, Short))
        Me._lblKikan_7.Location = New System.Drawing.Point(636, 19)
        Me._lblKikan_7.Name = "_lblKikan_7"
        Me._lblKikan_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKikan_7.Size = New System.Drawing.Size(17, 12)
        Me._lblKikan_7.TabIndex = 129
        Me._lblKikan_7.Text = "月"
        '
        '_lbltani1_0
        '
        Me._lbltani1_0.AutoSize = True
        Me._lbltani1_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbltani1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltani1_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltani1_0.ForeColor = System.Drawing.Color.Red
        Me.lbltani1.SetIndex(Me._lbltani1_0, CType(0, Short))
        Me._lbltani1_0.Location = New System.Drawing.Point(186, 61)
        Me._lbltani1_0.Name = "_lbltani1_0"
        Me._lbltani1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltani1_0.Size = New System.Drawing.Size(11, 11)
        Me._lbltani1_0.TabIndex = 128
        Me._lbltani1_0.Text = "3"
        '
        '_lbltani_1
        '
        Me._lbltani_1.AutoSize = True
        Me._lbltani_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbltani_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbltani_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbltani_1.ForeColor = System.Drawing.Color.Red
        Me.lbltani.SetIndex(Me._lbltani_1, CType(1, Short))
        Me._lbltani_1.Location = New System.Drawing.Point(173, 61)
        Me._lbltani_1.Name = "_lbltani_1"
        Me._lbltani_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbltani_1.Size = New System.Drawing.Size(18, 15)
        Me._lbltani_1.TabIndex = 127
        Me._lbltani_1.Text = "m"
        '
        '_lblYouto_1
        '
        Me._lblYouto_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblYouto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblYouto_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblYouto_1.ForeColor = System.Drawing.Color.Red
        Me.lblYouto.SetIndex(Me._lblYouto_1, CType(1, Short))
        Me._lblYouto_1.Location = New System.Drawing.Point(381, 84)
        Me._lblYouto_1.Name = "_lblYouto_1"
        Me._lblYouto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblYouto_1.Size = New System.Drawing.Size(86, 12)
        Me._lblYouto_1.TabIndex = 126
        Me._lblYouto_1.Text = "搬入(利用)用途"
        '
        '_lblZyokyo_1
        '
        Me._lblZyokyo_1.AutoSize = True
        Me._lblZyokyo_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblZyokyo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblZyokyo_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblZyokyo_1.ForeColor = System.Drawing.Color.Red
        Me.lblZyokyo.SetIndex(Me._lblZyokyo_1, CType(1, Short))
        Me._lblZyokyo_1.Location = New System.Drawing.Point(10, 84)
        Me._lblZyokyo_1.Name = "_lblZyokyo_1"
        Me._lblZyokyo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblZyokyo_1.Size = New System.Drawing.Size(125, 12)
        Me._lblZyokyo_1.TabIndex = 125
        Me._lblZyokyo_1.Text = "工事間利用の決定状況"
        '
        '_lblDoryou_1
        '
        Me._lblDoryou_1.AutoSize = True
        Me._lblDoryou_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblDoryou_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDoryou_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDoryou_1.ForeColor = System.Drawing.Color.Red
        Me.lblDoryou.SetIndex(Me._lblDoryou_1, CType(1, Short))
        Me._lblDoryou_1.Location = New System.Drawing.Point(10, 63)
        Me._lblDoryou_1.Name = "_lblDoryou_1"
        Me._lblDoryou_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDoryou_1.Size = New System.Drawing.Size(29, 12)
        Me._lblDoryou_1.TabIndex = 124
        Me._lblDoryou_1.Text = "土量"
        '
        '_lblDosituName_1
        '
        Me._lblDosituName_1.AutoSize = True
        Me._lblDosituName_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblDosituName_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDosituName_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDosituName_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDosituName.SetIndex(Me._lblDosituName_1, CType(1, Short))
        Me._lblDosituName_1.Location = New System.Drawing.Point(428, 43)
        Me._lblDosituName_1.Name = "_lblDosituName_1"
        Me._lblDosituName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDosituName_1.Size = New System.Drawing.Size(53, 12)
        Me._lblDosituName_1.TabIndex = 123
        Me._lblDosituName_1.Text = "土質情報"
        '
        '_lblDKubun_1
        '
        Me._lblDKubun_1.AutoSize = True
        Me._lblDKubun_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblDKubun_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDKubun_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblDKubun_1.ForeColor = System.Drawing.Color.Red
        Me.lblDKubun.SetIndex(Me._lblDKubun_1, CType(1, Short))
        Me._lblDKubun_1.Location = New System.Drawing.Point(10, 41)
        Me._lblDKubun_1.Name = "_lblDKubun_1"
        Me._lblDKubun_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDKubun_1.Size = New System.Drawing.Size(53, 12)
        Me._lblDKubun_1.TabIndex = 122
        Me._lblDKubun_1.Text = "土質区分"
        '
        '_lblHanKubun_1
        '
        Me._lblHanKubun_1.AutoSize = True
        Me._lblHanKubun_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblHanKubun_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHanKubun_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblHanKubun_1.ForeColor = System.Drawing.Color.Red
        Me.lblHanKubun.SetIndex(Me._lblHanKubun_1, CType(1, Short))
        Me._lblHanKubun_1.Location = New System.Drawing.Point(10, 19)
        Me._lblHanKubun_1.Name = "_lblHanKubun_1"
        Me._lblHanKubun_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHanKubun_1.Size = New System.Drawing.Size(65, 12)
        Me._lblHanKubun_1.TabIndex = 121
        Me._lblHanKubun_1.Text = "搬出入区分"
        '
        '_lblSaisyuu_1
        '
        Me._lblSaisyuu_1.AutoSize = True
        Me._lblSaisyuu_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblSaisyuu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSaisyuu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSaisyuu_1.ForeColor = System.Drawing.Color.Red
        Me.lblSaisyuu.SetIndex(Me._lblSaisyuu_1, CType(1, Short))
        Me._lblSaisyuu_1.Location = New System.Drawing.Point(10, 167)
        Me._lblSaisyuu_1.Name = "_lblSaisyuu_1"
        Me._lblSaisyuu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSaisyuu_1.Size = New System.Drawing.Size(130, 12)
        Me._lblSaisyuu_1.TabIndex = 120
        Me._lblSaisyuu_1.Text = "最終的な搬出先・搬入元"
        '
        '_lblRiyuu_1
        '
        Me._lblRiyuu_1.AutoSize = True
        Me._lblRiyuu_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblRiyuu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRiyuu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblRiyuu_1.ForeColor = System.Drawing.Color.Red
        Me.lblRiyuu.SetIndex(Me._lblRiyuu_1, CType(1, Short))
        Me._lblRiyuu_1.Location = New System.Drawing.Point(10, 127)
        Me._lblRiyuu_1.Name = "_lblRiyuu_1"
        Me._lblRiyuu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRiyuu_1.Size = New System.Drawing.Size(106, 12)
        Me._lblRiyuu_1.TabIndex = 119
        Me._lblRiyuu_1.Text = "実現しなかった理由"
        '
        '_lblRiyouUmu_1
        '
        Me._lblRiyouUmu_1.AutoSize = True
        Me._lblRiyouUmu_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblRiyouUmu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRiyouUmu_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblRiyouUmu_1.ForeColor = System.Drawing.Color.Red
        Me.lblRiyouUmu.SetIndex(Me._lblRiyouUmu_1, CType(1, Short))
        Me._lblRiyouUmu_1.Location = New System.Drawing.Point(10, 105)
        Me._lblRiyouUmu_1.Name = "_lblRiyouUmu_1"
        Me._lblRiyouUmu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRiyouUmu_1.Size = New System.Drawing.Size(101, 12)
        Me._lblRiyouUmu_1.TabIndex = 118
        Me._lblRiyouUmu_1.Text = "工事間利用の有無"
        '
        'cmdPre
        '
        Me.cmdPre.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPre.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPre.Image = CType(resources.GetObject("cmdPre.Image"), System.Drawing.Image)
        Me.cmdPre.Location = New System.Drawing.Point(724, 5)
        Me.cmdPre.Name = "cmdPre"
        Me.cmdPre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPre.Size = New System.Drawing.Size(18, 204)
        Me.cmdPre.TabIndex = 61
        Me.cmdPre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPre.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.Location = New System.Drawing.Point(724, 213)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(18, 204)
        Me.cmdNext.TabIndex = 62
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'lblTourokuTime
        '
        Me.lblTourokuTime.AutoSize = True
        Me.lblTourokuTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblTourokuTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTourokuTime.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTourokuTime.ForeColor = System.Drawing.Color.Red
        Me.lblTourokuTime.Location = New System.Drawing.Point(547, 46)
        Me.lblTourokuTime.Name = "lblTourokuTime"
        Me.lblTourokuTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTourokuTime.Size = New System.Drawing.Size(67, 15)
        Me.lblTourokuTime.TabIndex = 83
        Me.lblTourokuTime.Text = "調査年度"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.BackColor = System.Drawing.SystemColors.Control
        Me.lblID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblID.Location = New System.Drawing.Point(17, 46)
        Me.lblID.Name = "lblID"
        Me.lblID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblID.Size = New System.Drawing.Size(51, 15)
        Me.lblID.TabIndex = 82
        Me.lblID.Text = "工事ID"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDel
        '
        Me.lblDel.BackColor = System.Drawing.SystemColors.Control
        Me.lblDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDel.Location = New System.Drawing.Point(422, 46)
        Me.lblDel.Name = "lblDel"
        Me.lblDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDel.Size = New System.Drawing.Size(86, 15)
        Me.lblDel.TabIndex = 81
        Me.lblDel.Text = "削除フラッグ"
        Me.lblDel.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(326, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(129, 19)
        Me.lblTitle.TabIndex = 74
        Me.lblTitle.Text = "実績工事登録"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTyuui
        '
        Me.lblTyuui.BackColor = System.Drawing.SystemColors.Control
        Me.lblTyuui.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTyuui.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTyuui.ForeColor = System.Drawing.Color.Red
        Me.lblTyuui.Location = New System.Drawing.Point(48, 520)
        Me.lblTyuui.Name = "lblTyuui"
        Me.lblTyuui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTyuui.Size = New System.Drawing.Size(109, 17)
        Me.lblTyuui.TabIndex = 68
        Me.lblTyuui.Text = "赤字：入力必須"
        '
        'lblTitleback
        '
        Me.lblTitleback.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTitleback.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitleback.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleback.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblTitleback.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleback.Name = "lblTitleback"
        Me.lblTitleback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitleback.Size = New System.Drawing.Size(768, 40)
        Me.lblTitleback.TabIndex = 66
        Me.lblTitleback.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmZissekiTouroku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(762, 551)
        Me.Controls.Add(Me.cboTourokuTime)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.chkDel)
        Me.Controls.Add(Me.cmdKanryo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.stabZisseki)
        Me.Controls.Add(Me.lblTourokuTime)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.lblDel)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTyuui)
        Me.Controls.Add(Me.lblTitleback)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(81, 52)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZissekiTouroku"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公共工事土量調査入力システム"
        Me.stabZisseki.ResumeLayout(False)
        Me._stabZisseki_TabPage0.ResumeLayout(False)
        Me.fraHatyusya.ResumeLayout(False)
        Me.fraHatyusya.PerformLayout()
        Me.fraKouzi.ResumeLayout(False)
        Me.fraKouzi.PerformLayout()
        Me.fraHatyuKikan.ResumeLayout(False)
        Me.fraHatyuKikan.PerformLayout()
        Me._stabZisseki_TabPage1.ResumeLayout(False)
        Me._fraDoryou_0.ResumeLayout(False)
        Me._fraDoryou_0.PerformLayout()
        Me._fraDoryou_1.ResumeLayout(False)
        Me._fraDoryou_1.PerformLayout()
        CType(Me.cboDKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHanKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboKikanE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboKikanS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRiyouUmu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRiyuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSaisyuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSekouAddres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSyobunUmu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboYouto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboZyokyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraDoryou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDoryou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDosituName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDosituRei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHMoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHanKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHatyu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHatyuKKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKikan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRiyouUmu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRiyuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSaisyuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSyobunUmu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYouto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblZyokyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbltani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbltani1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbltelkugiri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDoryou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDosituName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKikanE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKikanS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSonota1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSonota2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
