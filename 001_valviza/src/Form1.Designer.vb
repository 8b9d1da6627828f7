<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.P1 = New System.Windows.Forms.PictureBox
        Me.BKey = New System.Windows.Forms.Button
        Me.TCDKey = New System.Windows.Forms.TextBox
        Me.LCDKey = New System.Windows.Forms.Label
        Me.LKey = New System.Windows.Forms.Label
        Me.TKey = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pico = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.ZuiXiaoHua = New System.Windows.Forms.Panel
        Me.GuanBi = New System.Windows.Forms.Panel
        Me.Pa = New System.Windows.Forms.Panel
        Me.Pb = New System.Windows.Forms.Panel
        Me.Pc = New System.Windows.Forms.Panel
        Me.Pd = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.T105 = New System.Windows.Forms.CheckBox
        Me.LYiChouWanJiang = New System.Windows.Forms.Label
        Me.LWenOrImgStr = New System.Windows.Forms.Label
        Me.LChouJiangQiShu = New System.Windows.Forms.Label
        Me.La = New System.Windows.Forms.Label
        Me.Lb = New System.Windows.Forms.Label
        Me.Lc = New System.Windows.Forms.Label
        Me.Ld = New System.Windows.Forms.Label
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(645, 15)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(90, 90)
        Me.P1.TabIndex = 26
        Me.P1.TabStop = False
        '
        'BKey
        '
        Me.BKey.Location = New System.Drawing.Point(510, 122)
        Me.BKey.Name = "BKey"
        Me.BKey.Size = New System.Drawing.Size(129, 37)
        Me.BKey.TabIndex = 24
        Me.BKey.Text = "注册"
        Me.BKey.UseVisualStyleBackColor = True
        '
        'TCDKey
        '
        Me.TCDKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TCDKey.Location = New System.Drawing.Point(148, 63)
        Me.TCDKey.Name = "TCDKey"
        Me.TCDKey.Size = New System.Drawing.Size(491, 41)
        Me.TCDKey.TabIndex = 23
        '
        'LCDKey
        '
        Me.LCDKey.AutoSize = True
        Me.LCDKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LCDKey.Location = New System.Drawing.Point(13, 75)
        Me.LCDKey.Name = "LCDKey"
        Me.LCDKey.Size = New System.Drawing.Size(129, 29)
        Me.LCDKey.TabIndex = 22
        Me.LCDKey.Text = "序列号："
        '
        'LKey
        '
        Me.LKey.AutoSize = True
        Me.LKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LKey.Location = New System.Drawing.Point(13, 27)
        Me.LKey.Name = "LKey"
        Me.LKey.Size = New System.Drawing.Size(129, 29)
        Me.LKey.TabIndex = 21
        Me.LKey.Text = "机器码："
        '
        'TKey
        '
        Me.TKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TKey.Location = New System.Drawing.Point(148, 15)
        Me.TKey.Name = "TKey"
        Me.TKey.Size = New System.Drawing.Size(491, 41)
        Me.TKey.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(12, 479)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "(默认密码：1)"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(61, 479)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(743, 72)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "注：在摇号界面可以直接拖拽排版" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按键盘【回车】键或【空格】空格键开启或停止摇号。    按【" & _
            "F1】显示摇号封面    按【F2】下一提示显示    按【Esc】键退出摇号界面" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按【F7】显示当前中号结果   按【F8】显示中号结果   " & _
            "按【F5】清空当前页面   按【F4】临时补号    按【F6】弃号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(379, 36)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabel1.TabIndex = 29
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "淘宝购买序列号"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(269, 36)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabel2.TabIndex = 30
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "官网购买序列号"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label6.Location = New System.Drawing.Point(679, 579)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "网站："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Location = New System.Drawing.Point(502, 579)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "网店："
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(724, 579)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(119, 12)
        Me.LinkLabel4.TabIndex = 41
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "www.lottery-soft.example"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(541, 579)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(125, 12)
        Me.LinkLabel3.TabIndex = 40
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "shop.lottery-soft.example"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(7, 579)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(431, 12)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "联系QQ：100000001  手机：13800000001、13800000002  固话：010-00000000"
        Me.ToolTip1.SetToolTip(Me.Label4, "联系QQ：100000001  手机：13800000001、13800000002  固话：010-00000000  手机号也是微信号")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(461, 12)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "【当前为全能摇号软件试用版，有30个号码的限制，试用满意后请购买正版序列号。】"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Location = New System.Drawing.Point(15, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 58)
        Me.Panel1.TabIndex = 45
        '
        'Timer1
        '
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.LKey)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.TKey)
        Me.Panel2.Controls.Add(Me.LCDKey)
        Me.Panel2.Controls.Add(Me.TCDKey)
        Me.Panel2.Controls.Add(Me.BKey)
        Me.Panel2.Controls.Add(Me.P1)
        Me.Panel2.Location = New System.Drawing.Point(32, 258)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(838, 209)
        Me.Panel2.TabIndex = 46
        Me.Panel2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Location = New System.Drawing.Point(796, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(30, 32)
        Me.Panel3.TabIndex = 55
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(849, 574)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 22)
        Me.Button3.TabIndex = 47
        Me.Button3.Text = "注册"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(336, 437)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "摇号启动屏幕"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(419, 434)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(124, 20)
        Me.ComboBox1.TabIndex = 49
        '
        'Pico
        '
        Me.Pico.BackColor = System.Drawing.Color.Transparent
        Me.Pico.BackgroundImage = CType(resources.GetObject("Pico.BackgroundImage"), System.Drawing.Image)
        Me.Pico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pico.Location = New System.Drawing.Point(9, 8)
        Me.Pico.Name = "Pico"
        Me.Pico.Size = New System.Drawing.Size(16, 16)
        Me.Pico.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.Pico, "norbenix5.0.1.7")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(26, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 12)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "norbenix5.0"
        Me.ToolTip1.SetToolTip(Me.Label8, "norbenix5.0.1.7")
        '
        'ZuiXiaoHua
        '
        Me.ZuiXiaoHua.BackColor = System.Drawing.Color.Transparent
        Me.ZuiXiaoHua.BackgroundImage = CType(resources.GetObject("ZuiXiaoHua.BackgroundImage"), System.Drawing.Image)
        Me.ZuiXiaoHua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZuiXiaoHua.Location = New System.Drawing.Point(828, 0)
        Me.ZuiXiaoHua.Name = "ZuiXiaoHua"
        Me.ZuiXiaoHua.Size = New System.Drawing.Size(30, 25)
        Me.ZuiXiaoHua.TabIndex = 55
        '
        'GuanBi
        '
        Me.GuanBi.BackColor = System.Drawing.Color.Transparent
        Me.GuanBi.BackgroundImage = CType(resources.GetObject("GuanBi.BackgroundImage"), System.Drawing.Image)
        Me.GuanBi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GuanBi.Location = New System.Drawing.Point(858, 0)
        Me.GuanBi.Name = "GuanBi"
        Me.GuanBi.Size = New System.Drawing.Size(30, 25)
        Me.GuanBi.TabIndex = 54
        '
        'Pa
        '
        Me.Pa.BackColor = System.Drawing.Color.Transparent
        Me.Pa.BackgroundImage = CType(resources.GetObject("Pa.BackgroundImage"), System.Drawing.Image)
        Me.Pa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pa.Location = New System.Drawing.Point(110, 270)
        Me.Pa.Name = "Pa"
        Me.Pa.Size = New System.Drawing.Size(112, 112)
        Me.Pa.TabIndex = 56
        '
        'Pb
        '
        Me.Pb.BackColor = System.Drawing.Color.Transparent
        Me.Pb.BackgroundImage = CType(resources.GetObject("Pb.BackgroundImage"), System.Drawing.Image)
        Me.Pb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pb.Location = New System.Drawing.Point(299, 270)
        Me.Pb.Name = "Pb"
        Me.Pb.Size = New System.Drawing.Size(112, 112)
        Me.Pb.TabIndex = 57
        '
        'Pc
        '
        Me.Pc.BackColor = System.Drawing.Color.Transparent
        Me.Pc.BackgroundImage = CType(resources.GetObject("Pc.BackgroundImage"), System.Drawing.Image)
        Me.Pc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pc.Location = New System.Drawing.Point(488, 270)
        Me.Pc.Name = "Pc"
        Me.Pc.Size = New System.Drawing.Size(112, 112)
        Me.Pc.TabIndex = 58
        '
        'Pd
        '
        Me.Pd.BackColor = System.Drawing.Color.Transparent
        Me.Pd.BackgroundImage = CType(resources.GetObject("Pd.BackgroundImage"), System.Drawing.Image)
        Me.Pd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pd.Location = New System.Drawing.Point(677, 270)
        Me.Pd.Name = "Pd"
        Me.Pd.Size = New System.Drawing.Size(112, 112)
        Me.Pd.TabIndex = 57
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(763, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "使用帮助"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(442, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "系统提示"
        '
        'T105
        '
        Me.T105.AutoSize = True
        Me.T105.Location = New System.Drawing.Point(693, 451)
        Me.T105.Name = "T105"
        Me.T105.Size = New System.Drawing.Size(132, 16)
        Me.T105.TabIndex = 252
        Me.T105.Text = "启动显示抽奖封面页"
        Me.T105.UseVisualStyleBackColor = True
        Me.T105.Visible = False
        '
        'LYiChouWanJiang
        '
        Me.LYiChouWanJiang.AutoSize = True
        Me.LYiChouWanJiang.Location = New System.Drawing.Point(26, 347)
        Me.LYiChouWanJiang.Name = "LYiChouWanJiang"
        Me.LYiChouWanJiang.Size = New System.Drawing.Size(11, 12)
        Me.LYiChouWanJiang.TabIndex = 255
        Me.LYiChouWanJiang.Text = "0"
        Me.LYiChouWanJiang.Visible = False
        '
        'LWenOrImgStr
        '
        Me.LWenOrImgStr.AutoSize = True
        Me.LWenOrImgStr.Location = New System.Drawing.Point(26, 326)
        Me.LWenOrImgStr.Name = "LWenOrImgStr"
        Me.LWenOrImgStr.Size = New System.Drawing.Size(0, 12)
        Me.LWenOrImgStr.TabIndex = 254
        Me.LWenOrImgStr.Visible = False
        '
        'LChouJiangQiShu
        '
        Me.LChouJiangQiShu.AutoSize = True
        Me.LChouJiangQiShu.Location = New System.Drawing.Point(26, 307)
        Me.LChouJiangQiShu.Name = "LChouJiangQiShu"
        Me.LChouJiangQiShu.Size = New System.Drawing.Size(0, 12)
        Me.LChouJiangQiShu.TabIndex = 253
        Me.LChouJiangQiShu.Visible = False
        '
        'La
        '
        Me.La.AutoSize = True
        Me.La.Cursor = System.Windows.Forms.Cursors.Hand
        Me.La.Location = New System.Drawing.Point(138, 395)
        Me.La.Name = "La"
        Me.La.Size = New System.Drawing.Size(53, 12)
        Me.La.TabIndex = 256
        Me.La.Text = "摇号设置"
        '
        'Lb
        '
        Me.Lb.AutoSize = True
        Me.Lb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lb.Location = New System.Drawing.Point(326, 395)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(53, 12)
        Me.Lb.TabIndex = 257
        Me.Lb.Text = "启动摇号"
        '
        'Lc
        '
        Me.Lc.AutoSize = True
        Me.Lc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lc.Location = New System.Drawing.Point(502, 395)
        Me.Lc.Name = "Lc"
        Me.Lc.Size = New System.Drawing.Size(77, 12)
        Me.Lc.TabIndex = 258
        Me.Lc.Text = "重新开始摇号"
        '
        'Ld
        '
        Me.Ld.AutoSize = True
        Me.Ld.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ld.Location = New System.Drawing.Point(691, 395)
        Me.Ld.Name = "Ld"
        Me.Ld.Size = New System.Drawing.Size(77, 12)
        Me.Ld.TabIndex = 259
        Me.Ld.Text = "查看摇号数据"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Ld)
        Me.Controls.Add(Me.Lc)
        Me.Controls.Add(Me.Lb)
        Me.Controls.Add(Me.La)
        Me.Controls.Add(Me.LYiChouWanJiang)
        Me.Controls.Add(Me.LWenOrImgStr)
        Me.Controls.Add(Me.LChouJiangQiShu)
        Me.Controls.Add(Me.T105)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Pd)
        Me.Controls.Add(Me.Pc)
        Me.Controls.Add(Me.Pb)
        Me.Controls.Add(Me.Pa)
        Me.Controls.Add(Me.ZuiXiaoHua)
        Me.Controls.Add(Me.GuanBi)
        Me.Controls.Add(Me.Pico)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "norbenix5.0"
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents BKey As System.Windows.Forms.Button
    Friend WithEvents TCDKey As System.Windows.Forms.TextBox
    Friend WithEvents LCDKey As System.Windows.Forms.Label
    Friend WithEvents LKey As System.Windows.Forms.Label
    Friend WithEvents TKey As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Pico As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ZuiXiaoHua As System.Windows.Forms.Panel
    Friend WithEvents GuanBi As System.Windows.Forms.Panel
    Friend WithEvents Pa As System.Windows.Forms.Panel
    Friend WithEvents Pb As System.Windows.Forms.Panel
    Friend WithEvents Pc As System.Windows.Forms.Panel
    Friend WithEvents Pd As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents T105 As System.Windows.Forms.CheckBox
    Friend WithEvents LYiChouWanJiang As System.Windows.Forms.Label
    Friend WithEvents LWenOrImgStr As System.Windows.Forms.Label
    Friend WithEvents LChouJiangQiShu As System.Windows.Forms.Label
    Friend WithEvents La As System.Windows.Forms.Label
    Friend WithEvents Lb As System.Windows.Forms.Label
    Friend WithEvents Lc As System.Windows.Forms.Label
    Friend WithEvents Ld As System.Windows.Forms.Label

End Class
