' Runs the borderless main window of a number-drawing program: it decides between trial and
' registered mode, and routes the four top picture buttons and their labels to other forms. On
' load it checks that the Access file exists and builds the key-string chain. It then calls key(),
' which hashes the disk signature and processor ID into the displayed machine code and fills
' KeyStr. QiDong follows: it calls CDKey() to hash chenggong plus KeyStr into the expected serial,
' reads row Q0=1 of qnbase, and compares that serial with the decoded stored one. key() must
' therefore run before QiDong or BKey_Click. In trial mode, each top-button click raises a shared
' counter, and from the 30th click the registration panel is forced open.
Imports System.Data.OleDb
Imports System.Text
Imports System.Security.Cryptography
Imports System.Management
Public Class Form1

    '________________________宝贝序列号产生
    '**********************************
    Dim uint1 As String
    ''' <summary>
    ''' xiangmu1, kaifa2, lorlalia1 and chenggong are filled only in Form1_Load; chenggong is the
    ''' prefix that CDKey hashes together with KeyStr, so any change to the chain changes every
    ''' serial.
    ''' </summary>
    Dim xiangmu1 As String
    Dim kaifa2 As String
    Dim lorlalia1 As String
    Dim chenggong As String
    '**********************************
    Dim KCDKeyStr As String     '宝贝序列号
    ''' <summary>
    ''' Filled by key() as three JiaMi-encoded slices of the displayed machine code, concatenated
    ''' with no separator between slices; CDKey reads it, so it stays Nothing until key() has run.
    ''' </summary>
    Dim KeyStr As String        '文件存储机器码
    Dim LianXi As String        '联系我们
    ''' <summary>
    ''' Set by QiDong from column Q22: True only when Q22 is "0", which makes Form1_Load minimize
    ''' the window and start Timer1.
    ''' </summary>
    Dim ZiQiDong As Boolean     '是不是处于自动开启状态
    ''' <summary>
    ''' True only after the stored or typed serial equals KCDKeyStr; every click handler reads it to
    ''' decide whether to count clicks toward the trial limit.
    ''' </summary>
    Dim ZhuCeBool As Boolean    '判断用户是否已经注册

    ''' <summary>
    ''' Counts clicks on the top and bottom buttons in trial mode only, for the whole session and
    ''' never reset; once it reaches 30, every further click reopens Panel2.
    ''' </summary>
    Dim JSQInt As Integer       '顶部的四个按钮禁用功能
    ''' <summary>
    ''' Set on MouseDown and cleared on MouseUp; while it is True, MouseMove drags the window.
    ''' </summary>
    Dim bFormDragging As Boolean = False
    ''' <summary>
    ''' Client coordinates of the press, kept so the grabbed point stays under the cursor during the
    ''' drag.
    ''' </summary>
    Dim oPointClicked As Point
    Dim oOriginalRegion As Region = Nothing

    ''' <summary>
    ''' Hashes the trimmed input as UTF-16 bytes (UnicodeEncoding), not UTF-8, so the same text
    ''' hashed elsewhere with another encoding gives a different digest.
    ''' </summary>
    Public Function funcMD5(ByVal str As String) As String
        Dim byteArr() As Byte
        Dim byteEcrArr() As Byte
        Dim sEcrText As String

        ' 转换字符串为byte数组
        byteArr = (New UnicodeEncoding).GetBytes(Trim(str))
        ' 调用 MD5 方法产生摘要 (哈希算法)

        byteEcrArr = CType(CryptoConfig.CreateFromName("MD5"),  _
                       HashAlgorithm).ComputeHash(byteArr)

        ' 转换成字符串，返回值
        sEcrText = BitConverter.ToString(byteEcrArr)

        ' BitConverter output is uppercase hex pairs joined by dashes: 16 bytes give 32 digits
        ' plus 15 dashes, 47 characters in all. CDKey and key() take substrings of this layout.
        Return sEcrText
    End Function

    '--------获取机器码--------程序初始化
    Dim Pb_Boole As Boolean = False
    ''' <summary>
    ''' Order of startup: DB file check, button images, the key-string chain, key() for the machine
    ''' code, then QiDong for registration state, then auto-start and the screen list.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every later database call uses this relative path, so the form closes at once rather
        ' than failing on the first OleDb open.
        If Dir(Application.StartupPath + "/shuju/db.mdb") = "" Then
            MsgBox("请注意：软件必须在软件文件夹内运行，否则无法保存数据！" & vbCrLf & vbCrLf & "本软件为绿色软件，下载后是一个压缩包，解压后是一个文件夹，软件需要在这个文件夹中运行。")
            Me.Close()
            Exit Sub
        End If


        Try
            ' Copying into a new Bitmap and disposing the loaded Image releases the file lock
            ' Image.FromFile keeps; every image swap in this form uses the same pattern, and a
            ' missing image is silently ignored.
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/guanbi.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Me.GuanBi.BackgroundImage = bmp
        Catch ex As Exception

        End Try

        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/zuixiao.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Me.ZuiXiaoHua.BackgroundImage = bmp
        Catch ex As Exception

        End Try


        ' Contact text appended to the wrong-serial message in BKey_Click.
        LianXi = "技术支持QQ：100000001 手机：13800000001、13800000002 固话：010-00000000" & vbCrLf & "网站：www.lottery-soft.example 网店：shop.lottery-soft.example "
        ZiQiDong = False
        ' Order matters in this chain. On the first load lorlalia1 is still Nothing, so xiangmu1
        ' adds nothing, and chenggong is built from the values produced here. Reordering or
        ' changing these lines changes every expected serial.
        xiangmu1 = lorlalia1
        kaifa2 = xiangmu1 + "SECRET_PLACEHOLDER_B"
        lorlalia1 = kaifa2 + "xiangmu1"
        chenggong = lorlalia1 + "SECRET_PLACEHOLDER_C"
        ' uint1 is appended to the password prefix inside key(), so it must be set before key() is
        ' called on the next line.
        uint1 = "SECRET_PLACEHOLDER_A"
        key()
        ' Shows the registration controls up front; QiDong hides them again if the stored serial
        ' matches.
        LKey.Visible = True
        LCDKey.Visible = True
        TKey.Visible = True
        TCDKey.Visible = True
        BKey.Visible = True
        P1.Visible = True
        Panel1.Visible = True
        QiDong()
        ' Timer1 fires once and then disables itself, opening the draw form after the window has
        ' been minimized.
        If ZiQiDong = True Then
            Me.WindowState = FormWindowState.Minimized
            Timer1.Enabled = True
        End If
        If ZhuCeBool = False Then
            Button3.Visible = True
        End If

        ' The list always starts with a current-screen entry, then one entry per attached screen:
        ' with two monitors it holds three items, the main screen followed by split screen 1.
        Try
            ComboBox1.Items.Add("当前屏幕")
            ComboBox1.SelectedIndex = 0
            For i As Integer = 0 To (Screen.AllScreens.Length - 1)
                If i = 0 Then
                    ComboBox1.Items.Add("主屏幕")
                Else
                    ComboBox1.Items.Add("第" & i & "分屏幕")
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    '************************************************************
    '************************************************************
    '************************************************************
    '程序初始化获取CDkey
    Public Sub QiDong()
        ' Reads the single settings row qnbase.Q0=1 and applies stored state. Q19 is the encoded
        ' serial, Q22 the auto-start flag, Q91 the draw-in-progress marker and Q105 the cover-page
        ' option. It then sets trial or registered mode.
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim ucstr As String = ""
        ' Must run before the comparison below; it needs KeyStr, which key() filled earlier in
        ' Form1_Load.
        CDKey()         '获取CDkey
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        cmd = New OleDbCommand("select * from qnbase where Q0=1", cn)
        dr = cmd.ExecuteReader()
        ' If the row is missing, ucstr stays empty and the form falls into trial mode below.
        If dr.Read Then

            If IsDBNull(dr.Item("Q19")) Then
                ucstr = ""
            Else
                ' Q19 holds the serial in JiaMi form (decimal UTF-8 bytes joined by underscores);
                ' a malformed value decodes to an empty string and so counts as unregistered.
                ucstr = JieMi(dr.Item("Q19").ToString)
            End If
            If IsDBNull(dr.Item("Q22")) Then
                ZiQiDong = False
            Else
                ' Any Q22 value other than "0", including a non-empty string such as "1", leaves
                ' auto-start off.
                If dr.Item("Q22") = "0" Then
                    ZiQiDong = True
                Else
                    ZiQiDong = False
                End If
            End If
            ' Q91 empty, null or "-1" means no draw is under way and leaves Pb_Boole False. "-2"
            ' and any other value both switch the start button to its continue-the-draw state;
            ' "-1" is the value the restart handlers write.
            If IsDBNull(dr.Item("Q91")) Then
            Else
                If dr.Item("Q91") = "" Then
                ElseIf dr.Item("Q91") = "-1" Then

                ElseIf dr.Item("Q91") = "-2" Then
                    Pb_Boole = True
                    Try
                        Lb.Text = "继续当前摇号"
                        Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                        bmp = New Bitmap(img)
                        img.Dispose()
                        Pb.BackgroundImage = bmp
                    Catch ex As Exception

                    End Try

                Else
                    Pb_Boole = True
                    Try
                        Lb.Text = "继续当前摇号"
                        Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                        bmp = New Bitmap(img)
                        img.Dispose()
                        Pb.BackgroundImage = bmp
                    Catch ex As Exception

                    End Try

                End If
            End If
            '显示抽奖封面页


            If IsDBNull(dr.Item("Q105")) Then

            Else
                ' Q105 "0" checks T105, which later decides whether Form9 or Form3 opens.
                If dr.Item("Q105") = "0" Then
                    T105.Checked = True
                Else
                    T105.Checked = False
                End If
            End If

        End If
        dr.Close()
        cn.Close()
        cn = Nothing

        ' The same trial setup appears three times: empty serial, mismatched serial and an
        ' exception; a change to the trial UI must be made in all three blocks.
        Try
            If IsDBNull(ucstr) Or ucstr = "" Then
                ' Label8 text is appended, not replaced, so calling QiDong again would stack
                ' suffixes.
                Label8.Text = Label8.Text + "-试用版"
                Label10.Text = "您正在使用的是全能摇号试用版。试用版有限制，只能在前30个号码中摇取。"
                ZhuCeBool = False
                LKey.Visible = True         '机器码标签，只在试用状态时可用
                LCDKey.Visible = True
                TKey.Visible = True
                TCDKey.Visible = True
                BKey.Visible = True
                P1.Visible = True
                LinkLabel1.Visible = True
                LinkLabel2.Visible = True
                Panel1.Visible = True
            Else
                ' Exact, case-sensitive string match against the serial derived for this machine;
                ' a serial saved on another machine gives a different KCDKeyStr and drops back to
                ' trial.
                If KCDKeyStr = ucstr Then
                    Label8.Text = Label8.Text + "-正式版"
                    Label10.Text = "您正在使用的是全能摇号正式版。祝您使用愉快。"
                    ZhuCeBool = True
                    LKey.Visible = False
                    LCDKey.Visible = False
                    TKey.Visible = False
                    TCDKey.Visible = False
                    BKey.Visible = False
                    P1.Visible = False
                    LinkLabel1.Visible = False
                    LinkLabel2.Visible = False
                    Panel1.Visible = False
                Else
                    Label8.Text = Label8.Text + "-试用版"
                    Label10.Text = "您正在使用的是全能摇号试用版。试用版有限制，只能在前30个号码中摇取。"
                    ZhuCeBool = False
                    LKey.Visible = True         '机器码标签，只在试用状态时可用
                    LCDKey.Visible = True
                    TKey.Visible = True
                    TCDKey.Visible = True
                    BKey.Visible = True
                    P1.Visible = True
                    LinkLabel1.Visible = True
                    LinkLabel2.Visible = True
                    Panel1.Visible = True
                End If

            End If
        Catch
            Label8.Text = Label8.Text + "-试用版"
            Label10.Text = "您正在使用的是全能摇号试用版。试用版有限制，只能在前30个号码中摇取。"
            ZhuCeBool = False
            LKey.Visible = True         '机器码标签，只在试用状态时可用
            LCDKey.Visible = True
            TKey.Visible = True
            TCDKey.Visible = True
            BKey.Visible = True
            P1.Visible = True
            LinkLabel1.Visible = True
            LinkLabel2.Visible = True
            Panel1.Visible = True
        End Try

    End Sub
    ''' <summary>
    ''' Builds the expected serial: MD5 of chenggong &amp; KeyStr, then 17 characters from position
    ''' 7 of the dashed hex. Position 7 is where byte 2 starts, so the result is bytes 2 to 7 as
    ''' "HH-HH-HH-HH-HH-HH", six pairs and five dashes.
    ''' </summary>
    Public Sub CDKey()
        Dim CDstr As String
        CDstr = chenggong & KeyStr
        KCDKeyStr = Mid(funcMD5(CDstr), 7, 17)
    End Sub
    ''' <summary>
    ''' Builds the machine code. It reads the signature of physical disk 0 and the processor ID via
    ''' WMI, hashes them with fixed strings, shows 17 hex digits in TKey, and derives KeyStr from
    ''' overlapping slices of those digits.
    ''' </summary>
    Public Sub key()
        Dim password As String
        ' The fixed prefix plus uint1 means the machine code depends on Form1_Load having set
        ' uint1 first.
        password = "SECRET_PLACEHOLDER_D" + uint1
        Dim ii As UInteger
        Try
            Dim vs As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive Where Index = 0")
            Dim mo As System.Management.ManagementObject
            For Each mo In vs.Get()
                ' If the WMI query fails, ii stays 0 and a "0" enters the hash instead of the disk
                ' signature.
                ii = CUInt(mo("signature"))
            Next
        Catch ex As Exception
        End Try
        Dim WzbMd5 As String = ""

        Try
            ' If several processors are listed, the last ProcessorId wins. With no instances
            ' WzbMd5 stays "CPU"; on an exception it becomes an empty string.
            Dim wmiObj As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            Dim wmiObjs As System.Management.ManagementObjectCollection = wmiObj.Get()
            Dim wmiObject As System.Management.ManagementObject
            WzbMd5 = "CPU"
            For Each wmiObject In wmiObjs
                WzbMd5 = wmiObject.Item("ProcessorId")
            Next
        Catch ex As Exception
            WzbMd5 = ""
        End Try

        Dim ll As String = ""
        Try
            Dim mac As String = ""
            Dim objMC
            Dim macs
            ' Concatenates the MACAddress of every adapter configuration; Left(…, 17) keeps the
            ' first address, since one colon-separated MAC is 17 characters.
            objMC = GetObject("Winmgmts:").InstancesOf("Win32_NetworkAdapterConfiguration")
            For Each macs In objMC
                mac = mac & macs.macaddress
            Next
            ll = Strings.Left(mac, 17)
        Catch ex As Exception
        End Try

        Dim md5Src As String
        md5Src = password & ""
        Dim str As String = ""
        Dim jmstr As String
        ' Hash input order is prefix+uint1, disk signature as decimal text, fixed string,
        ' processor ID; reordering any part changes every machine code and serial.
        md5Src = md5Src & ii & "SECRET_PLACEHOLDER_E" & WzbMd5
        jmstr = funcMD5(md5Src) '密编码
        ' With the dashes removed, the 47-character digest becomes 32 hex digits, so the next Mid
        ' counts digits, not byte pairs.
        jmstr = Replace(jmstr, "-", "")     '去掉密编码中的-
        ' Digits 7 to 23 of 32: 17 characters starting in the second half of the third byte.
        str = Mid(jmstr, 7, 17)        '取中间字符串
        TKey.Text = str
        ' The slices overlap: characters 2–8, 7–16 and 10–16 of the 17-digit code. Each is
        ' JiaMi-encoded, so "A1" becomes "65_49", and the three results are joined directly.
        KeyStr = JiaMi(Mid(str, 2, 7)) & "" & JiaMi(Mid(str, 7, 10)) & JiaMi(Mid(str, 10, 7))
    End Sub
    '************************************************************
    '************************************************************
    '************************************************************
    '************************************************************
    Private Sub TKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TKey.TextChanged
    End Sub
    '************************************************************
    '************************************************************
    '************************************************************
    '点击注册按钮
    Private Sub BKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BKey.Click
        ' Recomputed on every click so the comparison uses the current chenggong and KeyStr.
        CDKey()
        ' TCDKey_TextChanged uppercases input, which matches BitConverter's uppercase hex; the
        ' dashes must be typed exactly as in the serial.
        If TCDKey.Text = KCDKeyStr Then
            ' Saves the typed serial, JiaMi-encoded, to Q19 so that QiDong recognizes registration
            ' on the next launch.
            edit()
            LKey.Visible = False
            LCDKey.Visible = False
            TKey.Visible = False
            TCDKey.Visible = False
            BKey.Visible = False
            P1.Visible = False
            Try
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/good.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                P1.Image = bmp
            Catch ex As Exception

            End Try
            LinkLabel1.Visible = False
            LinkLabel2.Visible = False
            Panel1.Visible = False
            Panel2.Visible = False
            Button3.Visible = False
            ' Removes the trial suffix before adding the registered one, so the label carries only
            ' one suffix.
            Label8.Text = Replace(Label8.Text, "-试用版", "") + "-正式版"
            Label10.Text = "您正在使用的是全能摇号正式版。祝您使用愉快。"
            ZhuCeBool = True
            MsgBox("恭喜您注册成功，请尽情使用吧。")

        Else
            Label10.Text = "您正在使用的是全能摇号试用版。试用版有限制，只能在前30个号码中摇取。"
            Try
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/delete.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                P1.Image = bmp
            Catch ex As Exception

            End Try

            MsgBox("您输入的序列号有误，请联系我们解决。" & vbCrLf & vbCrLf & LianXi)

        End If
    End Sub
    '加密方式确认
    Public Function JiaMi(ByVal JM As String)
        Dim By() As Byte
        Dim JmStr As String = ""
        Dim a1 As Integer
        Try
            By = System.Text.Encoding.UTF8.GetBytes(JM)
            For a1 = 0 To UBound(By)
                JmStr = JmStr & By(a1) & "_"
            Next
            ' Drops the trailing underscore. For an empty input the loop does not run and Left
            ' gets length -1, which throws; the catch then returns an empty string.
            JmStr = Strings.Left(JmStr, Len(JmStr) - 1)
        Catch ex As Exception

        End Try
        Return JmStr
    End Function
    ''' <summary>
    ''' Reverses JiaMi: splits on underscores, parses each part as a byte and decodes the bytes as
    ''' UTF-8. Any part that is empty, not a number or above 255 throws, and the catch returns an
    ''' empty string.
    ''' </summary>
    Public Function JieMi(ByVal JM As String)
        Dim Str() As String
        Dim by() As Byte
        Dim JmStr As String = ""
        Dim a1 As Integer
        Try
            Str = Split(JM, "_")
            ' ReDim Preserve on the still-unallocated array simply sizes it to one slot per split
            ' part.
            ReDim Preserve by(UBound(Str))
            For a1 = 0 To UBound(Str)
                by(a1) = CByte(Str(a1))
            Next
            JmStr = System.Text.Encoding.UTF8.GetString(by)
        Catch ex As Exception
        End Try
        Return JmStr
    End Function
    '--------编辑用户基本资料库--------
    '参数Q：数据编号；QZhi：数据值，注意已经进行过加密操作，这里无需再加密。
    Public Sub EditQNBase(ByVal Q As String, ByVal QZhi As String)
        Dim cmd As OleDb.OleDbCommand
        Dim sqlstr As String
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        cmd = New OleDbCommand
        ' OleDb binds "?" by position, so the parameter name added below has no effect on binding.
        sqlstr = "update qnbase set [" & Q & "]=? where [q0]=1"
        cmd = New OleDbCommand(sqlstr, cn)
        ' A Nothing value is stored as an empty string rather than as a database null.
        cmd.Parameters.AddWithValue("@QZhi", If(QZhi, ""))
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    '————————软件注册————————
    Public Sub edit()
        ' Stores the serial as typed; after the uppercase handler this is the same text that
        ' matched KCDKeyStr.
        EditQNBase("q19", JiaMi(TCDKey.Text))
    End Sub
    '——————数据库连接————————
    Public Function DB_CnStr() As String
        ' Jet 4.0 provider on the .mdb under the startup folder, opened with a database password;
        ' every query in this form builds its connection from here.
        Dim DBF As String
        DBF = "/shuju/db.mdb"
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + DBF + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
    End Function
    '************抽奖封面标签设置******************
    '************抽奖封面标签设置******************
    '************抽奖封面标签设置******************
    '************抽奖封面标签设置******************
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the page in the default browser via the shell.
        System.Diagnostics.Process.Start("http://www.lottery-soft.example/about.htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.lottery-soft.example/show.aspx?id=633")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://shop.lottery-soft.example/")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start("http://www.lottery-soft.example/")
    End Sub

    ''' <summary>
    ''' Fires once after an auto-start launch: it picks the same form that a click on Pb would, then
    ''' disables itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If T105.Checked = True Then
                If Pb_Boole = True Then
                    ' With T105 checked, Form9 opens only while no draw is in progress (Pb_Boole
                    ' False); otherwise Form3 opens.
                    Form3.Show()
                Else
                    Form9.Show()
                End If

            Else
                Form3.Show()
            End If
        Catch ex As Exception

        End Try

        Timer1.Enabled = False
    End Sub
    '----------TXT字符判断---------
    Private Function LenCLong(ByVal ps As String)
        Dim I As Integer
        Dim tc As String = ""
        Dim togN As Integer
        For I = 1 To Len(ps)
            tc = Mid(ps, I, 1)
            If AscW(tc) > 256 Then
                togN = togN + 2
            Else
                togN = togN + 1
            End If
        Next
        LenCLong = togN
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the registration panel only in trial mode; Panel3_Click hides it and shows this
        ' button again.
        If ZhuCeBool = False Then
            Panel2.Visible = True
            Button3.Visible = False
        End If
    End Sub

    Private Sub TCDKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCDKey.TextChanged
        ' Reassigning Text moves the caret to the start, so the next line puts it back at the end
        ' to keep typing natural.
        TCDKey.Text = UCase(TCDKey.Text)    '全部大写输入
        TCDKey.SelectionStart = TCDKey.Text.Length
    End Sub

    Private Sub ZuiXiaoHua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/zuixiao_bg.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            ZuiXiaoHua.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/zuixiao.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            ZuiXiaoHua.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZuiXiaoHua.MouseUp

    End Sub

    Private Sub ZuiXiaoHua_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint

    End Sub

    Private Sub GuanBi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub

    Private Sub GuanBi_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/guanbi_bg.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            GuanBi.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GuanBi_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/guanbi.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            GuanBi.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GuanBi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GuanBi.Paint

    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        '窗体拖拽
        If bFormDragging Then
            ' The cursor position in screen coordinates minus the original click offset; for a
            ' click at (20,10) with the cursor now at screen (500,300), the window moves to
            ' (480,290).
            Dim oPointMoveTo As Point = Me.PointToScreen(New Point(e.X, e.Y))
            oPointMoveTo.Offset(oPointClicked.X * -1, oPointClicked.Y * -1)
            Me.Location = oPointMoveTo
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bFormDragging = False
    End Sub


    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bFormDragging = True
        oPointClicked = New Point(e.X, e.Y)

    End Sub

    ''' <summary>
    ''' Each of the four top buttons and the four labels under them run the same trial counter: on
    ''' the 30th click and after, the registration panel reappears and Button3 hides.
    ''' </summary>
    Private Sub Pa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pa.Click
        Form4.LTit.Text = "登录摇号设置"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If


    End Sub

    Private Sub Pa_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pa.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/a2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pa.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pa_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pa.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/a1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pa.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the draw form first, then marks a draw as in progress. The first click with T105
    ''' checked therefore opens Form9, and later clicks open Form3.
    ''' </summary>
    Private Sub Pb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pb.Click
        Try
            If T105.Checked = True Then
                If Pb_Boole = True Then
                    Form3.Show()
                Else
                    Form9.Show()
                End If
            Else
                Form3.Show()
            End If
        Catch ex As Exception

        End Try
        Pb_Boole = True
        Try
            ' The label text widens, so it moves 13 pixels left only the first time the text
            ' changes; the guard stops repeated shifting.
            If Lb.Text <> "继续当前摇号" Then
                Lb.Text = "继续当前摇号"
                Lb.Left = Lb.Left - 13
            End If

            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pb.BackgroundImage = bmp
        Catch ex As Exception

        End Try
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub

    Private Sub Pb_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pb.MouseHover
        Try
            ' The hover image depends on whether a draw is in progress: b4 for continue, b2 for
            ' start.
            If Pb_Boole = True Then
                Try
                    Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b4.png"), bmp As Bitmap
                    bmp = New Bitmap(img)
                    img.Dispose()
                    Pb.BackgroundImage = bmp
                Catch ex As Exception

                End Try
            Else
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b2.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pb_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pb.MouseLeave
        Try
            If Pb_Boole = True Then
                Try
                    Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                    bmp = New Bitmap(img)
                    img.Dispose()
                    Pb.BackgroundImage = bmp
                Catch ex As Exception

                End Try


            Else
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b1.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation it resets the draw. q91 becomes "-1", so QiDong later treats no draw as
    ''' under way; q92 becomes "0"; and every mingdan row with q5=1 goes back to 0.
    ''' </summary>
    Private Sub Pc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pc.Click
        Dim msgResult As MsgBoxResult
        msgResult = MsgBox("是否开启新的摇号？", MsgBoxStyle.YesNo, "全能摇号提示您")
        If msgResult = MsgBoxResult.Yes Then    '作相应处理
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            Dim sqlstr As String
            ' Marks a draw as in progress before the reset, so the button shows the continue state
            ' even though q91 is now "-1".
            Pb_Boole = True
            Try
                If Lb.Text <> "继续当前摇号" Then
                    Lb.Text = "继续当前摇号"
                    Lb.Left = Lb.Left - 13
                End If
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            Catch ex As Exception

            End Try
            cn = New OleDb.OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            ' Both statements share one open connection and run without a transaction, so a
            ' failure after the first leaves q91 reset while the q5 flags stay set.
            sqlstr = "update qnbase set [q91]='" & "-1" & "',[q92]='" & "0" & "' where [q0]=1"
            cmd = New OleDbCommand(sqlstr, cn)
            cmd.ExecuteNonQuery()
            '摇号结果要清掉，将Q5重置为0
            sqlstr = "update mingdan set [q5]=0 where q5=1"
            cmd = New OleDbCommand(sqlstr, cn)
            cmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

            '重新开始摇号
            Try
                ' Unlike Pb_Click, T105 checked opens Form9 here even though Pb_Boole is now True.
                If T105.Checked = True Then
                    Form9.Show()
                Else
                    Form3.Show()
                End If
            Catch ex As Exception

            End Try


        End If
        ' Runs whether the user answered Yes or No, so a declined restart still counts toward the
        ' trial limit.
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub

    Private Sub Pc_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pc.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/c2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pc.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pc_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pc.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/c1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pc.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pd.Click
        Form4.LTit.Text = "登录查看摇号数据"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub

    Private Sub Pd_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pd.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/d2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pd.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pd.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/d1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pd.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the help page in the default browser.
    ''' </summary>
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        System.Diagnostics.Process.Start("http://www.lottery-soft.example/help.htm")
    End Sub

    ''' <summary>
    ''' Closes the registration panel and brings back Button3 so the panel can be opened again.
    ''' </summary>
    Private Sub Panel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3.Click
        Panel2.Visible = False
        Button3.Visible = True
    End Sub
    '底部四按钮正常功能
    ''La摇号设置
    Private Sub La_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles La.Click
        Form4.LTit.Text = "登录摇号设置"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If


    End Sub
    ''Lb摇号启动
    Private Sub Lb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lb.Click
        Try
            If T105.Checked = True Then
                If Pb_Boole = True Then
                    Form3.Show()
                Else
                    Form9.Show()
                End If
            Else
                Form3.Show()
            End If
        Catch ex As Exception

        End Try
        Pb_Boole = True
        Try
            If Lb.Text <> "继续当前摇号" Then
                Lb.Text = "继续当前摇号"
                Lb.Left = Lb.Left - 13
            End If

            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pb.BackgroundImage = bmp
        Catch ex As Exception

        End Try
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub
    ''Lc重新开始摇号
    Private Sub Lc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lc.Click
        Dim msgResult1 As MsgBoxResult
        msgResult1 = MsgBox("是否开启新的摇号？", MsgBoxStyle.YesNo, "全能摇号提示您")
        If msgResult1 = MsgBoxResult.Yes Then    '作相应处理
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            Dim sqlstr As String
            Pb_Boole = True
            Try
                If Lb.Text <> "继续当前摇号" Then
                    Lb.Text = "继续当前摇号"
                    Lb.Left = Lb.Left - 13
                End If
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            Catch ex As Exception

            End Try
            cn = New OleDb.OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            sqlstr = "update qnbase set [q91]='" & "-1" & "',[q92]='" & "0" & "' where [q0]=1"
            cmd = New OleDbCommand(sqlstr, cn)
            cmd.ExecuteNonQuery()
            '摇号结果要清掉，将Q5重置为0
            sqlstr = "update mingdan set [q5]=0 where q5=1"
            cmd = New OleDbCommand(sqlstr, cn)
            cmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

            '重新开始摇号
            Try
                If T105.Checked = True Then
                    Form9.Show()
                Else
                    Form3.Show()
                End If
            Catch ex As Exception

            End Try
        End If
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub
    ''Ld查摇数据
    Private Sub Ld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ld.Click
        Form4.LTit.Text = "登录查看摇号数据"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 30 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If

        End If
    End Sub

    '底部四个按钮鼠标离开效果
#Region "底部四个按钮鼠标离开效果"
    '点第一个按钮摇号设置
    Private Sub La_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles La.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/a2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pa.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub
    Private Sub La_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles La.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/a1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pa.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub
    '点第二个按钮摇号开始
    Private Sub Lb_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lb.MouseHover
        Try
            If Pb_Boole = True Then
                Try
                    Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b4.png"), bmp As Bitmap
                    bmp = New Bitmap(img)
                    img.Dispose()
                    Pb.BackgroundImage = bmp
                Catch ex As Exception

                End Try
            Else
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b2.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the label text to match Pb_Boole but does not apply the 13-pixel shift that the
    ''' click handlers make.
    ''' </summary>
    Private Sub Lb_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lb.MouseLeave
        Try
            If Pb_Boole = True Then
                Try
                    Lb.Text = "继续当前摇号"
                    Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b3.png"), bmp As Bitmap
                    bmp = New Bitmap(img)
                    img.Dispose()
                    Pb.BackgroundImage = bmp
                Catch ex As Exception

                End Try


            Else
                Lb.Text = "启动摇号"
                Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/b1.png"), bmp As Bitmap
                bmp = New Bitmap(img)
                img.Dispose()
                Pb.BackgroundImage = bmp
            End If
        Catch ex As Exception
        End Try
    End Sub
    '点第三个按钮重新开始摇号
    Private Sub Lc_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lc.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/c2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pc.BackgroundImage = bmp
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Lc_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lc.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/c1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pc.BackgroundImage = bmp
        Catch ex As Exception
        End Try
    End Sub
    '点第四个按钮查看数据
    Private Sub Ld_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ld.MouseHover
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/d2.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pd.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Ld_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ld.MouseLeave
        Try
            Dim img As Image = Bitmap.FromFile(Application.StartupPath + "/images/sys/d1.png"), bmp As Bitmap
            bmp = New Bitmap(img)
            img.Dispose()
            Pd.BackgroundImage = bmp
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Opens Form11; nothing is counted toward the trial limit here.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Form11.Show()
    End Sub

    Private Sub Pb_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pb.Paint

    End Sub
End Class
