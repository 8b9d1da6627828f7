Imports System.IO
Imports valviza.My

Public Class Form1Tests
    <Fact>
    Public Sub OpensInTrialModeOnTheShippedDatabase()
        OnUi(Sub()
                 FreshDb()
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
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
                 Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() f.Show())
                 Assert.Single(boxes)
                 Assert.Contains("软件必须在软件文件夹内运行", boxes(0))
                 Assert.False(f.Visible)
                 CloseAll()
                 FreshDb()
             End Sub)
    End Sub

    <Fact>
    Public Sub RestartResetsTheDrawStateAndTheDrawnFlags()
        OnUi(Sub()
                 FreshDb()
                 Exec("update qnbase set q91='0', q92='1' where q0=1")
                 Exec("insert into mingdan (q1, q5) values ('a', 1), ('b', 0)")
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 Answering(DialogResult.Yes, Sub() CallPrivate(f, "Pc_Click", f.Pc, EventArgs.Empty))
                 Assert.Equal("-1", Scalar("select q91 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select q92 from qnbase where q0=1"))
                 Assert.Equal("0", Scalar("select count(*) from mingdan where q5=1"))
                 CloseAll()
             End Sub)
    End Sub
End Class
