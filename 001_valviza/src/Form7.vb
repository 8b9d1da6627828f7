Imports System.Data.OleDb
Public Class Form7

    Public Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Empty or mismatched entries are refused before anything is written.
        If TextBox1.Text = "" Or TextBox1.Text <> TextBox2.Text Then
            MsgBox("密码不能为空，两次输入的密码必须一致！")
            Exit Sub
        End If
        ' The one password Form4 checks for both of its titles.
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        ' The password is kept only in qnbase row 1 and is stored exactly as typed.
        Dim cmd As OleDbCommand = New OleDbCommand("update qnbase set [q18]=? where [q0]=1", cn)
        cmd.Parameters.AddWithValue("@MiMa", TextBox1.Text)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
        ' The window closes only after the update; a failing open or update throws before this
        ' point.
        Me.Close()
    End Sub
End Class
