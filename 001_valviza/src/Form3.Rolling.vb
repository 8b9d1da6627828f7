' Drives a rolling draw display and its side effects. Timer1 fills BianHua and BianHuaIMG with
' random entries each tick, then IsJXText writes them into the JX_n labels and JXIMG_n picture
' boxes of Panel1. Once ChouJiangKaiGuan is true, IsJXText shows ZhongArr and ZhongIMGArr instead;
' Zhong fills these by taking entries off the end of the remaining lists. Timer2 scrolls the PMD_n
' controls of Panel2 as a chained marquee. Timer4 opens a sized overlay after a tick count.
' FuZhiShuJi and EditQNBase write to the database over OleDb.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only controls named like "JX_3" or "JXIMG_3" are touched: Split gives a(0)="JX" and
    ''' a(1)="3", and a(1) is compared with MeiPingXianShi as a number. Any exception, such as a
    ''' non-numeric suffix, lands in the outer Catch and skips every remaining control for this
    ''' call.
    ''' </summary>
    Public Sub IsJXText(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        Try
            Dim a() As Object
            For Each ctl As Control In objs
                If TypeOf ctl Is Label Then
                    a = Split(ctl.Name, "_")
                    If a(0) = "JX" Then
                        If a(1) < MeiPingXianShi Then
                            If ChouJiangKaiGuan = False Then
                                ctl.Text = BianHua(CInt(a(1)))
                            Else
                                ctl.Text = ZhongArr(CInt(a(1)))
                            End If
                            ' Masking runs after the text is chosen, so it applies to both the
                            ' rolling values and the final ZhongArr values.
                            If YinCangHaoMaWei = True Then
                                ctl.Text = YinCangHaoMa(ctl.Text)
                            End If
                        End If
                    End If
                End If
                ' Picture boxes are updated only when WenOrImg is False; in the other mode only
                ' labels change.
                If WenOrImg = False Then
                    If TypeOf ctl Is PictureBox Then
                        Dim pb As PictureBox = ctl
                        a = Split(ctl.Name, "_")
                        If a(0) = "JXIMG" Then
                            If a(1) < MeiPingXianShi Then
                                If ChouJiangKaiGuan = False Then
                                    Try
                                        Dim m As Image
                                        Dim tempImage As System.Drawing.Image
                                        ' The loaded file is copied into a new Bitmap and then
                                        ' disposed, so the file on disk is not held open. The
                                        ' previous image is disposed before being replaced, so
                                        ' repeated ticks do not pile up undisposed images.
                                        m = System.Drawing.Image.FromFile(Application.StartupPath & BianHuaIMG(CInt(a(1))))
                                        tempImage = New System.Drawing.Bitmap(m)
                                        m.Dispose()
                                        If pb.Image IsNot Nothing Then pb.Image.Dispose()
                                        pb.Image = tempImage
                                    Catch ex As Exception
                                        ' If the slot's own image fails to load, error.png is
                                        ' shown instead; if that also fails, the box keeps
                                        ' whatever it showed before.
                                        Try
                                            pb.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                                        Catch ex2 As Exception
                                        End Try
                                    End Try
                                Else
                                    Try
                                        Dim m As Image
                                        Dim tempImage As System.Drawing.Image
                                        m = System.Drawing.Image.FromFile(Application.StartupPath & ZhongIMGArr(CInt(a(1))))
                                        tempImage = New System.Drawing.Bitmap(m)
                                        m.Dispose()
                                        If pb.Image IsNot Nothing Then pb.Image.Dispose()
                                        pb.Image = tempImage
                                    Catch ex As Exception
                                        Try
                                            pb.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                                        Catch ex2 As Exception
                                        End Try
                                    End Try
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks the string keeping a running width, where code points above 256 count 2 and others
    ''' count 1. A character is replaced by "*" when the width after adding it falls inside
    ''' Start..End inclusive. For example, "AB中C" with Start 3 and End 4 gives widths 1, 2, 4, 5, so
    ''' the result is "AB*C".
    ''' </summary>
    Private Function YinCangHaoMa(ByVal ps As String)
        Dim str As String = ""
        Dim sub1 As Integer, cout As Integer
        For i = 1 To Len(ps)
            sub1 = AscW(Mid(ps, i, 1))
            If sub1 > 256 Then
                cout += 2
            Else
                cout += 1
            End If
            If cout >= YinCangHaoMaWeiStart And cout <= YinCangHaoMaWeiEnd Then
                str = str & "*"
            Else
                str = str & Mid(ps, i, 1)
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Each tick redraws every visible slot from scratch, so consecutive ticks are independent.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim I, SuiJiShu As Integer
            SuiJiShu = 0
            ' Sizes the rolling arrays to exactly MeiPingXianShi slots (0 to MeiPingXianShi-1),
            ' matching the indexes IsJXText reads, while keeping existing values.
            ReDim Preserve BianHua(MeiPingXianShi - 1)
            ReDim Preserve BianHuaIMG(MeiPingXianShi - 1)
            For I = 0 To MeiPingXianShi - 1 Step 1
                ' GunDongFangShiBool selects the source: true draws from ChouJiangMingDanArr,
                ' false from GunDongShuJuArr.
                If GunDongFangShiBool Then
                    Try
                        Randomize()
                        ' Rnd is in [0,1), so Int((UBound+1)*Rnd) ranges over 0..UBound. For
                        ' example, with UBound 9, Rnd 0.999 gives 9 and Rnd 0 gives 0. An empty or
                        ' missing array throws here, and that slot keeps its previous value.
                        SuiJiShu = CInt(Int((UBound(ChouJiangMingDanArr) - 0 + 1) * Rnd() + 0)) '获取随机数
                        BianHua(I) = ChouJiangMingDanArr(SuiJiShu)
                        If WenOrImg = False Then
                            ' The image uses the same index, so text and picture stay paired. A
                            ' shorter image array throws after the text is already set, leaving
                            ' that slot's picture stale.
                            BianHuaIMG(I) = ChouJiangMingDanIMGArr(SuiJiShu)
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        Randomize()
                        SuiJiShu = CInt(Int((UBound(GunDongShuJuArr) - 0 + 1) * Rnd() + 0)) '获取随机数
                        BianHua(I) = GunDongShuJuArr(SuiJiShu)
                        If WenOrImg = False Then
                            BianHuaIMG(I) = GunDongShuJuIMGArr(SuiJiShu)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' The screen is updated only after every slot has been refilled, so one call shows a
            ' consistent set.
            IsJXText(Panel1.Controls)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first stored path containing "\" or "/" followed by IdStr and a dot. For
    ''' example, "12" matches "...\12.jpg" but not "...\112.jpg". A matched path is returned as
    ''' stored; if nothing matches, the result is the full error.png path under
    ''' Application.StartupPath.
    ''' </summary>
    Public Function ZhongIMGSub(ByVal IdStr As String)
        Dim bi As Integer, outs As String
        For bi = 0 To UBound(ChouJiangMingDanIMGAllArr) Step 1
            If InStr(CStr(ChouJiangMingDanIMGAllArr(bi)), "\" & IdStr & ".") <> 0 Or InStr(CStr(ChouJiangMingDanIMGAllArr(bi)), "/" & IdStr & ".") <> 0 Then
                outs = CStr(ChouJiangMingDanIMGAllArr(bi))
                Return outs
            End If
        Next
        outs = Application.StartupPath & "/images/sys/error.png"
        Return outs
    End Function

    ''' <summary>
    ''' Takes the last MeiPingXianShi entries of the remaining list, one per slot, and shortens the
    ''' list each time so no entry is drawn twice across calls. For example, remaining [A,B,C,D]
    ''' with MeiPingXianShi 2 gives ZhongArr(0)=D, ZhongArr(1)=C and leaves [A,B]. With too few
    ''' entries, indexing the emptied array throws, and there is no Try here, so the exception
    ''' reaches the caller.
    ''' </summary>
    Public Sub Zhong()
        ChouJiangBaoHuBool = False
        Randomize()
        Dim I As Integer
        ReDim Preserve ZhongArr(MeiPingXianShi - 1)
        ReDim Preserve ZhongIMGArr(MeiPingXianShi - 1)
        For I = 0 To MeiPingXianShi - 1 Step 1
            '获取最后号码
            ZhongArr(I) = ChouJiangMingDanShengYuArr(UBound(ChouJiangMingDanShengYuArr))
            If WenOrImg = False Then
                ' The picture list is shortened on every pass even when WenOrImg is True, so it
                ' must exist and hold at least as many entries as the name list.
                ZhongIMGArr(I) = ChouJiangMingDanShengYuIMGArr(UBound(ChouJiangMingDanShengYuIMGArr))
            End If
            '将此号码从列表中删除
            ReDim Preserve ChouJiangMingDanShengYuArr(UBound(ChouJiangMingDanShengYuArr) - 1)
            '将此备份图片列表中删除
            ReDim Preserve ChouJiangMingDanShengYuIMGArr(UBound(ChouJiangMingDanShengYuIMGArr) - 1)
        Next
        ' After the loop both arrays end with one extra empty slot; IsJXText reads only indexes
        ' below MeiPingXianShi, so that slot is never shown.
        ReDim Preserve ZhongArr(MeiPingXianShi)
        ReDim Preserve ZhongIMGArr(MeiPingXianShi)
    End Sub

    ''' <summary>
    ''' Sets column Q of the qnbase row where q0=1. Single quotes in the value are doubled so they
    ''' are stored literally. The column name is inserted as given, so callers pass a fixed name
    ''' such as "Q91".
    ''' </summary>
    Public Sub EditQNBase(ByVal Q As String, ByVal QZhi As String)
        Dim cn As OleDbConnection
        cn = New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        QZhi = Replace(QZhi, "'", "''")
        Dim cm As New OleDbCommand
        Dim mysql As String = "update qnbase set [" & Q & "]='" & QZhi & "' where [q0]=1"
        cm = New OleDbCommand(mysql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    Public Sub ZhuangTaiLeftSub()
        If ZhuangTaiLeft = "" Then
            ' Centers the status label horizontally only when ZhuangTaiLeft is empty. For example,
            ' a form 1000 wide and a label 200 wide gives Left 400.
            LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
        End If
    End Sub

    ''' <summary>
    ''' Moves PMD_0..PMD_N, where N is the UBound of LinShiYiZhongJiangMingDanArr. It scrolls
    ''' leftward when PaoMaDengFangXiang is true, otherwise upward, 29 pixels per tick. PMDWEInt is
    ''' the first index still worth visiting. A missing PMD control returns Nothing and throws,
    ''' which ends the tick quietly.
    ''' </summary>
    Public Sub PaoMaDengLocation(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        '跑马灯移动
        Try
            If PaoMaDengFangXiang Then
                '从右向左  从XX到XX
                Dim I2 As Integer
                Try
                    '处理
                    If LinShiYiZhongJiangMingDanArr Is Nothing Then Exit Sub
                    For I2 = PMDWEInt To UBound(LinShiYiZhongJiangMingDanArr) Step 1
                        '处理
                        If Panel2.Controls("PMD_" & UBound(LinShiYiZhongJiangMingDanArr)).Left <= 0 - Panel2.Controls("PMD_" & UBound(LinShiYiZhongJiangMingDanArr)).Width Then
                            Panel2.Controls("PMD_" & CStr(I2)).Left = Panel2.Width
                        Else
                            ' Only the first item still on screen actually moves. Each later item
                            ' is snapped to the right end of its predecessor, so the chain travels
                            ' together. When both an item and its predecessor are off screen,
                            ' PMDWEInt advances so later ticks skip them; it resets to 0 at the
                            ' second-to-last item.
                            If I2 > 0 Then
                                '有左边的需要注意边距
                                If Panel2.Controls("PMD_" & CStr(I2 - 1)).Left <= 0 - Panel2.Controls("PMD_" & CStr(I2 - 1)).Width Then
                                    If Panel2.Controls("PMD_" & CStr(I2)).Left <= 0 - Panel2.Controls("PMD_" & CStr(I2)).Width Then
                                        If I2 = UBound(LinShiYiZhongJiangMingDanArr) - 1 Then
                                            PMDWEInt = 0
                                        Else
                                            PMDWEInt = I2
                                        End If
                                    Else
                                        Panel2.Controls("PMD_" & CStr(I2)).Left = Panel2.Controls("PMD_" & CStr(I2)).Left - 29
                                    End If
                                Else
                                    If Panel2.Controls("PMD_" & CStr(I2 - 1)).Left < Panel2.Width Then
                                        '拉到后面
                                        Panel2.Controls("PMD_" & CStr(I2)).Left = Panel2.Controls("PMD_" & CStr(I2 - 1)).Left + Panel2.Controls("PMD_" & CStr(I2 - 1)).Width
                                    End If
                                End If
                            Else
                                ' PMD_0 leads the chain and moves left until it is fully off
                                ' screen.
                                If Panel2.Controls("PMD_0").Left > 0 - Panel2.Controls("PMD_0").Width Then
                                    Panel2.Controls("PMD_0").Left = Panel2.Controls("PMD_0").Left - 29
                                End If
                                '处理
                            End If
                        End If
                        ' Caps the work per tick at 31 items, counted from PMDWEInt.
                        If I2 >= PMDWEInt + 30 Then Exit For '一次性放30个上去
                    Next
                Catch ex As Exception
                End Try
            Else
                ' Same chaining as the horizontal branch, using Top and Height and moving upward.
                Dim I2 As Integer
                Try
                    '处理
                    If LinShiYiZhongJiangMingDanArr Is Nothing Then Exit Sub
                    For I2 = PMDWEInt To UBound(LinShiYiZhongJiangMingDanArr) Step 1
                        '处理
                        If Panel2.Controls("PMD_" & UBound(LinShiYiZhongJiangMingDanArr)).Top <= 0 - Panel2.Controls("PMD_" & UBound(LinShiYiZhongJiangMingDanArr)).Height Then
                            Panel2.Controls("PMD_" & CStr(I2)).Top = Panel2.Height
                        Else
                            If I2 > 0 Then
                                '有左边的需要注意边距
                                If Panel2.Controls("PMD_" & CStr(I2 - 1)).Top <= 0 - Panel2.Controls("PMD_" & CStr(I2 - 1)).Height Then
                                    If Panel2.Controls("PMD_" & CStr(I2)).Top <= 0 - Panel2.Controls("PMD_" & CStr(I2)).Height Then
                                        If I2 = UBound(LinShiYiZhongJiangMingDanArr) - 1 Then
                                            PMDWEInt = 0
                                        Else
                                            PMDWEInt = I2
                                        End If
                                    Else
                                        Panel2.Controls("PMD_" & CStr(I2)).Top = Panel2.Controls("PMD_" & CStr(I2)).Top - 29
                                    End If
                                Else
                                    If Panel2.Controls("PMD_" & CStr(I2 - 1)).Top < Panel2.Height Then
                                        '拉到后面
                                        Panel2.Controls("PMD_" & CStr(I2)).Top = Panel2.Controls("PMD_" & CStr(I2 - 1)).Top + Panel2.Controls("PMD_" & CStr(I2 - 1)).Height
                                    End If
                                End If
                            Else
                                If Panel2.Controls("PMD_0").Top > 0 - Panel2.Controls("PMD_0").Height Then
                                    Panel2.Controls("PMD_0").Top = Panel2.Controls("PMD_0").Top - 29
                                End If
                                '处理
                            End If
                        End If
                        ' The vertical branch visits up to 61 items per tick.
                        If I2 >= PMDWEInt + 60 Then Exit For '一次性放60个上去
                    Next
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            PaoMaDengLocation(Panel2.Controls)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' An empty path, a path not ending in lowercase ".wav", or a load failure all stop any current
    ''' sound. Otherwise the file is loaded synchronously and played once.
    ''' </summary>
    Public Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Then
            SoundPlayer.Stop()
        Else
            If Microsoft.VisualBasic.Right(WavPath, 4) = ".wav" Then
                SoundPlayer.SoundLocation = WavPath
                Try
                    SoundPlayer.Load()
                    SoundPlayer.Play()
                Catch ex As Exception
                    SoundPlayer.Stop()
                End Try
            Else
                SoundPlayer.Stop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as PlayFile, but the sound repeats until it is stopped or replaced.
    ''' </summary>
    Public Sub PlayFileLoop(ByVal WavPath As String)
        If WavPath = "" Then
            SoundPlayer.Stop()
        Else
            If Microsoft.VisualBasic.Right(WavPath, 4) = ".wav" Then
                SoundPlayer.SoundLocation = WavPath
                Try
                    SoundPlayer.Load()
                    SoundPlayer.PlayLooping()
                Catch ex As Exception
                    SoundPlayer.Stop()
                End Try
            Else
                SoundPlayer.Stop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While ZhongJiangTiShiC is false, ticks are counted in T4i. Once T4i reaches T4is, Panel10 is
    ''' shown inset 100 pixels on each side: a 1200x800 form gives a 1000x600 panel at (100,100).
    ''' The timer keeps running, so the layout is reapplied on every later tick. When
    ''' ZhongJiangTiShiC becomes true, the panel is hidden and the timer stops itself.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If ZhongJiangTiShiC Then
            Panel10.Visible = False
            Timer4.Enabled = False
        Else
            T4i += 1
            If T4i >= T4is Then
                Panel10.Visible = True
                Panel10.Width = Me.Width - 200
                Panel10.Height = Me.Height - 200
                ' The string literals are converted implicitly to the Integer properties.
                Panel10.Top = "100"
                Panel10.Left = "100"
                Panel11.Width = Panel10.Width
                Panel11.Height = "40"
                Panel12.Top = "5"
                Panel12.Left = Panel10.Width - Panel12.Width - 5
                Button4.Top = Panel10.Height - Button4.Height - 20
                Button4.Left = (Panel10.Width - Button4.Width) / 2
                Me.TopMost = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Panel12, Button4, Panel9 and Button3 all do the same thing: close this form and Form8
    ''' together.
    ''' </summary>
    Private Sub Panel12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel12.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Panel9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel9.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Form8.Close()
    End Sub

    ''' <summary>
    ''' Hides Panel3 and returns focus to the form; Button2 does the same.
    ''' </summary>
    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel5.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub

    ''' <summary>
    ''' A ComboBox1 value of 0, or a TJ18 count of 0 or less, copies nothing, but Panel3 is hidden
    ''' in every case.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedValue = 0 Then
        Else
            If CInt(TJ18.Value) > 0 Then
                FuZhiShuJi(TextBox1.Text, TJ18.Value)
            End If
        End If
        Panel3.Visible = False
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Duplicates the jiangxiang row whose Q0 equals the ComboBox1 selection. Q1 is replaced by
    ''' SStr, Q8 by Q8IntLX, Q9 by the current time and Q18 by SInt; the other columns are copied
    ''' unchanged.
    ''' </summary>
    Public Sub FuZhiShuJi(ByVal SStr As String, ByVal SInt As Integer)
        '复制数据
        Dim qx As Integer, qxcont As Boolean
        ' When DangQianJiangXiangLunShu is 0, qx starts one past DangQianJiangXiang; otherwise it
        ' starts at DangQianJiangXiang.
        If DangQianJiangXiangLunShu = 0 Then
            qx = DangQianJiangXiang + 1
            qxcont = True
        Else
            qx = DangQianJiangXiang
            qxcont = False
        End If
        ' Q8BooleanLX acts as a one-shot latch: the first call after it is set fixes Q8IntLX, and
        ' later copies reuse that Q8 value.
        If Q8BooleanLX = True Then
            Q8IntLX = qx
            Q8BooleanLX = False
        End If
        Dim cn As OleDbConnection
        cn = New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDbCommand
        cm = New OleDbCommand("INSERT INTO jiangxiang(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11,Q12,Q13,Q14,Q15,Q16,Q17,Q18,Q19,Q20,Q21,Q22,Q23,Q24,Q25,Q26,Q27,Q28,Q29,Q30,Q31,Q32,Q33,Q34,Q35,Q36,Q37,Q38,Q39,Q40,Q41,Q42,Q43,Q44,Q45) SELECT ?,Q2,Q3,Q4,Q5,Q6,Q7," & CStr(Q8IntLX) & ",'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',Q10,Q11,Q12,Q13,Q14,Q15,Q16,Q17,'" & CStr(SInt) & "',Q19,Q20,Q21,Q22,Q23,Q24,Q25,Q26,Q27,Q28,Q29,Q30,Q31,Q32,Q33,Q34,Q35,Q36,Q37,Q38,Q39,Q40,Q41,Q42,Q43,Q44,Q45 FROM jiangxiang WHERE Q0=" & ComboBox1.SelectedValue & " ", cn)
        ' OleDb binds "?" by position, so the parameter name is ignored and only the order
        ' matters.
        cm.Parameters.AddWithValue("@Q1", SStr)
        cm.ExecuteNonQuery() : cn.Close() : cn = Nothing
        ' ShowJX runs after the insert has been executed and before the counters change.
        ShowJX()
        ' In both branches DangQianJiangXiang goes up by one. Starting from 3 with LunShu 0: qx
        ' becomes 4, DangQianJiangXiang becomes 4, and Q91 stores "5". With LunShu nonzero:
        ' DangQianJiangXiang becomes 4 and Q91 stores "4".
        If qxcont = True Then
            DangQianJiangXiang = qx
            qx = DangQianJiangXiang + 1
        Else
            DangQianJiangXiang = qx + 1
            qx = DangQianJiangXiang
        End If
        EditQNBase("Q91", CStr(qx))
    End Sub

End Class
