' Lets the operator move and restyle labels and panels on this form at run time, and saves each
' change through OleDb. Every draggable control uses the same three handlers. MouseDown stores the
' grab offset and start position in shared fields. MouseMove shifts the control while that
' control's own flag is set. MouseUp clears the flag, writes the last top/left to the database
' and, for prize-specific labels, also updates the per-prize cache arrays. The context menu's
' Opening handler records the clicked control's name in IdStr; the font item later routes on that
' name to EditFont or EditJXFont, which save the chosen font and color as one comma-separated
' string.
Imports System.Data.OleDb

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents L20 As System.Windows.Forms.Label
    Friend WithEvents L25 As System.Windows.Forms.Label
    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MRight As System.Windows.Forms.Label
    Friend WithEvents PLogo As System.Windows.Forms.Panel
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItemFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripMenuItemCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemMainAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Per-prize caches of font strings and top/left positions, indexed by YiChouWanJiangId. The
    ''' LJXName, LJPName and LJPImg MouseUp handlers and EditJXFont overwrite the current entry so
    ''' the cache matches what was just written to the database.
    ''' </summary>
    Dim JiangXiangNameFontArr() As Object, JiangXiangNameTopArr() As Object, JiangXiangNameLeftArr() As Object
    Dim JiangXiangJPNameFontArr() As Object, JiangXiangJPNameTopArr() As Object, JiangXiangJPNameLeftArr() As Object
    Dim JiangXiangJPImgTopArr() As Object, JiangXiangJPImgLeftArr() As Object

    ''' <summary>
    ''' Tick limit for Timer6, and the flag Timer6 raises once that many ticks have passed.
    ''' </summary>
    Dim BaoHuShiJianInt As Integer
    Dim BaoHuShiJianBool As Boolean

    ''' <summary>
    ''' Tick counter advanced by Timer6 and reset to 0 when the limit is reached.
    ''' </summary>
    Dim sTime As Integer
    ''' <summary>
    ''' Number of copies Timer5 sends to PrintDocument1; zero or a negative value prints nothing.
    ''' </summary>
    Dim PrintShuInt As Integer
    ''' <summary>
    ''' Fires once: it shows Form9 on the first tick and then disables itself, so the timer has to
    ''' be enabled again before it can fire another time.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Form9.Show()
        Timer3.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs once per enable: it clears ChouJiangBaoHuBool, calls BaoCunZhongJiang, stops itself,
    ''' then prints PrintShuInt copies. TopMost is set again before each Print call. An exception
    ''' while printing ends the loop inside the Try and is swallowed, so the remaining copies are
    ''' skipped without notice.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ChouJiangBaoHuBool = False
        BaoCunZhongJiang()
        Timer5.Enabled = False
        Try
            If PrintShuInt > 0 Then
                For I As Integer = 0 To PrintShuInt - 1
                    Me.TopMost = True
                    Me.PrintDocument1.Print()
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A right-click shows MRight at the cursor, with the form-relative coordinates as its text (上距
    ''' is top, 左距 is left). The label is then pulled back so its bottom and right edges stay within
    ''' the form's Height and Width. For example, a click at Y=790 on an 800-high form with a
    ''' 30-high label gives Top=770. Only the far edges are clamped. Any other button hides the
    ''' label.
    ''' </summary>
    Private Sub Form3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Text = "上距：" & e.Y & "左距：" & e.X
            MRight.Top = e.Y
            MRight.Left = e.X
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same logic as the form handler, but e.X and e.Y are relative to Panel1, so both the text and
    ''' the position come from panel coordinates.
    ''' </summary>
    Private Sub Panel1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Text = "上距：" & e.Y & "左距：" & e.X
            MRight.Top = e.Y
            MRight.Left = e.X
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Counts display width: each character whose code is above 256 counts as 2 and every other
    ''' character as 1. For example, "ab中" gives 1+1+2 = 4, and an empty string gives 0.
    ''' </summary>
    Private Function LenCLong(ByVal ps As String)
        Dim fl As Integer
        For I As Integer = 1 To Len(ps)
            If AscW(Mid(ps, I, 1)) > 256 Then
                fl += 2
            Else
                fl += 1
            End If
        Next
        Return fl
    End Function
    ''' <summary>
    ''' Adds PLogo's Top and Left to turn the panel-relative click into form coordinates. The text
    ''' is set before clamping, so near an edge it can show a different point from where the label
    ''' ends up.
    ''' </summary>
    Private Sub PLogo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Top = e.Y + PLogo.Top
            MRight.Left = e.X + PLogo.Left
            MRight.Text = "上距：" & MRight.Top & "左距：" & MRight.Left
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Counts ticks up to BaoHuShiJianInt. With a limit of 5 and sTime starting at 0, ticks one to
    ''' four raise sTime to 4, and the fifth tick sets BaoHuShiJianBool, resets sTime and stops the
    ''' timer. A limit of 0 or 1 trips on the first tick.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        If sTime >= BaoHuShiJianInt - 1 Then
            BaoHuShiJianBool = True
            sTime = 0
            Timer6.Enabled = False
        Else
            sTime = sTime + 1
        End If
    End Sub

    '拖动//////////////////////////
    '定义变量(当前x轴坐标，当前y轴坐标，鼠标按下的x，y坐标)
    ''' <summary>
    ''' This is the name of the control the context menu was last opened on. The font item routes on
    ''' it.
    ''' </summary>
    Dim IdStr As String


    ''' <summary>
    ''' Per-control drag flags. Each is True only between its control's MouseDown and MouseUp, so
    ''' MouseMove ignores plain hovering.
    ''' </summary>
    Dim MovBoll_PLogo As Boolean
    Dim MovBoll_L20 As Boolean
    ''' <summary>
    ''' MousX and MousY keep the grab point inside the control, and CurrX and CurrY keep its start
    ''' position. All draggable controls share these four fields, so only one drag can be tracked at
    ''' a time.
    ''' </summary>
    Private Sub L20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.L20.Left
        CurrY = Me.L20.Top
        MovBoll_L20 = True
    End Sub
    Private Sub L20_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseMove
        If MovBoll_L20 = True Then
            ' e.X is relative to the control, so the control moves by the cursor's drift from the
            ' grab point. If it was grabbed at e.X=10 with Left=100, a move to e.X=15 sets
            ' Left=105, and the cursor is then back at 10 inside the control.
            CurrX = L20.Left - MousX + e.X
            CurrY = L20.Top - MousY + e.Y
            L20.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub L20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseUp
        MovBoll_L20 = False
        ' Saves the last CurrY and CurrX as top, then left. A click without any movement writes
        ' back the unchanged start position taken in MouseDown.
        WeiZhiTopLeft("q23", "q24", CurrY, CurrX)
    End Sub
    ''' <summary>
    ''' Writes two position columns of the single qnbase settings row (q0=1). Column names are
    ''' placed straight into the SQL text, while values go through OleDb's positional ? markers, so
    ''' the parameters must stay in the order top, then left.
    ''' </summary>
    Sub WeiZhiTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDbCommand
        Dim Squl As String = "update qnbase set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=1"
        cm = New OleDbCommand(Squl, cn)
        cm.Parameters.AddWithValue("?", TopIntVal)
        cm.Parameters.AddWithValue("?", LeftIntVal)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Dim MovBoll_L25 As Boolean
    Private Sub L25_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.L25.Left
        CurrY = Me.L25.Top
        MovBoll_L25 = True
    End Sub
    Private Sub L25_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseMove
        If MovBoll_L25 = True Then
            CurrX = L25.Left - MousX + e.X
            CurrY = L25.Top - MousY + e.Y
            L25.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub L25_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseUp
        MovBoll_L25 = False
        ' L25's position goes to qnbase columns q28 and q29.
        WeiZhiTopLeft("q28", "q29", CurrY, CurrX)
    End Sub
    '抽奖操作
    Dim MovBoll_PanelButton As Boolean
    Private Sub PanelButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.PanelButton.Left
        CurrY = Me.PanelButton.Top
        MovBoll_PanelButton = True
    End Sub
    Private Sub PanelButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseMove
        If MovBoll_PanelButton = True Then
            CurrX = PanelButton.Left - MousX + e.X
            CurrY = PanelButton.Top - MousY + e.Y
            PanelButton.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub PanelButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseUp
        MovBoll_PanelButton = False
        ' The button panel's position is kept in q61 and q62.
        WeiZhiTopLeft("q61", "q62", CurrY, CurrX)
    End Sub
    '获奖状态
    Dim MovBoll_LZhuangTai As Boolean
    Private Sub LZhuangTai_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.LZhuangTai.Left
        CurrY = Me.LZhuangTai.Top
        MovBoll_LZhuangTai = True
    End Sub
    Private Sub LZhuangTai_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseMove
        If MovBoll_LZhuangTai = True Then
            CurrX = LZhuangTai.Left - MousX + e.X
            CurrY = LZhuangTai.Top - MousY + e.Y
            LZhuangTai.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub LZhuangTai_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseUp
        MovBoll_LZhuangTai = False
        ' The status label's position is kept in q86 and q87.
        WeiZhiTopLeft("q86", "q87", CurrY, CurrX)
    End Sub
    Dim MovBoll_Panel2 As Boolean
    Private Sub Panel2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.Panel2.Left
        CurrY = Me.Panel2.Top
        MovBoll_Panel2 = True
    End Sub
    Private Sub Panel2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.MouseHover
        ' Timer2 pauses while the pointer hovers over Panel2 and is enabled again on leave,
        ' whether or not it was running before the hover.
        Timer2.Enabled = False
    End Sub
    Private Sub Panel2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.MouseLeave
        Timer2.Enabled = True
    End Sub
    Private Sub Panel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If MovBoll_Panel2 = True Then
            CurrX = Panel2.Left - MousX + e.X
            CurrY = Panel2.Top - MousY + e.Y
            Panel2.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub Panel2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        MovBoll_Panel2 = False
        ' Panel2's position is kept in q80 and q81.
        WeiZhiTopLeft("q80", "q81", CurrY, CurrX)
    End Sub
    Dim MovBoll_LJXName As Boolean
    Private Sub LJXName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.LJXName.Left
        CurrY = Me.LJXName.Top
        MovBoll_LJXName = True
    End Sub
    Private Sub LJXName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseMove
        If MovBoll_LJXName = True Then
            CurrX = LJXName.Left - MousX + e.X
            CurrY = LJXName.Top - MousY + e.Y
            LJXName.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub LJXName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseUp
        MovBoll_LJXName = False
        ' For prize-specific labels, WeiZhiJiangTopLeft stores the position. The current
        ' YiChouWanJiangId entries of the position cache are then updated so the in-memory values
        ' agree with the stored ones.
        WeiZhiJiangTopLeft("q14", "q15", CurrY, CurrX)
        JiangXiangNameTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangNameLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub
    Dim MovBoll_LJPName As Boolean
    Private Sub LJPName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.LJPName.Left
        CurrY = Me.LJPName.Top
        MovBoll_LJPName = True
    End Sub
    Private Sub LJPName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseMove
        If MovBoll_LJPName = True Then
            CurrX = LJPName.Left - MousX + e.X
            CurrY = LJPName.Top - MousY + e.Y
            LJPName.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub LJPName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseUp
        MovBoll_LJPName = False
        ' LJPName saves to q27 and q28 through WeiZhiJiangTopLeft and updates its own cache
        ' entries.
        WeiZhiJiangTopLeft("q27", "q28", CurrY, CurrX)
        JiangXiangJPNameTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangJPNameLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub
    Dim MovBoll_LJPImg As Boolean
    Private Sub LJPImg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.LJPImg.Left
        CurrY = Me.LJPImg.Top
        MovBoll_LJPImg = True
    End Sub
    Private Sub LJPImg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseMove
        If MovBoll_LJPImg = True Then
            CurrX = LJPImg.Left - MousX + e.X
            CurrY = LJPImg.Top - MousY + e.Y
            LJPImg.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub LJPImg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseUp
        MovBoll_LJPImg = False
        ' The prize image works the same way, using q40 and q41 and the image cache arrays.
        WeiZhiJiangTopLeft("q40", "q41", CurrY, CurrX)
        JiangXiangJPImgTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangJPImgLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub
    Private Sub PLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Me.PLogo.Left
        CurrY = Me.PLogo.Top
        MovBoll_PLogo = True
    End Sub
    Private Sub PLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseMove
        If MovBoll_PLogo = True Then
            CurrX = PLogo.Left - MousX + e.X
            CurrY = PLogo.Top - MousY + e.Y
            PLogo.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub PLogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseUp
        MovBoll_PLogo = False
        ' The logo panel's position is kept in qnbase q125 and q126.
        WeiZhiTopLeft("q125", "q126", CurrY, CurrX)
    End Sub
    '////////////////////////////////////
#Region "拖动"
    Private Sub ToolStripMenuItemFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFont.Click
        ' Splitting on "_" yields the prefix of names such as JX_… or PMD_…. A name without "_"
        ' comes back whole in ArrT(0), so the prefix checks still work for it.
        Dim ArrT() As Object = Split(IdStr, "_")

        '公司名称
        If IdStr = "L20" Then
            ' Fixed controls go to EditFont with a qnbase column, and prize labels go to
            ' EditJXFont with a jiangxiang column. That is why q26 appears for both L25 and
            ' LJPName: the two calls write to different tables.
            EditFont("q21")
        End If
        If IdStr = "L25" Then
            EditFont("q26")
        End If
        '获奖人员状态
        If IdStr = "LZhuangTai" Then
            EditFont("q83")
        End If
        '奖项名字
        If IdStr = "LJXName" Then
            EditJXFont("q13")
        End If
        '奖品名字
        If IdStr = "LJPName" Then
            EditJXFont("q26")
        End If
        '奖项设置
        If ArrT(0) = "JX" Then
            ' JX_ controls inside Panel1 are handled by IsJXTopLeftFont over Panel1.Controls
            ' followed by JXAddFontAuto, not by a single column here.
            IsJXTopLeftFont(Panel1.Controls)
            JXAddFontAuto()
        End If
        If ArrT(0) = "PMD" Then
            EditFont("q77")
        End If
    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' SourceControl is reached late-bound through sender. Its Name becomes IdStr, which the
        ' font handler reads after the menu closes, so this must run before any item is clicked.
        IdStr = sender.SourceControl.Name            'getName
        Dim ArrT() As Object = Split(IdStr, "_")
        ' Item visibility by control: JX_ and JXIMG_ controls get Auto but no Hide. Panel1 shows
        ' MainAuto and loses Font, Center and Hide. LPaoMaDeng loses only Center, and other
        ' controls get neither Auto nor MainAuto.
        If IdStr = "PanelButton" Or IdStr = "PLogo" Or IdStr = "LJPImg" Or ArrT(0) = "JXIMG" Or IdStr = "Panel1" Then
            ToolStripMenuItemFont.Visible = False
        Else
            ToolStripMenuItemFont.Visible = True
        End If
        If IdStr = "LPaoMaDeng" Or IdStr = "Panel1" Then
            ToolStripMenuItemCenter.Visible = False
        Else
            ToolStripMenuItemCenter.Visible = True
        End If
        If ArrT(0) = "JX" Or ArrT(0) = "JXIMG" Then
            ToolStripMenuItemAuto.Visible = True
        Else
            ToolStripMenuItemAuto.Visible = False
        End If
        If IdStr = "Panel1" Then
            ToolStripMenuItemMainAuto.Visible = True
        Else
            ToolStripMenuItemMainAuto.Visible = False
        End If
        If ArrT(0) = "JX" Or ArrT(0) = "JXIMG" Or IdStr = "Panel1" Then
            ToolStripMenuItemHide.Visible = False
        Else
            ToolStripMenuItemHide.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Shows FontDialog1 preloaded with the target control's font and color, applies the result,
    ''' then saves it to qnbase column Qid. PMD_ controls are looked up in Panel2; all others are
    ''' looked up only among the form's direct children. If a name is not found, the lookup yields
    ''' Nothing and the resulting exception is swallowed by the Try. The dialog result is not
    ''' checked, so Cancel saves the preloaded values again.
    ''' </summary>
    Sub EditFont(ByVal Qid As String)
        Try
            Dim ArrT() As Object
            Dim ArrT2() As Object
            ArrT2 = Split(IdStr, "_")
            If ArrT2(0) = "PMD" Then
                FontDialog1.Font = Panel2.Controls(IdStr).Font
                FontDialog1.Color = Panel2.Controls(IdStr).ForeColor
            Else
                FontDialog1.Font = Me.Controls(IdStr).Font
                FontDialog1.Color = Me.Controls(IdStr).ForeColor
            End If
            FontDialog1.ShowDialog()
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            If ArrT2(0) = "PMD" Then
                ' For PMD_ controls, the new font and color are passed to IsPMDText together with
                ' all of Panel2's controls. When PaoMaDengFangXiang is True, Panel2.Height is also
                ' written to q79, with an empty value for q78.
                IsPMDText(Panel2.Controls, FontDialog1.Font, FontDialog1.Color)
                If PaoMaDengFangXiang = True Then
                    WeiZhiTopLeft("q78", "q79", "", Panel2.Height)
                End If
            Else
                Me.Controls(IdStr).Font = FontDialog1.Font
                Me.Controls(IdStr).ForeColor = FontDialog1.Color
            End If

            '更新公告为指定的 
            '12, 'color'(255,128,0), 'Font'(魏体,8.25,134,0,0)
            Dim sstr As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            ' Stored format: the color text without its "Color [" wrapper, then the value of each
            ' Font.ToString field, then bold, italic, underline and strikeout flags. Mid from
            ' position 2 with length minus 2 drops the outer brackets. For example, bold Red with
            ' "[Font: Name=Arial, Size=12, Units=3, GdiCharSet=1, GdiVerticalFont=False]" gives
            ' "Red,Arial,12,3,1,0,1,0,0,0".
            ArrT = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            For i As Object = LBound(ArrT) To UBound(ArrT)
                Dim str2() As Object = Split(ArrT(i), "=")
                ' Only the part after "=" is kept, so "Font: Name=Arial" becomes "Arial", and True
                ' or False becomes 1 or 0. A custom color keeps its "A=…, R=…, G=…, B=…" text,
                ' which adds four comma-separated parts instead of one.
                sstr = sstr & "," & Replace(Replace(str2(1), "True", "1"), "False", "0")
            Next
            If FontDialog1.Font.Bold = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            Dim cm As New OleDbCommand
            Dim Squl As String = "update qnbase set [" & Qid & "]=? where [q0]=1"
            cm = New OleDbCommand(Squl, cn)
            cm.Parameters.AddWithValue("?", sstr)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same dialog and string format as EditFont, but only for the form's direct children.
    ''' It saves to column Qid of the jiangxiang row whose q0 equals YiChouWanJiang, while the cache
    ''' uses YiChouWanJiangId as its index.
    ''' </summary>
    Sub EditJXFont(ByVal Qid As String)
        Try
            Dim ArrT() As Object
            FontDialog1.Font = Me.Controls(IdStr).Font
            FontDialog1.Color = Me.Controls(IdStr).ForeColor
            FontDialog1.ShowDialog()
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            ' Unlike EditFont, the new font is applied only after the connection has opened, so a
            ' failed Open leaves the control unchanged.
            Me.Controls(IdStr).Font = FontDialog1.Font
            Me.Controls(IdStr).ForeColor = FontDialog1.Color

            '更新公告为指定的 
            '12, 'color'(255,128,0), 'Font'(魏体,8.25,134,0,0)
            Dim sstr As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            ArrT = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            For i As Object = LBound(ArrT) To UBound(ArrT)
                Dim str2() As Object = Split(ArrT(i), "=")
                sstr = sstr & "," & Replace(Replace(str2(1), "True", "1"), "False", "0")
            Next
            If FontDialog1.Font.Bold = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                sstr = sstr & ",1"
            Else
                sstr = sstr & ",0"
            End If
            Dim cm As New OleDbCommand
            ' YiChouWanJiang is placed straight into the WHERE clause, while the font string goes
            ' through the ? parameter.
            Dim Squl As String = "update jiangxiang set [" & Qid & "]=? where [q0]=" & YiChouWanJiang & ""
            cm = New OleDbCommand(Squl, cn)
            cm.Parameters.AddWithValue("?", sstr)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
            ' Only the two prize labels are cached; for any other control, the database write is
            ' the only effect.
            If IdStr = "LJXName" Then JiangXiangNameFontArr(YiChouWanJiangId) = sstr
            If IdStr = "LJPName" Then JiangXiangJPNameFontArr(YiChouWanJiangId) = sstr
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
