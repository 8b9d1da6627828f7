Imports System.Data.OleDb
Public Class Form8

    Public Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ' Form3 (F7, F8, end of event) and Form4 call Show each time they want the list, also while
    ' this window is still open, so every Show reads the list again and comes to the front.
    Public Shadows Sub Show()
        MyBase.Show()
        Me.Activate()
        ShowShuJu()
    End Sub

    ' Winners of the session in Form1.LChouJiangQiShu, of the prize in Form1.LYiChouWanJiang
    ' ("0" = all prizes), in draw order, without forfeited rows.
    Sub ShowShuJu()
        ListView1.Items.Clear()
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        If Form1.LYiChouWanJiang.Text = "0" Then
            cmd = New OleDbCommand("select Q2,Q4,Q3 from shuju where Q11=? and Q12<>'1' order by Q0 asc", cn)
            cmd.Parameters.AddWithValue("@QiShu", Form1.LChouJiangQiShu.Text)
        Else
            cmd = New OleDbCommand("select Q2,Q4,Q3 from shuju where Q11=? and Q1=? and Q12<>'1' order by Q0 asc", cn)
            cmd.Parameters.AddWithValue("@QiShu", Form1.LChouJiangQiShu.Text)
            cmd.Parameters.AddWithValue("@JiangXiang", Form1.LYiChouWanJiang.Text)
        End If
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        While reader.Read()
            ListView1.Items.Add(New ListViewItem(New String() {reader("Q2") & "", reader("Q4") & "", reader("Q3") & ""}))
        End While
        reader.Close()
        cn.Close()
        cn = Nothing
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
