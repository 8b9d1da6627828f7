<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form3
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemMainAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.L20 = New System.Windows.Forms.Label()
        Me.L25 = New System.Windows.Forms.Label()
        Me.LJXName = New System.Windows.Forms.Label()
        Me.LJPName = New System.Windows.Forms.Label()
        Me.LJPImg = New System.Windows.Forms.Panel()
        Me.LZhuangTai = New System.Windows.Forms.Label()
        Me.PanelButton = New System.Windows.Forms.Panel()
        Me.PLogo = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LPaoMaDeng = New System.Windows.Forms.Label()
        Me.MRight = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TJ18 = New System.Windows.Forms.NumericUpDown()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.T146 = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFont, Me.ToolStripMenuItemCenter, Me.ToolStripMenuItemHide, Me.ToolStripMenuItemAuto, Me.ToolStripMenuItemMainAuto})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ToolStripMenuItemFont.Name = "ToolStripMenuItemFont"
        Me.ToolStripMenuItemFont.Text = "设置字体"
        Me.ToolStripMenuItemCenter.Name = "ToolStripMenuItemCenter"
        Me.ToolStripMenuItemCenter.Text = "居中"
        Me.ToolStripMenuItemHide.Name = "ToolStripMenuItemHide"
        Me.ToolStripMenuItemHide.Text = "隐藏"
        Me.ToolStripMenuItemAuto.Name = "ToolStripMenuItemAuto"
        Me.ToolStripMenuItemAuto.Text = "自动排版"
        Me.ToolStripMenuItemMainAuto.Name = "ToolStripMenuItemMainAuto"
        Me.ToolStripMenuItemMainAuto.Text = "主界面自动排版"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 600)
        '
        'L20
        '
        Me.L20.AutoSize = True
        Me.L20.BackColor = System.Drawing.Color.Transparent
        Me.L20.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L20.MinimumSize = New System.Drawing.Size(1, 1)
        Me.L20.Name = "L20"
        '
        'L25
        '
        Me.L25.AutoSize = True
        Me.L25.BackColor = System.Drawing.Color.Transparent
        Me.L25.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L25.MinimumSize = New System.Drawing.Size(1, 1)
        Me.L25.Name = "L25"
        '
        'LJXName
        '
        Me.LJXName.AutoSize = True
        Me.LJXName.BackColor = System.Drawing.Color.Transparent
        Me.LJXName.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJXName.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LJXName.Name = "LJXName"
        '
        'LJPName
        '
        Me.LJPName.AutoSize = True
        Me.LJPName.BackColor = System.Drawing.Color.Transparent
        Me.LJPName.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJPName.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LJPName.Name = "LJPName"
        '
        'LJPImg
        '
        Me.LJPImg.BackColor = System.Drawing.Color.Transparent
        Me.LJPImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LJPImg.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJPImg.Name = "LJPImg"
        Me.LJPImg.Size = New System.Drawing.Size(200, 200)
        '
        'LZhuangTai
        '
        Me.LZhuangTai.AutoSize = True
        Me.LZhuangTai.BackColor = System.Drawing.Color.Transparent
        Me.LZhuangTai.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LZhuangTai.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LZhuangTai.Name = "LZhuangTai"
        '
        'PanelButton
        '
        Me.PanelButton.BackColor = System.Drawing.Color.Orange
        Me.PanelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelButton.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PanelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(180, 50)
        '
        'PLogo
        '
        Me.PLogo.BackColor = System.Drawing.Color.Transparent
        Me.PLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PLogo.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PLogo.Name = "PLogo"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LPaoMaDeng)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 40)
        '
        'LPaoMaDeng
        '
        Me.LPaoMaDeng.AutoSize = True
        Me.LPaoMaDeng.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LPaoMaDeng.Name = "LPaoMaDeng"
        '
        'MRight
        '
        Me.MRight.AutoSize = True
        Me.MRight.BackColor = System.Drawing.Color.LightGray
        Me.MRight.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MRight.ForeColor = System.Drawing.Color.Red
        Me.MRight.Name = "MRight"
        Me.MRight.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.TJ18)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(360, 170)
        Me.Panel3.Visible = False
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(20, 30)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 20)
        Me.TJ18.Location = New System.Drawing.Point(240, 30)
        Me.TJ18.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ18.Name = "TJ18"
        Me.TJ18.Size = New System.Drawing.Size(90, 21)
        Me.TextBox1.Location = New System.Drawing.Point(20, 70)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(310, 21)
        Me.Button1.Location = New System.Drawing.Point(80, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "确定"
        Me.Button2.Location = New System.Drawing.Point(200, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "取消"
        Me.Panel5.BackColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(333, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 20)
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Panel14)
        Me.Panel6.Controls.Add(Me.ComboBox2)
        Me.Panel6.Controls.Add(Me.Panel15)
        Me.Panel6.Controls.Add(Me.NumericUpDown1)
        Me.Panel6.Controls.Add(Me.T146)
        Me.Panel6.Controls.Add(Me.TextBox2)
        Me.Panel6.Controls.Add(Me.Button6)
        Me.Panel6.Controls.Add(Me.Button5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(360, 400)
        Me.Panel6.Visible = False
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(20, 30)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(310, 20)
        Me.Panel15.AutoScroll = True
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(20, 60)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(310, 200)
        Me.NumericUpDown1.Location = New System.Drawing.Point(240, 275)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(90, 21)
        Me.T146.AutoSize = True
        Me.T146.Location = New System.Drawing.Point(20, 277)
        Me.T146.Name = "T146"
        Me.T146.Text = "补摇"
        Me.TextBox2.Location = New System.Drawing.Point(20, 310)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(310, 21)
        Me.Button6.Location = New System.Drawing.Point(80, 350)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "确定"
        Me.Button5.Location = New System.Drawing.Point(200, 350)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "取消"
        Me.Panel14.BackColor = System.Drawing.Color.Red
        Me.Panel14.Location = New System.Drawing.Point(333, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(20, 20)
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Visible = False
        Me.Panel8.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Name = "Panel8"
        Me.Panel9.BackColor = System.Drawing.Color.Red
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(30, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "关闭"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.Button4)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Visible = False
        Me.Panel11.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Name = "Panel11"
        Me.Panel12.BackColor = System.Drawing.Color.Red
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(30, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "关闭"
        '
        'Timers
        '
        Me.Timer1.Interval = 100
        Me.Timer2.Interval = 90
        Me.Timer3.Interval = 1000
        Me.Timer4.Interval = 60000
        Me.Timer5.Interval = 1000
        Me.Timer6.Interval = 1000
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'Form3
        '
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.MRight)
        Me.Controls.Add(Me.PanelButton)
        Me.Controls.Add(Me.L20)
        Me.Controls.Add(Me.L25)
        Me.Controls.Add(Me.LJXName)
        Me.Controls.Add(Me.LJPName)
        Me.Controls.Add(Me.LZhuangTai)
        Me.Controls.Add(Me.LJPImg)
        Me.Controls.Add(Me.PLogo)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer

End Class
