' Drives a full-screen display from the keyboard over rows of the shuju table. Page Down, Up,
' Down, Page Up, Enter and Space call ChouJiang; while ChouJiangKaiGuan is True, Escape closes the
' form and the function keys act. F2 lays out the entry at DangQianJiangXiang from parallel
' per-entry arrays of texts, font specs, positions and image paths, falling back to fixed defaults
' on DBNull or empty values. F4 and F6 open panels preset to the entry at YiChouWanJiangId, and F6
' also fills Panel15 through SubQiJiang. JiangXiang and MingDanTxt build YiZhongJiangMingDanStr
' together, and every query filters Q11 on ChouJiangQiShu, with Nothing sent as an empty string.
Imports System.Data.OleDb
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents LJXName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LZhuangTai As System.Windows.Forms.Label
    Friend WithEvents LJPName As System.Windows.Forms.Label
    Friend WithEvents LJPImg As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TJ18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents T146 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    Dim WenOrImgStr As String
    ''' <summary>
    ''' Untyped parallel arrays: one index picks the same entry in each, so elements may be DBNull
    ''' as well as strings, and each array must cover every index that DangQianJiangXiang or
    ''' YiChouWanJiangId can hold.
    ''' </summary>
    Dim JiangXiangIdArr()
    Dim JiangXiangNameArr()
    Dim JiangXiangJPNameArr()
    Dim JiangXiangJPImgArr()
    Dim JiangXiangJPImgWidthArr()
    Dim JiangXiangJPImgHeightArr()
    ''' <summary>
    ''' Gates Escape and all function keys in Form3_KeyUp; the six draw keys call ChouJiang whatever
    ''' its value.
    ''' </summary>
    Dim ChouJiangKaiGuan As Boolean
    ''' <summary>
    ''' Index used by F2; a negative value makes F2 do nothing.
    ''' </summary>
    Dim DangQianJiangXiang As Integer
    Dim ChouJiangQiShu As String
    ''' <summary>
    ''' Reset by JiangXiang and extended by MingDanTxt, one line at a time.
    ''' </summary>
    Dim YiZhongJiangMingDanStr As String
    Dim YiChouWanJiang As Integer
    ''' <summary>
    ''' Used as an array index into JiangXiangNameArr and JiangXiangIdArr by F4 and F6.
    ''' </summary>
    Dim YiChouWanJiangId As Integer
    ''' <summary>
    ''' The draw keys run before the ChouJiangKaiGuan test, so that test sees the flag as ChouJiang
    ''' left it. A key that calls ChouJiang can also go on to the Escape or function-key branch
    ''' below only if it matched one, which none of them do.
    ''' </summary>
    Private Sub Form3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        '抽奖快捷键
        If e.KeyCode = Keys.Next Then
            '开始抽奖
            ChouJiang()
        End If
        If e.KeyCode = Keys.Up Then
            '开始抽奖
            ChouJiang()
        End If
        If e.KeyCode = Keys.Down Then
            '开始抽奖
            ChouJiang()
        End If
        If e.KeyCode = Keys.Prior Then
            '开始抽奖
            ChouJiang()
        End If
        If e.KeyCode = Keys.Enter Then
            '开始抽奖
            ChouJiang()
        End If
        If e.KeyCode = Keys.Space Then
            '开始抽奖
            ChouJiang()
        End If

        If ChouJiangKaiGuan = True Then
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            Else
                If e.KeyCode = Keys.F2 Then
                    If DangQianJiangXiang >= 0 Then
                        QingKongMianBan(Panel1)
                        Me.LJXName.Text = JiangXiangNameArr(DangQianJiangXiang)
                        Try

                            ' DBNull and empty text both give the yellow 42-point bold default;
                            ' DBNull is tested first so the string comparison only sees non-null
                            ' values.
                            If IsDBNull(JiangXiangNameFontArr(DangQianJiangXiang)) Then
                                Me.LJXName.ForeColor = Color.Yellow
                                Me.LJXName.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                            ElseIf JiangXiangNameFontArr(DangQianJiangXiang) = "" Then
                                Me.LJXName.ForeColor = Color.Yellow
                                Me.LJXName.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                            Else
                                ' The spec must hold ten comma-separated fields: HTML colour,
                                ' family, size, GraphicsUnit number, character set byte, vertical
                                ' flag, then bold, italic, underline and strikeout as 1 or 0. For
                                ' example "#FFFF00,Arial,42,3,0,False,1,0,0,0" gives yellow
                                ' 42-point bold Arial. With fewer fields the index throws before
                                ' ForeColor is set, and the empty Catch leaves the label's colour
                                ' and font unchanged.
                                Dim ArrXX = Split(JiangXiangNameFontArr(DangQianJiangXiang), ",")
                                Dim A1 As String = ArrXX(0)
                                Dim A2 As String = ArrXX(1)
                                Dim A3 As String = ArrXX(2)
                                Dim A4 As String = ArrXX(3)
                                Dim A5 As String = ArrXX(4)
                                Dim A6 As String = ArrXX(5)
                                Dim A7 As String = ArrXX(6)
                                Dim A8 As String = ArrXX(7)
                                Dim A9 As String = ArrXX(8)
                                Dim A10 As String = ArrXX(9)
                                Me.LJXName.ForeColor = ColorTranslator.FromHtml(A1)
                                Dim family As New FontFamily(A2)
                                Dim fontStyle As FontStyle
                                fontStyle = FontStyle.Regular
                                ' A flag is on only when its text equals 1 numerically; other
                                ' numbers leave it off, and non-numeric text throws into the empty
                                ' Catch.
                                If A7 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Bold
                                End If
                                If A8 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Italic
                                End If
                                If A9 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Underline
                                End If
                                If A10 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Strikeout
                                End If
                                Dim gx As GraphicsUnit
                                ' Late-bound conversion of the numeric text to the enum, so "3"
                                ' gives GraphicsUnit.Point.
                                gx = A4
                                ' A6 converts from text such as "True" or "False" to the
                                ' vertical-font Boolean; a family name not installed makes
                                ' FontFamily throw, which the Catch swallows.
                                Me.LJXName.Font = New System.Drawing.Font(family, CType(A3, Single), fontStyle, gx, CType(A5, Byte), A6)
                            End If

                        Catch ex As Exception

                        End Try


                        ' These position conversions are outside any Try, so a value that cannot
                        ' become an Integer raises an exception out of the key handler.
                        If IsDBNull(JiangXiangNameTopArr(DangQianJiangXiang)) Then
                            Me.LJXName.Top = 190
                        ElseIf JiangXiangNameTopArr(DangQianJiangXiang) = "" Then
                            Me.LJXName.Top = 190
                        Else
                            Me.LJXName.Top = JiangXiangNameTopArr(DangQianJiangXiang)
                        End If

                        If IsDBNull(JiangXiangNameLeftArr(DangQianJiangXiang)) Then
                            ' Centres using the label's width as it stands after its text and font
                            ' were set, e.g. form 1024 and label 401 give 311.5, which rounds to
                            ' even as 312.
                            Me.LJXName.Left = (Me.Width - LJXName.Width) / 2
                        ElseIf JiangXiangNameLeftArr(DangQianJiangXiang) = "" Then
                            Me.LJXName.Left = (Me.Width - LJXName.Width) / 2
                        Else
                            Me.LJXName.Left = JiangXiangNameLeftArr(DangQianJiangXiang)
                        End If

                        Me.LZhuangTai.Text = ""
                        Me.LJPName.Visible = True
                        Me.LJPName.Text = JiangXiangJPNameArr(DangQianJiangXiang)

                        ' Same ten-field spec as the entry name above, with a 20-point bold yellow
                        ' default.
                        Try
                            If IsDBNull(JiangXiangJPNameFontArr(DangQianJiangXiang)) Then
                                Me.LJPName.ForeColor = Color.Yellow
                                Me.LJPName.Font = New System.Drawing.Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                            ElseIf JiangXiangJPNameFontArr(DangQianJiangXiang) = "" Then
                                Me.LJPName.ForeColor = Color.Yellow
                                Me.LJPName.Font = New System.Drawing.Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                            Else
                                Dim ArrXX = Split(JiangXiangJPNameFontArr(DangQianJiangXiang), ",")
                                Dim A1 As String = ArrXX(0)
                                Dim A2 As String = ArrXX(1)
                                Dim A3 As String = ArrXX(2)
                                Dim A4 As String = ArrXX(3)
                                Dim A5 As String = ArrXX(4)
                                Dim A6 As String = ArrXX(5)
                                Dim A7 As String = ArrXX(6)
                                Dim A8 As String = ArrXX(7)
                                Dim A9 As String = ArrXX(8)
                                Dim A10 As String = ArrXX(9)
                                Me.LJPName.ForeColor = ColorTranslator.FromHtml(A1)
                                Dim family As New FontFamily(A2)
                                Dim fontStyle As FontStyle
                                fontStyle = FontStyle.Regular
                                If A7 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Bold
                                End If
                                If A8 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Italic
                                End If
                                If A9 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Underline
                                End If
                                If A10 = 1 Then
                                    fontStyle = fontStyle Or FontStyle.Strikeout
                                End If
                                Dim gx As GraphicsUnit
                                gx = A4
                                Me.LJPName.Font = New System.Drawing.Font(family, CType(A3, Single), fontStyle, gx, CType(A5, Byte), A6)
                            End If


                        Catch ex As Exception

                        End Try


                        If IsDBNull(JiangXiangJPNameTopArr(DangQianJiangXiang)) Then
                            Me.LJPName.Top = 300
                        ElseIf JiangXiangJPNameTopArr(DangQianJiangXiang) = "" Then
                            Me.LJPName.Top = 300
                        Else
                            Me.LJPName.Top = JiangXiangJPNameTopArr(DangQianJiangXiang)
                        End If

                        If IsDBNull(JiangXiangJPNameLeftArr(DangQianJiangXiang)) Then
                            Me.LJPName.Left = (Me.Width - LJPName.Width) / 2
                        ElseIf JiangXiangJPNameLeftArr(DangQianJiangXiang) = "" Then
                            Me.LJPName.Left = (Me.Width - LJPName.Width) / 2
                        ElseIf JiangXiangJPNameLeftArr(DangQianJiangXiang) = "r" Then
                            Me.LJPName.Left = Me.Width - LJPName.Width - 20
                        Else
                            Me.LJPName.Left = JiangXiangJPNameLeftArr(DangQianJiangXiang)
                        End If

                        Me.LJPImg.Visible = True

                        '加入图片
                        Try
                            Dim imagex As System.Drawing.Image
                            Dim imagey As System.Drawing.Image
                            ' Copying into a new Bitmap and disposing the loaded image releases
                            ' the file that Image.FromFile holds open; any failure, including a
                            ' DBNull path, clears the background instead.
                            imagey = System.Drawing.Image.FromFile(JiangXiangJPImgArr(DangQianJiangXiang))
                            imagex = New System.Drawing.Bitmap(imagey)
                            imagey.Dispose()
                            LJPImg.BackgroundImage = imagex
                        Catch ex As Exception
                            LJPImg.BackgroundImage = Nothing
                        End Try

                        ' Width and height are set before Left because the centred and "r" cases
                        ' below read LJPImg.Width.
                        If IsDBNull(JiangXiangJPImgWidthArr(DangQianJiangXiang)) Then
                            Me.LJPImg.Width = 200
                        ElseIf JiangXiangJPImgWidthArr(DangQianJiangXiang) = "" Then
                            Me.LJPImg.Width = 200
                        Else
                            Me.LJPImg.Width = JiangXiangJPImgWidthArr(DangQianJiangXiang)
                        End If
                        If IsDBNull(JiangXiangJPImgHeightArr(DangQianJiangXiang)) Then
                            Me.LJPImg.Height = 200
                        ElseIf JiangXiangJPImgHeightArr(DangQianJiangXiang) = "" Then
                            Me.LJPImg.Height = 200
                        Else
                            Me.LJPImg.Height = JiangXiangJPImgHeightArr(DangQianJiangXiang)
                        End If

                        If IsDBNull(JiangXiangJPImgTopArr(DangQianJiangXiang)) Then
                            Me.LJPImg.Top = 350
                        ElseIf JiangXiangJPImgTopArr(DangQianJiangXiang) = "" Then
                            Me.LJPImg.Top = 350
                        Else
                            Me.LJPImg.Top = JiangXiangJPImgTopArr(DangQianJiangXiang)
                        End If

                        If IsDBNull(JiangXiangJPImgLeftArr(DangQianJiangXiang)) Then
                            Me.LJPImg.Left = (Me.Width - LJPImg.Width) / 2
                        ElseIf JiangXiangJPImgLeftArr(DangQianJiangXiang) = "" Then
                            Me.LJPImg.Left = (Me.Width - LJPImg.Width) / 2
                        ElseIf JiangXiangJPImgLeftArr(DangQianJiangXiang) = "r" Then
                            Me.LJPImg.Left = Me.Width - LJPImg.Width - 20
                        Else
                            Me.LJPImg.Left = JiangXiangJPImgLeftArr(DangQianJiangXiang)
                        End If
                    End If

                End If

                ' Clears the panel and blanks every text and the image, but leaves the label and
                ' image positions and fonts as they were.
                If e.KeyCode = Keys.F5 Then
                    QingKongMianBan(Panel1)
                    Me.LJXName.Text = ""
                    Me.LZhuangTai.Text = ""
                    Me.LJPName.Text = ""
                    LJPImg.BackgroundImage = Nothing
                End If

                If e.KeyCode = Keys.F4 Then

                    '补摇扣除积分
                    Panel3.Visible = True
                    ' FindString matches by prefix and returns -1 when nothing starts with the
                    ' name, which clears the selection rather than failing.
                    ComboBox1.SelectedIndex = ComboBox1.FindString(JiangXiangNameArr(YiChouWanJiangId))
                    TJ18.Value = 0
                    TextBox1.Text = "补摇 " & JiangXiangNameArr(YiChouWanJiangId)
                End If

                If e.KeyCode = Keys.F6 Then

                    '补摇
                    Panel6.Visible = True
                    ComboBox2.SelectedIndex = ComboBox2.FindString(JiangXiangNameArr(YiChouWanJiangId))
                    NumericUpDown1.Value = 0
                    TextBox2.Text = "补摇 " & JiangXiangNameArr(YiChouWanJiangId)
                    T146.Checked = False
                    ' Passes the entry's ID from JiangXiangIdArr, not the index, so Panel15 lists
                    ' rows whose Q1 matches that ID.
                    SubQiJiang(JiangXiangIdArr(YiChouWanJiangId))
                End If

                ' Any exception while filling Form1 or showing Form8 is swallowed, so a failure
                ' here has no visible effect.
                If e.KeyCode = Keys.F7 Then
                    Try
                        '名单调整
                        Form1.LChouJiangQiShu.Text = ChouJiangQiShu
                        Form1.LWenOrImgStr.Text = WenOrImgStr
                        Form1.LYiChouWanJiang.Text = YiChouWanJiang
                        Form8.Show()
                    Catch ex As Exception

                    End Try


                End If

                ' Same hand-off as F7 except LYiChouWanJiang is set to 0 and nothing is caught.
                If e.KeyCode = Keys.F8 Then
                    '重置奖项
                    Form1.LChouJiangQiShu.Text = ChouJiangQiShu
                    Form1.LWenOrImgStr.Text = WenOrImgStr
                    Form1.LYiChouWanJiang.Text = 0
                    Form8.Show()
                End If

                If e.KeyCode = Keys.F1 Then
                    Form9.Show()
                    Form9.Focus()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Panel15 as a column of unchecked check boxes, one per row of the given Q1 whose q12
    ''' is exactly '0'.
    ''' </summary>
    Sub SubQiJiang(ByVal sid As String)
        Dim DB_con As New OleDbConnection
        Dim DB_adp As New OleDbDataAdapter
        Dim DB_ds As New DataSet
        Dim DB_cmd As OleDbCommand
        DB_con.ConnectionString = DB_CnStr()
        DB_con.Open()
        Dim num As Integer = 0
        ' OleDb binds ? markers by position and ignores the parameter names, so the AddWithValue
        ' calls must stay in the order Q11 then Q1.
        DB_cmd = New OleDbCommand("select Q0,Q4,Q5,q12 from shuju where Q11=? and Q1=? and q12='0'", DB_con)
        DB_cmd.Parameters.AddWithValue("@Q11", If(ChouJiangQiShu, ""))
        DB_cmd.Parameters.AddWithValue("@Q1", If(sid, ""))
        Dim DB_read As OleDbDataReader = DB_cmd.ExecuteReader()
        ' Called after the reader opens and before the first row is read, so the panel is cleared
        ' even when the query returns no rows.
        QingKongMianBan(Panel15)
        While DB_read.Read
            Dim chk As New CheckBox
            chk.Name = "JXq_" & DB_read.Item("Q0")
            chk.Text = DB_read.Item("Q4")
            ' Stacks boxes by running count, e.g. with 24-pixel boxes the third sits at 2 * 27 =
            ' 54.
            chk.Top = num * (chk.Height + 3)
            chk.Checked = False
            num += 1
            ' Each box carries its row's Q0 after the "JXq_" prefix in Name, and every box shares
            ' JXq_CheckedChanged.
            AddHandler chk.CheckedChanged, AddressOf JXq_CheckedChanged
            Panel15.Controls.Add(chk)
        End While
        DB_read.Close()
        DB_con.Close()
        DB_con = Nothing
    End Sub

    ''' <summary>
    ''' Produces one block per distinct Q1, Q2, Q10 combination whose Q12 is not '1', headed by Q2
    ''' in brackets and followed by that group's rows from MingDanTxt.
    ''' </summary>
    Sub JiangXiang()
        YiZhongJiangMingDanStr = ""
        Dim DB_cmd As OleDbCommand
        Dim DB_con As New OleDbConnection
        DB_con.ConnectionString = DB_CnStr()
        DB_con.Open()
        ' Groups come out in order of their highest Q0; rows with a NULL Q12 fail Q12<>'1' under
        ' SQL comparison rules and are left out both here and in MingDanTxt.
        DB_cmd = New OleDbCommand("select Q1,Q2,Q10,count(*),max(Q3) from shuju where Q11=? and Q12<>'1' group by Q1,Q2,Q10 order by max(Q0) asc", DB_con)
        DB_cmd.Parameters.AddWithValue("@Q11", If(ChouJiangQiShu, ""))
        Dim DB_read As OleDbDataReader = DB_cmd.ExecuteReader()
        While DB_read.Read
            YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & "【" & DB_read.Item("q2").ToString() & "】" & vbCrLf
            ' Column 0 is Q1; MingDanTxt opens its own connection while this reader is still open,
            ' so each group costs one more open and close.
            MingDanTxt(DB_read.Item(0))
        End While
        DB_read.Close()
        DB_con.Close()
        DB_con = Nothing
    End Sub



    ''' <summary>
    ''' Appends one line per row of the given Q1, with the same Q11 and Q12 filters as JiangXiang,
    ''' so the rows line up with that group's heading.
    ''' </summary>
    Sub MingDanTxt(ByVal JXId As String)
        Dim DB_cmd As OleDbCommand
        Dim DB_con As New OleDbConnection
        Dim DB_adp As New OleDbDataAdapter
        Dim DB_ds As New DataSet
        DB_con.ConnectionString = DB_CnStr()
        DB_con.Open()
        Dim DB_read As OleDbDataReader
        DB_cmd = New OleDbCommand("select Q4,Q5 from shuju where Q11=? and Q1=? and Q12<>'1'", DB_con)
        DB_cmd.Parameters.AddWithValue("@Q11", If(ChouJiangQiShu, ""))
        DB_cmd.Parameters.AddWithValue("@Q1", If(JXId, ""))
        DB_read = DB_cmd.ExecuteReader()
        While DB_read.Read
            ' Each row becomes Q4 followed by four spaces and a line break, e.g. "Li" adds "Li
            ' " and CRLF under the preceding heading.
            YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & DB_read.Item("Q4").ToString() & Space(4) & vbCrLf
        End While
        DB_read.Close()
        DB_con.Close()
        DB_con = Nothing

    End Sub


End Class
