Imports System.IO
Imports valviza.My

Public Class Form10Tests
    ''' <summary>
    ''' The default Form10 instance is used, so after a Close the next call gets a new form that
    ''' reloads from the database.
    ''' </summary>
    Private Shared Function Open() As valviza.Form10
        Dim f As valviza.Form10 = MyProject.Forms.Form10
        f.Show()
        Return f
    End Function

    Private Shared Function Listed(ByVal f As valviza.Form10) As String
        ' ListBox2's items are joined with commas, so an empty list gives "" and a single item
        ' gives its own text.
        Return String.Join(",", f.ListBox2.Items.Cast(Of Object))
    End Function

    ' Adds the name to the chosen prize's list, reopens the form, then removes it again.
    Private Shared Sub AddThenRemove(ByVal blacklist As Boolean, ByVal prize As Integer, ByVal column As String)
        Dim f As valviza.Form10 = Open()
        f.T1b.Checked = blacklist
        f.ComboBox1.SelectedIndex = prize
        f.ListBox1.SelectedItem = "乙"
        CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty)
        ' The stored tag is the prize's SelectedValue wrapped in tildes, for example "~2~" for a
        ' value of 2.
        Dim tag As String = "~" & f.ComboBox1.SelectedValue.ToString() & "~"
        Assert.Equal(tag, Scalar("select " & column & " from mingdan where q1='乙'"))
        ' The unselected name's column must stay empty.
        Assert.Equal("", Scalar("select " & column & " from mingdan where q1='甲'"))
        f.Close()

        ' Reopening shows the tag was saved, because the new form rebuilds ListBox2 from the
        ' database.
        f = Open()
        f.T1b.Checked = blacklist
        f.ComboBox1.SelectedIndex = prize
        Assert.Equal("乙", Listed(f))
        f.ListBox2.SelectedItem = "乙"
        CallPrivate(f, "Button2_Click", f.Button2, EventArgs.Empty)
        Assert.Equal("", Scalar("select " & column & " from mingdan where q1='乙'"))
        Assert.Equal("", Listed(f))
        CloseAll()
    End Sub

    Private Shared Sub Arrange()
        FreshDb()
        ' Two prizes let callers pick index 0 or 1. Every mingdan row starts with empty tag
        ' columns and q5 at 0.
        Exec("insert into jiangxiang (q1, q8, q18) values ('一等奖', 0, '1'), ('二等奖', 1, '1')")
        Exec("insert into mingdan (q1, q3, q4, q5) values ('甲', '', '', 0), ('乙', '', '', 0)")
    End Sub

    <Fact>
    Public Sub AddsAndRemovesAPresetTag()
        OnUi(Sub()
                 Arrange()
                 AddThenRemove(False, 0, "q3")
             End Sub)
    End Sub

    <Fact>
    Public Sub AddsAndRemovesABlacklistTag()
        OnUi(Sub()
                 Arrange()
                 AddThenRemove(True, 1, "q4")
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesEverySelectedNameAndDeleteAllTheRest()
        OnUi(Sub()
                 Arrange()
                 ' A third name lets the delete select two items that are not adjacent.
                 Exec("insert into mingdan (q1, q3, q4, q5) values ('丙', '', '', 0)")
                 Dim f As valviza.Form10 = Open()
                 ' The selection is cleared before each name, so each Button1 click adds exactly
                 ' one name.
                 For Each name As String In {"甲", "乙", "丙"}
                     f.ListBox1.SelectedItems.Clear()
                     f.ListBox1.SelectedItem = name
                     CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty)
                 Next
                 f.ListBox2.SelectedItems.Clear()
                 f.ListBox2.SelectedItems.Add("甲")
                 f.ListBox2.SelectedItems.Add("丙")
                 CallPrivate(f, "Button2_Click", f.Button2, EventArgs.Empty)
                 Assert.Equal("乙", Listed(f))
                 ' The tags of both deleted names must be gone, while 乙's tag stays listed.
                 Assert.Equal("", Scalar("select group_concat(q3, '') from mingdan where q1 in ('甲', '丙')"))
                 ' Button3 must clear every remaining tag and empty the list.
                 CallPrivate(f, "Button3_Click", f.Button3, EventArgs.Empty)
                 Assert.Equal("", Listed(f))
                 Assert.Equal("", Scalar("select group_concat(q3, '') from mingdan"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesANameAlreadyOnAList()
        OnUi(Sub()
                 Arrange()
                 ' 乙 already carries a tag in q4, so adding it to a preset list must raise one
                 ' message box and leave q3 empty.
                 Exec("update mingdan set q4='~2~' where q1='乙'")
                 Dim f As valviza.Form10 = Open()
                 f.ListBox1.SelectedItem = "乙"
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty))
                 Assert.Single(boxes)
                 Assert.Equal("", Scalar("select q3 from mingdan where q1='乙'"))
                 f.Close()
                 ' A name containing an apostrophe must be refused the same way.
                 Exec("insert into mingdan (q1, q3, q4, q5) values ('O''Neil', '', '~2~', 0)")
                 f = Open()
                 f.ListBox1.SelectedItem = "O'Neil"
                 Assert.Single(Answering(DialogResult.OK, Sub() CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty)))
                 Assert.Equal("", Scalar("select q3 from mingdan where q1='O''Neil'"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub InPictureModeListsThePhotosUnderShujuTu()
        OnUi(Sub()
                 Arrange()
                 ' DbPath's folder is the shuju folder. Photos go under its tu subfolder, one of
                 ' them nested one level deeper.
                 Dim shuju As String = Path.GetDirectoryName(DbPath), tu As String = Path.Combine(shuju, "tu")
                 Directory.CreateDirectory(Path.Combine(tu, "a"))
                 File.WriteAllText(Path.Combine(tu, "a", "甲.jpg"), "")
                 File.WriteAllText(Path.Combine(tu, "乙.png"), "")
                 File.WriteAllText(Path.Combine(tu, "notes.txt"), "")
                 ' The file is deleted first, so the assertion reads only what Form10 has just
                 ' written.
                 File.Delete(Path.Combine(shuju, "ImgStrAll.txt"))
                 Try
                     ' Unchecking T119a on Form2 puts Form10 into picture mode for this test.
                     MyProject.Forms.Form2.T119a.Checked = False
                     Open()
                     Dim all() As String = File.ReadAllLines(Path.Combine(shuju, "ImgStrAll.txt"))
                     Array.Sort(all)
                     ' Only the two image files are listed, the nested one included, as paths
                     ' starting /shuju/tu. notes.txt is left out.
                     Assert.Equal({"/shuju/tu/a/甲.jpg", "/shuju/tu/乙.png"}, all)
                     Dim names() As String = File.ReadAllLines(Path.Combine(shuju, "ImgStr.txt"))
                     Array.Sort(names)
                     ' ImgStr.txt holds the bare names without folder or extension. Both sides are
                     ' sorted the same way before comparing.
                     Assert.Equal({"乙", "甲"}.OrderBy(Function(x) x).ToArray(), names)
                 Finally
                     ' The tu folder is removed even when an assertion fails.
                     Directory.Delete(tu, True)
                     CloseAll()
                 End Try
             End Sub)
    End Sub
End Class
