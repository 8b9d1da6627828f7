Imports valviza.My

Public Class Form2Tests
    ''' <summary>
    ''' Prizes joins q1 in q8 order, with q0 breaking ties, which is the order ListBox1 is expected
    ''' to show.
    ''' </summary>
    Private Shared Function Prizes() As String
        Return Scalar("select group_concat(q1, ',') from (select q1 from jiangxiang order by q8, q0)")
    End Function

    <Fact>
    Public Sub OpensWithTheSettingsAndThePrizeList()
        OnUi(Sub()
                 FreshDb()
                 ' The rows go in with q8 out of order. The list must still come up sorted by q8,
                 ' with the first entry loaded into TJ1.
                 Exec("insert into jiangxiang (q1, q8) values ('二等奖', 1), ('一等奖', 0)")
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 ' T20 is compared with whatever q20 FreshDb left, so the check does not rest on a
                 ' particular title.
                 Assert.Equal(Scalar("select q20 from qnbase where q0=1"), f.T20.Text)
                 Assert.Equal(New Object() {"一等奖", "二等奖"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                 Assert.Equal("一等奖", f.TJ1.Text)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub AddsAPrizeAndDeletesItClearingTheDraw()
        OnUi(Sub()
                 FreshDb()
                 Exec("insert into jiangxiang (q1, q8) values ('一等奖', 0)")
                 ' q91 '0', q92 '2' and a mingdan row with q5 1 set up an existing draw state.
                 ' Adding a prize must reset it: q91 to "-1", q92 to "0" and q5 to "0".
                 Exec("update qnbase set q91='0', q92='2' where q0=1")
                 Exec("insert into mingdan (q1, q5) values ('a', 1)")
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 ' The handler is called by name through reflection, with the button as sender, as
                 ' a real click would call it.
                 CallPrivate(f, "btnAdd_Click", f.btnAdd, EventArgs.Empty)
                 Assert.Equal("一等奖,新号项", Prizes())
                 Assert.Equal(1, f.ListBox1.SelectedIndex)
                 Assert.Equal("-1", Scalar("select q91 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select q92 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select q5 from mingdan"))
                 ' btnMove deletes the selected prize, the one just added at index 1. Since two
                 ' prizes exist at that point, no message is expected.
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() CallPrivate(f, "btnMove_Click", f.btnMove, EventArgs.Empty))
                 Assert.Empty(boxes)
                 Assert.Equal("一等奖", Prizes())
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub MovesTheSelectedPrizeUp()
        OnUi(Sub()
                 FreshDb()
                 Exec("insert into jiangxiang (q1, q8) values ('一等奖', 0), ('二等奖', 1)")
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 f.ListBox1.SelectedIndex = 1
                 ' Moving up from index 1 swaps the two prizes, both in the table order and in
                 ' ListBox1.
                 CallPrivate(f, "btnUp_Click", f.btnUp, EventArgs.Empty)
                 Assert.Equal("二等奖,一等奖", Prizes())
                 Assert.Equal(New Object() {"二等奖", "一等奖"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesToDeleteTheLastPrize()
        OnUi(Sub()
                 FreshDb()
                 Exec("insert into jiangxiang (q1, q8) values ('一等奖', 0)")
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 ' With only one prize, btnMove raises exactly one message, answered with OK, and
                 ' the row stays.
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() CallPrivate(f, "btnMove_Click", f.btnMove, EventArgs.Empty))
                 Assert.Single(boxes)
                 Assert.Contains("必须保留至少一个号项", boxes(0))
                 Assert.Equal("一等奖", Prizes())
                 CloseAll()
             End Sub)
    End Sub
End Class
