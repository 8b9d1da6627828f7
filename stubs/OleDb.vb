' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider, which does not exist here.
' It keeps only the members the program calls and hands every call on to SQLite through
' Mono.Data.Sqlite. The Jet SQL the program sends is read as Jet reads it: "delete * from",
' "select top N", "&" joining strings (NULL read as ''), and "?" parameters bound by position.
' Provider and database password in the connection string are ignored.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection
        Public Property ConnectionString As String

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Sqlite = New SqliteConnection("Data Source=" & m.Groups(1).Value & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Rewrites the Jet syntax outside string literals; literals stay as they are.
        Private Function SqliteText() As String
            Dim parts() As String = Regex.Split(CommandText, "('(?:[^']|'')*')")
            Dim operand As String = "(\[\w+\]|\w+|\?)"
            Dim limit As String = ""
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim s As String = parts(i)
                s = Regex.Replace(s, "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
                Dim top As Match = Regex.Match(s, "\bselect\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
                If top.Success Then
                    limit = " limit " & top.Groups(1).Value
                    s = s.Remove(top.Index, top.Length).Insert(top.Index, "select ")
                End If
                s = Regex.Replace(s, operand & "\s*&\s*" & operand, "ifnull($1,'')||ifnull($2,'')")
                parts(i) = s
            Next
            Return String.Join("", parts) & limit
        End Function

        Private Function Prepare() As SqliteCommand
            Dim cmd As New SqliteCommand(SqliteText(), Connection.Sqlite)
            For Each v As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Prepare()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' The rows are read at once, so no statement stays open while the program writes on
        ' another connection (Jet allows that; SQLite would report "database is locked").
        Public Function ExecuteReader() As OleDbDataReader
            Dim table As New DataTable
            Using cmd As SqliteCommand = Prepare(), r As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To r.FieldCount - 1
                    table.Columns.Add(r.GetName(i), r.GetFieldType(i))
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    table.Rows.Add(row)
                End While
            End Using
            Return New OleDbDataReader(table)
        End Function
    End Class

    Public Class OleDbDataReader
        Friend Table As DataTable
        Private index As Integer = -1

        Friend Sub New(ByVal table As DataTable)
            Me.Table = table
        End Sub

        Public Function Read() As Boolean
            index += 1
            Return index < Table.Rows.Count
        End Function

        ' Column names match without regard to case, as in Jet; an unknown name throws.
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                If Not Table.Columns.Contains(name) Then Throw New IndexOutOfRangeException(name)
                Return Table.Rows(index)(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Table.Rows(index)(ordinal)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private command As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            command = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim table As DataTable = command.ExecuteReader().Table
            table.TableName = srcTable
            dataSet.Tables.Add(table)
            Return table.Rows.Count
        End Function
    End Class

End Namespace
