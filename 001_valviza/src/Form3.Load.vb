Imports System.Data.OleDb

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the one settings row from qnbase and applies it column by column, with a fixed default
    ''' for null or empty text in each case. It then loads and checks the draw list, restores the
    ''' point where an earlier draw stopped, and sets up sounds and timers. Several checks show a
    ''' message, close the form and return early. Only a run that reaches the end marks the form
    ''' ready for resize handling. Many conversions sit outside any Try, such as sizes and
    ''' positions, so they throw out of Load on non-numeric text.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This stays False until the end of Load, so every early exit leaves it False.
        isFirstPostBack = False
        ' KeyPreview lets the form's own key events run before the focused child control gets the
        ' key. Form-level keyboard handling therefore works whichever panel or label has focus.
        Me.KeyPreview = True
        Me.Focus()
        ' The drawn-names text is cleared here and rebuilt later from the Q101 prefix, so nothing
        ' from an earlier opening of this form carries over.
        YiZhongJiangMingDanStr = ""
        NeiDingYiChouZhongStr = "^"
        '窗体策略设置
        ZongZhongJiangRenShu = 0
        ' True means an entrant may not be drawn twice. It stays in force when Q16 is null or the
        ' row is missing, and it decides whether the capacity checks after the list load run at
        ' all.
        ChuJiangFangShi = True '默认不允许重复中号
        ' This default is set before any row is read, so every error message below ends with some
        ' contact text even when Q120 is empty or the row is missing.
        LianXi = "技术支持QQ：10000001 手机：13000000000、13000000001 固话：0000-00000000" & vbCrLf & "网站：www.lottery-soft.example 网店：shop.lottery-soft.example "
        DangQianJiangXiangZhongJiangRenShu = 0
        ' With nine cells per screen in four columns, JXAddFontAuto lays out rows of 4, 4 and 1.
        ' The column counter returns to 0 after cells 3 and 7, so cell 8 starts a third row on its
        ' own.
        MeiPingXianShi = 9
        LieShu = 4
        ChouJiangKaiGuan = True
        ChaRuBool = False
        QiDongShu = 0

        '平台key权限校验
        Randomize()
        ' CInt rounds 2*Rnd() to 0, 1 or 2, so T4is is 3, 4 or 5, and 4 is the most likely.
        T4is = CInt(2 * Rnd()) + 3
        xiangmu1 = wangcheng1
        kaifa2 = xiangmu1 & "<SALT_PART_A>"
        wangcheng1 = kaifa2 & "xiangmu1"
        chenggong = wangcheng1 & "<SALT_PART_B>"
        uint1 = "<SECRET_KEY>"
        Call key()
        Call CDKey()
        ' Timer ticks are raised on the UI thread, so although Timer4 is enabled here, none of its
        ' ticks can run until Load has returned.
        Timer4.Enabled = True

        '开启定时器
        Panel3.Visible = False
        Panel7.Visible = False
        Panel10.Visible = False
        ' No statement in Load itself changes NeiDingBol after this, so in this method the list
        ' loading and the capacity check below both take their first branch.
        NeiDingBol = True
        '记录机器码到抽奖界面
        ShowJX()

        '机器码结束
        '1.网站配置====================================================
        '获取保存的值
        Dim mycn As New OleDbConnection
        mycn.ConnectionString = DB_CnStr()
        mycn.Open()
        ' Only the row with Q0=1 is read. If it is missing, every setting below is skipped and the
        ' form keeps its designer layout.
        Dim com As OleDbCommand = New OleDbCommand("select * from qnbase where Q0=1", mycn)
        ' Columns are looked up by name on each access, so every Q column read below must exist in
        ' qnbase. A missing column throws, and many of these lookups are not inside a Try.
        Dim reader As OleDbDataReader = com.ExecuteReader()

        ' The list loading, the count checks and the restore of the draw state all sit inside this
        ' If. A missing row therefore opens the form with no list loaded and still sets
        ' isFirstPostBack at the end.
        If reader.Read() Then
            '摇号显示名称
            If IsDBNull(reader("Q119")) Then
                WenOrImg = True '文字
                WenOrImgStr = "文字摇号"
            ElseIf reader("Q119") = "1" Then
                ' Only the text "1" selects image draws, and null or any other value gives text
                ' draws. The choice later decides whether the shuffle also swaps the image list
                ' and which layout JXAddFontAuto builds.
                WenOrImg = False '图片
                WenOrImgStr = "图片摇号"
            Else
                WenOrImg = True '文字
                WenOrImgStr = "文字摇号"
            End If

            '服务联系方式
            If IsDBNull(reader("Q120")) Then
            ElseIf reader("Q120") = "" Then
            Else
                ' Q120 replaces the default contact text that is appended to every error message
                ' below.
                LianXi = reader("Q120")
            End If


            '屏幕的设置
            '2015-11-23
            '2015-11-24 添加小屏幕Form3未使用其余都使用的代码
            '1.0、1.1 先判断缺省、当前、主屏幕
            '2.0、2.1 获取屏号，定位窗体大小，下方卡位置
            Try
                ' The choice is read from the combo box on Form1. Empty text or the current-screen
                ' choice leaves the form at the position it already has.
                If Form1.ComboBox1.Text = "当前屏幕" Or Form1.ComboBox1.Text = "" Then
                Else
                    If Form1.ComboBox1.Text = "主屏幕" Then
                        ' The result of dividing by 2 is rounded into an integer. For example, a
                        ' 1920-wide screen and an 800-wide form give Left 560.
                        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
                        ' For example, a 1080-high primary screen and a 600-high form give Top
                        ' 240.
                        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
                    Else
                        Dim iScreen As Integer
                        ' Only the second character of the combo text is used as the screen index,
                        ' so this handles single-digit screen numbers only. An index past the last
                        ' screen throws and is swallowed by the surrounding Try.
                        iScreen = CInt(Mid(Form1.ComboBox1.Text, 2, 1))
                        ' Manual start position is needed, or Left and Top set before the form is
                        ' shown are overridden.
                        Me.StartPosition = FormStartPosition.Manual '指定窗体的位置由Location属性和Top、Left的属性决定，这样可以让Procedure的MDI窗体在指定位置显示。 
                        ' Bounds.Left adds the chosen screen's offset on the virtual desktop. For
                        ' example, a second screen that starts at x 1920 and is 1280 wide, with an
                        ' 800-wide form, gives Left 1920 + 240 = 2160.
                        Me.Left = Screen.AllScreens(iScreen).Bounds.Left + (Screen.AllScreens(iScreen).Bounds.Width - Me.Width) / 2
                        Me.Top = Screen.AllScreens(iScreen).Bounds.Top + (Screen.AllScreens(iScreen).Bounds.Height - Me.Height) / 2
                        Me.WindowState = System.Windows.Forms.FormWindowState.Normal '正常模式，注意：不能最大化，不然窗体覆盖全屏幕，输入或点击不像一个普通窗体（标题栏）。 
                    End If
                End If

            Catch ex As Exception

            End Try


            '全屏设置
            If IsDBNull(reader("Q13")) Then
                ' Null or "0" gives a borderless window with no title-bar buttons that fills the
                ' screen. Any other value gives a normal window sized from Q42 and Q43.
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.FormBorderStyle = FormBorderStyle.None
                ' Maximizing raises SizeChanged, but that handler does nothing while
                ' isFirstPostBack is False, so the panels are sized and centred by hand after this
                ' block instead.
                Me.WindowState = FormWindowState.Maximized
            ElseIf reader("Q13") = "0" Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.FormBorderStyle = FormBorderStyle.None
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.MinimizeBox = True
                Me.MaximizeBox = True
                Me.ControlBox = True
                Me.Text = reader("Q20") & ""
                If IsDBNull(reader("Q42")) Then
                    ' Sizes are stored as text and converted to Integer on assignment. This block
                    ' has no Try, so a non-numeric Q42 or Q43 throws out of Load.
                    Me.Width = "800"
                ElseIf reader("Q42") = "" Then
                    Me.Width = "800"
                Else
                    Me.Width = reader("Q42")
                End If
                If IsDBNull(reader("Q43")) Then
                    Me.Height = "600"
                ElseIf reader("Q43") = "" Then
                    Me.Height = "600"
                Else
                    Me.Height = reader("Q43")
                End If
                Me.WindowState = FormWindowState.Normal
            End If
            ' All centering below uses Me.Width and Me.Height, so it has to follow the window-size
            ' block above.
            Panel1.Width = Me.Width
            Panel1.Height = Me.Height
            Panel1.Top = 0
            Panel1.Left = 0
            Panel3.Left = (Me.Width - Panel3.Width) / 2
            Panel3.Top = (Me.Height - Panel3.Height) / 2

            Panel6.Left = (Me.Width - Panel6.Width) / 2
            Panel6.Top = (Me.Height - Panel6.Height) / 2

            '2016-12-07添加大数据编号优化
            Dim mLegitimate As String = ""

            If IsDBNull(reader("Q19")) Then
                mLegitimate = ""
            Else
                ' JieMi forwards to Form1.JieMi, so this uses the routine Form1 holds. The call
                ' sits outside the Try below, so an error from it is not caught there.
                mLegitimate = JieMi(reader("Q19").ToString)
            End If
            Try
                ' The licence flag is True only when decrypted Q19 equals KCDKeyStr exactly. An
                ' empty value or any error during the comparison leaves it False.
                If IsDBNull(mLegitimate) Or mLegitimate = "" Then
                    ZhongJiangTiShiC = False
                Else
                    ' KCDKeyStr is compared only after key and CDKey have both been called near
                    ' the start of Load.
                    If mLegitimate = KCDKeyStr Then
                        ZhongJiangTiShiC = True
                    Else
                        ZhongJiangTiShiC = False
                    End If
                End If
            Catch ex As Exception
                ZhongJiangTiShiC = False
            End Try


            '窗体边框背景设置
            Try
                If IsDBNull(reader("Q1")) Then
                    ' With null or empty Q1, FromFile receives an empty path and throws, so the
                    ' Catch leaves the designer's background image in place.
                    Me.BackgroundImage = Image.FromFile("")
                Else
                    If reader("Q1") = "" Then
                        Me.BackgroundImage = Image.FromFile("")
                    Else
                        ' The image is copied into a Bitmap and the original is disposed, so the
                        ' file on disk is not held open while the form shows it.
                        Dim img As Image = Image.FromFile(Application.StartupPath & "/" & reader("Q1"))  '建背景图象
                        Dim bmp As New Bitmap(img)   '给图象创建一个映像副本   ( 原始图像文件可以在副本完成之后释放 )
                        img.Dispose()   '处理原始图像文件   (此类型引发异常)
                        Me.BackgroundImage = bmp   '应用图象副本
                    End If
                End If
            Catch ex As Exception
            End Try

            If IsDBNull(reader("Q2")) Then
                ' Null and any unrecognised text give Stretch. The five accepted texts map in
                ' order to Zoom, Tile, Stretch, Center and None.
                Me.BackgroundImageLayout = ImageLayout.Stretch
            Else
                If reader("Q2") = "自适应" Then
                    Me.BackgroundImageLayout = ImageLayout.Zoom
                ElseIf reader("Q2") = "平铺" Then
                    Me.BackgroundImageLayout = ImageLayout.Tile
                ElseIf reader("Q2") = "拉伸" Then
                    Me.BackgroundImageLayout = ImageLayout.Stretch
                ElseIf reader("Q2") = "居中" Then
                    Me.BackgroundImageLayout = ImageLayout.Center
                ElseIf reader("Q2") = "正常" Then
                    Me.BackgroundImageLayout = ImageLayout.None
                Else
                    Me.BackgroundImageLayout = ImageLayout.Stretch
                End If
            End If

            '中号设置
            If IsDBNull(reader("Q16")) Then
                ChuJiangFangShi = True '默认不允许重复中号
            Else
                ' Only this exact text allows repeat draws. Any other value keeps repeats off.
                If reader("Q16") = "允许重复中号" Then
                    ChuJiangFangShi = False
                Else
                    ChuJiangFangShi = True
                End If
            End If

            '设置不重复滚动方式
            If IsDBNull(reader("Q144")) Then
                GunDongFangShiBool = True
            Else
                ' Only "剩余" sets this False. Null or any other value leaves it True.
                If reader("Q144") = "剩余" Then
                    GunDongFangShiBool = False
                Else
                    GunDongFangShiBool = True
                End If
            End If

            '内容标题
            If IsDBNull(reader("Q20")) Then
                L20.Text = ""
            Else
                ' The same Q20 column also supplies the window caption in windowed mode, so one
                ' setting drives both.
                L20.Text = reader("Q20")
            End If
            Try
                '标题内容设置
                If IsDBNull(reader("Q21")) Then
                    L20.ForeColor = Color.Yellow
                    ' The default title style is yellow, 42 point bold, in point units with GDI
                    ' charset 134, and the subtitle below uses the same default.
                    L20.Font = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If reader("Q21") = "" Then
                        L20.ForeColor = Color.Yellow
                        L20.Font = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        ' The font setting is ten comma-separated fields: HTML colour, family,
                        ' size, GraphicsUnit number, GDI charset, GDI vertical flag, then bold,
                        ' italic, underline and strikeout as "1" or not. For example,
                        ' "#FFFF00,宋体,42,3,134,False,1,0,0,0" gives yellow 42 point bold.
                        Dim 字符串分割 As String()
                        Dim strZiTiYanSe, strZiTi, strZiTiDaXiao, strZiTiGeShi, strZiTiQiangDu, strZiTiGdiVertical, strZiTiBold, strZiTiItalic, strZiTiUnderline, strZiTiStrikeout As String
                        字符串分割 = Split(reader("Q21"), ",")
                        strZiTiYanSe = 字符串分割(0)
                        strZiTi = 字符串分割(1)
                        strZiTiDaXiao = 字符串分割(2)
                        strZiTiGeShi = 字符串分割(3)
                        strZiTiQiangDu = 字符串分割(4)
                        strZiTiGdiVertical = 字符串分割(5)
                        strZiTiBold = 字符串分割(6)
                        strZiTiItalic = 字符串分割(7)
                        strZiTiUnderline = 字符串分割(8)
                        strZiTiStrikeout = 字符串分割(9)
                        ' The fourth field is the number of a GraphicsUnit value, for example 3
                        ' for Point or 2 for Pixel. The charset field must convert to Byte and the
                        ' vertical field to Boolean, or building the font throws.
                        Dim 颜色 As Color
                        Dim 字体 As FontFamily
                        Dim 字形 As New FontStyle
                        Dim 量度 As GraphicsUnit
                        颜色 = System.Drawing.ColorTranslator.FromHtml(strZiTiYanSe)
                        ' FromHtml takes values such as "#FFFF00" or a colour name such as
                        ' "Yellow". Hex text with invalid digits throws into the Catch below.
                        L20.ForeColor = 颜色
                        字体 = New FontFamily(strZiTi)
                        字形 = FontStyle.Regular
                        ' The field is text compared with the number 1, so VB converts the text to
                        ' a number first. "1" turns the style on and "0" leaves it off, while text
                        ' such as "True" cannot be converted and throws into the Catch.
                        If strZiTiBold = 1 Then
                            字形 = 字形 Or FontStyle.Bold
                        End If
                        If strZiTiItalic = 1 Then
                            字形 = 字形 Or FontStyle.Italic
                        End If
                        If strZiTiUnderline = 1 Then
                            字形 = 字形 Or FontStyle.Underline
                        End If
                        If strZiTiStrikeout = 1 Then
                            字形 = 字形 Or FontStyle.Strikeout
                        End If
                        量度 = CType(strZiTiGeShi, GraphicsUnit)
                        ' With fewer than ten fields, or a value that does not convert, the Try
                        ' swallows the error and the label keeps whatever font it already had. The
                        ' colour may already have been applied by then.
                        L20.Font = New Font(字体, CType(strZiTiDaXiao, Single), 字形, 量度, CType(strZiTiQiangDu, Byte), CType(strZiTiGdiVertical, Boolean))
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(reader("Q23")) Then
                L20.Top = 30
            Else
                If reader("Q23") = "" Then
                    L20.Top = 30
                Else
                    ' Positions are converted from text on assignment and, like the sizes, throw
                    ' out of Load when the text is not numeric.
                    L20.Top = reader("Q23")
                End If
            End If

            If IsDBNull(reader("Q24")) Then
                ' This runs after the font is set, so the centering uses the label's width at that
                ' point.
                L20.Left = (Me.Width - L20.Width) / 2
            Else
                If reader("Q24") = "" Then
                    L20.Left = (Me.Width - L20.Width) / 2
                Else
                    L20.Left = reader("Q24")
                End If
            End If

            '2016-12-02添加副标题
            If IsDBNull(reader("Q25")) Then
                L25.Text = ""
            Else
                L25.Text = reader("Q25")
            End If
            Try
                '副标题内容设置
                If IsDBNull(reader("Q26")) Then
                    L25.ForeColor = Color.Yellow
                    L25.Font = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If reader("Q26") = "" Then
                        L25.ForeColor = Color.Yellow
                        L25.Font = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        ' Q26 is split with the same ten-field layout as Q21 and fails in the same
                        ' way. Only the target label differs.
                        Dim 字符串分割 As String()
                        Dim strZiTiYanSe, strZiTi, strZiTiDaXiao, strZiTiGeShi, strZiTiQiangDu, strZiTiGdiVertical, strZiTiBold, strZiTiItalic, strZiTiUnderline, strZiTiStrikeout As String
                        字符串分割 = Split(reader("Q26"), ",")
                        strZiTiYanSe = 字符串分割(0)
                        strZiTi = 字符串分割(1)
                        strZiTiDaXiao = 字符串分割(2)
                        strZiTiGeShi = 字符串分割(3)
                        strZiTiQiangDu = 字符串分割(4)
                        strZiTiGdiVertical = 字符串分割(5)
                        strZiTiBold = 字符串分割(6)
                        strZiTiItalic = 字符串分割(7)
                        strZiTiUnderline = 字符串分割(8)
                        strZiTiStrikeout = 字符串分割(9)
                        Dim 颜色 As Color
                        Dim 字体 As FontFamily
                        Dim 字形 As New FontStyle
                        Dim 量度 As GraphicsUnit
                        颜色 = System.Drawing.ColorTranslator.FromHtml(strZiTiYanSe)
                        L25.ForeColor = 颜色
                        字体 = New FontFamily(strZiTi)
                        字形 = FontStyle.Regular
                        If strZiTiBold = 1 Then
                            字形 = 字形 Or FontStyle.Bold
                        End If
                        If strZiTiItalic = 1 Then
                            字形 = 字形 Or FontStyle.Italic
                        End If
                        If strZiTiUnderline = 1 Then
                            字形 = 字形 Or FontStyle.Underline
                        End If
                        If strZiTiStrikeout = 1 Then
                            字形 = 字形 Or FontStyle.Strikeout
                        End If
                        量度 = CType(strZiTiGeShi, GraphicsUnit)
                        L25.Font = New Font(字体, CType(strZiTiDaXiao, Single), 字形, 量度, CType(strZiTiQiangDu, Byte), CType(strZiTiGdiVertical, Boolean))
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                ' Q161 fills PrintFont and PrintColor for the print-page handler. That handler
                ' draws all three printed lines in PrintColor but uses PrintFont only for the
                ' result text, and the header and status lines keep their own fixed fonts.
                If IsDBNull(reader("Q161")) Then
                    PrintColor = Color.Yellow
                    PrintFont = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If reader("Q161") = "" Then
                        PrintColor = Color.Yellow
                        PrintFont = New Font("宋体", 42, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        Dim 字符串分割 As String()
                        Dim strZiTiYanSe, strZiTi, strZiTiDaXiao, strZiTiGeShi, strZiTiQiangDu, strZiTiGdiVertical, strZiTiBold, strZiTiItalic, strZiTiUnderline, strZiTiStrikeout As String
                        字符串分割 = Split(reader("Q161"), ",")
                        strZiTiYanSe = 字符串分割(0)
                        strZiTi = 字符串分割(1)
                        strZiTiDaXiao = 字符串分割(2)
                        strZiTiGeShi = 字符串分割(3)
                        strZiTiQiangDu = 字符串分割(4)
                        strZiTiGdiVertical = 字符串分割(5)
                        strZiTiBold = 字符串分割(6)
                        strZiTiItalic = 字符串分割(7)
                        strZiTiUnderline = 字符串分割(8)
                        strZiTiStrikeout = 字符串分割(9)
                        Dim 颜色 As Color
                        Dim 字体 As FontFamily
                        Dim 字形 As New FontStyle
                        Dim 量度 As GraphicsUnit
                        颜色 = System.Drawing.ColorTranslator.FromHtml(strZiTiYanSe)
                        PrintColor = 颜色
                        字体 = New FontFamily(strZiTi)
                        字形 = FontStyle.Regular
                        If strZiTiBold = 1 Then
                            字形 = 字形 Or FontStyle.Bold
                        End If
                        If strZiTiItalic = 1 Then
                            字形 = 字形 Or FontStyle.Italic
                        End If
                        If strZiTiUnderline = 1 Then
                            字形 = 字形 Or FontStyle.Underline
                        End If
                        If strZiTiStrikeout = 1 Then
                            字形 = 字形 Or FontStyle.Strikeout
                        End If
                        量度 = CType(strZiTiGeShi, GraphicsUnit)
                        PrintFont = New Font(字体, CType(strZiTiDaXiao, Single), 字形, 量度, CType(strZiTiQiangDu, Byte), CType(strZiTiGdiVertical, Boolean))
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(reader("Q28")) Then
                ' 86 is the subtitle's default distance from the top, below the title's default of
                ' 30.
                L25.Top = 86
            Else
                If reader("Q28") = "" Then
                    L25.Top = 86
                Else
                    L25.Top = reader("Q28")
                End If
            End If
            If IsDBNull(reader("Q29")) Then
                ' The subtitle is centred using the width it has after its font was applied above.
                L25.Left = (Me.Width - L25.Width) / 2
            Else
                If reader("Q29") = "" Then
                    L25.Left = (Me.Width - L25.Width) / 2
                Else
                    L25.Left = reader("Q29")
                End If
            End If

            '是否显示辅助页面
            If IsDBNull(reader("Q93")) Then
                Q93Bool = False
            Else
                ' For these display switches "0" means on. Null or any other value means off.
                If reader("Q93") = "0" Then
                    Q93Bool = True
                Else
                    Q93Bool = False
                End If
            End If
            '是否显示中号时间
            If IsDBNull(reader("Q94")) Then
                Q94Bool = False
            Else
                If reader("Q94") = "0" Then
                    Q94Bool = True
                Else
                    Q94Bool = False
                End If
            End If


            '是否显示摇号按钮
            If IsDBNull(reader("Q57")) Then
                PanelButton.Visible = False
            Else
                If reader("Q57") = "0" Then
                    PanelButton.Visible = True
                Else
                    PanelButton.Visible = False
                End If
            End If

            '是否显示主标题
            If IsDBNull(reader("Q146")) Then
                L20.Visible = False
            Else
                If reader("Q146") = "0" Then
                    L20.Visible = True
                Else
                    L20.Visible = False
                End If
            End If

            '是否显示副标题
            If IsDBNull(reader("Q147")) Then
                L25.Visible = False
            Else
                If reader("Q147") = "0" Then
                    L25.Visible = True
                Else
                    L25.Visible = False
                End If
            End If

            '是否显示序号
            If IsDBNull(reader("Q159")) Then
                XuHaoBool = False
            Else
                ' XuHaoBool chooses the numbered layout in JXAddFontAuto. That layout puts a
                ' number label of width JXXuHaoWidth to the left of each name and widens each
                ' column step by that width.
                If reader("Q159") = "0" Then
                    XuHaoBool = True
                Else
                    XuHaoBool = False
                End If
            End If

            Try
                If IsDBNull(reader("Q58")) Then
                    ' An empty path makes FromFile throw, so the KaiShiTu assignment on the next
                    ' line is not reached. The Catch below sets the same empty value instead.
                    PanelButton.BackgroundImage = Image.FromFile("")
                    KaiShiTu = ""
                Else
                    If reader("Q58") = "" Then
                        PanelButton.BackgroundImage = Image.FromFile("")
                        KaiShiTu = ""
                    Else
                        ' The path is kept in KaiShiTu only after the image has loaded, and the
                        ' Catch clears it on any failure, so a failed load never leaves a
                        ' start-image path behind.
                        Dim img As Image = Image.FromFile(Application.StartupPath & "/" & reader("Q58"))  '建背景图象
                        Dim bmp As New Bitmap(img)   '给图象创建一个映像副本   ( 原始图像文件可以在副本完成之后释放 )
                        img.Dispose()   '处理原始图像文件   (此类型引发异常)
                        PanelButton.BackgroundImage = bmp   '应用图象副本
                        '开始图片路径
                        KaiShiTu = Application.StartupPath & "/" & reader("Q58")
                    End If
                End If
            Catch ex As Exception
                KaiShiTu = ""
            End Try

            Try
                If IsDBNull(reader("Q14")) Then
                    TingZhiTu = ""
                Else
                    If reader("Q14") = "" Then
                        TingZhiTu = ""
                    Else
                        ' Only the path is built here and the file is not opened, so a missing
                        ' stop image is not noticed at this point.
                        TingZhiTu = Application.StartupPath & "/" & reader("Q14")
                    End If
                End If
            Catch ex As Exception
                TingZhiTu = ""
            End Try

            ' The defaults give a button panel 180 wide and 50 high. Text values are converted to
            ' Integer on assignment.
            If IsDBNull(reader("Q59")) Then
                PanelButton.Width = "180"
            Else
                If reader("Q59") = "" Then
                    PanelButton.Width = "180"
                Else
                    PanelButton.Width = reader("Q59")
                End If
            End If

            If IsDBNull(reader("Q60")) Then
                PanelButton.Height = "50"
            Else
                If reader("Q60") = "" Then
                    PanelButton.Height = "50"
                Else
                    PanelButton.Height = reader("Q60")
                End If
            End If

            If IsDBNull(reader("Q61")) Then
                ' The default places the button 100 pixels above the bottom edge, so
                ' PanelButton.Height must be set before this.
                PanelButton.Top = Me.Height - PanelButton.Height - 100
            Else
                If reader("Q61") = "" Then
                    ' For example, a 768-high form and the 50-high default give a top of 618.
                    PanelButton.Top = Me.Height - PanelButton.Height - 100
                Else
                    PanelButton.Top = reader("Q61")
                End If
            End If

            If IsDBNull(reader("Q62")) Then
                ' For example, a 1024-wide form and the 180 default give Left 422.
                PanelButton.Left = (Me.Width - PanelButton.Width) / 2
            Else
                If reader("Q62") = "" Then
                    PanelButton.Left = (Me.Width - PanelButton.Width) / 2
                Else
                    PanelButton.Left = reader("Q62")
                End If
            End If

            '2016-10-13
            '添加Logo控件
            If IsDBNull(reader("Q121")) Then
                PLogo.Visible = False
            Else
                If reader("Q121") = "0" Then
                    PLogo.Visible = True
                Else
                    PLogo.Visible = False
                End If
            End If
            Try
                If IsDBNull(reader("Q122")) Then
                    PLogo.BackgroundImage = Image.FromFile("")
                Else
                    If reader("Q122") = "" Then
                        PLogo.BackgroundImage = Image.FromFile("")
                    Else
                        Dim img As Image = Image.FromFile(Application.StartupPath & "/" & reader("Q122"))  '建背景图象
                        Dim bmp As New Bitmap(img)   '给图象创建一个映像副本   ( 原始图像文件可以在副本完成之后释放 )
                        img.Dispose()   '处理原始图像文件   (此类型引发异常)
                        PLogo.BackgroundImage = bmp   '应用图象副本
                    End If
                End If
            Catch ex As Exception
            End Try

            If IsDBNull(reader("Q123")) Then
                ' By default the logo panel is 200 by 80, sits 100 pixels from the top and is
                ' centred across the form.
                PLogo.Width = "200"
            Else
                If reader("Q123") = "" Then
                    PLogo.Width = "200"
                Else
                    PLogo.Width = reader("Q123")
                End If
            End If

            If IsDBNull(reader("Q124")) Then
                PLogo.Height = "80"
            Else
                If reader("Q124") = "" Then
                    PLogo.Height = "80"
                Else
                    PLogo.Height = reader("Q124")
                End If
            End If

            If IsDBNull(reader("Q125")) Then
                PLogo.Top = 100
            Else
                If reader("Q125") = "" Then
                    PLogo.Top = 100
                Else
                    PLogo.Top = reader("Q125")
                End If
            End If

            If IsDBNull(reader("Q126")) Then
                PLogo.Left = (Me.Width - PLogo.Width) / 2
            Else
                If reader("Q126") = "" Then
                    PLogo.Left = (Me.Width - PLogo.Width) / 2
                Else
                    PLogo.Left = reader("Q126")
                End If
            End If

            '2016-12-22打乱名单
            Try
                Dim arrayDisorganizeInt As Integer = 0
                Dim arrayDisorganizeInt_img As Integer = 0

                '优化卡顿
                If ZongZhongJiangRenShu > 300 Then
                    ' For example, 400 draws in total give a list size of 2000. The two branches
                    ' meet at 300, where 5 × 300 also equals 1500, so the size never drops when
                    ' the total crosses the threshold.
                    MingDanShu = ZongZhongJiangRenShu * 5
                Else
                    MingDanShu = 1500
                End If
                ' The empty-list check right after this reads ZongMingDanInt, so that count has to
                ' describe the list loaded by this call.
                ShowMingDan(MingDanShu)
                ' An empty list ends Load. The reader and connection are closed first, then Form9
                ' and this form are closed, so isFirstPostBack stays False.
                If ZongMingDanInt <= 0 Then
                    ChouJiangBaoHuBool = False
                    MsgBox("摇号名单数据为空！" & vbCrLf & "请检查并设置摇号名单。" & vbCrLf & vbCrLf & LianXi)
                    ' The reader is closed before the connection, the same order that every early
                    ' exit below follows.
                    reader.Close()
                    mycn.Close()
                    mycn = Nothing
                    Try
                        ' Form9 is closed inside its own Try, so a failure there does not stop
                        ' this form from closing.
                        Form9.Close()
                    Catch ex As Exception
                    End Try
                    Me.Close()
                    Exit Sub
                End If

                '内定控制显示
                If NeiDingBol Then
                    '显示摇号名单（剩余）内内定
                    Call ShowMingDanShengYuNeiDing()
                    Call ShowMingDanShengYu(MingDanShu)
                Else
                    Call ShowMingDanShengYuBuNeiDing(MingDanShu)
                End If

                '第一层滚动视图
                If GunDongShuJuArr.Length = 1 Then
                Else
                    ' Both scroll arrays drop their last slot together so their lengths stay
                    ' equal. An array with a single slot is left as it is.
                    ReDim Preserve GunDongShuJuArr(GunDongShuJuArr.Length - 2)
                    ' For example, a length of 5 becomes an upper bound of 3, which leaves four
                    ' slots, and the image array is cut by the same step.
                    ReDim Preserve GunDongShuJuIMGArr(GunDongShuJuIMGArr.Length - 2)
                End If

                ' Only the licensed path shuffles the list. Without a matching licence, a total
                ' above 30 draws stops the form and 30 or fewer goes ahead unshuffled.
                If ZhongJiangTiShiC = False Then
                    If ZongZhongJiangRenShu > 30 Then
                        ChouJiangBaoHuBool = False
                        MsgBox("您正在使用的是全能摇号试用版" & vbCrLf & "试用版中号总数不能超过30。" & vbCrLf & "请减少号项中号数量调整后试用，试用满意后，请联系我们购买正式版序列号。" & vbCrLf & vbCrLf & LianXi)
                        reader.Close()
                        mycn.Close()
                        mycn = Nothing
                        Try
                            Form9.Close()
                        Catch ex As Exception

                        End Try
                        Me.Close()
                        Exit Sub
                    Else
                    End If
                Else
                    arrayDisorganizeInt = UBound(ChouJiangMingDanArr) '获取当前数组的最大下标
                    ' Randomize reseeds from the system timer just before the shuffle, so each
                    ' licensed run starts from a different order.
                    Randomize()
                    arrayDisorganizeInt = UBound(ChouJiangMingDanArr) '获取当前数组的最大下标
                    Do While arrayDisorganizeInt >= 0
                        ' This is a Fisher-Yates shuffle from the top index down. Each slot swaps
                        ' with a random slot at or below it, so with an upper bound of 4 the first
                        ' pick is from 0 to 4 and the last pick is always 0.
                        Dim localRandomPos As Integer = Int(Rnd() * (arrayDisorganizeInt + 1))
                        Dim val As String = ChouJiangMingDanArr(arrayDisorganizeInt)
                        ChouJiangMingDanArr(arrayDisorganizeInt) = ChouJiangMingDanArr(localRandomPos)
                        ChouJiangMingDanArr(localRandomPos) = val
                        ' In image mode the image array is swapped at the same two positions, so
                        ' each name stays paired with its image.
                        If WenOrImg = False Then
                            '图片摇号
                            Dim val_img As String = ChouJiangMingDanIMGArr(arrayDisorganizeInt)
                            ChouJiangMingDanIMGArr(arrayDisorganizeInt) = ChouJiangMingDanIMGArr(localRandomPos)
                            ChouJiangMingDanIMGArr(localRandomPos) = val_img
                        End If
                        arrayDisorganizeInt = arrayDisorganizeInt - 1
                    Loop
                End If
            Catch ex As Exception
                ' Any exception in the list block lands here, such as a scroll array that was
                ' never filled in the trimming step or an image array shorter than the name array
                ' during the shuffle. Load then ends the same way as the empty-list exit, with the
                ' error text shown first.
                ChouJiangBaoHuBool = False
                MsgBox(ex.Message & vbCrLf & "摇号名单有误，请正确设置" & vbCrLf & vbCrLf & LianXi)
                reader.Close()
                mycn.Close()
                mycn = Nothing
                Try
                    Form9.Close()
                Catch ex1 As Exception

                End Try
                Me.Close()
                Exit Sub
            End Try

            ' This check runs after the list block, so an empty list is reported before a zero
            ' draw count.
            If ZongZhongJiangRenShu <= 0 Then
                ChouJiangBaoHuBool = False
                MsgBox("中号号项数据为0" & vbCrLf & vbCrLf & "请添加号项数量重新设置，或联系我们官方技术支持。" & vbCrLf & vbCrLf & LianXi)
                reader.Close()
                mycn.Close()
                mycn = Nothing
                Try
                    Form9.Close()
                Catch ex As Exception

                End Try
                Me.Close()
                Exit Sub
            Else
                '选择不允许重复数据，检校黑名单设置，检校最大中号数，过滤白名单中数据
                If NeiDingBol Then
                    ' Both capacity checks run only when repeats are not allowed. With repeats
                    ' allowed, any draw count passes, even one larger than the list.
                    If ChuJiangFangShi Then
                        ' When repeats are not allowed, the draw count may not exceed the list
                        ' size minus the blacklist count. For example, 100 entries with 10
                        ' blacklisted allow at most 90 draws, so 95 is refused.
                        If ZongZhongJiangRenShu > (ZongMingDanInt - ZongHeiMingDanInt) Then
                            ChouJiangBaoHuBool = False
                            MsgBox("摇号名单数据，少于中号数据！" & vbCrLf & "请检查是否设置了黑名单" & vbCrLf & "请增加摇号名单数据，或减少号项中号数量。" & vbCrLf & vbCrLf & LianXi)
                            reader.Close()
                            mycn.Close()
                            mycn = Nothing
                            Try
                                Form9.Close()
                            Catch ex As Exception

                            End Try
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                Else
                    If ChuJiangFangShi Then
                        ' Here no blacklist count is subtracted, so only the raw list size limits
                        ' the draw count.
                        If ZongZhongJiangRenShu > ZongMingDanInt Then
                            ChouJiangBaoHuBool = False
                            MsgBox("摇号名单数据，少于中号数据！" & vbCrLf & vbCrLf & "请增加摇号名单数据，或减少号项中号数量。" & vbCrLf & vbCrLf & LianXi)
                            reader.Close()
                            mycn.Close()
                            mycn = Nothing
                            Try
                                Form9.Close()
                            Catch ex As Exception

                            End Try
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If

            End If

            '中号时间设置
            If IsDBNull(reader("Q90")) Then
                ' Without Q90 the period label is the current time in yyyy-MM-dd HH:mm:ss form.
                ' The not-started branches below overwrite it with the time again.
                ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
            Else
                If reader("Q90") = "" Then
                    ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Else
                    ' Q90 is kept as it is here. The not-started branches below replace it with
                    ' the current time, while the finished branch shows it in the status text.
                    ChouJiangQiShu = reader("Q90")
                End If
            End If

            '当前中号跑马灯开始的字符（点击摇号时文字跳动效果）
            If IsDBNull(reader("Q101")) Then
                PaoMaDengKaiShiZhi = ""
            Else
                PaoMaDengKaiShiZhi = reader("Q101")
            End If
            ' The drawn-list text always starts with the Q101 prefix and a line break, even when
            ' the prefix is empty.
            YiZhongJiangMingDanStr = PaoMaDengKaiShiZhi & vbCrLf

            '中号状态
            If IsDBNull(reader("Q91")) Then
                ' Null, empty and "-1" are handled the same way. Each shows the not-started text,
                ' sets the state to "-1" and resets the period to the current time.
                LZhuangTai.Text = "摇号尚未开始！"
                ZhuangTaiLeftSub()
                '摇号名单初始化新建添加
                ChouJiangHuoDongZhuangTai = "-1"
                ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
            Else
                If reader("Q91") = "" Then
                    LZhuangTai.Text = "摇号尚未开始！"
                    ZhuangTaiLeftSub()
                    '摇号名单初始化新建添加
                    ChouJiangHuoDongZhuangTai = "-1"
                    ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Else
                    '-1是未初始化的奖项，不需要清零
                    '摇号名单初始化新建添加
                    If reader("Q91") = "-1" Then
                        LZhuangTai.Text = "摇号尚未开始！"
                        ZhuangTaiLeftSub()
                        '摇号名单初始化新建添加
                        ChouJiangHuoDongZhuangTai = "-1"
                        ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    Else
                        If reader("Q91") = "-2" Then
                            '摇号名单初始化新建添加
                            ChouJiangHuoDongZhuangTai = "-2"
                            ' The finished message shows the stored period text from Q90.
                            LZhuangTai.Text = "[" & reader("Q90") & "]摇号活动已结束。"
                            ZhuangTaiLeftSub()
                            ' DangQianJiangXiang and DiYiCiYunXingBool are set before JiangXiang
                            ' runs, so JiangXiang sees the finished index -2 and a cleared
                            ' first-run flag.
                            DangQianJiangXiang = -2
                            DiYiCiYunXingBool = False
                            JiangXiang()
                        Else
                            ' The prize index must be a valid index into
                            ' JiangXiangZhongJiangRenShuArr and MeiPingXianShiArr. This block is
                            ' not inside a Try, so a bad value throws out of Load.
                            DangQianJiangXiang = reader("Q91")
                            '摇号名单初始化新建添加
                            ChouJiangHuoDongZhuangTai = CInt(reader("Q91"))
                            If IsDBNull(reader("Q92")) Then
                                DangQianJiangXiangZhongJiangRenShu = 0
                            Else
                                If reader("Q92") = "" Then
                                    DangQianJiangXiangZhongJiangRenShu = 0
                                Else
                                    DangQianJiangXiangZhongJiangRenShu = reader("Q92")
                                    '2016-11-30修改中号人数过多的BUG
                                    If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= DangQianJiangXiangZhongJiangRenShu Then
                                        ' Once the stored count reaches this prize's quota, the
                                        ' index moves back by one and the count restarts at 0. For
                                        ' example, prize 3 with a quota of 5 and Q92 at 5
                                        ' continues at prize 2 with 0 drawn.
                                        DangQianJiangXiang = DangQianJiangXiang - 1
                                        DangQianJiangXiangZhongJiangRenShu = 0
                                    Else
                                        ' Integer division gives the number of whole screens
                                        ' already drawn, so 7 drawn at 3 per screen gives 2. A
                                        ' per-screen value of 0 throws, and nothing here catches
                                        ' it.
                                        DangQianJiangXiangLunShu = DangQianJiangXiangZhongJiangRenShu \ MeiPingXianShiArr(DangQianJiangXiang)
                                    End If
                                End If
                            End If
                            DiYiCiYunXingBool = False
                            JiangXiang()

                            '2016-12-03
                            '添加序号继续摇号数据库读取
                            If IsDBNull(reader("Q157")) Then
                                ' ZongJiXuHaoInt is restored only in this in-progress branch, and
                                ' the other branches leave it as it was. JXAddFontAuto numbers its
                                ' cells up to this value, so it must hold the running total before
                                ' the next screen is built.
                                ZongJiXuHaoInt = 0
                            Else
                                If reader("Q157") = "" Then
                                    ZongJiXuHaoInt = 0
                                Else
                                    ZongJiXuHaoInt = reader("Q157")
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            '是否显示摇号状态
            If IsDBNull(reader("Q82")) Then
                LZhuangTai.Visible = False
            Else
                If reader("Q82") = "0" Then
                    LZhuangTai.Visible = True
                Else
                    LZhuangTai.Visible = False
                End If
            End If

            Try
                If IsDBNull(reader("Q83")) Then
                    LZhuangTai.ForeColor = Color.Yellow
                    ' The default status style is yellow, 20 point bold.
                    LZhuangTai.Font = New Font("宋体", 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If reader("Q83") = "" Then
                        LZhuangTai.ForeColor = Color.Yellow
                        LZhuangTai.Font = New Font("宋体", 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        ' Q83 is split with the same ten-field layout as the title and subtitle
                        ' fonts, and any error leaves the label's earlier font.
                        Dim 字符串分割 As String()
                        Dim strZiTiYanSe, strZiTi, strZiTiDaXiao, strZiTiGeShi, strZiTiQiangDu, strZiTiGdiVertical, strZiTiBold, strZiTiItalic, strZiTiUnderline, strZiTiStrikeout As String
                        字符串分割 = Split(reader("Q83"), ",")
                        strZiTiYanSe = 字符串分割(0)
                        strZiTi = 字符串分割(1)
                        strZiTiDaXiao = 字符串分割(2)
                        strZiTiGeShi = 字符串分割(3)
                        strZiTiQiangDu = 字符串分割(4)
                        strZiTiGdiVertical = 字符串分割(5)
                        strZiTiBold = 字符串分割(6)
                        strZiTiItalic = 字符串分割(7)
                        strZiTiUnderline = 字符串分割(8)
                        strZiTiStrikeout = 字符串分割(9)
                        Dim 颜色 As Color
                        Dim 字体 As FontFamily
                        Dim 字形 As New FontStyle
                        Dim 量度 As GraphicsUnit
                        颜色 = System.Drawing.ColorTranslator.FromHtml(strZiTiYanSe)
                        LZhuangTai.ForeColor = 颜色
                        字体 = New FontFamily(strZiTi)
                        字形 = FontStyle.Regular
                        If strZiTiBold = 1 Then
                            字形 = 字形 Or FontStyle.Bold
                        End If
                        If strZiTiItalic = 1 Then
                            字形 = 字形 Or FontStyle.Italic
                        End If
                        If strZiTiUnderline = 1 Then
                            字形 = 字形 Or FontStyle.Underline
                        End If
                        If strZiTiStrikeout = 1 Then
                            字形 = 字形 Or FontStyle.Strikeout
                        End If
                        量度 = CType(strZiTiGeShi, GraphicsUnit)
                        LZhuangTai.Font = New Font(字体, CType(strZiTiDaXiao, Single), 字形, 量度, CType(strZiTiQiangDu, Byte), CType(strZiTiGdiVertical, Boolean))
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(reader("Q86")) Then
                ' The default places the status label 50 pixels above the bottom edge.
                LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
            Else
                If reader("Q86") = "" Then
                    ' For example, a 768-high form and a 30-high label give a default top of 688.
                    LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
                Else
                    LZhuangTai.Top = reader("Q86")
                End If
            End If

            If IsDBNull(reader("Q87")) Then
                ' ZhuangTaiLeft stays empty when the label is centred and holds the number
                ' otherwise. It is set only here, after ZhuangTaiLeftSub has already been called
                ' in the status branches above, so those calls saw its earlier value.
                ZhuangTaiLeft = ""
                LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
            Else
                If reader("Q87") = "" Then
                    ZhuangTaiLeft = ""
                    LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
                Else
                    ' CInt throws on non-numeric text and this block has no Try. Converting and
                    ' then storing in the String field turns "0120" into "120".
                    ZhuangTaiLeft = CInt(reader("Q87"))
                    LZhuangTai.Left = reader("Q87")
                End If
            End If

            '中号状态中号数字段
            If IsDBNull(reader("Q158")) Then
                ' The print count defaults to 1 when Q158 is missing.
                PrintShuInt = 1
            Else
                If reader("Q158") = "" Then
                    PrintShuInt = 1
                Else
                    PrintShuInt = reader("Q158")
                End If
            End If

            '是否显示跑马灯
            If IsDBNull(reader("Q76")) Then
                ' Null or any value other than "0" hides the ticker panel and stops Timer2. The
                ' Q141 rule below can still hide it after this block.
                Panel2.Visible = False
                Timer2.Enabled = False
            Else
                If reader("Q76") = "0" Then
                    Panel2.Visible = True
                    Timer2.Enabled = True
                Else
                    Panel2.Visible = False
                    Timer2.Enabled = False
                End If
            End If
            '判断关闭跑马灯
            Dim paoma_close As Boolean
            paoma_close = False
            If IsDBNull(reader("Q141")) Then
                paoma_close = True
            Else
                If reader("Q141") = "1" Then
                    paoma_close = False
                Else
                    paoma_close = True '2017-05-28全能摇号V5.0.0.3(CNC)修改
                End If
            End If
            ' This must run after the Q76 block because it overrides it. The ticker is kept only
            ' when Q141 is "1". Any other value, or null, hides it and stops Timer2 once the draw
            ' total is above 30.
            If paoma_close Then
                If ZongZhongJiangRenShu > 30 Then
                    Panel2.Visible = False
                    Timer2.Enabled = False
                End If
            End If

            '跑马灯
            Try
                If IsDBNull(reader("Q77")) Then
                    ' The default ticker style is yellow, 20 point bold, the same as the status
                    ' label.
                    LPaoMaDeng.ForeColor = Color.Yellow
                    LPaoMaDeng.Font = New Font("宋体", 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If reader("Q77") = "" Then
                        LPaoMaDeng.ForeColor = Color.Yellow
                        LPaoMaDeng.Font = New Font("宋体", 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        Dim 字符串分割 As String()
                        Dim strZiTiYanSe, strZiTi, strZiTiDaXiao, strZiTiGeShi, strZiTiQiangDu, strZiTiGdiVertical, strZiTiBold, strZiTiItalic, strZiTiUnderline, strZiTiStrikeout As String
                        字符串分割 = Split(reader("Q77"), ",")
                        strZiTiYanSe = 字符串分割(0)
                        strZiTi = 字符串分割(1)
                        strZiTiDaXiao = 字符串分割(2)
                        strZiTiGeShi = 字符串分割(3)
                        strZiTiQiangDu = 字符串分割(4)
                        strZiTiGdiVertical = 字符串分割(5)
                        strZiTiBold = 字符串分割(6)
                        strZiTiItalic = 字符串分割(7)
                        strZiTiUnderline = 字符串分割(8)
                        strZiTiStrikeout = 字符串分割(9)
                        Dim 颜色 As Color
                        Dim 字体 As FontFamily
                        Dim 字形 As New FontStyle
                        Dim 量度 As GraphicsUnit
                        颜色 = System.Drawing.ColorTranslator.FromHtml(strZiTiYanSe)
                        LPaoMaDeng.ForeColor = 颜色
                        字体 = New FontFamily(strZiTi)
                        字形 = FontStyle.Regular
                        If strZiTiBold = 1 Then
                            字形 = 字形 Or FontStyle.Bold
                        End If
                        If strZiTiItalic = 1 Then
                            字形 = 字形 Or FontStyle.Italic
                        End If
                        If strZiTiUnderline = 1 Then
                            字形 = 字形 Or FontStyle.Underline
                        End If
                        If strZiTiStrikeout = 1 Then
                            字形 = 字形 Or FontStyle.Strikeout
                        End If
                        量度 = CType(strZiTiGeShi, GraphicsUnit)
                        LPaoMaDeng.Font = New Font(字体, CType(strZiTiDaXiao, Single), 字形, 量度, CType(strZiTiQiangDu, Byte), CType(strZiTiGdiVertical, Boolean))
                    End If
                End If
            Catch ex As Exception

            End Try

            '2016-11-20尊重大众审美优化跑马灯滚动方向
            If IsDBNull(reader("Q100")) Then
                PaoMaDengFangXiang = True
            Else
                ' Only this exact text selects vertical scrolling. Anything else gives horizontal
                ' scrolling, which decides the Panel2 defaults below.
                If reader("Q100") = "垂直下到上滚动" Then
                    PaoMaDengFangXiang = False
                Else
                    PaoMaDengFangXiang = True
                End If
            End If

            '2013-09-16添加
            '跑马灯背景板技术
            If IsDBNull(reader("Q78")) Then
                ' The horizontal default is full width and 40 high at the bottom edge. The
                ' vertical default is 200 wide and full height at the top.
                If PaoMaDengFangXiang Then
                    Panel2.Width = Me.Width
                Else
                    Panel2.Width = 200
                End If
            Else
                If reader("Q78") = "" Then
                    If PaoMaDengFangXiang Then
                        Panel2.Width = Me.Width
                    Else
                        Panel2.Width = 200
                    End If
                Else
                    Panel2.Width = reader("Q78")
                End If
            End If

            If IsDBNull(reader("Q79")) Then
                If PaoMaDengFangXiang Then
                    Panel2.Height = 40
                Else
                    Panel2.Height = Me.Height
                End If
            Else
                If reader("Q79") = "" Then
                    If PaoMaDengFangXiang Then
                        Panel2.Height = 40
                    Else
                        Panel2.Height = Me.Height
                    End If
                Else
                    Panel2.Height = reader("Q79")
                End If
            End If

            If IsDBNull(reader("Q80")) Then
                If PaoMaDengFangXiang Then
                    ' Panel2's height is set in the block above, so the 40 default and a 768-high
                    ' form give a top of 728, flush with the bottom edge.
                    Panel2.Top = Me.Height - Panel2.Height
                Else
                    Panel2.Top = 0
                End If
            Else
                If reader("Q80") = "" Then
                    If PaoMaDengFangXiang Then
                        Panel2.Top = Me.Height - Panel2.Height
                    Else
                        Panel2.Top = 0
                    End If
                Else
                    Panel2.Top = reader("Q80")
                End If
            End If

            If IsDBNull(reader("Q81")) Then
                If PaoMaDengFangXiang Then
                    Panel2.Left = 0
                Else
                    Panel2.Left = 0
                End If
            Else
                If reader("Q81") = "" Then
                    If PaoMaDengFangXiang Then
                        Panel2.Left = 0
                    Else
                        Panel2.Left = 0
                    End If
                Else
                    Panel2.Left = reader("Q81")
                End If
            End If

            '跑马灯滚动的初始位置
            If PaoMaDengFangXiang Then
                ' The ticker text starts from the middle of Panel2 along its scroll direction, so
                ' Panel2 has to be sized first.
                LPaoMaDeng.Left = Panel2.Width / 2
            Else
                LPaoMaDeng.Top = Panel2.Height / 2
            End If


            If IsDBNull(reader("Q102")) Then
                ' Without Q102 the ticker timer fires every 90 milliseconds.
                Timer2.Interval = 90
            Else
                If reader("Q102") = "" Then
                    Timer2.Interval = 90
                Else
                    ' Timer intervals must be positive whole numbers. Zero or text in Q102 throws
                    ' here, and the same applies to Q15 below.
                    Timer2.Interval = reader("Q102")
                End If
            End If

            If IsDBNull(reader("Q17")) Then
                MusicGunDong = ""
            Else
                ' A path with no colon is taken as relative to the startup folder. A path with a
                ' colon, such as one starting with a drive letter, is used as it is.
                If InStr(reader("Q17"), ":") = 0 Then
                    ' A null Q17 leaves the path empty. An empty but non-null Q17 has no colon, so
                    ' it still takes this branch and becomes the startup folder followed by a
                    ' slash.
                    MusicGunDong = Application.StartupPath & "/" & reader("Q17")
                Else
                    MusicGunDong = reader("Q17")
                End If
            End If

            If IsDBNull(reader("Q8")) Then
                MusicZhong = ""
            Else
                If InStr(reader("Q8"), ":") = 0 Then
                    MusicZhong = Application.StartupPath & "/" & reader("Q8")
                Else
                    MusicZhong = reader("Q8")
                End If
            End If

            If IsDBNull(reader("Q4")) Then
                MusicKaiQi = ""
            Else
                If InStr(reader("Q4"), ":") = 0 Then
                    MusicKaiQi = Application.StartupPath & "/" & reader("Q4")
                Else
                    MusicKaiQi = reader("Q4")
                End If
            End If
            ' A checked T105 suppresses the opening sound. The path is still stored.
            If Form1.T105.Checked Then
            Else
                ' PlayFile receives an empty string when Q4 is null.
                Call PlayFile(MusicKaiQi)
            End If

            If IsDBNull(reader("Q5")) Then
                YinCangHaoMaWei = False
            Else
                If reader("Q5") = "0" Then
                    ' As with the display switches, only "0" turns the hiding on. Q6 and Q7 below
                    ' hold the start and end positions, both 0 by default.
                    YinCangHaoMaWei = True
                Else
                    YinCangHaoMaWei = False
                End If
            End If

            If IsDBNull(reader("Q6")) Then
                YinCangHaoMaWeiStart = 0
            Else
                If reader("Q6") = "" Then
                    YinCangHaoMaWeiStart = 0
                Else
                    ' Non-numeric text in Q6 or Q7 throws here, because the Integer fields take
                    ' the text directly and no Try surrounds them.
                    YinCangHaoMaWeiStart = reader("Q6")
                End If
            End If


            If IsDBNull(reader("Q7")) Then
                YinCangHaoMaWeiEnd = 0
            Else
                If reader("Q7") = "" Then
                    YinCangHaoMaWeiEnd = 0
                Else
                    YinCangHaoMaWeiEnd = reader("Q7")
                End If
            End If

            '2016-12-29添加保护设置，保护设置属于固定内容，不受配置的表格的控制
            If IsDBNull(reader("Q145")) Then
                BaoHuShiJianInt = 0
            Else
                If reader("Q145") = "" Then
                    BaoHuShiJianInt = 0
                Else
                    ' BaoHuShiJianInt takes Q145 as a number, so non-numeric text throws here.
                    BaoHuShiJianInt = reader("Q145")
                End If
            End If

            If IsDBNull(reader("Q15")) Then
                ' Timer1's default interval is 100 milliseconds, and a stored value must be a
                ' positive whole number.
                Timer1.Interval = 100
            Else
                If reader("Q15") = "" Then
                    Timer1.Interval = 100
                Else
                    Timer1.Interval = reader("Q15")
                End If
            End If

        End If
        ' The reader and connection close here only on the normal path. Every early exit above
        ' closes them itself before closing the form.
        reader.Close()

        mycn.Close()
        mycn = Nothing
        '运行跑马灯设置
        If Panel2.Visible Then
            ' This runs after the Q141 override, so the ticker text is built only when the panel
            ' is still visible.
            PaoMaDengTxt()
        End If

        ' Setting the flag last lets SizeChanged start laying out the panels and prize cells.
        ' Resizes made earlier in Load, such as maximizing or applying the Q42 and Q43 sizes, were
        ' ignored by that handler.
        isFirstPostBack = True

    End Sub

End Class
