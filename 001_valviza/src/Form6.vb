Imports System.Data.OleDb
Public Class Form6

    Public Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        ' Names come one per line in Q0 order, so the text box becomes the editable list.
        Dim cmd As OleDbCommand = New OleDbCommand("select Q1 from mingdan order by Q0 asc", cn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Dim ss As String = ""
        While reader.Read()
            ss = ss & reader("Q1") & vbCrLf
        End While
        reader.Close()
        cn.Close()
        cn = Nothing
        TextBox1.Text = ss
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand("select Q0,Q1 from mingdan order by Q0 asc", cn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Q0 is kept as Object, so the delete parameter carries the column's own value unchanged.
        Dim IdList As New List(Of Object)
        Dim NameList As New List(Of String)
        While reader.Read()
            IdList.Add(reader("Q0"))
            NameList.Add(reader("Q1") & "")
        End While
        ' The reader is closed before any insert or delete, because these commands run on the same
        ' connection.
        reader.Close()

        ' Each line takes one remaining row of the same name (which keeps its q3/q4/q5); a line
        ' without one becomes a new row. Rows no line took are deleted.
        Dim i As Integer
        ' Removing CR and then splitting on LF gives one name per line for both CRLF and bare LF
        ' endings.
        For Each HangStr As String In Split(Replace(TextBox1.Text, vbCr, ""), vbLf)
            HangStr = Trim(HangStr)
            If HangStr <> "" Then
                ' IndexOf takes the first match, so repeated names in the box each use up one
                ' repeated row. For example, rows 甲, 甲, 乙 and lines 甲, 丙 keep the first 甲, insert
                ' 丙, and delete the second 甲 and 乙.
                i = NameList.IndexOf(HangStr)
                If i >= 0 Then
                    IdList.RemoveAt(i)
                    NameList.RemoveAt(i)
                Else
                    ' A new row gets empty q3 and q4 and a q5 of 0.
                    cmd = New OleDbCommand("insert into mingdan(q1,q3,q4,q5) values(?,'','',0)", cn)
                    cmd.Parameters.AddWithValue("@q1", HangStr)
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next
        ' Deletes run only after every line has been matched or inserted.
        For Each Id As Object In IdList
            cmd = New OleDbCommand("delete from mingdan where [q0]=?", cn)
            cmd.Parameters.AddWithValue("@q0", Id)
            cmd.ExecuteNonQuery()
        Next
        cn.Close()
        cn = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
