Imports valviza.My

Public Class Form8Tests
    ''' <summary>
    ''' Session is written into shuju q11 and into Form1's session label. The older row uses another
    ''' q11 and must never be listed.
    ''' </summary>
    Private Const Session As String = "2024-05-01 09:00:00"

    ' Four winners rows: two of this session's prizes, one forfeited, one of an older session.
    Private Shared Function Arranged(ByVal prize As String) As valviza.Form8
        FreshDb()
        ' Rows with q12 '1' are left out of every listing below, as is the row of the older
        ' session.
        Exec("insert into shuju (q1,q2,q3,q4,q11,q12) values ('1','一等奖','t1','甲',?,'0'), ('1','一等奖','t2','乙',?,'1'), " &
             "('2','二等奖','t3','丙',?,'0'), ('1','一等奖','t0','旧',?,'0')", Session, Session, Session, "2023-01-01 00:00:00")
        MyProject.Forms.Form1.LChouJiangQiShu.Text = Session
        MyProject.Forms.Form1.LWenOrImgStr.Text = "文字摇号"
        ' Form8 takes the session, the mode text and the prize from Form1's labels.
        ' LYiChouWanJiang holds a prize id, or "0" for all prizes.
        MyProject.Forms.Form1.LYiChouWanJiang.Text = prize
        Return MyProject.Forms.Form8
    End Function

    Private Shared Function Listed(ByVal f8 As valviza.Form8) As String()
        ' Listed reads the Text of every control in PShuJu, in control order.
        Return f8.PShuJu.Controls.Cast(Of Control).Select(Function(x) x.Text).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheSessionsWinnersInDrawOrderOneColumnAPrize()
        OnUi(Sub()
                 Dim f8 As valviza.Form8 = Arranged("1")
                 f8.Show()
                 ' In 文字摇号 mode prize "1" gives one label: the prize name, a line break, then its
                 ' one remaining winner.
                 Assert.Equal({"一等奖" & vbCrLf & "甲"}, Listed(f8))

                 ' F8 while the page is still open: all prizes of the session, read again.
                 MyProject.Forms.Form1.LYiChouWanJiang.Text = "0"
                 f8.Show()
                 Assert.Equal({"一等奖" & vbCrLf & "甲", "二等奖" & vbCrLf & "丙"}, Listed(f8))
                 ' With two prizes each column takes half of PShuJu, so the second starts at Width
                 ' \ 2.
                 Assert.Equal(f8.PShuJu.Width \ 2, f8.PShuJu.Controls(1).Left)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub LaysThePageOutFromTheResultsPageSettings()
        OnUi(Sub()
                 Dim f8 As valviza.Form8 = Arranged("0")
                 ' q46 '1' with q47 and q48 sets a 900 by 700 client area, and q98 平铺 gives a
                 ' tiled background. The q32 list carries L45's colour Red, size 30 and bold, and
                 ' q33 gives its Top of 15.
                 Exec("update qnbase set q46='1', q47='900', q48='700', q150='0', q45='年会', q32='Red,DejaVu Sans,30,3,1,0,1,0,0,0', q33='15', q27='', " &
                      "q63='0', q64='', q65='', q66='40', q143='1', q53='600', q54='300', q55='', q56='50', q127='1', q98='平铺' where q0=1")
                 f8.Show()
                 Assert.Equal(New Size(900, 700), f8.ClientSize)
                 Assert.Equal(ImageLayout.Tile, f8.BackgroundImageLayout)
                 Assert.True(f8.L45.Visible)
                 Assert.Equal("年会", f8.L45.Text)
                 Assert.Equal(Color.Red.ToArgb(), f8.L45.ForeColor.ToArgb())
                 Assert.Equal(30.0F, f8.L45.Font.Size)
                 Assert.True(f8.L45.Font.Bold)
                 ' The title is centred across the 900-pixel client width.
                 Assert.Equal(New Point((900 - f8.L45.Width) \ 2, 15), f8.L45.Location)
                 ' The date sits below the title; the subtitle, unchecked, takes no room.
                 Assert.False(f8.L50.Visible)
                 ' L63 shows the date part of the session. It sits at x 40, from q66, 10 pixels
                 ' below the title.
                 Assert.Equal("2024-05-01", f8.L63.Text)
                 Assert.Equal(New Point(40, f8.L45.Bottom + 10), f8.L63.Location)
                 ' PShuJu sits at x 50, from q56, 10 pixels below the date, and measures 600 by
                 ' 300 from q53 and q54.
                 Assert.Equal(New Rectangle(50, f8.L63.Bottom + 10, 600, 300), f8.PShuJu.Bounds)
                 Assert.Equal(42.0F, f8.PShuJu.Font.Size)
                 Assert.False(f8.PLogo.Visible)
                 ' In this layout all winners share one control. Each line is the prize name, two
                 ' spaces and the winner, ended by vbCrLf.
                 Assert.Equal({"一等奖  甲" & vbCrLf & "二等奖  丙" & vbCrLf}, Listed(f8))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ScrollsOnlyAListTallerThanItsAreaAndSpacePausesIt()
        OnUi(Sub()
                 Dim f8 As valviza.Form8 = Arranged("0")
                 f8.Show()
                 Assert.False(f8.Timer1.Enabled)
                 f8.Close()

                 ' With the default settings the list fits and Timer1 stays off. q54 '50' makes
                 ' the area shorter than the list, so Timer1 runs.
                 Exec("update qnbase set q54='50' where q0=1")
                 f8 = MyProject.Forms.Form8
                 f8.Show()
                 Assert.True(f8.Timer1.Enabled)
                 Dim lab As Control = f8.PShuJu.Controls(0)
                 CallPrivate(f8, "Timer1_Tick", f8.Timer1, EventArgs.Empty)
                 ' One tick moves the label up by one font height.
                 Assert.Equal(-f8.PShuJu.Font.Height, lab.Top)
                 lab.Top = -lab.Height
                 CallPrivate(f8, "Timer1_Tick", f8.Timer1, EventArgs.Empty)
                 ' Once the label is wholly above the area, at Top equal to minus its Height, the
                 ' next tick puts it back at Top 50, the area's height.
                 Assert.Equal(50, lab.Top)
                 CallPrivate(f8, "OnKeyUp", New KeyEventArgs(Keys.Space))
                 Assert.False(f8.Timer1.Enabled)
                 ' Space pauses Timer1 and Escape hides the form.
                 CallPrivate(f8, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                 Assert.False(f8.Visible)
                 CloseAll()
             End Sub)
    End Sub
End Class
