Imports valviza.My

Public Class CoverAndContactTests
    <Fact>
    Public Sub CoverOpensBeforeTheDrawAndAKeyGivesWayToIt()
        OnUi(Sub()
                 FreshDb()
                 ' Setting q105 to '0' makes the cover appear, and q109 supplies the title the
                 ' test expects in L109.
                 Exec("update qnbase set q105='0', q109='年会' where q0=1")
                 ' One prize and two names give the draw enough data to start.
                 Exec("insert into jiangxiang (q1, q8, q18, q19, q20) values ('一等奖', 0, '1', '1', '1')")
                 Exec("insert into mingdan (q1) values ('甲'), ('乙')")
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 ' Clicking Pb must open the cover while Form3 is already visible behind it.
                 CallPrivate(f, "Pb_Click", f.Pb, EventArgs.Empty)
                 Dim cover As valviza.Form9 = MyProject.Forms.Form9
                 Assert.True(cover.Visible)
                 Assert.Equal("年会", cover.L109.Text)
                 Assert.True(MyProject.Forms.Form3.Visible)
                 ' Escape must dispose the cover and leave Form3 shown.
                 CallPrivate(cover, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                 Assert.True(cover.IsDisposed)
                 Assert.True(MyProject.Forms.Form3.Visible)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ContactWindowOpensDragsAndCloses()
        OnUi(Sub()
                 FreshDb()
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 CallPrivate(f, "Label4_Click", f.Label4, EventArgs.Empty)
                 Dim c As valviza.Form11 = MyProject.Forms.Form11
                 Assert.True(c.Visible)
                 Dim start As Point = c.Location
                 ' The press is at (10,10) and the move to (40,30), so the window must shift by
                 ' the difference of 30 and 20.
                 CallPrivate(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                 CallPrivate(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 30, 0))
                 CallPrivate(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 30, 0))
                 Assert.Equal(New Point(start.X + 30, start.Y + 20), c.Location)
                 ' GuanBi must dispose the window, not merely hide it.
                 CallPrivate(c, "GuanBi_Click", c.GuanBi, EventArgs.Empty)
                 Assert.True(c.IsDisposed)
                 CloseAll()
             End Sub)
    End Sub
End Class
