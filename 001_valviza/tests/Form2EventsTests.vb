Imports valviza.My

Public Class Form2EventsTests
    ''' <summary>
    ''' TwoPrizes gives the two jiangxiang rows q8 values 0 and 1, which fix their list order, and
    ''' sets q18, q19 and q20 to '1' on both. An edit aimed at one prize can then be checked against
    ''' the other, which must still read '1'.
    ''' </summary>
    Private Const TwoPrizes As String = "insert into jiangxiang (q1, q8, q18, q19, q20) values ('一等奖', 0, '1', '1', '1'), ('二等奖', 1, '1', '1', '1')"

    ''' <summary>
    ''' col is pasted into the SQL text, so it must be a bare column name. name is bound through the
    ''' ? parameter and matched against q1.
    ''' </summary>
    Private Shared Function Prize(ByVal name As String, ByVal col As String) As String
        Return Scalar("select " & col & " from jiangxiang where q1=?", name)
    End Function

    <Fact>
    Public Sub SavesANumberBoxNormalisedAndACheckBoxInverted()
        OnUi(Sub()
                 FreshDb()
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 ' Assigning Text is enough to save, with no focus change. "2.6" comes back as
                 ' "3", both in the box and in qnbase q158.
                 f.T158.Text = "2.6"
                 Assert.Equal("3", f.T158.Text)
                 Assert.Equal("3", Scalar("select q158 from qnbase where q0=1"))
                 ' The check box is stored inverted: ticking T159 writes "0". After reopening,
                 ' that "0" shows as ticked again.
                 f.T159.Checked = True
                 Assert.Equal("0", Scalar("select q159 from qnbase where q0=1"))
                 ' Text that is not a number is wiped from the box at once and saved as empty
                 ' text.
                 f.T61.Text = "abc"
                 Assert.Equal("", f.T61.Text)
                 Assert.Equal("", Scalar("select q61 from qnbase where q0=1"))
                 ' A number beyond Integer's range is saved as empty text too.
                 f.T23.Text = "99999999999"
                 Assert.Equal("", Scalar("select q23 from qnbase where q0=1"))
                 ' T61 is put through the same out-of-range value as T23 and must also end up as
                 ' empty text.
                 f.T61.Text = "99999999999"
                 Assert.Equal("", Scalar("select q61 from qnbase where q0=1"))
                 ' After CloseAll, reading MyProject.Forms.Form2 again brings up the form anew.
                 ' The values asserted after Show are therefore the ones loaded back from qnbase.
                 CloseAll()
                 f = MyProject.Forms.Form2
                 f.Show()
                 Assert.Equal("3", f.T158.Text)
                 Assert.True(f.T159.Checked)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheTitleFullScreenAndThePrizesWinnerCount()
        OnUi(Sub()
                 FreshDb()
                 Exec(TwoPrizes)
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 f.T20.Text = "Title B"
                 ' T13 is stored inverted like T159: unticking it writes "1". It also enables T42.
                 f.T13.Checked = False
                 Assert.True(f.T42.Enabled)
                 ' TJ18 writes q18 of the prize being edited. With nothing picked in the list,
                 ' that is the first prize by q8, so only it becomes 4 and the other keeps '1'.
                 f.TJ18.Value = 4
                 Assert.Equal("Title B", Scalar("select q20 from qnbase where q0=1"))
                 Assert.Equal("1", Scalar("select q13 from qnbase where q0=1"))
                 Assert.Equal("4", Prize("一等奖", "q18"))
                 Assert.Equal("1", Prize("二等奖", "q18"))
                 CloseAll()
                 f = MyProject.Forms.Form2
                 f.Show()
                 Assert.Equal("Title B", f.T20.Text)
                 Assert.False(f.T13.Checked)
                 ' TJ18.Value is a Decimal, so the expected 4 is written as 4D.
                 Assert.Equal(4D, f.TJ18.Value)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub EditsOnlyThePrizeChosenInTheList()
        OnUi(Sub()
                 FreshDb()
                 Exec(TwoPrizes)
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 f.ListBox1.SelectedIndex = 1
                 ' After SelectedIndex moves to the second prize, the list's OnClick is raised by
                 ' reflection so the form's click handling runs for that row.
                 CallPrivate(f.ListBox1, "OnClick", EventArgs.Empty)
                 ' TJ1 renames the chosen row's q1. Later lookups therefore use the new name,
                 ' while the first prize keeps q19 '1' and an empty q28.
                 f.TJ1.Text = "特等奖"
                 f.TJ19.Value = 5
                 f.TJ28.Text = "r"
                 Assert.Equal("5", Prize("特等奖", "q19"))
                 Assert.Equal("r", Prize("特等奖", "q28"))
                 Assert.Equal("1", Prize("一等奖", "q19"))
                 Assert.Equal("", Prize("一等奖", "q28"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub PrizePositionsSaveAWholeNumberAndLeavingCopiesThemOnlyWhenCtbIsChecked()
        OnUi(Sub()
                 FreshDb()
                 Exec(TwoPrizes)
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 f.TJ16.Text = "55"
                 f.TJ28.Text = "r"
                 ' TJ16 is saved when it loses focus, here raised by reflection, while TJ28 was
                 ' saved on change. With CTB unchecked, only the edited prize gets "55".
                 CallPrivate(f.TJ16, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal("55", Prize("一等奖", "q16"))
                 Assert.Equal("r", Prize("一等奖", "q28"))
                 Assert.Equal("", Prize("二等奖", "q16"))
                 ' With CTB ticked, leaving TJ16 also writes its value into the other prize's q16.
                 f.CTB.Checked = True
                 CallPrivate(f.TJ16, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal("55", Prize("二等奖", "q16"))
                 ' "abc" is cleared on change. Because CTB is still ticked, the empty value then
                 ' overwrites q16 in both rows.
                 f.TJ16.Text = "abc"
                 Assert.Equal("", f.TJ16.Text)
                 CallPrivate(f.TJ16, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal("", Prize("一等奖", "q16"))
                 Assert.Equal("", Prize("二等奖", "q16"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub MovesTheSelectedPrizeDownButNotPastTheEnd()
        OnUi(Sub()
                 FreshDb()
                 ' Three prizes take q8 0, 1 and 2. btnDown with the default first selection swaps
                 ' the first and second, and the selection follows to index 1.
                 Exec("insert into jiangxiang (q1, q8) values ('一等奖', 0), ('二等奖', 1), ('三等奖', 2)")
                 Dim f As valviza.Form2 = MyProject.Forms.Form2
                 f.Show()
                 CallPrivate(f.btnDown, "OnClick", EventArgs.Empty)
                 ' group_concat over a subquery ordered by q8 gives the names in the order the
                 ' list shows them.
                 Assert.Equal("二等奖,一等奖,三等奖", Scalar("select group_concat(q1, ',') from (select q1 from jiangxiang order by q8)"))
                 Assert.Equal(1, f.ListBox1.SelectedIndex)
                 ' Index 2 is the last row, so btnDown has nothing below it. Both the table order
                 ' and ListBox1 stay as they were.
                 f.ListBox1.SelectedIndex = 2
                 CallPrivate(f.btnDown, "OnClick", EventArgs.Empty)
                 Assert.Equal("二等奖,一等奖,三等奖", Scalar("select group_concat(q1, ',') from (select q1 from jiangxiang order by q8)"))
                 Assert.Equal(New Object() {"二等奖", "一等奖", "三等奖"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                 CloseAll()
             End Sub)
    End Sub
End Class
