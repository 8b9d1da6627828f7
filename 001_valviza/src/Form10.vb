' Runs a Windows form that maintains per-item name lists kept in an Access database. Each list is
' stored as "~id~" tags inside the q3 or q4 column of the mingdan table, and the T1a check box
' picks which column is used. The list of items comes from the jiangxiang table and fills
' ComboBox1. Adding a name appends the selected item's tag and records its position in q9.
' Removing a name strips that tag. On load the form can also index image files under shuju/tu into
' two text files, and it mirrors the q156 setting of qnbase in T156.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class Form10
    Dim ChouJiangMingDanArr As Object()
    ''' <summary>
    ''' Stays False until ComboBox1 has been bound, so the selection-change handlers do nothing
    ''' during loading.
    ''' </summary>
    Dim JXBool As Boolean = False
    ''' <summary>
    ''' Holds the Q0 value of every ComboBox1 row, in combo order, including the appended row with
    ''' Q0 "0".
    ''' </summary>
    Dim JXArr As Object()
    ''' <summary>
    ''' Is False while Load sets T156 from the database, so T156_CheckedChanged does not write that
    ''' value straight back; it becomes True only at the end of Load.
    ''' </summary>
    Dim isFirstPostBack As Boolean = False
    ''' <summary>
    ''' Each loading step has its own Try, so a failing image scan or query does not stop the steps
    ''' after it. NeiDingShowJX must run before ShowJXNDMingDan, because the second one filters by
    ''' ComboBox1.SelectedValue.
    ''' </summary>
    Private Sub Form10_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        isFirstPostBack = False
        If Form2.T119a.Checked = False Then
            Try
                ImgChuShiHua()
            Catch ex As Exception

            End Try
        End If
        Try
            ShowMingDan()
        Catch ex As Exception

        End Try
        Try
            NeiDingShowJX()
        Catch ex As Exception

        End Try
        Try
            ShowJXNDMingDan()
        Catch ex As Exception

        End Try

        Dim LVStr As String
        If T1a.Checked = True Then
            LVStr = "内定名单"
        Else
            LVStr = "黑名单"
        End If
        Label2.Text = ComboBox1.Text & LVStr

        ' Runs outside any Try, so a database error here propagates out of Load and
        ' isFirstPostBack is never set.
        qnbaseChuShiHua()

        isFirstPostBack = True
    End Sub

    ''' <summary>
    ''' Reads the row of qnbase with Q0=1. The check box is ticked only when Q156 holds "0"; a null,
    ''' any other value or a missing row leaves it unticked.
    ''' </summary>
    Sub qnbaseChuShiHua()
        Dim dbConnection As New OleDbConnection
        dbConnection.ConnectionString = DB_CnStr()
        dbConnection.Open()
        Dim dbCommand As OleDbCommand = New OleDbCommand("select * from qnbase where Q0=1", dbConnection)
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
        If (dbReader.Read()) Then
            If IsDBNull(dbReader.Item("Q156")) Then
                T156.Checked = False
            ElseIf dbReader.Item("Q156") = "0" Then
                T156.Checked = True
            Else
                T156.Checked = False
            End If
        End If
        dbReader.Close()
        dbConnection.Close()
        dbConnection = Nothing
    End Sub

    ''' <summary>
    ''' Walks shuju/tu and every subfolder beneath it. It writes each image's path relative to the
    ''' startup folder into ImgStrAll.txt, and the image's name without its extension into
    ''' ImgStr.txt. Both files are overwritten in UTF-8 with one entry per CRLF-ended line.
    ''' </summary>
    Sub ImgChuShiHua()
        Dim ImgArrSstr As String = ""
        Dim ImgArrSstrall As String = ""

        Dim Folders(0) As String
        Dim FolderCount As Integer = 1
        Dim FolderIndex As Integer = 0
        Dim ImgArr() As String
        Dim ImgArrSI As Integer = 0

        Dim FileName As String
        Dim FolderName As String
        Folders(0) = Application.StartupPath & "/shuju/tu/"
        ' Breadth-first walk: Folders grows as subfolders are found, and the loop ends once
        ' FolderIndex passes the last folder discovered so far. For example, tu holding a and b,
        ' with a holding c, gives tu, a, b, c.
        Do
            For Each FolderName In System.IO.Directory.GetDirectories(Folders(FolderIndex))
                ReDim Preserve Folders(FolderCount)
                Folders(FolderCount) = FolderName
                FolderCount = FolderCount + 1
            Next FolderName
            FolderIndex = FolderIndex + 1
        Loop Until FolderIndex > Folders.GetUpperBound(0)

        For Each FolderName In Folders

            '*   */shuju/tu/ 目录下文件遍历循环体    *'
            For Each FileName In System.IO.Directory.GetFiles(FolderName)
                Try '读取图片信息 
                    Dim MyImageInfo As New System.IO.FileInfo(FileName)
                    Dim FileN As String
                    '在遇到读取除jpg,jpeg,gif,GIF,bmp,BMP,png,PNG 等其他类型文件时，让循环体进入下一个循环进行检测，不处理非图片文件。
                    ' FileN 为处理和选择过的图片文件的 路径加文件名和文件扩展名 的完整名称。

                    If MyImageInfo.Exists Then
                        ReDim Preserve ImgArr(ImgArrSI)
                        ' Only all-lowercase or all-uppercase extensions match, so a file named
                        ' x.Jpg is skipped.
                        If (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "jpg") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "JPG") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "gif") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "GIF") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "bmp") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "BMP") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "png") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 3) = "PNG") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 4) = "jpeg") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 4) = "JPEG") Then
                            FileN = FileName
                            ' Removing the startup path turns, for example,
                            ' <startup>/shuju/tu/a/p.png into /shuju/tu/a/p.png.
                            ImgArrSstrall += Replace(FileN, Application.StartupPath, "") + vbCrLf
                            ' ".jpeg" is five characters, so for "cat.jpeg" five are dropped to
                            ' give "cat"; the three-letter extensions drop four, so "dog.png"
                            ' gives "dog".
                            If (Microsoft.VisualBasic.Right(MyImageInfo.Name, 4) = "jpeg") Or (Microsoft.VisualBasic.Right(MyImageInfo.Name, 4) = "JPEG") Then
                                ImgArrSstr += Microsoft.VisualBasic.Left(MyImageInfo.Name, Len(MyImageInfo.Name) - 5) + vbCrLf
                            Else
                                ImgArrSstr += Microsoft.VisualBasic.Left(MyImageInfo.Name, Len(MyImageInfo.Name) - 4) + vbCrLf
                            End If

                        End If

                        ImgArrSI += 1
                    End If
                Catch ex As Exception
                End Try
            Next FileName

        Next FolderName

        Dim outfilen As New System.IO.StreamWriter(Application.StartupPath + "/shuju/ImgStrAll.txt", False, System.Text.Encoding.UTF8)
        outfilen.Write(ImgArrSstrall)
        outfilen.Close()
        outfilen.Dispose()

        Dim outfile As New System.IO.StreamWriter(Application.StartupPath + "/shuju/ImgStr.txt", False, System.Text.Encoding.UTF8)
        outfile.Write(ImgArrSstr)
        outfile.Close()
        outfile.Dispose()
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with the Q1 name of every mingdan row whose q5 is 0 or 1, in Q0 order. These
    ''' are the names that can be added to a list.
    ''' </summary>
    Sub ShowMingDan()

        ListBox1.Items.Clear()
        Dim dbConnection As New OleDbConnection
        dbConnection.ConnectionString = DB_CnStr()
        dbConnection.Open()
        Dim dbCommand As OleDbCommand = New OleDbCommand("select * from mingdan where q5=0 or q5=1 order by Q0 asc", dbConnection)
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()

        Dim i As Integer

        While dbReader.Read()
            ' i starts at 0 and always equals the current item count, so inserting at i appends.
            ListBox1.Items.Insert(i, dbReader.Item("Q1"))
            i = i + 1
        End While
        dbReader.Close()

        dbConnection.Close()
        dbConnection = Nothing
    End Sub

    ''' <summary>
    ''' Fills ListBox2 with the names whose q3 or q4 column, depending on T1a, contains the tag of
    ''' the selected item. They are listed in q9 order, which is the position AddSys recorded.
    ''' </summary>
    Sub ShowJXNDMingDan()
        ListBox2.Items.Clear()
        Dim dbConnection As New OleDbConnection
        dbConnection.ConnectionString = DB_CnStr()
        dbConnection.Open()

        Dim i As Integer
        Dim SQLstr As String
        Dim dbReader As OleDbDataReader

        If T1a.Checked = True Then
            SQLstr = "select * from mingdan where q3 like ? order by q9,Q0 asc"
        Else
            SQLstr = "select * from mingdan where q4 like ? order by q9,Q0 asc"
        End If
        Dim dbCommand As OleDbCommand = New OleDbCommand(SQLstr, dbConnection)
        ' The tildes around the id keep one id from matching inside another; "%~1~%" matches
        ' "~3~~1~" but not "~12~".
        dbCommand.Parameters.AddWithValue("@p1", "%~" & ComboBox1.SelectedValue & "~%")
        dbReader = dbCommand.ExecuteReader()

        While dbReader.Read()
            ListBox2.Items.Insert(i, dbReader.Item("Q1"))
            i = i + 1
        End While
        dbReader.Close()

        dbConnection.Close()
        dbConnection = Nothing
    End Sub

    ''' <summary>
    ''' Builds the Jet 4.0 connection string for shuju/db.mdb under the startup folder. Every
    ''' database method here opens its own connection with it.
    ''' </summary>
    Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ''' <summary>
    ''' Loads every jiangxiang row as a Q0/Q1 pair, ordered by Q8, and binds them to ComboBox1,
    ''' which shows Q1 and returns Q0.
    ''' </summary>
    Sub NeiDingShowJX()
        Dim strSQL As String

        Dim conn As New OleDbConnection
        Dim dataAdapter As New OleDbDataAdapter
        Dim workRow As DataRow
        Dim dataSet As New DataSet

        conn.ConnectionString = DB_CnStr()
        conn.Open()


        Dim myCommand As New OleDbCommand
        myCommand.Connection = conn

        strSQL = "select Q0,Q1 from jiangxiang order by Q8 asc"
        myCommand.CommandText = strSQL

        dataAdapter = New OleDbDataAdapter(myCommand)
        dataAdapter.Fill(dataSet, "shuju")

        Dim myDataTable As New DataTable
        myDataTable = dataSet.Tables(0)
        workRow = myDataTable.NewRow
        workRow("Q0") = "0"
        workRow("Q1") = "全部号项"
        ' The extra row with Q0 "0" is inserted at Rows.Count, so it always comes last in the
        ' combo.
        myDataTable.Rows.InsertAt(workRow, myDataTable.Rows.Count)


        ' Binding the data source can raise SelectedIndexChanged; because JXBool is still False at
        ' that point, the handler skips reloading.
        ComboBox1.DataSource = myDataTable
        ComboBox1.DisplayMember = "Q1"
        ComboBox1.ValueMember = "Q0"

        ReDim Preserve JXArr(myDataTable.Rows.Count - 1)
        For i As Integer = 0 To myDataTable.Rows.Count - 1
            JXArr(i) = myDataTable.Rows(i).Item(0).ToString()
        Next

        conn.Close()
        conn = Nothing

        ' From here on, changing ComboBox1 or T1a reloads ListBox2.
        JXBool = True


    End Sub

    ''' <summary>
    ''' Selects each ListBox2 item in turn, then removes whatever ends up selected. Each removal
    ''' also clears the selected item's tag for that name in the database.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        '先选中全部，然后删除全部
        Try
            Dim i As Integer
            For i = 0 To ListBox2.Items.Count - 1
                ListBox2.SelectedIndex = i
            Next
        Catch ex As Exception

        End Try
        Try
            Dim i As Object
            ' The loop walks a copy of the selection, because a removal may clear it.
            For Each i In New ArrayList(ListBox2.SelectedItems) '按选中数进行循环遍历
                RemoveSys(i)
                ListBox2.Items.Remove(i)
            Next
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Before each selected ListBox1 name is passed on, any single quote in it is doubled; the
    ''' called methods undo this before comparing, storing or displaying the name.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        '增加选中的内定

        Try
            Dim Str As Object
            For Each Str In ListBox1.SelectedItems
                AddListBoxNeiDingAccess(Replace(Str.ToString(), "'", "''"))
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rejects a name already shown in ListBox2, then stores and shows it. The comparison uses the
    ''' escaped form, so a name that contains a quote is compared in its doubled form.
    ''' </summary>
    Sub AddListBoxNeiDing(ByVal SVal As String)
        Try

            If ListBox2.Items.Count > 0 Then
                Dim i As Integer
                For i = 0 To ListBox2.Items.Count - 1
                    If SVal = ListBox2.Items(i).ToString Then
                        MsgBox("[" + SVal + "]该信息已经存在，不能够重复添加")
                        Exit Sub
                    End If
                Next
            End If

            AddSys(SVal)
            ListBox2.Items.Add(Replace(SVal, "''", "'"))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refuses the name if any selectable row (q5 0 or 1) that already has a non-empty q3 or q4
    ''' carries the same Q1. This check covers both columns and every item, not only the current
    ''' list.
    ''' </summary>
    Sub AddListBoxNeiDingAccess(ByVal SVal As String)
        Try
            Dim dbCommand As OleDbCommand
            Dim dbConnection As New OleDbConnection
            dbConnection.ConnectionString = DB_CnStr()
            dbConnection.Open()
            dbCommand = New OleDbCommand("select * from mingdan where (q3<>'' or q4<>'') and (q5=0 or q5=1)", dbConnection)
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            While dbReader.Read()
                ' Q1 is compared after the doubled quotes are undone; for example, "O''Neil" is
                ' compared as "O'Neil".
                If Replace(SVal, "''", "'") = dbReader.Item("Q1").ToString Then
                    MsgBox("[" + SVal + "]该信息已经存在内定或黑名单中，不能够重复添加，否则会引起重复中号")
                    dbReader.Close()
                    dbConnection.Close()
                    dbConnection = Nothing
                    Exit Sub
                End If
            End While

            dbReader.Close()
            dbConnection.Close()
            dbConnection = Nothing

            ' AddSys runs before the name is added to ListBox2, so the q9 it stores is the count
            ' before the add. With three names listed, the new name gets q9 "3" and sorts last on
            ' the next reload.
            AddSys(SVal)
            ListBox2.Items.Add(Replace(SVal, "''", "'"))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends the selected item's tag to q3 or q4 and sets q9 on every mingdan row whose q1 equals
    ''' the unescaped name. For example, q3 "~2~" with item 5 selected becomes "~2~~5~".
    ''' </summary>
    Sub AddSys(ByVal SVal As String)
        Try
            Dim sqlstr As String
            Dim dbCommand As OleDbCommand
            Dim dbConnection As New OleDbConnection
            dbConnection.ConnectionString = DB_CnStr()
            dbConnection.Open()
            dbCommand = New OleDbCommand()
            If T1a.Checked = True Then
                ' OleDb parameters are matched by position, not by name, so the order of the
                ' AddWithValue calls below has to follow the order of the ? marks.
                sqlstr = "update mingdan set [q3]=q3 & ?,[q9]=? where [q1]=?"
            Else
                sqlstr = "update mingdan set [q4]=Q4 & ?,[q9]=? where [q1]=?"
            End If

            '执行SQL语句
            dbCommand = New OleDbCommand(sqlstr, dbConnection)
            dbCommand.Parameters.AddWithValue("@p1", "~" & ComboBox1.SelectedValue & "~")
            dbCommand.Parameters.AddWithValue("@p2", CStr(ListBox2.Items.Count))
            dbCommand.Parameters.AddWithValue("@p3", Replace(SVal, "''", "'"))
            dbCommand.ExecuteNonQuery()
            dbConnection.Close()
            dbConnection = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            Dim i As Object
            For Each i In New ArrayList(ListBox2.SelectedItems) '按选中数进行循环遍历
                RemoveSys(i)
                ListBox2.Items.Remove(i)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites q3 or q4 of every row with this name with the tag-stripped value that QXFun
    ''' computes from the first matching row.
    ''' </summary>
    Sub RemoveSys(ByVal SVal As String)
        Try
            Dim dbConnection As New OleDbConnection
            dbConnection.ConnectionString = DB_CnStr()
            dbConnection.Open()
            Dim dbCommand As OleDbCommand
            dbCommand = New OleDbCommand()
            Dim sqlstr As String = QXFun(SVal)
            Dim sql1 As String
            If T1a.Checked = True Then
                sql1 = "update mingdan set q3=? where [q1]=?"
            Else
                sql1 = "update mingdan set q4=? where [q1]=?"
            End If

            dbCommand = New OleDbCommand(sql1, dbConnection)
            dbCommand.Parameters.AddWithValue("@p1", sqlstr)
            dbCommand.Parameters.AddWithValue("@p2", SVal)
            ' QXFun hands back the name itself when no row carries the tag; nothing is written then.
            If sqlstr <> SVal Then dbCommand.ExecuteNonQuery()
            dbConnection.Close()
            dbConnection = Nothing
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the q3 or q4 value of the first row (by Q0) that has this name and carries the
    ''' selected tag, with every occurrence of that tag removed. For example, "~2~~5~" with 5
    ''' selected returns "~2~". If no row matches, the name passed in is returned unchanged.
    ''' </summary>
    Function QXFun(ByVal Q1Str As String)
        Dim dbConnection As New OleDbConnection
        dbConnection.ConnectionString = DB_CnStr()
        dbConnection.Open()
        '先把Q3取出，然后执行标准拆分，去关键字，然后重新拼接，最后更新数据库
        Dim dbCommand As OleDbCommand
        Dim strSQL As String
        Dim dbReader As OleDbDataReader
        If T1a.Checked = True Then
            strSQL = "select top 1 * from mingdan where q3 like ? and q1=? order by Q0 asc"
        Else
            strSQL = "select top 1 * from mingdan where q4 like ? and q1=? order by Q0 asc"
        End If

        dbCommand = New OleDbCommand(strSQL, dbConnection)
        dbCommand.Parameters.AddWithValue("@p1", "%~" & ComboBox1.SelectedValue & "~%")
        dbCommand.Parameters.AddWithValue("@p2", Q1Str)
        dbReader = dbCommand.ExecuteReader()
        If dbReader.Read() Then
            If T1a.Checked = True Then
                Q1Str = Replace(dbReader.Item("Q3").ToString(), "~" & ComboBox1.SelectedValue & "~", "")
            Else
                Q1Str = Replace(dbReader.Item("Q4").ToString(), "~" & ComboBox1.SelectedValue & "~", "")
            End If
        End If
        dbReader.Close()
        dbConnection.Close()
        dbConnection = Nothing
        Return Q1Str
    End Function


    ''' <summary>
    ''' Deletes the qnsys rows for the selected item. Here q1 is "0" when T1a is ticked and "1"
    ''' otherwise, and q2 is the selected item's id as text.
    ''' </summary>
    Sub RemoveSysAll()
        Try
            Dim dbConnection As New OleDbConnection
            dbConnection.ConnectionString = DB_CnStr()
            dbConnection.Open()
            Dim dbCommand As OleDbCommand
            Dim lx As String
            If T1a.Checked = True Then
                lx = "0"
            Else
                lx = "1"
            End If
            dbCommand = New OleDbCommand()
            Dim sqlstr As String = "delete * from qnsys where [q1]=?" + " and  [q2]=?"
            '执行SQL语句
            dbCommand = New OleDbCommand(sqlstr, dbConnection)
            dbCommand.Parameters.AddWithValue("@p1", lx)
            ' Appending an empty string turns a Nothing SelectedValue into an empty string before
            ' it is sent.
            dbCommand.Parameters.AddWithValue("@p2", ComboBox1.SelectedValue & "")
            dbCommand.ExecuteNonQuery()
            dbConnection.Close()
            dbConnection = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Once Sorted is set, ListBox1 sorts its current items alphabetically and keeps later
        ' insertions in order.
        ListBox1.Sorted = True
    End Sub

    ''' <summary>
    ''' After loading, a new item reloads ListBox2 and relabels it with the item's display text plus
    ''' the list kind.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If JXBool = True Then
                ShowJXNDMingDan()
                Dim LVStr As String
                If T1a.Checked = True Then
                    LVStr = "范围名单"
                Else
                    LVStr = "黑名单"
                End If
                Label2.Text = ComboBox1.Text & LVStr
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switching T1a switches between the q3 and q4 lists, so ListBox2 and its label are rebuilt
    ''' the same way as when the item changes.
    ''' </summary>
    Private Sub T1a_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles T1a.CheckedChanged
        Try
            If JXBool = True Then
                ShowJXNDMingDan()
                Dim LVStr As String
                If T1a.Checked = True Then
                    LVStr = "范围名单"
                Else
                    LVStr = "黑名单"
                End If
                Label2.Text = ComboBox1.Text & LVStr
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turns a string into its UTF-8 byte values as decimal numbers joined by "_"; for example,
    ''' "AB" gives "65_66". For an empty string the trailing-separator trim fails, the error is
    ''' caught, and "" is returned.
    ''' </summary>
    Function JiaMi(ByVal JM As String)
        Dim zi() As Byte
        Dim zistr As String = ""
        Try
            zi = System.Text.Encoding.UTF8.GetBytes(JM)
            Dim i As Integer
            For i = 0 To UBound(zi)
                zistr = zistr & zi(i) & "_"
            Next
            zistr = Microsoft.VisualBasic.Left(zistr, Len(zistr) - 1)
        Catch ex As Exception

        End Try
        Return zistr
    End Function

    ''' <summary>
    ''' Reverses JiaMi: each "_"-separated number becomes one byte, and the bytes are decoded as
    ''' UTF-8, so "65_66" gives "AB". If any part is not a number from 0 to 255, the error is caught
    ''' and "" is returned.
    ''' </summary>
    Function JieMi(ByVal JM As String)
        Dim zi() As Byte
        Dim zistr As String = ""
        Try
            Dim zistrs() As Object
            zistrs = Split(JM, "_")
            ReDim Preserve zi(UBound(zistrs))
            Dim i As Integer
            For i = 0 To UBound(zistrs)
                zi(i) = zistrs(i)
            Next
            zistr = System.Text.Encoding.UTF8.GetString(zi)
        Catch ex As Exception

        End Try
        Return zistr
    End Function

    ''' <summary>
    ''' Sets the title label of the shared Form7 instance before showing it.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Form7.LTit.Text = "登录设置"
        Form7.Show()
    End Sub

    ''' <summary>
    ''' Saves the check box back to q156 of qnbase row 1, using the same mapping qnbaseChuShiHua
    ''' reads: ticked is stored as "0", unticked as "1".
    ''' </summary>
    Private Sub T156_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles T156.CheckedChanged
        If isFirstPostBack = True Then

            Dim sqlstr As String
            Dim dbCommand As OleDbCommand
            Dim lx As String
            If T156.Checked = True Then
                lx = "0"
            Else
                lx = "1"
            End If
            Dim dbConnection As New OleDbConnection
            dbConnection.ConnectionString = DB_CnStr()
            dbConnection.Open()
            dbCommand = New OleDbCommand()
            sqlstr = "update qnbase set [q156]='" + lx + "' where [q0]=1"

            '执行SQL语句
            dbCommand = New OleDbCommand(sqlstr, dbConnection)
            dbCommand.ExecuteNonQuery()
            dbConnection.Close()
            dbConnection = Nothing
        End If
    End Sub
End Class
