Imports valviza.My

Public Class Form3Tests
    ' One prize (Q18 winners, goods name on the right) and a roster of five; Form3 on them.
    Private Shared Function Arranged(ByVal winners As String) As valviza.Form3
        FreshDb()
        ' Q14 '190' becomes the prize label's Top, and Q25 is the goods name shown on the right.
        ' The winners argument goes into Q18, so "31" trips the trial limit.
        Exec("insert into jiangxiang (Q1,Q8,Q12,Q14,Q18,Q19,Q20,Q24,Q25,Q27,Q28) values ('一等奖',0,'0','190',?,'3','3','0','笔记本电脑','300','r')", winners)
        For Each n As String In {"张三", "李四", "王五", "赵六", "孙七"}
            Exec("insert into mingdan (q1) values (?)", n)
        Next
        ' The form is returned unshown, so a test can add rows before Load reads them.
        Return MyProject.Forms.Form3
    End Function

    Private Shared Function Opened(ByVal winners As String) As valviza.Form3
        Dim f As valviza.Form3 = Arranged(winners)
        f.Show()
        Return f
    End Function

    Private Shared Sub Key(ByVal f As valviza.Form3, ByVal k As Keys)
        ' Key raises OnKeyUp by reflection, the path a released key takes.
        CallPrivate(f, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ' A right click reaches the control as WM_CONTEXTMENU, which opens its menu.
    Private Shared Sub RightClick(ByVal c As Control)
        ' wParam carries the control's own handle. lParam -1 is the value Windows uses for a menu
        ' opened from the keyboard, so no screen point is given.
        CallPrivate(c, "WndProc", Message.Create(c.Handle, &H7B, c.Handle, New IntPtr(-1)))
    End Sub

    <Fact>
    Public Sub OpensAndLaysOutThePrizeReadFromJiangxiang()
        OnUi(Sub()
                 Dim f As valviza.Form3 = Opened("3")
                 ' Before any key, L20 shows the title, PanelButton is visible and the status
                 ' label holds the not-started text.
                 Assert.Equal("抽奖", f.L20.Text)
                 Assert.True(f.PanelButton.Visible)
                 Assert.Equal("摇号尚未开始！", f.LZhuangTai.Text)
                 ' F2 shows the prize. LJXName sits at Top 190 and is centred within one pixel,
                 ' allowing for integer halving. LJPName is right-aligned 20 pixels from the
                 ' form's edge.
                 Key(f, Keys.F2)
                 Assert.Equal("一等奖", f.LJXName.Text)
                 Assert.Equal(190, f.LJXName.Top)
                 Assert.InRange(f.LJXName.Left, (f.Width - f.LJXName.Width) \ 2 - 1, (f.Width - f.LJXName.Width) \ 2 + 1)
                 Assert.Equal("笔记本电脑", f.LJPName.Text)
                 Assert.Equal(f.Width - f.LJPName.Width - 20, f.LJPName.Left)
                 ' F5 clears both labels again. F1 then shows Form9.
                 Key(f, Keys.F5)
                 Assert.Equal("", f.LJXName.Text)
                 Assert.Equal("", f.LJPName.Text)
                 Key(f, Keys.F1)
                 Assert.True(MyProject.Forms.Form9.Visible)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ContextMenuActsOnTheControlItWasOpenedOn()
        OnUi(Sub()
                 Dim f As valviza.Form3 = Arranged("3")
                 ' The 200-character name makes one cell wider than Panel1 once the draw starts.
                 Exec("insert into mingdan (q1) values (?)", New String("长"c, 200))
                 f.Show()
                 RightClick(f.Panel1)
                 ' Opened on Panel1, the menu offers only ToolStripMenuItemMainAuto. The font,
                 ' center, hide and auto items are unavailable.
                 Assert.Equal({False, False, False, False, True}, {f.ToolStripMenuItemFont.Available, f.ToolStripMenuItemCenter.Available, f.ToolStripMenuItemHide.Available, f.ToolStripMenuItemAuto.Available, f.ToolStripMenuItemMainAuto.Available})
                 f.ContextMenuStrip1.Close()
                 f.L20.Left = 5
                 RightClick(f.L20)
                 ' Center on L20 centres it horizontally and stores its Top in qnbase q23.
                 f.ToolStripMenuItemCenter.PerformClick()
                 Assert.InRange(f.L20.Left, (f.Width - f.L20.Width) \ 2 - 1, (f.Width - f.L20.Width) \ 2 + 1)
                 Assert.Equal(CStr(f.L20.Top), Scalar("select q23 from qnbase where q0=1"))
                 RightClick(f.L20)
                 ' Hide hides L20 and writes q146 '1'.
                 f.ToolStripMenuItemHide.PerformClick()
                 Assert.False(f.L20.Visible)
                 Assert.Equal("1", Scalar("select q146 from qnbase where q0=1"))
                 ' The same Hide item then hides LPaoMaDeng, because it acts on whichever control
                 ' the menu was last opened on.
                 RightClick(f.LPaoMaDeng)
                 f.ToolStripMenuItemHide.PerformClick()
                 Assert.False(f.LPaoMaDeng.Visible)
                 ' Auto layout with a name wider than the panel keeps one column, and the
                 ' rebuilt grid disposes the cells it replaces.
                 f.ChouJiang()
                 Dim cell As Control = f.Panel1.Controls("JX_0")
                 RightClick(cell)
                 f.ToolStripMenuItemAuto.PerformClick()
                 ' Q20 was '3' in Arranged, so reading '1' shows that the auto item rewrote the
                 ' prize row.
                 Assert.Equal("1", Scalar("select q20 from jiangxiang"))
                 Assert.True(cell.IsDisposed)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialLimitsStayInForce()
        OnUi(Sub()
                 ' Gate A: over 30 winners in all closes the trial at once.
                 Dim f As valviza.Form3 = Arranged("31")
                 ' Show runs inside Answering because Load raises the message box. The form ends
                 ' up disposed, not merely hidden.
                 Dim texts As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                              Try
                                                                                  f.Show()
                                                                              Catch ex As ObjectDisposedException
                                                                                  ' Mono ends Show so when Load closes the form (Form1 shows it in a Try).
                                                                              End Try
                                                                          End Sub)
                 Assert.Contains("试用版中号总数不能超过30", texts.Single())
                 Assert.True(f.IsDisposed)

                 ' Gate C: after 3 to 5 ticks of Timer4 (a minute each) Panel10 covers the form.
                 f = Opened("3")
                 Assert.True(f.Timer4.Enabled)
                 ' Timer4 ticks every 60000 ms. Two ticks leave Panel10 hidden, five show it inset
                 ' 100 pixels on every side, and Button4 then closes the form.
                 Assert.Equal(60000, f.Timer4.Interval)
                 For i As Integer = 1 To 2
                     CallPrivate(f.Timer4, "OnTick", EventArgs.Empty)
                 Next
                 Assert.False(f.Panel10.Visible)
                 For i As Integer = 1 To 3
                     CallPrivate(f.Timer4, "OnTick", EventArgs.Empty)
                 Next
                 Assert.True(f.Panel10.Visible)
                 Assert.Equal(New Rectangle(100, 100, f.Width - 200, f.Height - 200), f.Panel10.Bounds)
                 f.Button4.PerformClick()
                 Assert.True(f.IsDisposed)

                 ' Gate B: the 30th press covers the form with Panel7, whose close box closes it.
                 f = Opened("3")
                 ' The private QiDongShu field is set to 29 by reflection, so the PanelButton
                 ' click that follows counts as the 30th press.
                 f.GetType().GetField("QiDongShu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, 29)
                 CallPrivate(f.PanelButton, "OnClick", EventArgs.Empty)
                 Assert.True(f.Panel7.Visible)
                 Assert.Equal(New Rectangle(100, 100, f.Width - 200, f.Height - 200), f.Panel7.Bounds)
                 ' Clicking Panel9, the close box on Panel7, disposes the form.
                 CallPrivate(f.Panel9, "OnClick", EventArgs.Empty)
                 Assert.True(f.IsDisposed)
                 CloseAll()
             End Sub)
    End Sub
End Class
