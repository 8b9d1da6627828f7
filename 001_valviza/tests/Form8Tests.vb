Imports valviza.My

Public Class Form8Tests
    <Fact>
    Public Sub ListsTheSessionsWinnersInDrawOrderWithoutForfeitedRows()
        OnUi(Sub()
                 FreshDb()
                 Dim s As String = "2024-05-01 09:00:00"
                 Exec("insert into shuju (q1,q2,q3,q4,q11,q12) values ('1','一等奖','t1','甲',?,'0'), ('1','一等奖','t2','乙',?,'1'), " &
                      "('2','二等奖','t3','丙',?,'0'), ('1','一等奖','t0','旧',?,'0')", s, s, s, "2023-01-01 00:00:00")
                 Dim f1 As valviza.Form1 = MyProject.Forms.Form1
                 f1.LChouJiangQiShu.Text = s
                 f1.LWenOrImgStr.Text = "文字摇号"
                 f1.LYiChouWanJiang.Text = "1"
                 Dim f8 As valviza.Form8 = MyProject.Forms.Form8
                 f8.Show()
                 Assert.Equal(1, f8.ListView1.Items.Count)
                 Assert.Equal({"一等奖", "甲", "t1"}, f8.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray())

                 ' F8 while the list is still open: all prizes of the session, read again.
                 f1.LYiChouWanJiang.Text = "0"
                 f8.Show()
                 Assert.Equal({"甲", "丙"}, f8.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text).ToArray())
                 CloseAll()
             End Sub)
    End Sub
End Class
