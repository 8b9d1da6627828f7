Imports valviza.My

Public Class Form6Tests
    ''' <summary>
    ''' Save puts the text in TextBox1 and raises Button1_Click, answering any message with OK.
    ''' </summary>
    Private Shared Sub Save(ByVal f6 As valviza.Form6, ByVal text As String)
        f6.TextBox1.Text = text
        Answering(DialogResult.OK, Sub() CallPrivate(f6, "Button1_Click", f6.Button1, EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub SaveKeepsStayingRowsDeletesRemovedOnesAndAddsNewOnes()
        OnUi(Sub()
                 FreshDb()
                 ' Two rows share the name c: the first has q4 '~3~' and the second has empty
                 ' fields.
                 Exec("insert into mingdan (q1,q3,q4,q5) values ('a','~1~','',1), ('b','','~2~',0), ('c','','~3~',0), ('c','','',0)")
                 Dim aId As String = Scalar("select q0 from mingdan where q1='a'")
                 Dim f6 As valviza.Form6 = MyProject.Forms.Form6
                 f6.Show()
                 ' TextBox1 lists every q1 on its own line, with a line break after the last one
                 ' too.
                 Assert.Equal("a|b|c|c|", Replace(f6.TextBox1.Text, vbCrLf, "|"))
                 ' The blank line is skipped and " c " is trimmed to match c, so one c row stays
                 ' (the one holding '~3~'). b and the second c are deleted, and d is added with
                 ' empty q3 and q4 and q5 0. a keeps its q0, q3, q4 and q5.
                 Save(f6, "a" & vbCrLf & vbCrLf & " c " & vbCrLf & "d" & vbCrLf)
                 Assert.Equal("a|c|d", Scalar("select group_concat(q1,'|') from (select q1 from mingdan order by q0)"))
                 Assert.Equal(aId & "|~1~||1", Scalar("select q0||'|'||q3||'|'||q4||'|'||q5 from mingdan where q1='a'"))
                 Assert.Equal("~3~", Scalar("select q4 from mingdan where q1='c'"))
                 Assert.Equal("||0", Scalar("select q3||'|'||q4||'|'||q5 from mingdan where q1='d'"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub SavingAnEmptyListEmptiesTheRoster()
        OnUi(Sub()
                 FreshDb()
                 Exec("insert into mingdan (q1,q3,q4,q5) values ('a','','',0), ('b','','',1)")
                 Dim f6 As valviza.Form6 = MyProject.Forms.Form6
                 f6.Show()
                 ' Lines holding only breaks and spaces give no names, so every mingdan row is
                 ' deleted.
                 Save(f6, vbCrLf & "  " & vbCrLf)
                 Assert.Equal("0", Scalar("select count(*) from mingdan"))
                 CloseAll()
             End Sub)
    End Sub
End Class
