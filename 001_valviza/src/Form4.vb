Imports System.Data.OleDb
Public Class Form4

    Public Function DB_CnStr() As String
        ' The connection string is built again on each call. The database sits at shuju/db.mdb
        ' under the startup folder, so it is found relative to where the program runs.
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ' Form1 shows this window again for every login, so each Show puts the cursor in the box.
    Private Sub Form4_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Me.ActiveControl = TextBox1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand("select Q18,Q90,Q119 from qnbase where Q0=1", cn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Read()
        ' Appending "" turns a DBNull into an empty string, so the stored password is always
        ' compared as text.
        Dim MiMa As String = reader("Q18") & ""
        Dim QiShu As String = reader("Q90") & ""
        Dim WenOrImgStr As String = "文字摇号"
        ' Only "1" in Q119 picks 图片摇号; any other value, empty included, keeps 文字摇号.
        If reader("Q119") & "" = "1" Then
            WenOrImgStr = "图片摇号"
        End If
        reader.Close()
        cn.Close()
        cn = Nothing

        ' An empty entry is refused even when the stored password is itself empty.
        If TextBox1.Text = "" Or TextBox1.Text <> MiMa Then
            MsgBox("密码错误，请重新输入！")
            Exit Sub
        End If
        ' The box is cleared before hiding, so the next Show starts blank.
        TextBox1.Text = ""
        Me.Hide()
        ' LTit's title picks where a correct password leads. Any other title just hides this
        ' window.
        If LTit.Text = "登录摇号设置" Then
            Form2.Show()
        ElseIf LTit.Text = "登录查看摇号数据" Then
            ' The same hidden labels Form3's F8 fills: this session, all prizes.
            Form1.LChouJiangQiShu.Text = QiShu
            Form1.LWenOrImgStr.Text = WenOrImgStr
            Form1.LYiChouWanJiang.Text = "0"
            Form8.Show()
        End If
    End Sub
End Class
