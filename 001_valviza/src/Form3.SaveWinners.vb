' Records each draw round and lets the prize captions be dragged into place. BaoCunZhongJiang
' blocks further draws with ChouJiangBaoHuBool and calls InsertShuJu, which writes one shuju row
' per drawn entry and sets q5 in mingdan. When Panel2 is showing, InsertShuJu then calls
' PaoMaDengTxt to add one label per line to that panel. BaoCunZhongJiang then updates the counters
' and moves DangQianJiangXiang down one once the prize's total is reached. The JX_ mouse handlers
' move the JX, JXid and JXIMG controls in Panel1 together, and on release WeiZhiJiangTopLeft
' stores the position of item 0 in jiangxiang.
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Office.Interop

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LPaoMaDeng As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' True selects text mode and False picture mode, as InsertShuJu's ShuTuStr labels show. It
    ''' also decides which control's position a drag stores.
    ''' </summary>
    Private WenOrImg As Boolean

    '-----------------------------------------------------
    '-----------------------------------------------------
    Private ZhongArr() '每轮中奖内容数组
    Private MeiPingXianShi As Integer '每屏显示多少人
    Private ZhongIMGArr() '每轮中奖人图片数组
    Private DangQianJiangXiangZhongJiangRenShu As Integer '当前已摇到几个人
    Private JXTxtTop As Integer '奖项文本顶部
    Private JXTxtLeft As Integer '奖项文本左侧
    Private DangQianJiangXiangLunShu As Integer '当前奖项轮数
    Private DangQianJiangXiangZongLunShu As Integer '当前奖项总轮数
    Private PaoMaDengFangXiang As Boolean '跑马灯方向,true说明是向左(默认),false说明是向上
    Private YinCangHaoMaWei As Boolean '是否隐藏尾6位
    Private CurrX As Integer
    Private CurrY As Integer
    Private MousX As Integer
    Private MousY As Integer
    ''' <summary>
    ''' True only between JX_MouseDown and JX_MouseUp, so mouse moves without a press are ignored.
    ''' </summary>
    Private MovBoll_Jiang As Boolean
    Private LinShiJXTop As Integer
    Private LinShiJXLeft As Integer
    Private ChouJiangBaoHuBool As Boolean '抽奖保护开关True可抽，False不可抽
    ''' <summary>
    ''' Holds the serial number of the last entry in the current batch; InsertShuJu counts back from
    ''' it.
    ''' </summary>
    Private ZongJiXuHaoInt As Integer
    Private XuHaoBool As Boolean '序号显示
    Private PrintStr As String

    Private PrintZhuangTaiStr As String

    Private LinShiYiZhongJiangMingDanArr() '临时已中奖名单(拆分奖项，分行处理用)
    Public Sub BaoCunZhongJiang()
        ' The guard is lowered first and raised again only at the end. An exception in InsertShuJu
        ' therefore leaves drawing blocked.
        Timer5.Enabled = False
        ChouJiangBaoHuBool = False
        Dim JiangXiangNameStr As String
        If JiangXiangNameArr(DangQianJiangXiang) = "" Then
            JiangXiangNameStr = ""
        Else
            JiangXiangNameStr = "【" & JiangXiangNameArr(DangQianJiangXiang) & "】" & vbNewLine
        End If

        ' At index UBound-1 the list string is replaced instead of extended, so its first round
        ' starts the text afresh. For other prizes the heading is appended under earlier ones. In
        ' both cases the heading is added only in round 1, so later rounds continue under it.
        If DangQianJiangXiang = UBound(JiangXiangNameArr) - 1 Then
            If DangQianJiangXiangLunShu = 1 Then
                YiZhongJiangMingDanStr = JiangXiangNameStr
            End If
        Else
            If DangQianJiangXiangLunShu = 1 Then
                YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & JiangXiangNameStr
            End If
        End If

        InsertShuJu()


        ' Counts a full screen per round, not the entries actually written. A total of 10 with 3
        ' per screen is reached after round 4 (12 >= 10).
        DangQianJiangXiangZhongJiangRenShu = DangQianJiangXiangZhongJiangRenShu + MeiPingXianShi '记录中奖人数
        EditQNBase("Q92", DangQianJiangXiangZhongJiangRenShu)

        LZhuangTai.Text = "已摇取【" & JiangXiangNameArr(DangQianJiangXiang) & "】，" & MeiPingXianShi & "名（第" & DangQianJiangXiangLunShu & "轮/共" & DangQianJiangXiangZongLunShu & "轮，已摇取" & DangQianJiangXiangZhongJiangRenShu & "名/共" & JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) & "名）"
        PrintZhuangTaiStr = LZhuangTai.Text

        ZhuangTaiLeftSub()
        ' Once the total is reached, the next call works on the prize one index lower, with its
        ' round and entry counters back at zero.
        If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= DangQianJiangXiangZhongJiangRenShu Then
            DangQianJiangXiang = DangQianJiangXiang - 1
            DangQianJiangXiangZhongJiangRenShu = 0
            DangQianJiangXiangLunShu = 0
        End If
        ChouJiangBaoHuBool = True
    End Sub

    Public Sub InsertShuJu()

        ChouJiangBaoHuBool = False
        Dim DbCn As New OleDbConnection '数据库连接变量
        DbCn.ConnectionString = DB_CnStr()
        DbCn.Open() '打开连接
        Dim DbCmd As New OleDbCommand '数据库命令变量
        Dim ZhongZpang As String '中奖人照片
        Dim SqlStr As String 'sql语句

        Dim ShuTuStr As String '数图

        If WenOrImg Then
            ShuTuStr = "文字摇号"
        Else
            ShuTuStr = "图片摇号"
        End If

        Dim NameStr As String = ""

        PrintStr = ""
        ' Runs from 0 to UBound-1, so the last slot of ZhongArr is not written.
        For cc As Integer = 0 To UBound(ZhongArr) - 1
            ' Removing the startup path stores the photo path relative to the application folder.
            ZhongZpang = Replace(ZhongIMGArr(cc), Application.StartupPath, "")
            If XuHaoBool Then
                ' Numbers the batch so that it ends at ZongJiXuHaoInt. With ZongJiXuHaoInt=12 and
                ' UBound=3, cc 0..2 gives [10], [11] and [12].
                NameStr = "[" & ZongJiXuHaoInt - UBound(ZhongArr) + 1 + cc & "]" & Replace(ZhongArr(cc), "'", "''")
            Else
                NameStr = Replace(ZhongArr(cc), "'", "''")
            End If
            ' OleDb binds "?" placeholders by position, so the eleven AddWithValue calls must stay
            ' in column order Q1..Q11. q12 is always the literal '0'.
            SqlStr = "insert into shuju(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11,q12) values(?,?,?,?,?,?,?,?,?,?,?,'0')"
            DbCmd = New OleDbCommand(SqlStr, DbCn)
            DbCmd.Parameters.AddWithValue("?", Convert.ToString(JiangXiangIdArr(DangQianJiangXiang)))
            DbCmd.Parameters.AddWithValue("?", Convert.ToString(JiangXiangNameArr(DangQianJiangXiang)))
            DbCmd.Parameters.AddWithValue("?", Format(Now(), "yyyy-MM-dd HH:mm:ss"))
            ' Undoes the quote doubling from NameStr, so the parameter stores the name with single
            ' quotes.
            DbCmd.Parameters.AddWithValue("?", If(Replace(NameStr, "''", "'"), ""))
            DbCmd.Parameters.AddWithValue("?", If(ZhongZpang, ""))
            DbCmd.Parameters.AddWithValue("?", ShuTuStr)
            DbCmd.Parameters.AddWithValue("?", CStr(DangQianJiangXiangLunShu))
            DbCmd.Parameters.AddWithValue("?", CStr(DangQianJiangXiangZongLunShu))
            DbCmd.Parameters.AddWithValue("?", Convert.ToString(JiangXiangZhongJiangRenShuArr(DangQianJiangXiang)))
            DbCmd.Parameters.AddWithValue("?", Convert.ToString(JiangXiangJPNameArr(DangQianJiangXiang)))
            DbCmd.Parameters.AddWithValue("?", If(ChouJiangQiShu, ""))
            DbCmd.ExecuteNonQuery() '执行增加操作
            '*******检查有重名人，只设置其中q0最大的一人为已中奖******

            SqlStr = "update mingdan set q5=1 where q0 in (select max(q0) from mingdan where [q1]=?)"
            ' If several mingdan rows share the same q1, only the one with the largest q0 is
            ' marked. The lookup uses ZhongArr(cc) before any masking.
            DbCmd = New OleDbCommand(SqlStr, DbCn)
            DbCmd.Parameters.AddWithValue("?", Convert.ToString(ZhongArr(cc)))
            DbCmd.ExecuteNonQuery() '执行操作

            '***************************************************************


            If YinCangHaoMaWei Then
                ' Masking runs after both statements, so the database gets the full value. NameStr
                ' was built earlier, so the list lines below keep the unmasked text.
                ZhongArr(cc) = YinCangHaoMa(ZhongArr(cc))
            End If
            ' Every entry ends with four spaces and vbNewLine; PaoMaDengTxt relies on that
            ' trailing newline when it splits the list.
            YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & NameStr & Space(4) & vbNewLine
            PrintStr = PrintStr & NameStr & Space(4) & vbNewLine
        Next
        DbCn.Close()
        DbCn = Nothing

        If Panel2.Visible Then
            PaoMaDengTxt()
        End If

    End Sub

    Public Sub PaoMaDengTxt()
        Try

            Dim i As Integer
            If YiZhongJiangMingDanStr <> "" Then '如果已收集到中奖者名单


                Dim StrTmpYZJMD As String
                StrTmpYZJMD = ""
                ' Cutting the final vbNewLine stops Split from yielding an empty last element.
                ' "A\r\nB\r\n" becomes two labels, not three.
                StrTmpYZJMD = Strings.Left(YiZhongJiangMingDanStr, Len(YiZhongJiangMingDanStr) - Len(vbNewLine))
                LinShiYiZhongJiangMingDanArr = Split(StrTmpYZJMD, vbNewLine)
                ' Any exception jumps to the empty Catch, so the labels added before it stay and
                ' the rest are skipped.
                For i = 0 To UBound(LinShiYiZhongJiangMingDanArr)

                    Dim Label As New Label
                    Label.Name = "PMD_" & i
                    Label.ForeColor = LPaoMaDeng.ForeColor
                    Label.Font = LPaoMaDeng.Font
                    Label.Text = LinShiYiZhongJiangMingDanArr(i)
                    Label.AutoSize = True
                    Label.ContextMenuStrip = ContextMenuStrip1

                    If PaoMaDengFangXiang Then
                        ' New labels start just past the panel's right edge in horizontal mode, or
                        ' below its bottom edge otherwise.
                        Label.Location = New System.Drawing.Point(Panel2.Width, 0) '水平方向

                    Else
                        Label.Location = New System.Drawing.Point(0, Panel2.Height) '垂直方向
                    End If
                    AddHandler Label.MouseHover, AddressOf PMD_MouseHover
                    AddHandler Label.MouseLeave, AddressOf PMD_MouseLeave
                    Panel2.Controls.Add(Label)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub PMD_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pauses Timer2 while the pointer is over a scrolling label; PMD_MouseLeave restarts it.
        Timer2.Enabled = False
    End Sub

    Private Sub PMD_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2.Enabled = True
    End Sub

    Private Sub JX_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MousX = e.X
        MousY = e.Y
        ' Copies the stored position first, so a click with no movement saves the position
        ' unchanged on release.
        LinShiJXTop = JXTxtTop
        LinShiJXLeft = JXTxtLeft
        MovBoll_Jiang = True
    End Sub

    Private Sub JX_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If MovBoll_Jiang Then
            ' The offset is press point minus current pointer. A press at (10,5) and pointer at
            ' (14,8) give (-4,-3), and IsJXTopLeft then shifts each control 4 right and 3 down.
            CurrX = MousX - e.X
            CurrY = MousY - e.Y
            Call IsJXTopLeft(Panel1.Controls)


        End If
    End Sub

    Private Sub JX_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MovBoll_Jiang = False
        ' Writes the dragged position to columns q16 and q17 of the current prize row, then
        ' updates the arrays at YiChouWanJiangId and this form's copies.
        WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop.ToString, LinShiJXLeft.ToString)
        JiangXiangTxtTopArr(YiChouWanJiangId) = LinShiJXTop.ToString
        JXTxtTop = LinShiJXTop.ToString
        JiangXiangTxtLeftArr(YiChouWanJiangId) = LinShiJXLeft.ToString
        JXTxtLeft = LinShiJXLeft.ToString


    End Sub

    ''' <summary>
    ''' Moves Label controls named JX_n or JXid_n and, in picture mode, PictureBox controls named
    ''' JXIMG_n, only when n is below MeiPingXianShi. The string n is converted implicitly for that
    ''' comparison.
    ''' </summary>
    Public Sub IsJXTopLeft(ByVal objs As Control.ControlCollection)
        Dim splitArr()
        Dim splitArr1()
        For Each obj As Control In objs

            If TypeOf obj Is Label Then
                splitArr = Split(obj.Name, "_")

                If splitArr(0) = "JX" Then

                    If splitArr(1) < MeiPingXianShi Then

                        obj.Location = New System.Drawing.Point(obj.Left - CurrX, obj.Top - CurrY)
                        ' In text mode the position of a label with index 0 becomes the one saved.
                        ' If both JX_0 and JXid_0 exist, whichever comes later in the collection
                        ' wins.
                        If WenOrImg Then
                            If CInt(splitArr(1)) = 0 Then
                                LinShiJXTop = obj.Top
                                LinShiJXLeft = obj.Left
                            End If

                        End If
                    End If

                End If
                If splitArr(0) = "JXid" Then
                    If splitArr(1) < MeiPingXianShi Then

                        obj.Location = New System.Drawing.Point(obj.Left - CurrX, obj.Top - CurrY)
                        If WenOrImg Then
                            If CInt(splitArr(1)) = 0 Then
                                LinShiJXTop = obj.Top
                                LinShiJXLeft = obj.Left
                            End If

                        End If
                    End If

                End If

            End If

            ' In picture mode labels still move, but only JXIMG_0 sets the position that is saved.
            If WenOrImg = False Then
                If TypeOf obj Is PictureBox Then
                    Dim pct As PictureBox
                    pct = obj
                    splitArr1 = Split(obj.Name, "_")
                    If splitArr1(0) = "JXIMG" Then

                        If splitArr1(1) < MeiPingXianShi Then

                            pct.Location = New System.Drawing.Point(pct.Left - CurrX, pct.Top - CurrY)

                            If CInt(splitArr1(1)) = 0 Then
                                LinShiJXTop = pct.Top
                                LinShiJXLeft = pct.Left
                            End If

                        End If
                    End If

                End If

            End If
        Next

    End Sub

    Public Sub WeiZhiJiangTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim DbCn As New OleDbConnection '数据库连接变量
        DbCn.ConnectionString = DB_CnStr()
        DbCn.Open() '打开连接
        Dim DbCmd As New OleDbCommand '数据库命令变量
        Dim SqlStr As String
        ' The column names are inserted into the text in brackets, while the values are bound.
        ' Only the row whose q0 equals YiChouWanJiang is changed.
        SqlStr = "update jiangxiang set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=" & YiChouWanJiang & ""
        DbCmd = New OleDbCommand(SqlStr, DbCn)
        DbCmd.Parameters.AddWithValue("?", If(TopIntVal, ""))
        DbCmd.Parameters.AddWithValue("?", If(LeftIntVal, ""))
        DbCmd.ExecuteNonQuery() '执行操作
        DbCn.Close()
        DbCn = Nothing


    End Sub

    Public Sub WeiZhiJiangTopLeftAll(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim DbCn As New OleDbConnection '数据库连接变量
        DbCn.ConnectionString = DB_CnStr()
        DbCn.Open() '打开连接
        Dim DbCmd As New OleDbCommand '数据库命令变量
        Dim SqlStr As String
        ' Without a WHERE clause, every jiangxiang row receives the same two values.
        SqlStr = "update jiangxiang set [" & TopIntId & "]=?,[" & LeftIntId & "]=?"
        DbCmd = New OleDbCommand(SqlStr, DbCn)
        DbCmd.Parameters.AddWithValue("?", If(TopIntVal, ""))
        DbCmd.Parameters.AddWithValue("?", If(LeftIntVal, ""))
        DbCmd.ExecuteNonQuery() '执行操作
        DbCn.Close()
        DbCn = Nothing


    End Sub





End Class
