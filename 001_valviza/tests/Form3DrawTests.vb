Imports valviza.My

Public Class Form3DrawTests
    ' Prize 2 (二等奖, n2 winners in one screen) is drawn first, then prize 1 (一等奖, 1 winner).
    ' Extra names "名1".."名k" make a rule slip show up in nearly every run.
    Private Shared Sub Arrange(ByVal n2 As Integer, ByVal extra As Integer, ByVal ParamArray names() As String)
        CloseAll()
        FreshDb()
        ' The two rows take Q0 1 and 2; those ids are what shuju q1 and the '~n~' marks in mingdan
        ' refer to. n2 goes in as text for both Q18 and Q19 of prize 2.
        Exec("insert into jiangxiang (Q0,Q1,Q8,Q12,Q18,Q19,Q20) values (1,'一等奖',0,'0','1','1','1'), (2,'二等奖',1,'0',?,?,'2')", CStr(n2), CStr(n2))
        ' The given names come first, then the numbered ones. Enumerable.Range(1, 0) is empty, so
        ' extra 0 adds none.
        For Each n As String In names.Concat(Enumerable.Range(1, extra).Select(Function(i) "名" & i))
            Exec("insert into mingdan (q1) values (?)", n)
        Next
    End Sub

    Private Shared Function Shown() As valviza.Form3
        Dim f As valviza.Form3 = MyProject.Forms.Form3
        f.Show()
        Return f
    End Function

    Private Shared Sub StartStop(ByVal f As valviza.Form3)
        ' The first call starts the draw and the second stops it. Pump(1500) then lets the timers
        ' run until the stop is saved, since a press before that is ignored.
        f.ChouJiang()
        f.ChouJiang()
        Pump(1500)
    End Sub

    Private Shared Function Winners(ByVal prize As String) As String()
        ' Winners splits the comma-joined q4 of the shuju rows whose q1 is the prize id "1" or
        ' "2".
        Return Split(Scalar("select group_concat(q4,',') from shuju where q1=?", prize), ",")
    End Function

    <Fact>
    Public Sub StartThenStopSavesTheRoundAndIgnoresPressesUntilItIsSaved()
        OnUi(Sub()
                 Arrange(2, 0, "张三", "李四", "王五", "赵六", "孙七")
                 Dim f As valviza.Form3 = Shown()
                 f.ChouJiang()
                 Assert.True(f.Timer1.Enabled)
                 f.ChouJiang()
                 Assert.False(f.Timer1.Enabled)
                 ' A stop turns Timer1 off and Timer5 on. While Timer5 is still running, a third
                 ' press leaves Timer1 off.
                 Assert.True(f.Timer5.Enabled)
                 f.ChouJiang()   ' the stop is not saved yet: ignored
                 Assert.False(f.Timer1.Enabled)
                 Pump(1500)
                 ' Once pumped, the round is saved: two shuju rows for prize 2, the same two names
                 ' flagged q5=1 in mingdan, and q92 set to "2".
                 Assert.Equal(2, Winners("2").Length)
                 Assert.Equal("2", Scalar("select count(*) from mingdan where q5=1"))
                 Assert.Equal("2", Scalar("select q92 from qnbase where q0=1"))
                 Dim cell As Control = f.Panel1.Controls(0)
                 ' The next start rebuilds Panel1, so the first cell of the previous round is
                 ' disposed.
                 f.ChouJiang()
                 Assert.True(f.Timer1.Enabled)
                 Assert.True(cell.IsDisposed)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub PressesInsideTheProtectionIntervalAreIgnored()
        OnUi(Sub()
                 Arrange(2, 0, "张三", "李四", "王五", "赵六", "孙七")
                 ' With q145 '1', a stop pressed right after the start is ignored and Timer1 keeps
                 ' running. A press after Pump(1200) stops it.
                 Exec("update qnbase set q145='1' where q0=1")
                 Dim f As valviza.Form3 = Shown()
                 f.ChouJiang()
                 f.ChouJiang()
                 Assert.True(f.Timer1.Enabled)
                 Pump(1200)
                 f.ChouJiang()
                 Assert.False(f.Timer1.Enabled)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub DrawnNamesAreNotDrawnAgainAndTheEventEnds()
        OnUi(Sub()
                 ' Eleven names fill ten places for prize 2 and then one for prize 1. Eleven
                 ' distinct winners prove no name is drawn twice. With no prize left, the next
                 ' press sets q91 to "-2".
                 Arrange(10, 11)
                 Dim f As valviza.Form3 = Shown()
                 StartStop(f)
                 StartStop(f)
                 Dim all As String() = Winners("2").Concat(Winners("1")).ToArray()
                 Assert.Equal(11, all.Distinct().Count())
                 f.ChouJiang()
                 Assert.Equal("-2", Scalar("select q91 from qnbase where q0=1"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub APreSetNameIsDrawnForItsPrizeOnly()
        OnUi(Sub()
                 Arrange(2, 10, "赵六", "孙七")
                 ' q3 '~n~' pre-sets a name for prize n. The name set for prize 2 appears in its
                 ' round, and the one set for prize 1 is kept out of it and drawn alone for prize
                 ' 1.
                 Exec("update mingdan set q3='~1~' where q1='孙七'")
                 Exec("update mingdan set q3='~2~' where q1='赵六'")
                 Dim f As valviza.Form3 = Shown()
                 StartStop(f)
                 Assert.Contains("赵六", Winners("2"))
                 Assert.DoesNotContain("孙七", Winners("2"))
                 StartStop(f)
                 Assert.Equal({"孙七"}, Winners("1"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ANameBlacklistedForThePrizeOrForAllIsNeverDrawnForIt()
        OnUi(Sub()
                 Arrange(2, 10, "孙七", "周八")
                 ' q4 '~n~' bars a name from prize n, and '~0~' bars it from every prize. Names 1
                 ' to 5 are barred from prize 2, names 6 to 10 from all, and one given name only
                 ' from prize 1. That leaves exactly the two given names for prize 2's two places.
                 Exec("update mingdan set q4='~2~' where q1 in ('名1','名2','名3','名4','名5')")
                 Exec("update mingdan set q4='~0~' where q1 in ('名6','名7','名8','名9','名10')")
                 Exec("update mingdan set q4='~1~' where q1='孙七'")
                 Dim f As valviza.Form3 = Shown()
                 StartStop(f)
                 ' Both sides are sorted because the order in which the two names are drawn is not
                 ' fixed.
                 Assert.Equal({"周八", "孙七"}.OrderBy(Function(x) x), Winners("2").OrderBy(Function(x) x))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub F6GivesUpATickedWinnerAndCopiesTheDrawnPrizeForTheReDraw()
        OnUi(Sub()
                 Arrange(2, 0, "张三", "李四", "王五", "赵六", "孙七")
                 ' Each prize gets its own q25, so the re-draw row can be shown to carry prize 2's
                 ' value, 水杯.
                 Exec("update jiangxiang set q25=case q0 when 1 then '电视' else '水杯' end")
                 Dim f As valviza.Form3 = Shown()
                 StartStop(f)
                 ' F6 fills Panel15 with check boxes for the winners. A box's name minus its first
                 ' four characters is that winner's shuju q0, which must get q12 '1' once the box
                 ' is ticked and Button6 is clicked.
                 CallPrivate(f, "OnKeyUp", New KeyEventArgs(Keys.F6))
                 Dim chk As CheckBox = f.Panel15.Controls.OfType(Of CheckBox).First()
                 chk.Checked = True
                 ' With T146 ticked, Button6 also adds a jiangxiang row named "补摇 " plus the prize
                 ' name. That row reads q18 1, q19 2 as prize 2 had, and q25 水杯.
                 f.T146.Checked = True
                 f.Button6.PerformClick()
                 Assert.Equal("1", Scalar("select q12 from shuju where q0=?", chk.Name.Substring(4)))
                 Assert.Equal("1 2 水杯", Scalar("select q18||' '||q19||' '||q25 from jiangxiang where q1='补摇 二等奖'"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub TooFewNamesForThePrizeGivesTheMessageAndCloses()
        OnUi(Sub()
                 Arrange(2, 0, "张三", "李四", "王五", "赵六", "孙七")
                 ' Three names are barred from prize 2, and one is reserved for prize 1. Only one
                 ' name is left for prize 2's two places.
                 Exec("update mingdan set q4='~2~' where q1 in ('张三','李四','王五')")
                 Exec("update mingdan set q3='~1~' where q1='孙七'")
                 Dim f As valviza.Form3 = Shown()
                 ' The first press shows one message, hides the form and writes no shuju row.
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() f.ChouJiang())
                 Assert.Single(boxes)
                 Assert.StartsWith("当前号项摇号名单数据，少于中号数据！", boxes(0))
                 Assert.False(f.Visible)
                 Assert.Equal("0", Scalar("select count(*) from shuju"))
                 CloseAll()
             End Sub)
    End Sub
End Class
