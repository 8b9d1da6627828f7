Partial Class Form2
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.T159 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T158 = New System.Windows.Forms.TextBox()
        Me.Pb = New System.Windows.Forms.Panel()
        Me.T147 = New System.Windows.Forms.CheckBox()
        Me.T146 = New System.Windows.Forms.CheckBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.T144 = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.T15 = New System.Windows.Forms.NumericUpDown()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.T2 = New System.Windows.Forms.ComboBox()
        Me.T43 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.T42 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.T13 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.T16 = New System.Windows.Forms.ComboBox()
        Me.B4 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.T20 = New System.Windows.Forms.TextBox()
        Me.B21 = New System.Windows.Forms.Button()
        Me.L23 = New System.Windows.Forms.Label()
        Me.T23 = New System.Windows.Forms.TextBox()
        Me.L24 = New System.Windows.Forms.Label()
        Me.T24 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.T25 = New System.Windows.Forms.TextBox()
        Me.B26 = New System.Windows.Forms.Button()
        Me.L28 = New System.Windows.Forms.Label()
        Me.T28 = New System.Windows.Forms.TextBox()
        Me.L29 = New System.Windows.Forms.Label()
        Me.T29 = New System.Windows.Forms.TextBox()
        Me.T22 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.T121 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.T123 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.T124 = New System.Windows.Forms.TextBox()
        Me.L125 = New System.Windows.Forms.Label()
        Me.T125 = New System.Windows.Forms.TextBox()
        Me.L126 = New System.Windows.Forms.Label()
        Me.T126 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.T57 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.L59 = New System.Windows.Forms.Label()
        Me.T59 = New System.Windows.Forms.TextBox()
        Me.L60 = New System.Windows.Forms.Label()
        Me.T60 = New System.Windows.Forms.TextBox()
        Me.L61 = New System.Windows.Forms.Label()
        Me.T61 = New System.Windows.Forms.TextBox()
        Me.L62 = New System.Windows.Forms.Label()
        Me.T62 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.T7 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.T6 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.T5 = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.T145 = New System.Windows.Forms.NumericUpDown()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.T141 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.T100 = New System.Windows.Forms.ComboBox()
        Me.T102 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.T83 = New System.Windows.Forms.Button()
        Me.T77 = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.T101 = New System.Windows.Forms.TextBox()
        Me.T76 = New System.Windows.Forms.CheckBox()
        Me.T82 = New System.Windows.Forms.CheckBox()
        Me.L86 = New System.Windows.Forms.Label()
        Me.T86 = New System.Windows.Forms.TextBox()
        Me.L87 = New System.Windows.Forms.Label()
        Me.T87 = New System.Windows.Forms.TextBox()
        Me.L80 = New System.Windows.Forms.Label()
        Me.T80 = New System.Windows.Forms.TextBox()
        Me.L81 = New System.Windows.Forms.Label()
        Me.T81 = New System.Windows.Forms.TextBox()
        Me.T79 = New System.Windows.Forms.TextBox()
        Me.L79 = New System.Windows.Forms.Label()
        Me.T78 = New System.Windows.Forms.TextBox()
        Me.L78 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.T153 = New System.Windows.Forms.CheckBox()
        Me.T152 = New System.Windows.Forms.CheckBox()
        Me.T151 = New System.Windows.Forms.CheckBox()
        Me.T150 = New System.Windows.Forms.CheckBox()
        Me.T143 = New System.Windows.Forms.CheckBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.T142 = New System.Windows.Forms.CheckBox()
        Me.T127 = New System.Windows.Forms.CheckBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.T129 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.T130 = New System.Windows.Forms.TextBox()
        Me.L131 = New System.Windows.Forms.Label()
        Me.T131 = New System.Windows.Forms.TextBox()
        Me.L132 = New System.Windows.Forms.Label()
        Me.T132 = New System.Windows.Forms.TextBox()
        Me.T94 = New System.Windows.Forms.CheckBox()
        Me.T93 = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.T118 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.T103 = New System.Windows.Forms.Button()
        Me.T52 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.T67 = New System.Windows.Forms.TextBox()
        Me.T72 = New System.Windows.Forms.Button()
        Me.L68 = New System.Windows.Forms.Label()
        Me.T68 = New System.Windows.Forms.TextBox()
        Me.L69 = New System.Windows.Forms.Label()
        Me.T69 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.T9 = New System.Windows.Forms.TextBox()
        Me.T10 = New System.Windows.Forms.Button()
        Me.L11 = New System.Windows.Forms.Label()
        Me.T11 = New System.Windows.Forms.TextBox()
        Me.L12 = New System.Windows.Forms.Label()
        Me.T12 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.T45 = New System.Windows.Forms.TextBox()
        Me.T32 = New System.Windows.Forms.Button()
        Me.L33 = New System.Windows.Forms.Label()
        Me.T33 = New System.Windows.Forms.TextBox()
        Me.L27 = New System.Windows.Forms.Label()
        Me.T27 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.T50 = New System.Windows.Forms.TextBox()
        Me.T51 = New System.Windows.Forms.Button()
        Me.L70 = New System.Windows.Forms.Label()
        Me.T70 = New System.Windows.Forms.TextBox()
        Me.L71 = New System.Windows.Forms.Label()
        Me.T71 = New System.Windows.Forms.TextBox()
        Me.T98 = New System.Windows.Forms.ComboBox()
        Me.L65 = New System.Windows.Forms.Label()
        Me.T65 = New System.Windows.Forms.TextBox()
        Me.L66 = New System.Windows.Forms.Label()
        Me.T66 = New System.Windows.Forms.TextBox()
        Me.T64 = New System.Windows.Forms.Button()
        Me.T63 = New System.Windows.Forms.CheckBox()
        Me.L55 = New System.Windows.Forms.Label()
        Me.T55 = New System.Windows.Forms.TextBox()
        Me.L56 = New System.Windows.Forms.Label()
        Me.T56 = New System.Windows.Forms.TextBox()
        Me.T54 = New System.Windows.Forms.TextBox()
        Me.L54 = New System.Windows.Forms.Label()
        Me.T53 = New System.Windows.Forms.TextBox()
        Me.L53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.T48 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.T47 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.T46 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.T149 = New System.Windows.Forms.CheckBox()
        Me.T148 = New System.Windows.Forms.CheckBox()
        Me.T133 = New System.Windows.Forms.CheckBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.T135 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.T136 = New System.Windows.Forms.TextBox()
        Me.L137 = New System.Windows.Forms.Label()
        Me.T137 = New System.Windows.Forms.TextBox()
        Me.L138 = New System.Windows.Forms.Label()
        Me.T138 = New System.Windows.Forms.TextBox()
        Me.T117 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.T109 = New System.Windows.Forms.TextBox()
        Me.T110 = New System.Windows.Forms.Button()
        Me.L111 = New System.Windows.Forms.Label()
        Me.T111 = New System.Windows.Forms.TextBox()
        Me.L112 = New System.Windows.Forms.Label()
        Me.T112 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.T113 = New System.Windows.Forms.TextBox()
        Me.T114 = New System.Windows.Forms.Button()
        Me.L115 = New System.Windows.Forms.Label()
        Me.T115 = New System.Windows.Forms.TextBox()
        Me.L116 = New System.Windows.Forms.Label()
        Me.T116 = New System.Windows.Forms.TextBox()
        Me.T107 = New System.Windows.Forms.ComboBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.T105 = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDown = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Panel()
        Me.btnUp = New System.Windows.Forms.Panel()
        Me.btnMove = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TJ33 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CTB = New System.Windows.Forms.CheckBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.TJ35 = New System.Windows.Forms.ComboBox()
        Me.TJ42 = New System.Windows.Forms.CheckBox()
        Me.TJ45 = New System.Windows.Forms.ComboBox()
        Me.TJ44 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TJ43 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TJ0 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TJ12 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TJ1 = New System.Windows.Forms.TextBox()
        Me.TJ13 = New System.Windows.Forms.Button()
        Me.TJ22 = New System.Windows.Forms.TextBox()
        Me.TJ15 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.LJ15 = New System.Windows.Forms.Label()
        Me.TJ23 = New System.Windows.Forms.TextBox()
        Me.TJ14 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.LJ14 = New System.Windows.Forms.Label()
        Me.LJ16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TJ16 = New System.Windows.Forms.TextBox()
        Me.TJ18 = New System.Windows.Forms.NumericUpDown()
        Me.LJ17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TJ17 = New System.Windows.Forms.TextBox()
        Me.TJ19 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TJ21 = New System.Windows.Forms.Button()
        Me.TJ20 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TJ24 = New System.Windows.Forms.CheckBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TJ38 = New System.Windows.Forms.TextBox()
        Me.TJ25 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TJ26 = New System.Windows.Forms.Button()
        Me.TJ39 = New System.Windows.Forms.TextBox()
        Me.TJ28 = New System.Windows.Forms.TextBox()
        Me.LJ40 = New System.Windows.Forms.Label()
        Me.LJ28 = New System.Windows.Forms.Label()
        Me.TJ36 = New System.Windows.Forms.CheckBox()
        Me.TJ27 = New System.Windows.Forms.TextBox()
        Me.TJ40 = New System.Windows.Forms.TextBox()
        Me.LJ27 = New System.Windows.Forms.Label()
        Me.LJ41 = New System.Windows.Forms.Label()
        Me.TJ41 = New System.Windows.Forms.TextBox()
        Me.DbDataSet = New valviza.dbDataSet()
        Me.JiangxiangBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JiangxiangTableAdapter = New valviza.dbDataSetTableAdapters.jiangxiangTableAdapter()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GJSetBox1 = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LZhuangTai = New System.Windows.Forms.Label()
        Me.T119a = New System.Windows.Forms.RadioButton()
        Me.T119b = New System.Windows.Forms.RadioButton()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.ZuiXiaoHua = New System.Windows.Forms.Panel()
        Me.GuanBi = New System.Windows.Forms.Panel()
        Me.Pico = New System.Windows.Forms.Panel()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.B161 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.T15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T102, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.T52, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TJ19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TJ20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JiangxiangBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl1.Location = New System.Drawing.Point(21, 82)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(920, 256)
        Me.TabControl1.TabIndex = 133
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.B161)
        Me.TabPage1.Controls.Add(Me.T159)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.T158)
        Me.TabPage1.Controls.Add(Me.Pb)
        Me.TabPage1.Controls.Add(Me.T147)
        Me.TabPage1.Controls.Add(Me.T146)
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.T144)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.T15)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.T2)
        Me.TabPage1.Controls.Add(Me.T43)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.T42)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.T13)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.T16)
        Me.TabPage1.Controls.Add(Me.B4)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.T20)
        Me.TabPage1.Controls.Add(Me.B21)
        Me.TabPage1.Controls.Add(Me.L23)
        Me.TabPage1.Controls.Add(Me.T23)
        Me.TabPage1.Controls.Add(Me.L24)
        Me.TabPage1.Controls.Add(Me.T24)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.T25)
        Me.TabPage1.Controls.Add(Me.B26)
        Me.TabPage1.Controls.Add(Me.L28)
        Me.TabPage1.Controls.Add(Me.T28)
        Me.TabPage1.Controls.Add(Me.L29)
        Me.TabPage1.Controls.Add(Me.T29)
        Me.TabPage1.Controls.Add(Me.T22)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(912, 230)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基础设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'T159
        '
        Me.T159.AutoSize = True
        Me.T159.Location = New System.Drawing.Point(24, 164)
        Me.T159.Name = "T159"
        Me.T159.Size = New System.Drawing.Size(96, 16)
        Me.T159.TabIndex = 310
        Me.T159.Text = "显示摇号序号"
        Me.ToolTip1.SetToolTip(Me.T159, "勾选显示摇号序号")
        Me.T159.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(483, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 12)
        Me.Label3.TabIndex = 308
        Me.Label3.Text = "抽奖完成自动打印份数（0为不打印）"
        '
        'T158
        '
        Me.T158.Location = New System.Drawing.Point(692, 147)
        Me.T158.Name = "T158"
        Me.T158.Size = New System.Drawing.Size(42, 21)
        Me.T158.TabIndex = 309
        '
        'Pb
        '
        Me.Pb.BackColor = System.Drawing.Color.Transparent
        Me.Pb.BackgroundImage = CType(resources.GetObject("Pb.BackgroundImage"), System.Drawing.Image)
        Me.Pb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pb.Location = New System.Drawing.Point(24, 101)
        Me.Pb.Name = "Pb"
        Me.Pb.Size = New System.Drawing.Size(159, 46)
        Me.Pb.TabIndex = 307
        Me.ToolTip1.SetToolTip(Me.Pb, "点击设置摇号名单")
        '
        'T147
        '
        Me.T147.AutoSize = True
        Me.T147.Location = New System.Drawing.Point(12, 65)
        Me.T147.Name = "T147"
        Me.T147.Size = New System.Drawing.Size(48, 16)
        Me.T147.TabIndex = 306
        Me.T147.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.T147, "勾选显示副标题")
        Me.T147.UseVisualStyleBackColor = True
        '
        'T146
        '
        Me.T146.AutoSize = True
        Me.T146.Location = New System.Drawing.Point(12, 41)
        Me.T146.Name = "T146"
        Me.T146.Size = New System.Drawing.Size(48, 16)
        Me.T146.TabIndex = 305
        Me.T146.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.T146, "勾选显示主标题")
        Me.T146.UseVisualStyleBackColor = True
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(719, 37)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(53, 12)
        Me.Label114.TabIndex = 301
        Me.Label114.Text = "滚动名单"
        '
        'T144
        '
        Me.T144.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T144.FormattingEnabled = True
        Me.T144.Items.AddRange(New Object() {"全部", "剩余"})
        Me.T144.Location = New System.Drawing.Point(778, 34)
        Me.T144.Name = "T144"
        Me.T144.Size = New System.Drawing.Size(120, 20)
        Me.T144.TabIndex = 300
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(616, 67)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(185, 12)
        Me.Label113.TabIndex = 299
        Me.Label113.Text = "（左距留空为居中，单位：像素）"
        Me.Label113.Visible = False
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(547, 11)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(125, 12)
        Me.Label112.TabIndex = 298
        Me.Label112.Text = "（数字越小速度越快）"
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button11.Location = New System.Drawing.Point(24, 199)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(110, 25)
        Me.Button11.TabIndex = 194
        Me.Button11.Text = "启动音乐"
        Me.ToolTip1.SetToolTip(Me.Button11, "设置开启摇号页面播放的音乐")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'T15
        '
        Me.T15.Location = New System.Drawing.Point(492, 6)
        Me.T15.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T15.Name = "T15"
        Me.T15.Size = New System.Drawing.Size(45, 21)
        Me.T15.TabIndex = 192
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.Location = New System.Drawing.Point(253, 199)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 25)
        Me.Button9.TabIndex = 177
        Me.Button9.Text = "中号音乐"
        Me.ToolTip1.SetToolTip(Me.Button9, "设置中号时播放的音乐")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(719, 11)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 12)
        Me.Label91.TabIndex = 176
        Me.Label91.Text = "出号方式"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.Label20.Location = New System.Drawing.Point(10, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "软件运行方式"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(223, 101)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 49)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "背景图片"
        Me.ToolTip1.SetToolTip(Me.Button1, "点击设置背景图片")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'T2
        '
        Me.T2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T2.FormattingEnabled = True
        Me.T2.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T2.Location = New System.Drawing.Point(315, 103)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(68, 20)
        Me.T2.TabIndex = 3
        '
        'T43
        '
        Me.T43.Location = New System.Drawing.Point(354, 7)
        Me.T43.Name = "T43"
        Me.T43.Size = New System.Drawing.Size(42, 21)
        Me.T43.TabIndex = 115
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(333, 11)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 114
        Me.Label31.Text = "高"
        '
        'T42
        '
        Me.T42.Location = New System.Drawing.Point(287, 7)
        Me.T42.Name = "T42"
        Me.T42.Size = New System.Drawing.Size(42, 21)
        Me.T42.TabIndex = 113
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(267, 11)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "宽"
        '
        'T13
        '
        Me.T13.AutoSize = True
        Me.T13.Location = New System.Drawing.Point(189, 11)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(72, 16)
        Me.T13.TabIndex = 37
        Me.T13.Text = "全屏运行"
        Me.T13.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(412, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "摇号滚动速度"
        '
        'T16
        '
        Me.T16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T16.FormattingEnabled = True
        Me.T16.Items.AddRange(New Object() {"不允许重复中号", "允许重复中号"})
        Me.T16.Location = New System.Drawing.Point(778, 7)
        Me.T16.Name = "T16"
        Me.T16.Size = New System.Drawing.Size(120, 20)
        Me.T16.TabIndex = 42
        '
        'B4
        '
        Me.B4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B4.Image = CType(resources.GetObject("B4.Image"), System.Drawing.Image)
        Me.B4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B4.Location = New System.Drawing.Point(140, 199)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(107, 24)
        Me.B4.TabIndex = 44
        Me.B4.Text = "滚动音乐"
        Me.ToolTip1.SetToolTip(Me.B4, "设置摇号滚动时播放的音乐")
        Me.B4.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(63, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "主标题"
        '
        'T20
        '
        Me.T20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T20.Location = New System.Drawing.Point(110, 40)
        Me.T20.Name = "T20"
        Me.T20.Size = New System.Drawing.Size(274, 21)
        Me.T20.TabIndex = 51
        '
        'B21
        '
        Me.B21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B21.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B21.Image = CType(resources.GetObject("B21.Image"), System.Drawing.Image)
        Me.B21.Location = New System.Drawing.Point(394, 37)
        Me.B21.Name = "B21"
        Me.B21.Size = New System.Drawing.Size(25, 25)
        Me.B21.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.B21, "设置摇号页面主标题的字体")
        Me.B21.UseVisualStyleBackColor = True
        '
        'L23
        '
        Me.L23.AutoSize = True
        Me.L23.Location = New System.Drawing.Point(438, 43)
        Me.L23.Name = "L23"
        Me.L23.Size = New System.Drawing.Size(29, 12)
        Me.L23.TabIndex = 57
        Me.L23.Text = "上距"
        Me.L23.Visible = False
        '
        'T23
        '
        Me.T23.Location = New System.Drawing.Point(473, 40)
        Me.T23.Name = "T23"
        Me.T23.Size = New System.Drawing.Size(42, 21)
        Me.T23.TabIndex = 58
        Me.T23.Visible = False
        '
        'L24
        '
        Me.L24.AutoSize = True
        Me.L24.Location = New System.Drawing.Point(521, 43)
        Me.L24.Name = "L24"
        Me.L24.Size = New System.Drawing.Size(29, 12)
        Me.L24.TabIndex = 59
        Me.L24.Text = "左距"
        Me.L24.Visible = False
        '
        'T24
        '
        Me.T24.Location = New System.Drawing.Point(556, 40)
        Me.T24.Name = "T24"
        Me.T24.Size = New System.Drawing.Size(42, 21)
        Me.T24.TabIndex = 60
        Me.T24.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(63, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 12)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "副标题"
        '
        'T25
        '
        Me.T25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T25.Location = New System.Drawing.Point(110, 65)
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(274, 21)
        Me.T25.TabIndex = 62
        '
        'B26
        '
        Me.B26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B26.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B26.Image = CType(resources.GetObject("B26.Image"), System.Drawing.Image)
        Me.B26.Location = New System.Drawing.Point(394, 62)
        Me.B26.Name = "B26"
        Me.B26.Size = New System.Drawing.Size(25, 25)
        Me.B26.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.B26, "设置摇号页面副标题的字体")
        Me.B26.UseVisualStyleBackColor = True
        '
        'L28
        '
        Me.L28.AutoSize = True
        Me.L28.Location = New System.Drawing.Point(438, 67)
        Me.L28.Name = "L28"
        Me.L28.Size = New System.Drawing.Size(29, 12)
        Me.L28.TabIndex = 65
        Me.L28.Text = "上距"
        Me.L28.Visible = False
        '
        'T28
        '
        Me.T28.Location = New System.Drawing.Point(473, 65)
        Me.T28.Name = "T28"
        Me.T28.Size = New System.Drawing.Size(42, 21)
        Me.T28.TabIndex = 66
        Me.T28.Visible = False
        '
        'L29
        '
        Me.L29.AutoSize = True
        Me.L29.Location = New System.Drawing.Point(521, 67)
        Me.L29.Name = "L29"
        Me.L29.Size = New System.Drawing.Size(29, 12)
        Me.L29.TabIndex = 67
        Me.L29.Text = "左距"
        Me.L29.Visible = False
        '
        'T29
        '
        Me.T29.Location = New System.Drawing.Point(556, 65)
        Me.T29.Name = "T29"
        Me.T29.Size = New System.Drawing.Size(42, 21)
        Me.T29.TabIndex = 68
        Me.T29.Visible = False
        '
        'T22
        '
        Me.T22.AutoSize = True
        Me.T22.Location = New System.Drawing.Point(92, 11)
        Me.T22.Name = "T22"
        Me.T22.Size = New System.Drawing.Size(96, 16)
        Me.T22.TabIndex = 69
        Me.T22.Text = "启动自动运行"
        Me.ToolTip1.SetToolTip(Me.T22, "勾选后启动软件自动运行抽奖")
        Me.T22.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.T121)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.Label80)
        Me.TabPage3.Controls.Add(Me.T123)
        Me.TabPage3.Controls.Add(Me.Label81)
        Me.TabPage3.Controls.Add(Me.T124)
        Me.TabPage3.Controls.Add(Me.L125)
        Me.TabPage3.Controls.Add(Me.T125)
        Me.TabPage3.Controls.Add(Me.L126)
        Me.TabPage3.Controls.Add(Me.T126)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.T57)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.L59)
        Me.TabPage3.Controls.Add(Me.T59)
        Me.TabPage3.Controls.Add(Me.L60)
        Me.TabPage3.Controls.Add(Me.T60)
        Me.TabPage3.Controls.Add(Me.L61)
        Me.TabPage3.Controls.Add(Me.T61)
        Me.TabPage3.Controls.Add(Me.L62)
        Me.TabPage3.Controls.Add(Me.T62)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.T7)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.T6)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.T5)
        Me.TabPage3.Controls.Add(Me.Label115)
        Me.TabPage3.Controls.Add(Me.T145)
        Me.TabPage3.Controls.Add(Me.Label116)
        Me.TabPage3.Controls.Add(Me.T141)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.T100)
        Me.TabPage3.Controls.Add(Me.T102)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.T83)
        Me.TabPage3.Controls.Add(Me.T77)
        Me.TabPage3.Controls.Add(Me.Label86)
        Me.TabPage3.Controls.Add(Me.T101)
        Me.TabPage3.Controls.Add(Me.T76)
        Me.TabPage3.Controls.Add(Me.T82)
        Me.TabPage3.Controls.Add(Me.L86)
        Me.TabPage3.Controls.Add(Me.T86)
        Me.TabPage3.Controls.Add(Me.L87)
        Me.TabPage3.Controls.Add(Me.T87)
        Me.TabPage3.Controls.Add(Me.L80)
        Me.TabPage3.Controls.Add(Me.T80)
        Me.TabPage3.Controls.Add(Me.L81)
        Me.TabPage3.Controls.Add(Me.T81)
        Me.TabPage3.Controls.Add(Me.T79)
        Me.TabPage3.Controls.Add(Me.L79)
        Me.TabPage3.Controls.Add(Me.T78)
        Me.TabPage3.Controls.Add(Me.L78)
        Me.TabPage3.Controls.Add(Me.ShapeContainer1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(912, 230)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "提示设置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'T121
        '
        Me.T121.AutoSize = True
        Me.T121.Location = New System.Drawing.Point(502, 173)
        Me.T121.Name = "T121"
        Me.T121.Size = New System.Drawing.Size(48, 16)
        Me.T121.TabIndex = 334
        Me.T121.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.T121, "勾选显示Logo")
        Me.T121.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(555, 172)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(110, 46)
        Me.Button7.TabIndex = 325
        Me.Button7.Text = "Logo图片"
        Me.ToolTip1.SetToolTip(Me.Button7, "设置摇号界面时显示的Logo图片")
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(680, 175)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 12)
        Me.Label80.TabIndex = 326
        Me.Label80.Text = "宽度"
        '
        'T123
        '
        Me.T123.Location = New System.Drawing.Point(715, 171)
        Me.T123.Name = "T123"
        Me.T123.Size = New System.Drawing.Size(42, 21)
        Me.T123.TabIndex = 327
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(766, 174)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(29, 12)
        Me.Label81.TabIndex = 328
        Me.Label81.Text = "高度"
        '
        'T124
        '
        Me.T124.Location = New System.Drawing.Point(798, 170)
        Me.T124.Name = "T124"
        Me.T124.Size = New System.Drawing.Size(42, 21)
        Me.T124.TabIndex = 329
        '
        'L125
        '
        Me.L125.AutoSize = True
        Me.L125.Location = New System.Drawing.Point(680, 200)
        Me.L125.Name = "L125"
        Me.L125.Size = New System.Drawing.Size(29, 12)
        Me.L125.TabIndex = 330
        Me.L125.Text = "上距"
        Me.L125.Visible = False
        '
        'T125
        '
        Me.T125.Location = New System.Drawing.Point(715, 195)
        Me.T125.Name = "T125"
        Me.T125.Size = New System.Drawing.Size(42, 21)
        Me.T125.TabIndex = 331
        Me.T125.Visible = False
        '
        'L126
        '
        Me.L126.AutoSize = True
        Me.L126.Location = New System.Drawing.Point(763, 199)
        Me.L126.Name = "L126"
        Me.L126.Size = New System.Drawing.Size(29, 12)
        Me.L126.TabIndex = 332
        Me.L126.Text = "左距"
        Me.L126.Visible = False
        '
        'T126
        '
        Me.T126.Location = New System.Drawing.Point(798, 194)
        Me.T126.Name = "T126"
        Me.T126.Size = New System.Drawing.Size(42, 21)
        Me.T126.TabIndex = 333
        Me.T126.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(189, 172)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(116, 46)
        Me.Button10.TabIndex = 324
        Me.Button10.Text = "摇号按钮停止图片"
        Me.ToolTip1.SetToolTip(Me.Button10, "设置摇号按钮停止时显示的图片")
        Me.Button10.UseVisualStyleBackColor = False
        '
        'T57
        '
        Me.T57.AutoSize = True
        Me.T57.Location = New System.Drawing.Point(12, 175)
        Me.T57.Name = "T57"
        Me.T57.Size = New System.Drawing.Size(48, 16)
        Me.T57.TabIndex = 323
        Me.T57.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.T57, "勾选显示抽奖按钮")
        Me.T57.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(63, 171)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 47)
        Me.Button4.TabIndex = 314
        Me.Button4.Text = "摇号按钮开始图片"
        Me.ToolTip1.SetToolTip(Me.Button4, "设置摇号按钮开始时显示的图片")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'L59
        '
        Me.L59.AutoSize = True
        Me.L59.Location = New System.Drawing.Point(313, 176)
        Me.L59.Name = "L59"
        Me.L59.Size = New System.Drawing.Size(29, 12)
        Me.L59.TabIndex = 315
        Me.L59.Text = "宽度"
        '
        'T59
        '
        Me.T59.Location = New System.Drawing.Point(348, 172)
        Me.T59.Name = "T59"
        Me.T59.Size = New System.Drawing.Size(42, 21)
        Me.T59.TabIndex = 316
        '
        'L60
        '
        Me.L60.AutoSize = True
        Me.L60.Location = New System.Drawing.Point(399, 175)
        Me.L60.Name = "L60"
        Me.L60.Size = New System.Drawing.Size(29, 12)
        Me.L60.TabIndex = 317
        Me.L60.Text = "高度"
        '
        'T60
        '
        Me.T60.Location = New System.Drawing.Point(431, 171)
        Me.T60.Name = "T60"
        Me.T60.Size = New System.Drawing.Size(42, 21)
        Me.T60.TabIndex = 318
        '
        'L61
        '
        Me.L61.AutoSize = True
        Me.L61.Location = New System.Drawing.Point(313, 201)
        Me.L61.Name = "L61"
        Me.L61.Size = New System.Drawing.Size(29, 12)
        Me.L61.TabIndex = 319
        Me.L61.Text = "上距"
        Me.L61.Visible = False
        '
        'T61
        '
        Me.T61.Location = New System.Drawing.Point(348, 196)
        Me.T61.Name = "T61"
        Me.T61.Size = New System.Drawing.Size(42, 21)
        Me.T61.TabIndex = 320
        Me.T61.Visible = False
        '
        'L62
        '
        Me.L62.AutoSize = True
        Me.L62.Location = New System.Drawing.Point(396, 200)
        Me.L62.Name = "L62"
        Me.L62.Size = New System.Drawing.Size(29, 12)
        Me.L62.TabIndex = 321
        Me.L62.Text = "左距"
        Me.L62.Visible = False
        '
        'T62
        '
        Me.T62.Location = New System.Drawing.Point(431, 195)
        Me.T62.Name = "T62"
        Me.T62.Size = New System.Drawing.Size(42, 21)
        Me.T62.TabIndex = 322
        Me.T62.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(294, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 313
        Me.Label6.Text = "位"
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(240, 99)
        Me.T7.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(45, 21)
        Me.T7.TabIndex = 312
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 311
        Me.Label5.Text = "位到第"
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(142, 99)
        Me.T6.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(45, 21)
        Me.T6.TabIndex = 310
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(108, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 309
        Me.Label4.Text = "从第"
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.Location = New System.Drawing.Point(12, 102)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(84, 16)
        Me.T5.TabIndex = 308
        Me.T5.Text = "隐藏号码位"
        Me.ToolTip1.SetToolTip(Me.T5, "隐藏抽奖号码位数，例如159****4371")
        Me.T5.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(180, 143)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(71, 12)
        Me.Label115.TabIndex = 307
        Me.Label115.Text = "秒（0-3秒）"
        '
        'T145
        '
        Me.T145.Location = New System.Drawing.Point(126, 141)
        Me.T145.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T145.Name = "T145"
        Me.T145.Size = New System.Drawing.Size(45, 21)
        Me.T145.TabIndex = 306
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(19, 145)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(101, 12)
        Me.Label116.TabIndex = 305
        Me.Label116.Text = "摇号保护时间间隔"
        Me.ToolTip1.SetToolTip(Me.Label116, "设置保护时间，防止手抖，在保护时间内无法进行操作。")
        '
        'T141
        '
        Me.T141.AutoSize = True
        Me.T141.Location = New System.Drawing.Point(694, 11)
        Me.T141.Name = "T141"
        Me.T141.Size = New System.Drawing.Size(120, 16)
        Me.T141.TabIndex = 273
        Me.T141.Text = "超过30条自动关闭"
        Me.T141.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(486, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 272
        Me.Label39.Text = "滚动方向"
        '
        'T100
        '
        Me.T100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T100.FormattingEnabled = True
        Me.T100.Items.AddRange(New Object() {"水平右到左滚动", "垂直下到上滚动"})
        Me.T100.Location = New System.Drawing.Point(547, 7)
        Me.T100.Name = "T100"
        Me.T100.Size = New System.Drawing.Size(120, 20)
        Me.T100.TabIndex = 271
        '
        'T102
        '
        Me.T102.Location = New System.Drawing.Point(637, 39)
        Me.T102.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T102.Name = "T102"
        Me.T102.Size = New System.Drawing.Size(45, 21)
        Me.T102.TabIndex = 270
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 12)
        Me.Label8.TabIndex = 269
        Me.Label8.Text = "中号列表开始显示文字："
        '
        'T83
        '
        Me.T83.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T83.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T83.Image = CType(resources.GetObject("T83.Image"), System.Drawing.Image)
        Me.T83.Location = New System.Drawing.Point(135, 67)
        Me.T83.Name = "T83"
        Me.T83.Size = New System.Drawing.Size(25, 25)
        Me.T83.TabIndex = 268
        Me.ToolTip1.SetToolTip(Me.T83, "设置摇号状态字体")
        Me.T83.UseVisualStyleBackColor = True
        '
        'T77
        '
        Me.T77.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T77.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T77.Image = CType(resources.GetObject("T77.Image"), System.Drawing.Image)
        Me.T77.Location = New System.Drawing.Point(135, 5)
        Me.T77.Name = "T77"
        Me.T77.Size = New System.Drawing.Size(25, 25)
        Me.T77.TabIndex = 267
        Me.ToolTip1.SetToolTip(Me.T77, "设置中号列表字体")
        Me.T77.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(572, 42)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(65, 12)
        Me.Label86.TabIndex = 262
        Me.Label86.Text = "滚动速度："
        '
        'T101
        '
        Me.T101.Location = New System.Drawing.Point(160, 38)
        Me.T101.Name = "T101"
        Me.T101.Size = New System.Drawing.Size(406, 21)
        Me.T101.TabIndex = 263
        '
        'T76
        '
        Me.T76.AutoSize = True
        Me.T76.Location = New System.Drawing.Point(12, 11)
        Me.T76.Name = "T76"
        Me.T76.Size = New System.Drawing.Size(120, 16)
        Me.T76.TabIndex = 239
        Me.T76.Text = "是否显示中号列表"
        Me.T76.UseVisualStyleBackColor = True
        '
        'T82
        '
        Me.T82.AutoSize = True
        Me.T82.Location = New System.Drawing.Point(12, 72)
        Me.T82.Name = "T82"
        Me.T82.Size = New System.Drawing.Size(120, 16)
        Me.T82.TabIndex = 238
        Me.T82.Text = "是否显示抽奖状态"
        Me.T82.UseVisualStyleBackColor = True
        '
        'L86
        '
        Me.L86.AutoSize = True
        Me.L86.Location = New System.Drawing.Point(166, 72)
        Me.L86.Name = "L86"
        Me.L86.Size = New System.Drawing.Size(29, 12)
        Me.L86.TabIndex = 234
        Me.L86.Text = "上距"
        Me.L86.Visible = False
        '
        'T86
        '
        Me.T86.Location = New System.Drawing.Point(201, 68)
        Me.T86.Name = "T86"
        Me.T86.Size = New System.Drawing.Size(42, 21)
        Me.T86.TabIndex = 235
        Me.T86.Visible = False
        '
        'L87
        '
        Me.L87.AutoSize = True
        Me.L87.Location = New System.Drawing.Point(249, 72)
        Me.L87.Name = "L87"
        Me.L87.Size = New System.Drawing.Size(29, 12)
        Me.L87.TabIndex = 236
        Me.L87.Text = "左距"
        Me.L87.Visible = False
        '
        'T87
        '
        Me.T87.Location = New System.Drawing.Point(284, 68)
        Me.T87.Name = "T87"
        Me.T87.Size = New System.Drawing.Size(42, 21)
        Me.T87.TabIndex = 237
        Me.T87.Visible = False
        '
        'L80
        '
        Me.L80.AutoSize = True
        Me.L80.Location = New System.Drawing.Point(307, 11)
        Me.L80.Name = "L80"
        Me.L80.Size = New System.Drawing.Size(29, 12)
        Me.L80.TabIndex = 223
        Me.L80.Text = "上距"
        Me.L80.Visible = False
        '
        'T80
        '
        Me.T80.Location = New System.Drawing.Point(342, 7)
        Me.T80.Name = "T80"
        Me.T80.Size = New System.Drawing.Size(42, 21)
        Me.T80.TabIndex = 224
        Me.T80.Visible = False
        '
        'L81
        '
        Me.L81.AutoSize = True
        Me.L81.Location = New System.Drawing.Point(390, 11)
        Me.L81.Name = "L81"
        Me.L81.Size = New System.Drawing.Size(29, 12)
        Me.L81.TabIndex = 225
        Me.L81.Text = "左距"
        Me.L81.Visible = False
        '
        'T81
        '
        Me.T81.Location = New System.Drawing.Point(425, 7)
        Me.T81.Name = "T81"
        Me.T81.Size = New System.Drawing.Size(42, 21)
        Me.T81.TabIndex = 226
        Me.T81.Visible = False
        '
        'T79
        '
        Me.T79.Location = New System.Drawing.Point(253, 7)
        Me.T79.Name = "T79"
        Me.T79.Size = New System.Drawing.Size(42, 21)
        Me.T79.TabIndex = 222
        Me.T79.Visible = False
        '
        'L79
        '
        Me.L79.AutoSize = True
        Me.L79.Location = New System.Drawing.Point(232, 11)
        Me.L79.Name = "L79"
        Me.L79.Size = New System.Drawing.Size(17, 12)
        Me.L79.TabIndex = 221
        Me.L79.Text = "高"
        Me.L79.Visible = False
        '
        'T78
        '
        Me.T78.Location = New System.Drawing.Point(186, 7)
        Me.T78.Name = "T78"
        Me.T78.Size = New System.Drawing.Size(42, 21)
        Me.T78.TabIndex = 220
        Me.T78.Visible = False
        '
        'L78
        '
        Me.L78.AutoSize = True
        Me.L78.Location = New System.Drawing.Point(166, 11)
        Me.L78.Name = "L78"
        Me.L78.Size = New System.Drawing.Size(17, 12)
        Me.L78.TabIndex = 219
        Me.L78.Text = "宽"
        Me.L78.Visible = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(912, 230)
        Me.ShapeContainer1.TabIndex = 335
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ButtonShadow
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 15
        Me.LineShape1.X2 = 891
        Me.LineShape1.Y1 = 127
        Me.LineShape1.Y2 = 127
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label118)
        Me.TabPage2.Controls.Add(Me.T153)
        Me.TabPage2.Controls.Add(Me.T152)
        Me.TabPage2.Controls.Add(Me.T151)
        Me.TabPage2.Controls.Add(Me.T150)
        Me.TabPage2.Controls.Add(Me.T143)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.T142)
        Me.TabPage2.Controls.Add(Me.T127)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.T129)
        Me.TabPage2.Controls.Add(Me.Label87)
        Me.TabPage2.Controls.Add(Me.T130)
        Me.TabPage2.Controls.Add(Me.L131)
        Me.TabPage2.Controls.Add(Me.T131)
        Me.TabPage2.Controls.Add(Me.L132)
        Me.TabPage2.Controls.Add(Me.T132)
        Me.TabPage2.Controls.Add(Me.T94)
        Me.TabPage2.Controls.Add(Me.T93)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.T118)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.T103)
        Me.TabPage2.Controls.Add(Me.T52)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.T67)
        Me.TabPage2.Controls.Add(Me.T72)
        Me.TabPage2.Controls.Add(Me.L68)
        Me.TabPage2.Controls.Add(Me.T68)
        Me.TabPage2.Controls.Add(Me.L69)
        Me.TabPage2.Controls.Add(Me.T69)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.T9)
        Me.TabPage2.Controls.Add(Me.T10)
        Me.TabPage2.Controls.Add(Me.L11)
        Me.TabPage2.Controls.Add(Me.T11)
        Me.TabPage2.Controls.Add(Me.L12)
        Me.TabPage2.Controls.Add(Me.T12)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.T45)
        Me.TabPage2.Controls.Add(Me.T32)
        Me.TabPage2.Controls.Add(Me.L33)
        Me.TabPage2.Controls.Add(Me.T33)
        Me.TabPage2.Controls.Add(Me.L27)
        Me.TabPage2.Controls.Add(Me.T27)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.T50)
        Me.TabPage2.Controls.Add(Me.T51)
        Me.TabPage2.Controls.Add(Me.L70)
        Me.TabPage2.Controls.Add(Me.T70)
        Me.TabPage2.Controls.Add(Me.L71)
        Me.TabPage2.Controls.Add(Me.T71)
        Me.TabPage2.Controls.Add(Me.T98)
        Me.TabPage2.Controls.Add(Me.L65)
        Me.TabPage2.Controls.Add(Me.T65)
        Me.TabPage2.Controls.Add(Me.L66)
        Me.TabPage2.Controls.Add(Me.T66)
        Me.TabPage2.Controls.Add(Me.T64)
        Me.TabPage2.Controls.Add(Me.T63)
        Me.TabPage2.Controls.Add(Me.L55)
        Me.TabPage2.Controls.Add(Me.T55)
        Me.TabPage2.Controls.Add(Me.L56)
        Me.TabPage2.Controls.Add(Me.T56)
        Me.TabPage2.Controls.Add(Me.T54)
        Me.TabPage2.Controls.Add(Me.L54)
        Me.TabPage2.Controls.Add(Me.T53)
        Me.TabPage2.Controls.Add(Me.L53)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.T48)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.T47)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.T46)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(912, 230)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "摇号结果页设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(488, 160)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(185, 12)
        Me.Label118.TabIndex = 316
        Me.Label118.Text = "（左距留空为居中，单位：像素）"
        Me.Label118.Visible = False
        '
        'T153
        '
        Me.T153.AutoSize = True
        Me.T153.Location = New System.Drawing.Point(12, 137)
        Me.T153.Name = "T153"
        Me.T153.Size = New System.Drawing.Size(48, 16)
        Me.T153.TabIndex = 315
        Me.T153.Text = "显示"
        Me.T153.UseVisualStyleBackColor = True
        '
        'T152
        '
        Me.T152.AutoSize = True
        Me.T152.Location = New System.Drawing.Point(12, 111)
        Me.T152.Name = "T152"
        Me.T152.Size = New System.Drawing.Size(48, 16)
        Me.T152.TabIndex = 314
        Me.T152.Text = "显示"
        Me.T152.UseVisualStyleBackColor = True
        '
        'T151
        '
        Me.T151.AutoSize = True
        Me.T151.Location = New System.Drawing.Point(12, 89)
        Me.T151.Name = "T151"
        Me.T151.Size = New System.Drawing.Size(48, 16)
        Me.T151.TabIndex = 313
        Me.T151.Text = "显示"
        Me.T151.UseVisualStyleBackColor = True
        '
        'T150
        '
        Me.T150.AutoSize = True
        Me.T150.Location = New System.Drawing.Point(12, 60)
        Me.T150.Name = "T150"
        Me.T150.Size = New System.Drawing.Size(48, 16)
        Me.T150.TabIndex = 312
        Me.T150.Text = "显示"
        Me.T150.UseVisualStyleBackColor = True
        '
        'T143
        '
        Me.T143.AutoSize = True
        Me.T143.Location = New System.Drawing.Point(745, 198)
        Me.T143.Name = "T143"
        Me.T143.Size = New System.Drawing.Size(96, 16)
        Me.T143.TabIndex = 311
        Me.T143.Text = "按奖项列显示"
        Me.T143.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(375, 11)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(155, 12)
        Me.Label102.TabIndex = 310
        Me.Label102.Text = "(可按空格键开始/暂停滚动)"
        '
        'T142
        '
        Me.T142.AutoSize = True
        Me.T142.Location = New System.Drawing.Point(279, 11)
        Me.T142.Name = "T142"
        Me.T142.Size = New System.Drawing.Size(96, 16)
        Me.T142.TabIndex = 309
        Me.T142.Text = "是否滚动显示"
        Me.T142.UseVisualStyleBackColor = True
        Me.T142.Visible = False
        '
        'T127
        '
        Me.T127.AutoSize = True
        Me.T127.Location = New System.Drawing.Point(732, 75)
        Me.T127.Name = "T127"
        Me.T127.Size = New System.Drawing.Size(48, 16)
        Me.T127.TabIndex = 308
        Me.T127.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.T127, "勾选显示Logo图片")
        Me.T127.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(786, 71)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 46)
        Me.Button8.TabIndex = 299
        Me.Button8.Text = "Logo图片"
        Me.ToolTip1.SetToolTip(Me.Button8, "设置摇号结果页显示的Logo图片")
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(736, 128)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(29, 12)
        Me.Label85.TabIndex = 300
        Me.Label85.Text = "宽度"
        '
        'T129
        '
        Me.T129.Location = New System.Drawing.Point(771, 124)
        Me.T129.Name = "T129"
        Me.T129.Size = New System.Drawing.Size(42, 21)
        Me.T129.TabIndex = 301
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(822, 127)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(29, 12)
        Me.Label87.TabIndex = 302
        Me.Label87.Text = "高度"
        '
        'T130
        '
        Me.T130.Location = New System.Drawing.Point(854, 123)
        Me.T130.Name = "T130"
        Me.T130.Size = New System.Drawing.Size(42, 21)
        Me.T130.TabIndex = 303
        '
        'L131
        '
        Me.L131.AutoSize = True
        Me.L131.Location = New System.Drawing.Point(736, 153)
        Me.L131.Name = "L131"
        Me.L131.Size = New System.Drawing.Size(29, 12)
        Me.L131.TabIndex = 304
        Me.L131.Text = "上距"
        Me.L131.Visible = False
        '
        'T131
        '
        Me.T131.Location = New System.Drawing.Point(771, 148)
        Me.T131.Name = "T131"
        Me.T131.Size = New System.Drawing.Size(42, 21)
        Me.T131.TabIndex = 305
        Me.T131.Visible = False
        '
        'L132
        '
        Me.L132.AutoSize = True
        Me.L132.Location = New System.Drawing.Point(819, 152)
        Me.L132.Name = "L132"
        Me.L132.Size = New System.Drawing.Size(29, 12)
        Me.L132.TabIndex = 306
        Me.L132.Text = "左距"
        Me.L132.Visible = False
        '
        'T132
        '
        Me.T132.Location = New System.Drawing.Point(854, 147)
        Me.T132.Name = "T132"
        Me.T132.Size = New System.Drawing.Size(42, 21)
        Me.T132.TabIndex = 307
        Me.T132.Visible = False
        '
        'T94
        '
        Me.T94.AutoSize = True
        Me.T94.Location = New System.Drawing.Point(144, 11)
        Me.T94.Name = "T94"
        Me.T94.Size = New System.Drawing.Size(120, 16)
        Me.T94.TabIndex = 277
        Me.T94.Text = "是否显示弹出提示"
        Me.T94.UseVisualStyleBackColor = True
        '
        'T93
        '
        Me.T93.AutoSize = True
        Me.T93.Location = New System.Drawing.Point(12, 11)
        Me.T93.Name = "T93"
        Me.T93.Size = New System.Drawing.Size(120, 16)
        Me.T93.TabIndex = 276
        Me.T93.Text = "是否显示摇号结果"
        Me.T93.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(584, 200)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(155, 12)
        Me.Label74.TabIndex = 275
        Me.Label74.Text = "(可按空格键开始/暂停滚动)"
        '
        'T118
        '
        Me.T118.AutoSize = True
        Me.T118.Location = New System.Drawing.Point(368, 36)
        Me.T118.Name = "T118"
        Me.T118.Size = New System.Drawing.Size(72, 16)
        Me.T118.TabIndex = 274
        Me.T118.Text = "循环播放"
        Me.T118.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(235, 29)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(116, 25)
        Me.Button5.TabIndex = 249
        Me.Button5.Text = "背景音乐"
        Me.ToolTip1.SetToolTip(Me.Button5, "设置摇号结果页背景音乐")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'T103
        '
        Me.T103.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T103.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T103.Image = CType(resources.GetObject("T103.Image"), System.Drawing.Image)
        Me.T103.Location = New System.Drawing.Point(122, 198)
        Me.T103.Name = "T103"
        Me.T103.Size = New System.Drawing.Size(25, 25)
        Me.T103.TabIndex = 247
        Me.ToolTip1.SetToolTip(Me.T103, "设置摇号结果页中奖名单字体")
        Me.T103.UseVisualStyleBackColor = True
        '
        'T52
        '
        Me.T52.Location = New System.Drawing.Point(533, 197)
        Me.T52.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T52.Name = "T52"
        Me.T52.Size = New System.Drawing.Size(45, 21)
        Me.T52.TabIndex = 246
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(468, 201)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(53, 12)
        Me.Label58.TabIndex = 245
        Me.Label58.Text = "滚动速度"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(60, 113)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(101, 12)
        Me.Label47.TabIndex = 231
        Me.Label47.Text = "摇号结果页内容一"
        '
        'T67
        '
        Me.T67.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T67.Location = New System.Drawing.Point(167, 107)
        Me.T67.Name = "T67"
        Me.T67.Size = New System.Drawing.Size(268, 21)
        Me.T67.TabIndex = 232
        '
        'T72
        '
        Me.T72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T72.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T72.Image = CType(resources.GetObject("T72.Image"), System.Drawing.Image)
        Me.T72.Location = New System.Drawing.Point(445, 106)
        Me.T72.Name = "T72"
        Me.T72.Size = New System.Drawing.Size(25, 25)
        Me.T72.TabIndex = 233
        Me.ToolTip1.SetToolTip(Me.T72, "设置摇号结果页内容一字体")
        Me.T72.UseVisualStyleBackColor = True
        '
        'L68
        '
        Me.L68.AutoSize = True
        Me.L68.Location = New System.Drawing.Point(489, 112)
        Me.L68.Name = "L68"
        Me.L68.Size = New System.Drawing.Size(29, 12)
        Me.L68.TabIndex = 234
        Me.L68.Text = "上距"
        Me.L68.Visible = False
        '
        'T68
        '
        Me.T68.Location = New System.Drawing.Point(524, 108)
        Me.T68.Name = "T68"
        Me.T68.Size = New System.Drawing.Size(42, 21)
        Me.T68.TabIndex = 235
        Me.T68.Visible = False
        '
        'L69
        '
        Me.L69.AutoSize = True
        Me.L69.Location = New System.Drawing.Point(572, 111)
        Me.L69.Name = "L69"
        Me.L69.Size = New System.Drawing.Size(29, 12)
        Me.L69.TabIndex = 236
        Me.L69.Text = "左距"
        Me.L69.Visible = False
        '
        'T69
        '
        Me.T69.Location = New System.Drawing.Point(607, 109)
        Me.T69.Name = "T69"
        Me.T69.Size = New System.Drawing.Size(42, 21)
        Me.T69.TabIndex = 237
        Me.T69.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(60, 138)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(101, 12)
        Me.Label50.TabIndex = 238
        Me.Label50.Text = "摇号结果页内容二"
        '
        'T9
        '
        Me.T9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T9.Location = New System.Drawing.Point(167, 134)
        Me.T9.Name = "T9"
        Me.T9.Size = New System.Drawing.Size(268, 21)
        Me.T9.TabIndex = 239
        '
        'T10
        '
        Me.T10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T10.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T10.Image = CType(resources.GetObject("T10.Image"), System.Drawing.Image)
        Me.T10.Location = New System.Drawing.Point(445, 132)
        Me.T10.Name = "T10"
        Me.T10.Size = New System.Drawing.Size(25, 25)
        Me.T10.TabIndex = 240
        Me.ToolTip1.SetToolTip(Me.T10, "设置摇号结果页内容二字体")
        Me.T10.UseVisualStyleBackColor = True
        '
        'L11
        '
        Me.L11.AutoSize = True
        Me.L11.Location = New System.Drawing.Point(489, 136)
        Me.L11.Name = "L11"
        Me.L11.Size = New System.Drawing.Size(29, 12)
        Me.L11.TabIndex = 241
        Me.L11.Text = "上距"
        Me.L11.Visible = False
        '
        'T11
        '
        Me.T11.Location = New System.Drawing.Point(524, 132)
        Me.T11.Name = "T11"
        Me.T11.Size = New System.Drawing.Size(42, 21)
        Me.T11.TabIndex = 242
        Me.T11.Visible = False
        '
        'L12
        '
        Me.L12.AutoSize = True
        Me.L12.Location = New System.Drawing.Point(572, 135)
        Me.L12.Name = "L12"
        Me.L12.Size = New System.Drawing.Size(29, 12)
        Me.L12.TabIndex = 243
        Me.L12.Text = "左距"
        Me.L12.Visible = False
        '
        'T12
        '
        Me.T12.Location = New System.Drawing.Point(607, 133)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(42, 21)
        Me.T12.TabIndex = 244
        Me.T12.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(60, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 12)
        Me.Label9.TabIndex = 217
        Me.Label9.Text = "摇号结果页主标题"
        '
        'T45
        '
        Me.T45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T45.Location = New System.Drawing.Point(167, 59)
        Me.T45.Name = "T45"
        Me.T45.Size = New System.Drawing.Size(268, 21)
        Me.T45.TabIndex = 218
        '
        'T32
        '
        Me.T32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T32.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T32.Image = CType(resources.GetObject("T32.Image"), System.Drawing.Image)
        Me.T32.Location = New System.Drawing.Point(445, 56)
        Me.T32.Name = "T32"
        Me.T32.Size = New System.Drawing.Size(25, 25)
        Me.T32.TabIndex = 219
        Me.ToolTip1.SetToolTip(Me.T32, "设置摇号结果页主标题字体")
        Me.T32.UseVisualStyleBackColor = True
        '
        'L33
        '
        Me.L33.AutoSize = True
        Me.L33.Location = New System.Drawing.Point(489, 60)
        Me.L33.Name = "L33"
        Me.L33.Size = New System.Drawing.Size(29, 12)
        Me.L33.TabIndex = 220
        Me.L33.Text = "上距"
        Me.L33.Visible = False
        '
        'T33
        '
        Me.T33.Location = New System.Drawing.Point(524, 56)
        Me.T33.Name = "T33"
        Me.T33.Size = New System.Drawing.Size(42, 21)
        Me.T33.TabIndex = 221
        Me.T33.Visible = False
        '
        'L27
        '
        Me.L27.AutoSize = True
        Me.L27.Location = New System.Drawing.Point(572, 59)
        Me.L27.Name = "L27"
        Me.L27.Size = New System.Drawing.Size(29, 12)
        Me.L27.TabIndex = 222
        Me.L27.Text = "左距"
        Me.L27.Visible = False
        '
        'T27
        '
        Me.T27.Location = New System.Drawing.Point(607, 57)
        Me.T27.Name = "T27"
        Me.T27.Size = New System.Drawing.Size(42, 21)
        Me.T27.TabIndex = 223
        Me.T27.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(60, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(101, 12)
        Me.Label32.TabIndex = 224
        Me.Label32.Text = "摇号结果页副标题"
        '
        'T50
        '
        Me.T50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T50.Location = New System.Drawing.Point(167, 84)
        Me.T50.Name = "T50"
        Me.T50.Size = New System.Drawing.Size(268, 21)
        Me.T50.TabIndex = 225
        '
        'T51
        '
        Me.T51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T51.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T51.Image = CType(resources.GetObject("T51.Image"), System.Drawing.Image)
        Me.T51.Location = New System.Drawing.Point(445, 81)
        Me.T51.Name = "T51"
        Me.T51.Size = New System.Drawing.Size(25, 25)
        Me.T51.TabIndex = 226
        Me.ToolTip1.SetToolTip(Me.T51, "设置摇号结果页副标题字体")
        Me.T51.UseVisualStyleBackColor = True
        '
        'L70
        '
        Me.L70.AutoSize = True
        Me.L70.Location = New System.Drawing.Point(489, 88)
        Me.L70.Name = "L70"
        Me.L70.Size = New System.Drawing.Size(29, 12)
        Me.L70.TabIndex = 227
        Me.L70.Text = "上距"
        Me.L70.Visible = False
        '
        'T70
        '
        Me.T70.Location = New System.Drawing.Point(524, 84)
        Me.T70.Name = "T70"
        Me.T70.Size = New System.Drawing.Size(42, 21)
        Me.T70.TabIndex = 228
        Me.T70.Visible = False
        '
        'L71
        '
        Me.L71.AutoSize = True
        Me.L71.Location = New System.Drawing.Point(572, 87)
        Me.L71.Name = "L71"
        Me.L71.Size = New System.Drawing.Size(29, 12)
        Me.L71.TabIndex = 229
        Me.L71.Text = "左距"
        Me.L71.Visible = False
        '
        'T71
        '
        Me.T71.Location = New System.Drawing.Point(607, 85)
        Me.T71.Name = "T71"
        Me.T71.Size = New System.Drawing.Size(42, 21)
        Me.T71.TabIndex = 230
        Me.T71.Visible = False
        '
        'T98
        '
        Me.T98.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T98.FormattingEnabled = True
        Me.T98.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T98.Location = New System.Drawing.Point(819, 11)
        Me.T98.Name = "T98"
        Me.T98.Size = New System.Drawing.Size(68, 20)
        Me.T98.TabIndex = 216
        '
        'L65
        '
        Me.L65.AutoSize = True
        Me.L65.Location = New System.Drawing.Point(141, 161)
        Me.L65.Name = "L65"
        Me.L65.Size = New System.Drawing.Size(29, 12)
        Me.L65.TabIndex = 200
        Me.L65.Text = "上距"
        Me.L65.Visible = False
        '
        'T65
        '
        Me.T65.Location = New System.Drawing.Point(176, 157)
        Me.T65.Name = "T65"
        Me.T65.Size = New System.Drawing.Size(42, 21)
        Me.T65.TabIndex = 201
        Me.T65.Visible = False
        '
        'L66
        '
        Me.L66.AutoSize = True
        Me.L66.Location = New System.Drawing.Point(224, 160)
        Me.L66.Name = "L66"
        Me.L66.Size = New System.Drawing.Size(29, 12)
        Me.L66.TabIndex = 202
        Me.L66.Text = "左距"
        Me.L66.Visible = False
        '
        'T66
        '
        Me.T66.Location = New System.Drawing.Point(259, 158)
        Me.T66.Name = "T66"
        Me.T66.Size = New System.Drawing.Size(42, 21)
        Me.T66.TabIndex = 203
        Me.T66.Visible = False
        '
        'T64
        '
        Me.T64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T64.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T64.Image = CType(resources.GetObject("T64.Image"), System.Drawing.Image)
        Me.T64.Location = New System.Drawing.Point(110, 156)
        Me.T64.Name = "T64"
        Me.T64.Size = New System.Drawing.Size(25, 25)
        Me.T64.TabIndex = 199
        Me.ToolTip1.SetToolTip(Me.T64, "设置摇号结果页抽奖日期字体")
        Me.T64.UseVisualStyleBackColor = True
        '
        'T63
        '
        Me.T63.AutoSize = True
        Me.T63.Location = New System.Drawing.Point(12, 160)
        Me.T63.Name = "T63"
        Me.T63.Size = New System.Drawing.Size(96, 16)
        Me.T63.TabIndex = 198
        Me.T63.Text = "显示摇号日期"
        Me.T63.UseVisualStyleBackColor = True
        '
        'L55
        '
        Me.L55.AutoSize = True
        Me.L55.Location = New System.Drawing.Point(300, 201)
        Me.L55.Name = "L55"
        Me.L55.Size = New System.Drawing.Size(29, 12)
        Me.L55.TabIndex = 194
        Me.L55.Text = "上距"
        Me.L55.Visible = False
        '
        'T55
        '
        Me.T55.Location = New System.Drawing.Point(335, 197)
        Me.T55.Name = "T55"
        Me.T55.Size = New System.Drawing.Size(42, 21)
        Me.T55.TabIndex = 195
        Me.T55.Visible = False
        '
        'L56
        '
        Me.L56.AutoSize = True
        Me.L56.Location = New System.Drawing.Point(383, 200)
        Me.L56.Name = "L56"
        Me.L56.Size = New System.Drawing.Size(29, 12)
        Me.L56.TabIndex = 196
        Me.L56.Text = "左距"
        Me.L56.Visible = False
        '
        'T56
        '
        Me.T56.Location = New System.Drawing.Point(418, 197)
        Me.T56.Name = "T56"
        Me.T56.Size = New System.Drawing.Size(42, 21)
        Me.T56.TabIndex = 197
        Me.T56.Visible = False
        '
        'T54
        '
        Me.T54.Location = New System.Drawing.Point(246, 197)
        Me.T54.Name = "T54"
        Me.T54.Size = New System.Drawing.Size(42, 21)
        Me.T54.TabIndex = 193
        Me.T54.Visible = False
        '
        'L54
        '
        Me.L54.AutoSize = True
        Me.L54.Location = New System.Drawing.Point(225, 203)
        Me.L54.Name = "L54"
        Me.L54.Size = New System.Drawing.Size(17, 12)
        Me.L54.TabIndex = 192
        Me.L54.Text = "高"
        Me.L54.Visible = False
        '
        'T53
        '
        Me.T53.Location = New System.Drawing.Point(179, 197)
        Me.T53.Name = "T53"
        Me.T53.Size = New System.Drawing.Size(42, 21)
        Me.T53.TabIndex = 191
        Me.T53.Visible = False
        '
        'L53
        '
        Me.L53.AutoSize = True
        Me.L53.Location = New System.Drawing.Point(159, 203)
        Me.L53.Name = "L53"
        Me.L53.Size = New System.Drawing.Size(17, 12)
        Me.L53.TabIndex = 190
        Me.L53.Text = "宽"
        Me.L53.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(15, 202)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(101, 12)
        Me.Label52.TabIndex = 188
        Me.Label52.Text = "摇号结果内容区："
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(732, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 49)
        Me.Button2.TabIndex = 182
        Me.Button2.Text = "背景图片"
        Me.ToolTip1.SetToolTip(Me.Button2, "点击设置摇号结果页背景图片")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'T48
        '
        Me.T48.Location = New System.Drawing.Point(177, 32)
        Me.T48.Name = "T48"
        Me.T48.Size = New System.Drawing.Size(42, 21)
        Me.T48.TabIndex = 179
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(156, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 178
        Me.Label34.Text = "高"
        '
        'T47
        '
        Me.T47.Location = New System.Drawing.Point(110, 32)
        Me.T47.Name = "T47"
        Me.T47.Size = New System.Drawing.Size(42, 21)
        Me.T47.TabIndex = 177
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(90, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 176
        Me.Label35.Text = "宽"
        '
        'T46
        '
        Me.T46.AutoSize = True
        Me.T46.Location = New System.Drawing.Point(12, 36)
        Me.T46.Name = "T46"
        Me.T46.Size = New System.Drawing.Size(72, 16)
        Me.T46.TabIndex = 175
        Me.T46.Text = "全屏运行"
        Me.T46.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label119)
        Me.TabPage4.Controls.Add(Me.T149)
        Me.TabPage4.Controls.Add(Me.T148)
        Me.TabPage4.Controls.Add(Me.T133)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Label98)
        Me.TabPage4.Controls.Add(Me.T135)
        Me.TabPage4.Controls.Add(Me.Label99)
        Me.TabPage4.Controls.Add(Me.T136)
        Me.TabPage4.Controls.Add(Me.L137)
        Me.TabPage4.Controls.Add(Me.T137)
        Me.TabPage4.Controls.Add(Me.L138)
        Me.TabPage4.Controls.Add(Me.T138)
        Me.TabPage4.Controls.Add(Me.T117)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.T109)
        Me.TabPage4.Controls.Add(Me.T110)
        Me.TabPage4.Controls.Add(Me.L111)
        Me.TabPage4.Controls.Add(Me.T111)
        Me.TabPage4.Controls.Add(Me.L112)
        Me.TabPage4.Controls.Add(Me.T112)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.T113)
        Me.TabPage4.Controls.Add(Me.T114)
        Me.TabPage4.Controls.Add(Me.L115)
        Me.TabPage4.Controls.Add(Me.T115)
        Me.TabPage4.Controls.Add(Me.L116)
        Me.TabPage4.Controls.Add(Me.T116)
        Me.TabPage4.Controls.Add(Me.T107)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.T105)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(912, 230)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "摇号封面设置"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(667, 69)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(185, 12)
        Me.Label119.TabIndex = 311
        Me.Label119.Text = "（左距留空为居中，单位：像素）"
        Me.Label119.Visible = False
        '
        'T149
        '
        Me.T149.AutoSize = True
        Me.T149.Location = New System.Drawing.Point(12, 65)
        Me.T149.Name = "T149"
        Me.T149.Size = New System.Drawing.Size(48, 16)
        Me.T149.TabIndex = 310
        Me.T149.Text = "显示"
        Me.T149.UseVisualStyleBackColor = True
        '
        'T148
        '
        Me.T148.AutoSize = True
        Me.T148.Location = New System.Drawing.Point(12, 43)
        Me.T148.Name = "T148"
        Me.T148.Size = New System.Drawing.Size(48, 16)
        Me.T148.TabIndex = 309
        Me.T148.Text = "显示"
        Me.T148.UseVisualStyleBackColor = True
        '
        'T133
        '
        Me.T133.AutoSize = True
        Me.T133.Location = New System.Drawing.Point(532, 146)
        Me.T133.Name = "T133"
        Me.T133.Size = New System.Drawing.Size(48, 16)
        Me.T133.TabIndex = 308
        Me.T133.Text = "显示"
        Me.T133.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.SystemColors.Control
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(587, 140)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(110, 46)
        Me.Button13.TabIndex = 299
        Me.Button13.Text = "Logo图片"
        Me.ToolTip1.SetToolTip(Me.Button13, "设置摇号封面页显示Logo的图片")
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(708, 147)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(29, 12)
        Me.Label98.TabIndex = 300
        Me.Label98.Text = "宽度"
        '
        'T135
        '
        Me.T135.Location = New System.Drawing.Point(743, 143)
        Me.T135.Name = "T135"
        Me.T135.Size = New System.Drawing.Size(42, 21)
        Me.T135.TabIndex = 301
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(794, 146)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(29, 12)
        Me.Label99.TabIndex = 302
        Me.Label99.Text = "高度"
        '
        'T136
        '
        Me.T136.Location = New System.Drawing.Point(826, 142)
        Me.T136.Name = "T136"
        Me.T136.Size = New System.Drawing.Size(42, 21)
        Me.T136.TabIndex = 303
        '
        'L137
        '
        Me.L137.AutoSize = True
        Me.L137.Location = New System.Drawing.Point(707, 175)
        Me.L137.Name = "L137"
        Me.L137.Size = New System.Drawing.Size(29, 12)
        Me.L137.TabIndex = 304
        Me.L137.Text = "上距"
        Me.L137.Visible = False
        '
        'T137
        '
        Me.T137.Location = New System.Drawing.Point(742, 170)
        Me.T137.Name = "T137"
        Me.T137.Size = New System.Drawing.Size(42, 21)
        Me.T137.TabIndex = 305
        Me.T137.Visible = False
        '
        'L138
        '
        Me.L138.AutoSize = True
        Me.L138.Location = New System.Drawing.Point(790, 174)
        Me.L138.Name = "L138"
        Me.L138.Size = New System.Drawing.Size(29, 12)
        Me.L138.TabIndex = 306
        Me.L138.Text = "左距"
        Me.L138.Visible = False
        '
        'T138
        '
        Me.T138.Location = New System.Drawing.Point(825, 169)
        Me.T138.Name = "T138"
        Me.T138.Size = New System.Drawing.Size(42, 21)
        Me.T138.TabIndex = 307
        Me.T138.Visible = False
        '
        'T117
        '
        Me.T117.AutoSize = True
        Me.T117.Location = New System.Drawing.Point(187, 109)
        Me.T117.Name = "T117"
        Me.T117.Size = New System.Drawing.Size(72, 16)
        Me.T117.TabIndex = 273
        Me.T117.Text = "循环播放"
        Me.T117.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(32, 104)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(137, 25)
        Me.Button3.TabIndex = 271
        Me.Button3.Text = "背景音乐"
        Me.ToolTip1.SetToolTip(Me.Button3, "设置摇号封面页背景音乐")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(62, 44)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(101, 12)
        Me.Label51.TabIndex = 256
        Me.Label51.Text = "摇号封面页主标题"
        '
        'T109
        '
        Me.T109.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T109.Location = New System.Drawing.Point(169, 41)
        Me.T109.Name = "T109"
        Me.T109.Size = New System.Drawing.Size(266, 21)
        Me.T109.TabIndex = 257
        '
        'T110
        '
        Me.T110.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T110.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T110.Image = CType(resources.GetObject("T110.Image"), System.Drawing.Image)
        Me.T110.Location = New System.Drawing.Point(445, 38)
        Me.T110.Name = "T110"
        Me.T110.Size = New System.Drawing.Size(25, 25)
        Me.T110.TabIndex = 258
        Me.ToolTip1.SetToolTip(Me.T110, "设置摇号封面页主标题字体")
        Me.T110.UseVisualStyleBackColor = True
        '
        'L111
        '
        Me.L111.AutoSize = True
        Me.L111.Location = New System.Drawing.Point(489, 42)
        Me.L111.Name = "L111"
        Me.L111.Size = New System.Drawing.Size(29, 12)
        Me.L111.TabIndex = 259
        Me.L111.Text = "上距"
        Me.L111.Visible = False
        '
        'T111
        '
        Me.T111.Location = New System.Drawing.Point(524, 38)
        Me.T111.Name = "T111"
        Me.T111.Size = New System.Drawing.Size(42, 21)
        Me.T111.TabIndex = 260
        Me.T111.Visible = False
        '
        'L112
        '
        Me.L112.AutoSize = True
        Me.L112.Location = New System.Drawing.Point(572, 41)
        Me.L112.Name = "L112"
        Me.L112.Size = New System.Drawing.Size(29, 12)
        Me.L112.TabIndex = 261
        Me.L112.Text = "左距"
        Me.L112.Visible = False
        '
        'T112
        '
        Me.T112.Location = New System.Drawing.Point(607, 39)
        Me.T112.Name = "T112"
        Me.T112.Size = New System.Drawing.Size(42, 21)
        Me.T112.TabIndex = 262
        Me.T112.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(62, 69)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(101, 12)
        Me.Label69.TabIndex = 263
        Me.Label69.Text = "摇号封面页副标题"
        '
        'T113
        '
        Me.T113.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T113.Location = New System.Drawing.Point(169, 66)
        Me.T113.Name = "T113"
        Me.T113.Size = New System.Drawing.Size(266, 21)
        Me.T113.TabIndex = 264
        '
        'T114
        '
        Me.T114.Cursor = System.Windows.Forms.Cursors.Hand
        Me.T114.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T114.Image = CType(resources.GetObject("T114.Image"), System.Drawing.Image)
        Me.T114.Location = New System.Drawing.Point(445, 63)
        Me.T114.Name = "T114"
        Me.T114.Size = New System.Drawing.Size(25, 25)
        Me.T114.TabIndex = 265
        Me.ToolTip1.SetToolTip(Me.T114, "设置摇号封面页副标题字体")
        Me.T114.UseVisualStyleBackColor = True
        '
        'L115
        '
        Me.L115.AutoSize = True
        Me.L115.Location = New System.Drawing.Point(489, 67)
        Me.L115.Name = "L115"
        Me.L115.Size = New System.Drawing.Size(29, 12)
        Me.L115.TabIndex = 266
        Me.L115.Text = "上距"
        Me.L115.Visible = False
        '
        'T115
        '
        Me.T115.Location = New System.Drawing.Point(524, 63)
        Me.T115.Name = "T115"
        Me.T115.Size = New System.Drawing.Size(42, 21)
        Me.T115.TabIndex = 267
        Me.T115.Visible = False
        '
        'L116
        '
        Me.L116.AutoSize = True
        Me.L116.Location = New System.Drawing.Point(572, 66)
        Me.L116.Name = "L116"
        Me.L116.Size = New System.Drawing.Size(29, 12)
        Me.L116.TabIndex = 268
        Me.L116.Text = "左距"
        Me.L116.Visible = False
        '
        'T116
        '
        Me.T116.Location = New System.Drawing.Point(607, 64)
        Me.T116.Name = "T116"
        Me.T116.Size = New System.Drawing.Size(42, 21)
        Me.T116.TabIndex = 269
        Me.T116.Visible = False
        '
        'T107
        '
        Me.T107.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T107.FormattingEnabled = True
        Me.T107.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T107.Location = New System.Drawing.Point(123, 137)
        Me.T107.Name = "T107"
        Me.T107.Size = New System.Drawing.Size(68, 20)
        Me.T107.TabIndex = 255
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.SystemColors.Control
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(32, 135)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(77, 49)
        Me.Button12.TabIndex = 254
        Me.Button12.Text = "背景图片"
        Me.ToolTip1.SetToolTip(Me.Button12, "点击设置摇号封面页背景图片")
        Me.Button12.UseVisualStyleBackColor = False
        '
        'T105
        '
        Me.T105.AutoSize = True
        Me.T105.Location = New System.Drawing.Point(12, 11)
        Me.T105.Name = "T105"
        Me.T105.Size = New System.Drawing.Size(132, 16)
        Me.T105.TabIndex = 251
        Me.T105.Text = "启动显示摇号封面页"
        Me.T105.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(65, 51)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(146, 280)
        Me.ListBox1.TabIndex = 134
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDown)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.btnUp)
        Me.GroupBox1.Controls.Add(Me.btnMove)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 344)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(920, 350)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "分类设置"
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.BackgroundImage = CType(resources.GetObject("btnDown.BackgroundImage"), System.Drawing.Image)
        Me.btnDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.Location = New System.Drawing.Point(181, 16)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(30, 30)
        Me.btnDown.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.btnDown, "点击向下移动选中分类")
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.BackgroundImage = CType(resources.GetObject("btnAdd.BackgroundImage"), System.Drawing.Image)
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Location = New System.Drawing.Point(65, 16)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(30, 30)
        Me.btnAdd.TabIndex = 238
        Me.ToolTip1.SetToolTip(Me.btnAdd, "点击添加新分类")
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.BackgroundImage = CType(resources.GetObject("btnUp.BackgroundImage"), System.Drawing.Image)
        Me.btnUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.Location = New System.Drawing.Point(142, 16)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(30, 30)
        Me.btnUp.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.btnUp, "点击向上移动选中分类")
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.BackgroundImage = CType(resources.GetObject("btnMove.BackgroundImage"), System.Drawing.Image)
        Me.btnMove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Location = New System.Drawing.Point(104, 16)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(30, 30)
        Me.btnMove.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.btnMove, "点击删除选中的分类")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(24, 81)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 260)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 237
        Me.PictureBox1.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 51)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 24)
        Me.Label43.TabIndex = 236
        Me.Label43.Text = "开号顺序" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "由低到高"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.TJ33)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.CTB)
        Me.GroupBox3.Controls.Add(Me.Label111)
        Me.GroupBox3.Controls.Add(Me.TJ35)
        Me.GroupBox3.Controls.Add(Me.TJ42)
        Me.GroupBox3.Controls.Add(Me.TJ45)
        Me.GroupBox3.Controls.Add(Me.TJ44)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.TJ43)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.TJ0)
        Me.GroupBox3.Controls.Add(Me.Label108)
        Me.GroupBox3.Controls.Add(Me.TJ12)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TJ1)
        Me.GroupBox3.Controls.Add(Me.TJ13)
        Me.GroupBox3.Controls.Add(Me.TJ22)
        Me.GroupBox3.Controls.Add(Me.TJ15)
        Me.GroupBox3.Controls.Add(Me.Label93)
        Me.GroupBox3.Controls.Add(Me.LJ15)
        Me.GroupBox3.Controls.Add(Me.TJ23)
        Me.GroupBox3.Controls.Add(Me.TJ14)
        Me.GroupBox3.Controls.Add(Me.Label94)
        Me.GroupBox3.Controls.Add(Me.LJ14)
        Me.GroupBox3.Controls.Add(Me.LJ16)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TJ16)
        Me.GroupBox3.Controls.Add(Me.TJ18)
        Me.GroupBox3.Controls.Add(Me.LJ17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TJ17)
        Me.GroupBox3.Controls.Add(Me.TJ19)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TJ21)
        Me.GroupBox3.Controls.Add(Me.TJ20)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(222, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(692, 203)
        Me.GroupBox3.TabIndex = 235
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "分类名称/名单设置"
        '
        'TJ33
        '
        Me.TJ33.Location = New System.Drawing.Point(112, 169)
        Me.TJ33.Name = "TJ33"
        Me.TJ33.Size = New System.Drawing.Size(42, 21)
        Me.TJ33.TabIndex = 241
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 173)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "序号宽度："
        '
        'CTB
        '
        Me.CTB.AutoSize = True
        Me.CTB.Location = New System.Drawing.Point(14, 20)
        Me.CTB.Name = "CTB"
        Me.CTB.Size = New System.Drawing.Size(120, 16)
        Me.CTB.TabIndex = 237
        Me.CTB.Text = "所有分类同步设置"
        Me.CTB.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(282, 72)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(185, 12)
        Me.Label111.TabIndex = 236
        Me.Label111.Text = "（左距留空为居中，单位：像素）"
        Me.Label111.Visible = False
        '
        'TJ35
        '
        Me.TJ35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TJ35.FormattingEnabled = True
        Me.TJ35.Items.AddRange(New Object() {"左对齐", "右对齐", "居中对齐"})
        Me.TJ35.Location = New System.Drawing.Point(267, 133)
        Me.TJ35.Name = "TJ35"
        Me.TJ35.Size = New System.Drawing.Size(86, 20)
        Me.TJ35.TabIndex = 216
        '
        'TJ42
        '
        Me.TJ42.AutoSize = True
        Me.TJ42.Location = New System.Drawing.Point(499, 134)
        Me.TJ42.Name = "TJ42"
        Me.TJ42.Size = New System.Drawing.Size(96, 16)
        Me.TJ42.TabIndex = 215
        Me.TJ42.Text = "显示照片名称"
        Me.TJ42.UseVisualStyleBackColor = True
        '
        'TJ45
        '
        Me.TJ45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TJ45.FormattingEnabled = True
        Me.TJ45.Items.AddRange(New Object() {"按比例显示", "固定尺寸", "原始图片裁切", "原始图片居中裁切"})
        Me.TJ45.Location = New System.Drawing.Point(515, 163)
        Me.TJ45.Name = "TJ45"
        Me.TJ45.Size = New System.Drawing.Size(120, 20)
        Me.TJ45.TabIndex = 214
        '
        'TJ44
        '
        Me.TJ44.Location = New System.Drawing.Point(454, 164)
        Me.TJ44.Name = "TJ44"
        Me.TJ44.Size = New System.Drawing.Size(42, 21)
        Me.TJ44.TabIndex = 213
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(386, 168)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 12)
        Me.Label42.TabIndex = 212
        Me.Label42.Text = "图片高度："
        '
        'TJ43
        '
        Me.TJ43.Location = New System.Drawing.Point(333, 164)
        Me.TJ43.Name = "TJ43"
        Me.TJ43.Size = New System.Drawing.Size(42, 21)
        Me.TJ43.TabIndex = 211
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(265, 168)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 210
        Me.Label41.Text = "图片宽度："
        '
        'TJ0
        '
        Me.TJ0.Location = New System.Drawing.Point(602, 23)
        Me.TJ0.Name = "TJ0"
        Me.TJ0.Size = New System.Drawing.Size(42, 21)
        Me.TJ0.TabIndex = 209
        Me.TJ0.Visible = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(567, 26)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 208
        Me.Label108.Text = "ID："
        Me.Label108.Visible = False
        '
        'TJ12
        '
        Me.TJ12.AutoSize = True
        Me.TJ12.Location = New System.Drawing.Point(14, 42)
        Me.TJ12.Name = "TJ12"
        Me.TJ12.Size = New System.Drawing.Size(48, 16)
        Me.TJ12.TabIndex = 207
        Me.TJ12.Text = "显示"
        Me.TJ12.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(64, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "分类名称："
        '
        'TJ1
        '
        Me.TJ1.BackColor = System.Drawing.Color.LightYellow
        Me.TJ1.Location = New System.Drawing.Point(131, 36)
        Me.TJ1.Name = "TJ1"
        Me.TJ1.Size = New System.Drawing.Size(136, 21)
        Me.TJ1.TabIndex = 142
        Me.ToolTip1.SetToolTip(Me.TJ1, "设置奖项名称字体")
        '
        'TJ13
        '
        Me.TJ13.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ13.Image = CType(resources.GetObject("TJ13.Image"), System.Drawing.Image)
        Me.TJ13.Location = New System.Drawing.Point(273, 33)
        Me.TJ13.Name = "TJ13"
        Me.TJ13.Size = New System.Drawing.Size(25, 25)
        Me.TJ13.TabIndex = 177
        Me.ToolTip1.SetToolTip(Me.TJ13, "设置当前分类名称的字体")
        Me.TJ13.UseVisualStyleBackColor = True
        '
        'TJ22
        '
        Me.TJ22.Location = New System.Drawing.Point(111, 134)
        Me.TJ22.Name = "TJ22"
        Me.TJ22.Size = New System.Drawing.Size(42, 21)
        Me.TJ22.TabIndex = 197
        '
        'TJ15
        '
        Me.TJ15.Location = New System.Drawing.Point(456, 36)
        Me.TJ15.Name = "TJ15"
        Me.TJ15.Size = New System.Drawing.Size(42, 21)
        Me.TJ15.TabIndex = 181
        Me.TJ15.Visible = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(158, 139)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(53, 12)
        Me.Label93.TabIndex = 198
        Me.Label93.Text = "左间距："
        '
        'LJ15
        '
        Me.LJ15.AutoSize = True
        Me.LJ15.Location = New System.Drawing.Point(409, 42)
        Me.LJ15.Name = "LJ15"
        Me.LJ15.Size = New System.Drawing.Size(41, 12)
        Me.LJ15.TabIndex = 180
        Me.LJ15.Text = "左距："
        Me.LJ15.Visible = False
        '
        'TJ23
        '
        Me.TJ23.Location = New System.Drawing.Point(211, 134)
        Me.TJ23.Name = "TJ23"
        Me.TJ23.Size = New System.Drawing.Size(42, 21)
        Me.TJ23.TabIndex = 199
        '
        'TJ14
        '
        Me.TJ14.Location = New System.Drawing.Point(353, 36)
        Me.TJ14.Name = "TJ14"
        Me.TJ14.Size = New System.Drawing.Size(42, 21)
        Me.TJ14.TabIndex = 179
        Me.TJ14.Visible = False
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(12, 139)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(101, 12)
        Me.Label94.TabIndex = 195
        Me.Label94.Text = "中号名单上间距："
        '
        'LJ14
        '
        Me.LJ14.AutoSize = True
        Me.LJ14.Location = New System.Drawing.Point(313, 42)
        Me.LJ14.Name = "LJ14"
        Me.LJ14.Size = New System.Drawing.Size(41, 12)
        Me.LJ14.TabIndex = 178
        Me.LJ14.Text = "上距："
        Me.LJ14.Visible = False
        '
        'LJ16
        '
        Me.LJ16.AutoSize = True
        Me.LJ16.Location = New System.Drawing.Point(108, 72)
        Me.LJ16.Name = "LJ16"
        Me.LJ16.Size = New System.Drawing.Size(29, 12)
        Me.LJ16.TabIndex = 191
        Me.LJ16.Text = "上距"
        Me.LJ16.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(101, 12)
        Me.Label15.TabIndex = 182
        Me.Label15.Text = "该分类中号数量："
        Me.ToolTip1.SetToolTip(Me.Label15, "设置该分类中号的数量")
        '
        'TJ16
        '
        Me.TJ16.Location = New System.Drawing.Point(143, 68)
        Me.TJ16.Name = "TJ16"
        Me.TJ16.Size = New System.Drawing.Size(42, 21)
        Me.TJ16.TabIndex = 192
        Me.TJ16.Visible = False
        '
        'TJ18
        '
        Me.TJ18.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ18.Location = New System.Drawing.Point(119, 102)
        Me.TJ18.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ18.Name = "TJ18"
        Me.TJ18.Size = New System.Drawing.Size(45, 21)
        Me.TJ18.TabIndex = 183
        '
        'LJ17
        '
        Me.LJ17.AutoSize = True
        Me.LJ17.Location = New System.Drawing.Point(191, 72)
        Me.LJ17.Name = "LJ17"
        Me.LJ17.Size = New System.Drawing.Size(29, 12)
        Me.LJ17.TabIndex = 193
        Me.LJ17.Text = "左距"
        Me.LJ17.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(179, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 184
        Me.Label16.Text = "一次摇取数："
        Me.ToolTip1.SetToolTip(Me.Label16, "设置该分类每次摇屏幕显示的数量")
        '
        'TJ17
        '
        Me.TJ17.Location = New System.Drawing.Point(226, 68)
        Me.TJ17.Name = "TJ17"
        Me.TJ17.Size = New System.Drawing.Size(42, 21)
        Me.TJ17.TabIndex = 194
        Me.TJ17.Visible = False
        '
        'TJ19
        '
        Me.TJ19.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ19.Location = New System.Drawing.Point(257, 102)
        Me.TJ19.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ19.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TJ19.Name = "TJ19"
        Me.TJ19.Size = New System.Drawing.Size(45, 21)
        Me.TJ19.TabIndex = 185
        Me.TJ19.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 12)
        Me.Label19.TabIndex = 190
        Me.Label19.Text = "中号名单位置："
        Me.Label19.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(310, 107)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 186
        Me.Label17.Text = "显示列数："
        Me.ToolTip1.SetToolTip(Me.Label17, "设置该奖项每次抽屏幕显示列数")
        '
        'TJ21
        '
        Me.TJ21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TJ21.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ21.Image = CType(resources.GetObject("TJ21.Image"), System.Drawing.Image)
        Me.TJ21.Location = New System.Drawing.Point(455, 130)
        Me.TJ21.Name = "TJ21"
        Me.TJ21.Size = New System.Drawing.Size(25, 25)
        Me.TJ21.TabIndex = 189
        Me.ToolTip1.SetToolTip(Me.TJ21, "设置当前分类中号名单的字体")
        Me.TJ21.UseVisualStyleBackColor = True
        '
        'TJ20
        '
        Me.TJ20.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ20.Location = New System.Drawing.Point(381, 102)
        Me.TJ20.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ20.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TJ20.Name = "TJ20"
        Me.TJ20.Size = New System.Drawing.Size(45, 21)
        Me.TJ20.TabIndex = 187
        Me.TJ20.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(367, 139)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 12)
        Me.Label18.TabIndex = 188
        Me.Label18.Text = "中号名单字体："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label109)
        Me.GroupBox2.Controls.Add(Me.Button14)
        Me.GroupBox2.Controls.Add(Me.TJ24)
        Me.GroupBox2.Controls.Add(Me.Label106)
        Me.GroupBox2.Controls.Add(Me.Label95)
        Me.GroupBox2.Controls.Add(Me.TJ38)
        Me.GroupBox2.Controls.Add(Me.TJ25)
        Me.GroupBox2.Controls.Add(Me.Label107)
        Me.GroupBox2.Controls.Add(Me.TJ26)
        Me.GroupBox2.Controls.Add(Me.TJ39)
        Me.GroupBox2.Controls.Add(Me.TJ28)
        Me.GroupBox2.Controls.Add(Me.LJ40)
        Me.GroupBox2.Controls.Add(Me.LJ28)
        Me.GroupBox2.Controls.Add(Me.TJ36)
        Me.GroupBox2.Controls.Add(Me.TJ27)
        Me.GroupBox2.Controls.Add(Me.TJ40)
        Me.GroupBox2.Controls.Add(Me.LJ27)
        Me.GroupBox2.Controls.Add(Me.LJ41)
        Me.GroupBox2.Controls.Add(Me.TJ41)
        Me.GroupBox2.Location = New System.Drawing.Point(222, 229)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(692, 113)
        Me.GroupBox2.TabIndex = 234
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "提示设置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(306, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 24)
        Me.Label1.TabIndex = 236
        Me.Label1.Text = "（左距留空为居中，单位：像素）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（字母""r""为右对齐）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label1.Visible = False
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(488, 19)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(185, 24)
        Me.Label109.TabIndex = 235
        Me.Label109.Text = "（左距留空为居中，单位：像素）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（字母""r""为右对齐）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label109.Visible = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.SystemColors.Control
        Me.Button14.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.Location = New System.Drawing.Point(59, 55)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(61, 47)
        Me.Button14.TabIndex = 234
        Me.Button14.Text = "提示图片"
        Me.ToolTip1.SetToolTip(Me.Button14, "设置当前分类提示的图片")
        Me.Button14.UseVisualStyleBackColor = False
        '
        'TJ24
        '
        Me.TJ24.AutoSize = True
        Me.TJ24.Location = New System.Drawing.Point(11, 20)
        Me.TJ24.Name = "TJ24"
        Me.TJ24.Size = New System.Drawing.Size(48, 16)
        Me.TJ24.TabIndex = 209
        Me.TJ24.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.TJ24, "勾选显示奖品名称")
        Me.TJ24.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(218, 62)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(41, 12)
        Me.Label106.TabIndex = 230
        Me.Label106.Text = "高度："
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(65, 22)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(65, 12)
        Me.Label95.TabIndex = 200
        Me.Label95.Text = "提示说明："
        '
        'TJ38
        '
        Me.TJ38.Location = New System.Drawing.Point(167, 57)
        Me.TJ38.Name = "TJ38"
        Me.TJ38.Size = New System.Drawing.Size(42, 21)
        Me.TJ38.TabIndex = 231
        '
        'TJ25
        '
        Me.TJ25.Location = New System.Drawing.Point(132, 16)
        Me.TJ25.Name = "TJ25"
        Me.TJ25.Size = New System.Drawing.Size(136, 21)
        Me.TJ25.TabIndex = 201
        Me.ToolTip1.SetToolTip(Me.TJ25, "设置奖项名称字体")
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(131, 62)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(41, 12)
        Me.Label107.TabIndex = 232
        Me.Label107.Text = "宽度："
        '
        'TJ26
        '
        Me.TJ26.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ26.Image = CType(resources.GetObject("TJ26.Image"), System.Drawing.Image)
        Me.TJ26.Location = New System.Drawing.Point(274, 13)
        Me.TJ26.Name = "TJ26"
        Me.TJ26.Size = New System.Drawing.Size(25, 25)
        Me.TJ26.TabIndex = 202
        Me.ToolTip1.SetToolTip(Me.TJ26, "设置当前分类提示名称的字体")
        Me.TJ26.UseVisualStyleBackColor = True
        '
        'TJ39
        '
        Me.TJ39.Location = New System.Drawing.Point(259, 57)
        Me.TJ39.Name = "TJ39"
        Me.TJ39.Size = New System.Drawing.Size(42, 21)
        Me.TJ39.TabIndex = 233
        '
        'TJ28
        '
        Me.TJ28.Location = New System.Drawing.Point(445, 16)
        Me.TJ28.Name = "TJ28"
        Me.TJ28.Size = New System.Drawing.Size(42, 21)
        Me.TJ28.TabIndex = 206
        Me.ToolTip1.SetToolTip(Me.TJ28, "（左距留空为居中，单位：像素）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "字母""r""为右对齐")
        Me.TJ28.Visible = False
        '
        'LJ40
        '
        Me.LJ40.AutoSize = True
        Me.LJ40.Location = New System.Drawing.Point(127, 86)
        Me.LJ40.Name = "LJ40"
        Me.LJ40.Size = New System.Drawing.Size(41, 12)
        Me.LJ40.TabIndex = 229
        Me.LJ40.Text = "上距："
        Me.LJ40.Visible = False
        '
        'LJ28
        '
        Me.LJ28.AutoSize = True
        Me.LJ28.Location = New System.Drawing.Point(402, 22)
        Me.LJ28.Name = "LJ28"
        Me.LJ28.Size = New System.Drawing.Size(41, 12)
        Me.LJ28.TabIndex = 205
        Me.LJ28.Text = "左距："
        Me.LJ28.Visible = False
        '
        'TJ36
        '
        Me.TJ36.AutoSize = True
        Me.TJ36.Location = New System.Drawing.Point(11, 59)
        Me.TJ36.Name = "TJ36"
        Me.TJ36.Size = New System.Drawing.Size(48, 16)
        Me.TJ36.TabIndex = 228
        Me.TJ36.Text = "显示"
        Me.ToolTip1.SetToolTip(Me.TJ36, "勾选显示奖品图片")
        Me.TJ36.UseVisualStyleBackColor = True
        '
        'TJ27
        '
        Me.TJ27.Location = New System.Drawing.Point(346, 16)
        Me.TJ27.Name = "TJ27"
        Me.TJ27.Size = New System.Drawing.Size(42, 21)
        Me.TJ27.TabIndex = 204
        Me.TJ27.Visible = False
        '
        'TJ40
        '
        Me.TJ40.Location = New System.Drawing.Point(168, 83)
        Me.TJ40.Name = "TJ40"
        Me.TJ40.Size = New System.Drawing.Size(42, 21)
        Me.TJ40.TabIndex = 225
        Me.TJ40.Visible = False
        '
        'LJ27
        '
        Me.LJ27.AutoSize = True
        Me.LJ27.Location = New System.Drawing.Point(306, 22)
        Me.LJ27.Name = "LJ27"
        Me.LJ27.Size = New System.Drawing.Size(41, 12)
        Me.LJ27.TabIndex = 203
        Me.LJ27.Text = "上距："
        Me.LJ27.Visible = False
        '
        'LJ41
        '
        Me.LJ41.AutoSize = True
        Me.LJ41.Location = New System.Drawing.Point(218, 86)
        Me.LJ41.Name = "LJ41"
        Me.LJ41.Size = New System.Drawing.Size(41, 12)
        Me.LJ41.TabIndex = 226
        Me.LJ41.Text = "左距："
        Me.LJ41.Visible = False
        '
        'TJ41
        '
        Me.TJ41.Location = New System.Drawing.Point(259, 83)
        Me.TJ41.Name = "TJ41"
        Me.TJ41.Size = New System.Drawing.Size(42, 21)
        Me.TJ41.TabIndex = 227
        Me.ToolTip1.SetToolTip(Me.TJ41, "（左距留空为居中，单位：像素）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "字母""r""为右对齐")
        Me.TJ41.Visible = False
        '
        'DbDataSet
        '
        Me.DbDataSet.DataSetName = "dbDataSet"
        Me.DbDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'JiangxiangBindingSource
        '
        Me.JiangxiangBindingSource.DataMember = "jiangxiang"
        Me.JiangxiangBindingSource.DataSource = Me.DbDataSet
        '
        'JiangxiangTableAdapter
        '
        Me.JiangxiangTableAdapter.ClearBeforeFill = True
        '
        'GJSetBox1
        '
        Me.GJSetBox1.AutoSize = True
        Me.GJSetBox1.BackColor = System.Drawing.Color.Transparent
        Me.GJSetBox1.Location = New System.Drawing.Point(194, 55)
        Me.GJSetBox1.Name = "GJSetBox1"
        Me.GJSetBox1.Size = New System.Drawing.Size(96, 16)
        Me.GJSetBox1.TabIndex = 307
        Me.GJSetBox1.Text = "显示高级设置"
        Me.ToolTip1.SetToolTip(Me.GJSetBox1, "勾选后可以显示更多参数设置")
        Me.GJSetBox1.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(466, 58)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "抽奖状态："
        Me.Label37.Visible = False
        '
        'LZhuangTai
        '
        Me.LZhuangTai.AutoSize = True
        Me.LZhuangTai.Location = New System.Drawing.Point(532, 58)
        Me.LZhuangTai.Name = "LZhuangTai"
        Me.LZhuangTai.Size = New System.Drawing.Size(0, 12)
        Me.LZhuangTai.TabIndex = 138
        Me.LZhuangTai.Visible = False
        '
        'T119a
        '
        Me.T119a.AutoSize = True
        Me.T119a.BackColor = System.Drawing.Color.Transparent
        Me.T119a.Location = New System.Drawing.Point(22, 55)
        Me.T119a.Name = "T119a"
        Me.T119a.Size = New System.Drawing.Size(71, 16)
        Me.T119a.TabIndex = 139
        Me.T119a.TabStop = True
        Me.T119a.Text = "文字摇号"
        Me.T119a.UseVisualStyleBackColor = False
        '
        'T119b
        '
        Me.T119b.AutoSize = True
        Me.T119b.BackColor = System.Drawing.Color.Transparent
        Me.T119b.Location = New System.Drawing.Point(104, 55)
        Me.T119b.Name = "T119b"
        Me.T119b.Size = New System.Drawing.Size(71, 16)
        Me.T119b.TabIndex = 140
        Me.T119b.TabStop = True
        Me.T119b.Text = "图片摇号"
        Me.T119b.UseVisualStyleBackColor = False
        Me.T119b.Visible = False
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label117.Location = New System.Drawing.Point(756, 54)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(185, 12)
        Me.Label117.TabIndex = 142
        Me.Label117.Text = "注：在摇号界面可以直接拖拽排版"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label120.ForeColor = System.Drawing.Color.White
        Me.Label120.Location = New System.Drawing.Point(816, 8)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(53, 12)
        Me.Label120.TabIndex = 147
        Me.Label120.Text = "使用帮助"
        '
        'ZuiXiaoHua
        '
        Me.ZuiXiaoHua.BackColor = System.Drawing.Color.Transparent
        Me.ZuiXiaoHua.BackgroundImage = CType(resources.GetObject("ZuiXiaoHua.BackgroundImage"), System.Drawing.Image)
        Me.ZuiXiaoHua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZuiXiaoHua.Location = New System.Drawing.Point(885, 0)
        Me.ZuiXiaoHua.Name = "ZuiXiaoHua"
        Me.ZuiXiaoHua.Size = New System.Drawing.Size(30, 25)
        Me.ZuiXiaoHua.TabIndex = 146
        '
        'GuanBi
        '
        Me.GuanBi.BackColor = System.Drawing.Color.Transparent
        Me.GuanBi.BackgroundImage = CType(resources.GetObject("GuanBi.BackgroundImage"), System.Drawing.Image)
        Me.GuanBi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GuanBi.Location = New System.Drawing.Point(915, 0)
        Me.GuanBi.Name = "GuanBi"
        Me.GuanBi.Size = New System.Drawing.Size(30, 25)
        Me.GuanBi.TabIndex = 145
        '
        'Pico
        '
        Me.Pico.BackColor = System.Drawing.Color.Transparent
        Me.Pico.BackgroundImage = CType(resources.GetObject("Pico.BackgroundImage"), System.Drawing.Image)
        Me.Pico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pico.Location = New System.Drawing.Point(12, 12)
        Me.Pico.Name = "Pico"
        Me.Pico.Size = New System.Drawing.Size(16, 16)
        Me.Pico.TabIndex = 144
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.ForeColor = System.Drawing.Color.White
        Me.Label121.Location = New System.Drawing.Point(29, 13)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(53, 12)
        Me.Label121.TabIndex = 143
        Me.Label121.Text = "摇号设置"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label122.ForeColor = System.Drawing.Color.White
        Me.Label122.Location = New System.Drawing.Point(753, 8)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(53, 12)
        Me.Label122.TabIndex = 148
        Me.Label122.Text = "设置密码"
        '
        'B161
        '
        Me.B161.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B161.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B161.Image = CType(resources.GetObject("B161.Image"), System.Drawing.Image)
        Me.B161.Location = New System.Drawing.Point(747, 143)
        Me.B161.Name = "B161"
        Me.B161.Size = New System.Drawing.Size(25, 25)
        Me.B161.TabIndex = 312
        Me.ToolTip1.SetToolTip(Me.B161, "设置打印结果内容字体")
        Me.B161.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(960, 700)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GJSetBox1)
        Me.Controls.Add(Me.Label122)
        Me.Controls.Add(Me.Label120)
        Me.Controls.Add(Me.ZuiXiaoHua)
        Me.Controls.Add(Me.GuanBi)
        Me.Controls.Add(Me.Pico)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.Label117)
        Me.Controls.Add(Me.T119b)
        Me.Controls.Add(Me.T119a)
        Me.Controls.Add(Me.LZhuangTai)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "抽奖设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.T15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T102, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.T52, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TJ19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TJ20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JiangxiangBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

    Friend WithEvents TJ15 As System.Windows.Forms.TextBox
    Friend WithEvents TJ13 As System.Windows.Forms.Button
    Friend WithEvents TJ1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TJ24 As System.Windows.Forms.CheckBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents TJ38 As System.Windows.Forms.TextBox
    Friend WithEvents TJ25 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents TJ26 As System.Windows.Forms.Button
    Friend WithEvents TJ39 As System.Windows.Forms.TextBox
    Friend WithEvents TJ28 As System.Windows.Forms.TextBox
    Friend WithEvents LJ40 As System.Windows.Forms.Label
    Friend WithEvents LJ28 As System.Windows.Forms.Label
    Friend WithEvents TJ36 As System.Windows.Forms.CheckBox
    Friend WithEvents TJ27 As System.Windows.Forms.TextBox
    Friend WithEvents TJ40 As System.Windows.Forms.TextBox
    Friend WithEvents LJ27 As System.Windows.Forms.Label
    Friend WithEvents LJ41 As System.Windows.Forms.Label
    Friend WithEvents TJ41 As System.Windows.Forms.TextBox
    Friend WithEvents TJ12 As System.Windows.Forms.CheckBox
    Friend WithEvents TJ22 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents TJ23 As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents LJ16 As System.Windows.Forms.Label
    Friend WithEvents TJ16 As System.Windows.Forms.TextBox
    Friend WithEvents LJ17 As System.Windows.Forms.Label
    Friend WithEvents TJ17 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TJ21 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TJ20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TJ19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TJ0 As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents AxShockwaveFlash1 As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents T15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents T102 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T83 As System.Windows.Forms.Button
    Friend WithEvents T77 As System.Windows.Forms.Button
    Friend WithEvents T52 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents T67 As System.Windows.Forms.TextBox
    Friend WithEvents T72 As System.Windows.Forms.Button
    Friend WithEvents L68 As System.Windows.Forms.Label
    Friend WithEvents T68 As System.Windows.Forms.TextBox
    Friend WithEvents L69 As System.Windows.Forms.Label
    Friend WithEvents T69 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents T9 As System.Windows.Forms.TextBox
    Friend WithEvents T10 As System.Windows.Forms.Button
    Friend WithEvents L11 As System.Windows.Forms.Label
    Friend WithEvents T11 As System.Windows.Forms.TextBox
    Friend WithEvents L12 As System.Windows.Forms.Label
    Friend WithEvents T12 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T45 As System.Windows.Forms.TextBox
    Friend WithEvents T32 As System.Windows.Forms.Button
    Friend WithEvents L33 As System.Windows.Forms.Label
    Friend WithEvents T33 As System.Windows.Forms.TextBox
    Friend WithEvents L27 As System.Windows.Forms.Label
    Friend WithEvents T27 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents T50 As System.Windows.Forms.TextBox
    Friend WithEvents T51 As System.Windows.Forms.Button
    Friend WithEvents L70 As System.Windows.Forms.Label
    Friend WithEvents T70 As System.Windows.Forms.TextBox
    Friend WithEvents L71 As System.Windows.Forms.Label
    Friend WithEvents T71 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LZhuangTai As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents T100 As System.Windows.Forms.ComboBox
    Friend WithEvents T103 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents T119a As System.Windows.Forms.RadioButton
    Friend WithEvents T119b As System.Windows.Forms.RadioButton
    Friend WithEvents TJ42 As System.Windows.Forms.CheckBox
    Friend WithEvents TJ45 As System.Windows.Forms.ComboBox
    Friend WithEvents TJ44 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TJ43 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents T109 As System.Windows.Forms.TextBox
    Friend WithEvents T110 As System.Windows.Forms.Button
    Friend WithEvents L111 As System.Windows.Forms.Label
    Friend WithEvents T111 As System.Windows.Forms.TextBox
    Friend WithEvents L112 As System.Windows.Forms.Label
    Friend WithEvents T112 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents T113 As System.Windows.Forms.TextBox
    Friend WithEvents T114 As System.Windows.Forms.Button
    Friend WithEvents L115 As System.Windows.Forms.Label
    Friend WithEvents T115 As System.Windows.Forms.TextBox
    Friend WithEvents L116 As System.Windows.Forms.Label
    Friend WithEvents T116 As System.Windows.Forms.TextBox
    Friend WithEvents T107 As System.Windows.Forms.ComboBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents T105 As System.Windows.Forms.CheckBox
    Friend WithEvents T117 As System.Windows.Forms.CheckBox
    Friend WithEvents T118 As System.Windows.Forms.CheckBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents TJ35 As System.Windows.Forms.ComboBox
    Friend WithEvents T94 As System.Windows.Forms.CheckBox
    Friend WithEvents T93 As System.Windows.Forms.CheckBox
    Friend WithEvents T127 As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents T129 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents T130 As System.Windows.Forms.TextBox
    Friend WithEvents L131 As System.Windows.Forms.Label
    Friend WithEvents T131 As System.Windows.Forms.TextBox
    Friend WithEvents L132 As System.Windows.Forms.Label
    Friend WithEvents T132 As System.Windows.Forms.TextBox
    Friend WithEvents T133 As System.Windows.Forms.CheckBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents T135 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents T136 As System.Windows.Forms.TextBox
    Friend WithEvents L137 As System.Windows.Forms.Label
    Friend WithEvents T137 As System.Windows.Forms.TextBox
    Friend WithEvents L138 As System.Windows.Forms.Label
    Friend WithEvents T138 As System.Windows.Forms.TextBox
    Friend WithEvents T141 As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents T43 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents T42 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents T13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents T16 As System.Windows.Forms.ComboBox
    Friend WithEvents B4 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents T20 As System.Windows.Forms.TextBox
    Friend WithEvents L23 As System.Windows.Forms.Label
    Friend WithEvents L24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents L28 As System.Windows.Forms.Label
    Friend WithEvents L29 As System.Windows.Forms.Label
    Friend WithEvents T22 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents T101 As System.Windows.Forms.TextBox
    Friend WithEvents T76 As System.Windows.Forms.CheckBox
    Friend WithEvents T82 As System.Windows.Forms.CheckBox
    Friend WithEvents L86 As System.Windows.Forms.Label
    Friend WithEvents T86 As System.Windows.Forms.TextBox
    Friend WithEvents L87 As System.Windows.Forms.Label
    Friend WithEvents T87 As System.Windows.Forms.TextBox
    Friend WithEvents L80 As System.Windows.Forms.Label
    Friend WithEvents T80 As System.Windows.Forms.TextBox
    Friend WithEvents L81 As System.Windows.Forms.Label
    Friend WithEvents T81 As System.Windows.Forms.TextBox
    Friend WithEvents T79 As System.Windows.Forms.TextBox
    Friend WithEvents L79 As System.Windows.Forms.Label
    Friend WithEvents T78 As System.Windows.Forms.TextBox
    Friend WithEvents L78 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents T98 As System.Windows.Forms.ComboBox
    Friend WithEvents L65 As System.Windows.Forms.Label
    Friend WithEvents T65 As System.Windows.Forms.TextBox
    Friend WithEvents L66 As System.Windows.Forms.Label
    Friend WithEvents T66 As System.Windows.Forms.TextBox
    Friend WithEvents T64 As System.Windows.Forms.Button
    Friend WithEvents T63 As System.Windows.Forms.CheckBox
    Friend WithEvents L55 As System.Windows.Forms.Label
    Friend WithEvents T55 As System.Windows.Forms.TextBox
    Friend WithEvents L56 As System.Windows.Forms.Label
    Friend WithEvents T56 As System.Windows.Forms.TextBox
    Friend WithEvents T54 As System.Windows.Forms.TextBox
    Friend WithEvents L54 As System.Windows.Forms.Label
    Friend WithEvents T53 As System.Windows.Forms.TextBox
    Friend WithEvents L53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents T48 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents T47 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents T46 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LJ15 As System.Windows.Forms.Label
    Friend WithEvents LJ14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DbDataSet As valviza.dbDataSet
    Friend WithEvents JiangxiangBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents JiangxiangTableAdapter As valviza.dbDataSetTableAdapters.jiangxiangTableAdapter
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents T142 As System.Windows.Forms.CheckBox
    Friend WithEvents T143 As System.Windows.Forms.CheckBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents T144 As System.Windows.Forms.ComboBox
    Friend WithEvents T147 As System.Windows.Forms.CheckBox
    Friend WithEvents T146 As System.Windows.Forms.CheckBox
    Friend WithEvents T149 As System.Windows.Forms.CheckBox
    Friend WithEvents T148 As System.Windows.Forms.CheckBox
    Friend WithEvents T153 As System.Windows.Forms.CheckBox
    Friend WithEvents T152 As System.Windows.Forms.CheckBox
    Friend WithEvents T151 As System.Windows.Forms.CheckBox
    Friend WithEvents T150 As System.Windows.Forms.CheckBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents CTB As System.Windows.Forms.CheckBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents ZuiXiaoHua As System.Windows.Forms.Panel
    Friend WithEvents GuanBi As System.Windows.Forms.Panel
    Friend WithEvents Pico As System.Windows.Forms.Panel
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents GJSetBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pb As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Panel
    Friend WithEvents btnDown As System.Windows.Forms.Panel
    Friend WithEvents btnUp As System.Windows.Forms.Panel
    Friend WithEvents btnMove As System.Windows.Forms.Panel
    Friend WithEvents T121 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents T123 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents T124 As System.Windows.Forms.TextBox
    Friend WithEvents L125 As System.Windows.Forms.Label
    Friend WithEvents T125 As System.Windows.Forms.TextBox
    Friend WithEvents L126 As System.Windows.Forms.Label
    Friend WithEvents T126 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents T57 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents L59 As System.Windows.Forms.Label
    Friend WithEvents T59 As System.Windows.Forms.TextBox
    Friend WithEvents L60 As System.Windows.Forms.Label
    Friend WithEvents T60 As System.Windows.Forms.TextBox
    Friend WithEvents L61 As System.Windows.Forms.Label
    Friend WithEvents T61 As System.Windows.Forms.TextBox
    Friend WithEvents L62 As System.Windows.Forms.Label
    Friend WithEvents T62 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents T7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents T145 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TJ33 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T158 As System.Windows.Forms.TextBox
    Friend WithEvents T159 As System.Windows.Forms.CheckBox
    Friend WithEvents B161 As System.Windows.Forms.Button
End Class
