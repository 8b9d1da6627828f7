Imports System.IO
Imports valviza.My

Public Class Form1Tests
    <Fact>
    Public Sub OpensInTrialModeOnTheShippedDatabase()
        OnUi(Sub()
                 ' FreshDb restores the shipped database, so earlier tests leave no trace.
                 FreshDb()
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 ' The shipped database must show the trial suffix on Label8 and leave Button3
                 ' visible.
                 Assert.EndsWith("-试用版", f.Label8.Text)
                 Assert.True(f.Button3.Visible)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosesWithAMessageWhenTheDatabaseIsMissing()
        OnUi(Sub()
                 File.Delete(DbPath)
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 ' With no database file, showing Form1 must raise exactly one message and leave
                 ' the form hidden.
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() f.Show())
                 Assert.Single(boxes)
                 Assert.Contains("软件必须在软件文件夹内运行", boxes(0))
                 Assert.False(f.Visible)
                 CloseAll()
                 ' The database is restored afterwards, so later tests find a database file.
                 FreshDb()
             End Sub)
    End Sub

    <Fact>
    Public Sub RestartResetsTheDrawStateAndTheDrawnFlags()
        OnUi(Sub()
                 FreshDb()
                 ' q91 and q92 start with non-reset values, and one name is marked as drawn
                 ' through q5.
                 Exec("update qnbase set q91='0', q92='1' where q0=1")
                 Exec("insert into mingdan (q1, q5) values ('a', 1), ('b', 0)")
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 ' The restart prompt is answered Yes. Afterwards q91 must be "-1", q92 must be
                 ' "0", and no q5 may remain 1.
                 Answering(DialogResult.Yes, Sub() CallPrivate(f, "Pc_Click", f.Pc, EventArgs.Empty))
                 Assert.Equal("-1", Scalar("select q91 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select q92 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select count(*) from mingdan where q5=1"))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpLinkHandsItsAddressToTheDesktopOpener()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "valviza-opener")
        Directory.CreateDirectory(dir)
        Dim opened As String = Path.Combine(dir, "opened.txt")
        File.Delete(opened)
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
        Shell("chmod +x " & Path.Combine(dir, "xdg-open"), AppWinStyle.Hide, True)
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            OnUi(Sub()
                     FreshDb()
                     Dim f As valviza.Form1 = MyProject.Forms.Form1
                     f.Show()
                     CallPrivate(f, "Label9_Click", f.Label9, EventArgs.Empty)
                     CloseAll()
                 End Sub)
            ' The opener runs as a separate process, so the test polls up to 100 times at 50 ms,
            ' about five seconds in all.
            For i As Integer = 1 To 100
                If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Assert.Equal("http://www.lottery-soft.example/help.htm", File.ReadAllText(opened).Trim())
        Finally
            ' PATH is restored even when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub
End Class
