' Lists, loads and edits rows of the jiangxiang table in an Access database through OLE DB, and
' each operation opens its own connection from DB_CnStr. ShowJX fills ListBox1 with each row's q1
' text, rewrites each row's q8 to its list position through JiangXiangSX, and stores the q0 keys
' in JiangXiangArr so that a list index can be turned back into a key. Clicking the list runs
' SetJX, which copies the chosen row into the TJ controls and records its key and list index in
' JiangXiangID and JiangXiangListID. TJ12_CheckedChanged and TJ1_TextChanged write edits back to
' the row named by JiangXiangID, so SetJX must run before they can target the right row.
' QingChuJiang resets fields in the qnbase and mingdan tables on its own.
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ListBox1 shows one entry per jiangxiang row, in the order ShowJX reads them, so its indexes
    ''' line up with JiangXiangArr.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TJ18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TJ14 As System.Windows.Forms.TextBox

#Region "奖项设置"
    ''' <summary>
    ''' Holds the q0 keys as strings, indexed by ListBox1 position, with one extra empty element at
    ''' the end left by the trailing "_" in ShowJX.
    ''' </summary>
    Dim JiangXiangArr As Object()
    ''' <summary>
    ''' Key (q0) of the row last loaded by SetJX; the update handlers use it in their WHERE clauses.
    ''' </summary>
    Dim JiangXiangID As Integer
    ''' <summary>
    ''' List index of the row last loaded by SetJX; TJ1_TextChanged uses it to restore the selection
    ''' after the list is rebuilt.
    ''' </summary>
    Dim JiangXiangListID As Integer
    ''' <summary>
    ''' Sets q8 of the row whose q0 equals id to SXid. Both values are placed into the SQL text as
    ''' numbers. ShowJX calls this for each row so that q8 ends up equal to the row's position in
    ''' the list.
    ''' </summary>
    Public Sub JiangXiangSX(ByVal id As Integer, ByVal SXid As Integer)
        Dim DBconn As New OleDbConnection()
        DBconn.ConnectionString = DB_CnStr()
        DBconn.Open()
        Dim mySql As String
        Dim myCmd As OleDbCommand = New OleDbCommand()
        mySql = "update jiangxiang set [q8]=" & SXid & " where [q0]=" & id & ""
        myCmd = New OleDbCommand(mySql, DBconn)
        myCmd.ExecuteNonQuery()
        DBconn.Close()
        DBconn = Nothing
    End Sub
    ''' <summary>
    ''' Sets q91 to "-1" and q92 to "0" in the qnbase row with q0 = 1, then sets q5 to 0 in every
    ''' mingdan row where it was 1; it does not touch jiangxiang.
    ''' </summary>
    Public Sub QingChuJiang()
        Dim DBconn As New OleDbConnection()
        DBconn.ConnectionString = DB_CnStr()
        DBconn.Open()
        ' OLE DB binds "?" placeholders by position, so the parameters must be added in the same
        ' order as the columns; the "?" names passed to AddWithValue have no effect.
        Dim myCmd As OleDbCommand = New OleDbCommand("update qnbase set [q91]=?,[q92]=? where [q0]=1", DBconn)
        myCmd.Parameters.AddWithValue("?", "-1")
        myCmd.Parameters.AddWithValue("?", "0")
        myCmd.ExecuteNonQuery()
        myCmd = New OleDbCommand("update mingdan set [q5]=? where q5=1", DBconn)
        myCmd.Parameters.AddWithValue("?", 0)
        myCmd.ExecuteNonQuery()
        DBconn.Close()
        DBconn = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox1 and JiangXiangArr from jiangxiang and renumbers q8 as it goes. Any earlier
    ''' selection is lost because the list is cleared.
    ''' </summary>
    Public Sub ShowJX()
        ListBox1.Items.Clear()
        Dim DBconn As New OleDbConnection()
        DBconn.ConnectionString = DB_CnStr()
        DBconn.Open()
        ' Rows sort by q8 first, and ties are broken by higher q0 first; after one run q8 has no
        ' ties, so the order stays stable on later runs.
        Dim myCmd As OleDbCommand = New OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 desc", DBconn)
        Dim i As Integer
        Dim DR As OleDbDataReader = myCmd.ExecuteReader()
        Dim DRstr As String = ""
        Dim strJXText As String
        While DR.Read()
            ' A null or blank q1 is shown as a fixed placeholder label, so every row still takes
            ' one list slot and the indexes stay aligned with JiangXiangArr.
            If Trim(DR("Q1").ToString) = "" Then
                strJXText = "未命名号项"
            Else
                strJXText = DR("Q1").ToString
            End If
            ' i starts at the Integer default of 0 and counts the rows read so far, so inserting
            ' at i appends to the end.
            ListBox1.Items.Insert(i, strJXText)
            ' Keys are joined with "_": rows with q0 5, 3 and 7 produce "5_3_7_".
            DRstr = DRstr & DR("Q0") & "_"
            ' Runs on its own connection while the reader is still open. It stores i in q8, so
            ' after the loop q8 runs 0, 1, 2… in displayed order.
            JiangXiangSX(DR("Q0"), i)
            i = i + 1
        End While
        DR.Close()
        DBconn.Close()
        DBconn = Nothing
        ' Split of "5_3_7_" gives {"5","3","7",""}, so list index 1 maps to key "3"; the last
        ' empty element matches no list entry.
        JiangXiangArr = Split(DRstr, "_")
    End Sub
    ''' <summary>
    ''' Loads the jiangxiang row that matches the ListBox1 selection into the TJ controls. Any
    ''' exception stops the loading at that point and is swallowed by the outer Catch, and fields
    ''' not yet reached keep their previous values.
    ''' </summary>
    Public Sub SetJX()
        Try
            Dim selectedId As Integer
            If IsDBNull(ListBox1.SelectedIndex) Then
                selectedId = 1
                JiangXiangListID = 1
            Else
                ' The string key is converted to Integer implicitly. With no selection the index
                ' is -1, indexing throws, and the outer Catch ends the method.
                selectedId = JiangXiangArr(ListBox1.SelectedIndex)
                JiangXiangListID = ListBox1.SelectedIndex
            End If

            Dim DBconn As New OleDbConnection()
            DBconn.ConnectionString = DB_CnStr()
            DBconn.Open()
            Dim myCmd As OleDbCommand = New OleDbCommand("select * from jiangxiang where [q0]=" & selectedId & " order by Q8 asc,Q0 desc", DBconn)
            Dim DR As OleDbDataReader = myCmd.ExecuteReader()
            If DR.Read() Then

                ' The key is recorded here and later used by the update handlers' WHERE clauses.
                TJ0.Text = DR("Q0")
                JiangXiangID = DR("Q0")
                If IsDBNull(DR("Q1")) Then
                    TJ1.Text = ""
                Else
                    TJ1.Text = DR("Q1")
                End If
                If IsDBNull(DR("Q12")) Then
                    TJ12.Checked = False
                Else
                    ' A stored "0" means checked; any other value, or null, leaves the box
                    ' unchecked. TJ12's handlers write "0" and "1" in the same sense.
                    If DR("Q12") = "0" Then
                        TJ12.Checked = True
                    Else
                        TJ12.Checked = False
                    End If
                End If

                ' Q13 holds a text style for TJ13. Null or empty gives black text in the fixed
                ' default font; any parse failure is caught here alone, so TJ13 keeps its previous
                ' style and loading goes on.
                Try
                    If IsDBNull(DR("Q13")) Then
                        TJ13.ForeColor = System.Drawing.Color.Black
                        TJ13.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    ElseIf DR("Q13") = "" Then
                        TJ13.ForeColor = System.Drawing.Color.Black
                        TJ13.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    Else
                        ' Ten comma-separated fields: colour, family, size, GraphicsUnit number,
                        ' GdiCharSet, GdiVerticalFont, then bold, italic, underline and strikeout
                        ' flags. For example, "#FF0000,Arial,24,3,134,False,1,0,0,0" gives red
                        ' Arial 24 in unit 3 (Point), bold only.
                        Dim contStr As Object() = Split(DR("Q13"), ",")
                        Dim a1_ForeColor As String = contStr(0)
                        Dim a1_FontName As String = contStr(1)
                        Dim a1_FontSize As String = contStr(2)
                        Dim a1_FontUnit As String = contStr(3)
                        Dim a1_GdiCharSet As String = contStr(4)
                        Dim a1_GdiVerticalFont As String = contStr(5)
                        Dim a1_Bold As String = contStr(6)
                        Dim a1_Italic As String = contStr(7)
                        Dim a1_Underline As String = contStr(8)
                        Dim a1_Strikeout As String = contStr(9)
                        ' FromHtml accepts forms such as "#RRGGBB" or a known colour name;
                        ' anything else throws into the local Catch.
                        Dim ErForeColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromHtml(a1_ForeColor)
                        TJ13.ForeColor = ErForeColor
                        Dim ErfontName As System.Drawing.FontFamily = New System.Drawing.FontFamily(a1_FontName)
                        Dim ErfontStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
                        ' The string flag is compared with the number 1, so "1" sets the style bit
                        ' and "0" leaves it clear; text that is not numeric throws.
                        If a1_Bold = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If a1_Italic = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If a1_Underline = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If a1_Strikeout = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        ' The numeric string becomes a GraphicsUnit value, for example "3" becomes
                        ' Point.
                        Dim ErfontUnit As System.Drawing.GraphicsUnit = a1_FontUnit
                        ' The size, charset and vertical flag strings are converted implicitly to
                        ' the Font constructor's Single, Byte and Boolean types.
                        TJ13.Font = New System.Drawing.Font(ErfontName, a1_FontSize, ErfontStyle, ErfontUnit, a1_GdiCharSet, a1_GdiVerticalFont)

                    End If
                Catch ex2 As Exception
                End Try

                If IsDBNull(DR("Q14")) Then
                    TJ14.Text = ""
                Else
                    TJ14.Text = DR("Q14")
                End If
                If IsDBNull(DR("Q15")) Then
                    TJ15.Text = ""
                Else
                    TJ15.Text = DR("Q15")
                End If
                If IsDBNull(DR("Q16")) Then
                    TJ16.Text = ""
                Else
                    TJ16.Text = DR("Q16")
                End If
                If IsDBNull(DR("Q17")) Then
                    TJ17.Text = ""
                Else
                    TJ17.Text = DR("Q17")
                End If

                ' Null or empty gives 0, and other text is converted with CInt. A value outside
                ' the NumericUpDown's range throws into the outer Catch, which skips every field
                ' after this one.
                If IsDBNull(DR("Q18")) Then
                    TJ18.Value = 0
                ElseIf DR("Q18") = "" Then
                    TJ18.Value = 0
                Else
                    TJ18.Value = CInt(DR("Q18"))
                End If
                If IsDBNull(DR("Q19")) Then
                    TJ19.Value = 0
                ElseIf DR("Q19") = "" Then
                    TJ19.Value = 0
                Else
                    TJ19.Value = CInt(DR("Q19"))
                End If
                If IsDBNull(DR("Q20")) Then
                    TJ20.Value = 0
                ElseIf DR("Q20") = "" Then
                    TJ20.Value = 0
                Else
                    TJ20.Value = CInt(DR("Q20"))
                End If
                ' Q21 uses the same ten-field style format as Q13 and sets TJ21's colour and font.
                Try
                    If IsDBNull(DR("Q21")) Then
                        TJ21.ForeColor = System.Drawing.Color.Black
                        TJ21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    ElseIf DR("Q21") = "" Then
                        TJ21.ForeColor = System.Drawing.Color.Black
                        TJ21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    Else
                        Dim contStr As Object() = Split(DR("Q21"), ",")
                        Dim a1_ForeColor As String = contStr(0)
                        Dim a1_FontName As String = contStr(1)
                        Dim a1_FontSize As String = contStr(2)
                        Dim a1_FontUnit As String = contStr(3)
                        Dim a1_GdiCharSet As String = contStr(4)
                        Dim a1_GdiVerticalFont As String = contStr(5)
                        Dim a1_Bold As String = contStr(6)
                        Dim a1_Italic As String = contStr(7)
                        Dim a1_Underline As String = contStr(8)
                        Dim a1_Strikeout As String = contStr(9)
                        Dim ErForeColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromHtml(a1_ForeColor)
                        TJ21.ForeColor = ErForeColor
                        Dim ErfontName As System.Drawing.FontFamily = New System.Drawing.FontFamily(a1_FontName)
                        Dim ErfontStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
                        If a1_Bold = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If a1_Italic = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If a1_Underline = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If a1_Strikeout = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim ErfontUnit As System.Drawing.GraphicsUnit = a1_FontUnit
                        TJ21.Font = New System.Drawing.Font(ErfontName, a1_FontSize, ErfontStyle, ErfontUnit, a1_GdiCharSet, a1_GdiVerticalFont)

                    End If
                Catch ex2 As Exception
                End Try
                If IsDBNull(DR("Q22")) Then
                    TJ22.Text = ""
                Else
                    TJ22.Text = DR("Q22")
                End If
                If IsDBNull(DR("Q23")) Then
                    TJ23.Text = ""
                Else
                    TJ23.Text = DR("Q23")
                End If

                If IsDBNull(DR("Q33")) Then
                    TJ33.Text = ""
                Else
                    TJ33.Text = DR("Q33")
                End If
                If IsDBNull(DR("Q24")) Then
                    TJ24.Checked = False
                Else
                    If DR("Q24") = "0" Then
                        TJ24.Checked = True
                    Else
                        TJ24.Checked = False
                    End If
                End If

                If IsDBNull(DR("Q25")) Then
                    TJ25.Text = ""
                Else
                    TJ25.Text = DR("Q25")
                End If

                ' Q26 uses the same ten-field style format as Q13 and sets TJ26's colour and font.
                Try
                    If IsDBNull(DR("Q26")) Then
                        TJ26.ForeColor = System.Drawing.Color.Black
                        TJ26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    ElseIf DR("Q26") = "" Then
                        TJ26.ForeColor = System.Drawing.Color.Black
                        TJ26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    Else
                        Dim contStr As Object() = Split(DR("Q26"), ",")
                        Dim a1_ForeColor As String = contStr(0)
                        Dim a1_FontName As String = contStr(1)
                        Dim a1_FontSize As String = contStr(2)
                        Dim a1_FontUnit As String = contStr(3)
                        Dim a1_GdiCharSet As String = contStr(4)
                        Dim a1_GdiVerticalFont As String = contStr(5)
                        Dim a1_Bold As String = contStr(6)
                        Dim a1_Italic As String = contStr(7)
                        Dim a1_Underline As String = contStr(8)
                        Dim a1_Strikeout As String = contStr(9)
                        Dim ErForeColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromHtml(a1_ForeColor)
                        TJ26.ForeColor = ErForeColor
                        Dim ErfontName As System.Drawing.FontFamily = New System.Drawing.FontFamily(a1_FontName)
                        Dim ErfontStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
                        If a1_Bold = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If a1_Italic = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If a1_Underline = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If a1_Strikeout = 1 Then
                            ErfontStyle = ErfontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim ErfontUnit As System.Drawing.GraphicsUnit = a1_FontUnit
                        TJ26.Font = New System.Drawing.Font(ErfontName, a1_FontSize, ErfontStyle, ErfontUnit, a1_GdiCharSet, a1_GdiVerticalFont)
                    End If
                Catch ex2 As Exception
                End Try
                If IsDBNull(DR("Q27")) Then
                    TJ27.Text = ""
                Else
                    TJ27.Text = DR("Q27")
                End If
                If IsDBNull(DR("Q28")) Then
                    TJ28.Text = ""
                Else
                    TJ28.Text = DR("Q28")
                End If
                If IsDBNull(DR("Q36")) Then
                    TJ36.Checked = False
                Else
                    If DR("Q36") = "0" Then
                        TJ36.Checked = True
                    Else
                        TJ36.Checked = False
                    End If
                End If
                ' When Q37 is null, Button14 keeps whatever image it already showed.
                If IsDBNull(DR("Q37")) Then
                Else
                    Try
                        ' Q37 is a path relative to the application's startup folder.
                        Dim oImg As System.Drawing.Image = Image.FromFile(Application.StartupPath & "/" & DR("Q37").ToString) ''实例化一个Image
                        ' The image is scaled to 2 pixels less than the button in each direction.
                        Dim img As Image = New Bitmap(oImg, Button14.Width - 2, Button14.Height - 2)  ''指定长宽
                        ' Disposing the source releases the file, because Image.FromFile keeps it
                        ' locked while the image exists; the scaled Bitmap is an independent copy.
                        oImg.Dispose() ''释放源图片资源
                        ' The old button image is disposed before being replaced so its resources
                        ' are freed.
                        If Button14.Image IsNot Nothing Then Button14.Image.Dispose()
                        Button14.Image = img  ''显示经处理的图片
                    Catch ex As Exception
                    End Try
                End If
                If IsDBNull(DR("Q38")) Then
                    TJ38.Text = ""
                Else
                    TJ38.Text = DR("Q38")
                End If
                If IsDBNull(DR("Q39")) Then
                    TJ39.Text = ""
                Else
                    TJ39.Text = DR("Q39")
                End If

                If IsDBNull(DR("Q40")) Then
                    TJ40.Text = ""
                Else
                    TJ40.Text = DR("Q40")
                End If
                If IsDBNull(DR("Q41")) Then
                    TJ41.Text = ""
                Else
                    TJ41.Text = DR("Q41")
                End If
                If IsDBNull(DR("Q42")) Then
                    TJ42.Checked = False
                Else
                    If DR("Q42") = "0" Then
                        TJ42.Checked = True
                    Else
                        TJ42.Checked = False
                    End If
                End If
                If IsDBNull(DR("Q43")) Then
                    TJ43.Text = ""
                Else
                    TJ43.Text = DR("Q43")
                End If
                If IsDBNull(DR("Q44")) Then
                    TJ44.Text = ""
                Else
                    TJ44.Text = DR("Q44")
                End If
                ' A null Q45 shows a fixed default text instead of an empty box; Q35 below does
                ' the same with its own default.
                If IsDBNull(DR("Q45")) Then
                    TJ45.Text = "按比例显示"
                Else
                    TJ45.Text = DR("Q45")
                End If
                If IsDBNull(DR("Q35")) Then
                    TJ35.Text = "左对齐"
                Else
                    TJ35.Text = DR("Q35")
                End If
            End If
            DR.Close()
            DBconn.Close()
            DBconn = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a Jet 4.0 OLE DB connection string for db.mdb in the shuju folder under the
    ''' application's startup path.
    ''' </summary>
    Public Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    ''' <summary>
    ''' Each click reloads the detail controls from the database for the selected row.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        SetJX()
    End Sub
    ''' <summary>
    ''' When CTB is checked, leaving TJ12 writes its state to q12 of every jiangxiang row, since the
    ''' UPDATE has no WHERE clause: "0" when checked, "1" when not.
    ''' </summary>
    Private Sub TJ12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ12.LostFocus
        If CTB.Checked Then
            Dim mySql As String
            Dim TJvalue As String
            If TJ12.Checked = True Then
                TJvalue = "0"
            Else
                TJvalue = "1"
            End If
            Dim DBconn As New OleDbConnection()
            DBconn.ConnectionString = DB_CnStr()
            DBconn.Open()
            Dim myCmd As OleDbCommand = New OleDbCommand()
            mySql = "update jiangxiang set [q12]='" & TJvalue & "'"
            myCmd = New OleDbCommand(mySql, DBconn)
            myCmd.ExecuteNonQuery()
            DBconn.Close()
            DBconn = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Writes TJ12's state to q12 of the current row only, and only while isFirstPostBack is True;
    ''' otherwise the change is not saved.
    ''' </summary>
    Private Sub TJ12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ12.CheckedChanged
        If isFirstPostBack = True Then
            Dim mySql As String
            Dim TJvalue As String
            If TJ12.Checked = True Then
                TJvalue = "0"
            Else
                TJvalue = "1"
            End If
            Dim DBconn As New OleDbConnection()
            DBconn.ConnectionString = DB_CnStr()
            DBconn.Open()
            Dim myCmd As OleDbCommand = New OleDbCommand()
            mySql = "update jiangxiang set [q12]='" & TJvalue & "' where [q0]=" & JiangXiangID & ""
            myCmd = New OleDbCommand(mySql, DBconn)
            myCmd.ExecuteNonQuery()
            DBconn.Close()
            DBconn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' F10 in TJ1, TJ0 or TJ25 opens Form10.
    ''' </summary>
    Private Sub TJ1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TJ1.KeyUp, TJ0.KeyUp, TJ25.KeyUp
        If e.KeyCode = Keys.F10 Then
            Form10.Show()

        End If
    End Sub
    ''' <summary>
    ''' Saves the name to q1 of the current row on every text change while isFirstPostBack is True,
    ''' then rebuilds the list so it shows the new name.
    ''' </summary>
    Private Sub TJ1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ1.TextChanged
        If isFirstPostBack = True Then
            Dim DBconn As New OleDbConnection()
            DBconn.ConnectionString = DB_CnStr()
            DBconn.Open()
            Dim myCmd As OleDbCommand = New OleDbCommand()
            ' Single quotes are doubled so the text stays one SQL literal: O'Neil is stored
            ' through 'O''Neil'.
            myCmd = New OleDbCommand("update jiangxiang set [q1]='" & Replace(TJ1.Text, "'", "''") & "' where [q0]=" & JiangXiangID & "", DBconn)
            myCmd.ExecuteNonQuery()
            DBconn.Close()
            DBconn = Nothing
            ' ShowJX clears the list and renumbers q8 for every row on each keystroke; the next
            ' line restores the selection that the rebuild cleared.
            ShowJX()
            ListBox1.SelectedIndex = JiangXiangListID
        End If
    End Sub
#End Region
End Class
