' Event handlers for a settings form that save each edited control straight to the database.
' Numeric text boxes, check boxes and font pickers update one column of the qnbase row whose q0 is
' 1. The TJ35 combo box updates the jiangxiang table, and two image buttons copy a picture and
' pass its relative path to EditTextSub. Every handler builds its own OleDbConnection from
' DB_CnStr(), runs one command and closes it, so no connection or transaction is shared between
' them. Most handlers write only while isFirstPostBack is True; the font, image and TJ35 LostFocus
' handlers do not check it. Values are written as quoted text: integers as digits, check boxes as
' inverted 0/1 flags and fonts as a comma-separated list.
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every edit, so each keystroke opens a connection and rewrites q112. Typing "12"
    ''' issues two updates, first with 1, then with 12.
    ''' </summary>
    Private Sub T112_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T112.TextChanged
        If isFirstPostBack = True Then
            ' The connection is opened before the text is normalised. Assigning T112.Text below
            ' raises TextChanged again when the value changes, so this handler re-enters, saves
            ' the normalised value on a second connection, and then the outer call writes the same
            ' value.
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T112.Text
            If IsDBNull(str) Then
                str = ""
            Else
                ' Text that is not numeric, including empty text, or beyond the Integer range is
                ' saved as empty text.
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    ' CInt rounds halves to even, so "2.5" is stored as 2 and "3.5" as 4.
                    str = CInt(str)
                End If
            End If
            ' Writing back the cleaned value makes the box show what is stored: "abc" becomes an
            ' empty box and "3.0" becomes "3".
            Me.T112.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            ' The cleaned value is placed inside quotes, so q112 receives text such as '12' or ''.
            ' Only the row with q0=1 is changed, and the count of affected rows is not examined.
            mycmd = "update qnbase set [q112]='" & Me.T112.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same normalise-then-save flow as T112_TextChanged, for column q115.
    ''' </summary>
    Private Sub T115_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T115.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T115.Text
            If IsDBNull(str) Then
                str = ""
            Else
                ' For example, "-7.6" passes this test and is saved as -8, while "3000000000"
                ' exceeds Integer.MaxValue and is saved as empty.
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T115.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q115]='" & Me.T115.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow as T112_TextChanged, for column q116.
    ''' </summary>
    Private Sub T116_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T116.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T116.Text
            If IsDBNull(str) Then
                str = ""
            Else
                ' The range is tested on the absolute value, so "-2147483648" gives 2147483648,
                ' which is above Integer.MaxValue, and is saved as empty even though an Integer
                ' could hold it.
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T116.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q116]='" & Me.T116.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Seeds the font dialog with T110's current font and colour, applies the chosen font and
    ''' colour to T110 and saves them to q110 as one comma-separated string. The dialog result is
    ''' not checked, so cancelling re-saves the font the control already had.
    ''' </summary>
    Private Sub T110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T110.Click
        Try
            Me.FontDialog1.Font = Me.T110.Font
            Me.FontDialog1.Color = Me.T110.ForeColor
            Me.FontDialog1.ShowDialog()
            Dim str1, str2 As String, str3(), int1
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Me.T110.Font = Me.FontDialog1.Font
            Me.T110.ForeColor = Me.FontDialog1.Color
            ' Color.ToString gives "Color [Red]" for a named colour, leaving "Red". An unnamed
            ' colour leaves its "A=.., R=.., G=.., B=.." text, which carries its own commas into
            ' the stored string.
            str1 = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
            ' Font.ToString wraps its fields in square brackets, and Mid drops the first and last
            ' character. An example result is "Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
            ' GdiVerticalFont=False".
            str2 = Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2)
            str3 = Split(str2, ",")
            ' Each field keeps only the text after its "=", with True and False turned into 1 and
            ' 0, so the example appends ",Arial,9,3,1,0". A field without "=" makes str4(1) throw,
            ' which ends the handler in the empty Catch.
            For int1 = LBound(str3) To UBound(str3)
                str2 = str3(int1)
                Dim str4()
                str4 = Split(str2, "=")
                str1 = str1 & "," & Replace(Replace(str4(1), "True", "1"), "False", "0")
            Next int1

            ' The four style flags follow in the order Bold, Italic, Underline, Strikeout. A bold
            ' red Arial font from the example is therefore stored as "Red,Arial,9,3,1,0,1,0,0,0".
            If Me.FontDialog1.Font.Bold Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Italic Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Underline Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Strikeout Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If

            Dim mycm As New OleDbCommand
            Dim mycmd As String
            ' Any exception from here or from the parsing above is ignored. The control may
            ' already show the new font even though nothing was stored.
            mycmd = "update qnbase set [q110]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same font capture as T110_Click, applied to T114 and stored in q114.
    ''' </summary>
    Private Sub T114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T114.Click
        Try
            Me.FontDialog1.Font = Me.T114.Font
            Me.FontDialog1.Color = Me.T114.ForeColor
            ' As in T110_Click, a cancelled dialog still reaches the update with the font T114
            ' already had.
            Me.FontDialog1.ShowDialog()
            Dim str1, str2 As String, str3(), int1
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Me.T114.Font = Me.FontDialog1.Font
            Me.T114.ForeColor = Me.FontDialog1.Color
            str1 = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
            str2 = Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2)
            str3 = Split(str2, ",")
            For int1 = LBound(str3) To UBound(str3)
                str2 = str3(int1)
                Dim str4()
                str4 = Split(str2, "=")
                str1 = str1 & "," & Replace(Replace(str4(1), "True", "1"), "False", "0")
            Next int1

            If Me.FontDialog1.Font.Bold Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Italic Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Underline Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If
            If Me.FontDialog1.Font.Strikeout Then
                str1 = str1 & ",1"
            Else
                str1 = str1 & ",0"
            End If

            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q114]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A checked box is stored as "0" and a cleared box as "1". Reading q117 back as a checked
    ''' state needs the same inversion.
    ''' </summary>
    Private Sub T117_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T117.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T117.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q117]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same inverted flag as T117: checked saves "0" and cleared saves "1" into q118.
    ''' </summary>
    Private Sub T118_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T118.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T118.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q118]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    Private Sub Label39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label39.Click

    End Sub

    ''' <summary>
    ''' When CTB is checked, leaving TJ35 writes its text into q35 of every jiangxiang row, because
    ''' the update has no WHERE clause. This handler is gated by CTB rather than by isFirstPostBack.
    ''' </summary>
    Private Sub TJ35_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ35.LostFocus
        If Me.CTB.Checked Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update jiangxiang set [q35]=?"
            mycm = New OleDbCommand(mycmd, mycn)
            ' OleDb binds parameters by position, so the "?" name is only a label. This single
            ' value fills the one placeholder unchanged, including empty text.
            mycm.Parameters.AddWithValue("?", Me.TJ35.Text)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Selecting an item saves TJ35's text only to the jiangxiang row whose q0 equals JiangXiangID.
    ''' That id is concatenated into the SQL without quotes, so it must be numeric for the statement
    ''' to parse.
    ''' </summary>
    Private Sub TJ35_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ35.SelectedIndexChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update jiangxiang set [q35]=? where [q0]=" & JiangXiangID & ""
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.Parameters.AddWithValue("?", Me.TJ35.Text)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Checked saves "0" and cleared saves "1" into q93, the same inversion as the other check
    ''' boxes.
    ''' </summary>
    Private Sub T93_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T93.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T93.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q93]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag for q94: checked is "0".
    ''' </summary>
    Private Sub T94_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T94.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T94.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q94]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag for q121: checked is "0".
    ''' </summary>
    Private Sub T121_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T121.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T121.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q121]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an image and makes sure a copy lives under the program's images folder.
    ''' It then passes the relative path to EditTextSub with column name q122 and shows a thumbnail
    ''' on the button.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' Clearing FileName first means a cancelled dialog leaves it empty, so the If below
            ' skips all work.
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Me.OpenFileDialog1.ShowDialog()
            If Me.OpenFileDialog1.FileName <> "" Then
                Dim str11 As String, img12 As Image, str12 As String
                ' Removing StartupPath and testing characters 2 to 7 detects a file already under
                ' the images folder. With StartupPath C:\app, C:\app\images\a.png becomes
                ' \images\a.png, Mid gives "images", and Right drops the leading separator to keep
                ' images\a.png without copying.
                If Mid(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    str12 = Strings.Right(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    str11 = Application.StartupPath & "/images/"
                    ' Otherwise the picture is loaded, passed through GetMinPic1 and saved under
                    ' images with the same file name, replacing any file of that name. The
                    ' recorded path then uses a forward slash, e.g. images/a.png.
                    Dim img11 As Image = Image.FromFile(Me.OpenFileDialog1.FileName)
                    img12 = GetMinPic1(img11)
                    img12.Save(str11 & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName))
                    ' Image.FromFile keeps its file locked until the Image is disposed, so both
                    ' images are released before the saved copy is read back below.
                    img12.Dispose()
                    img11.Dispose()
                    str12 = "images/" & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName)
                End If
                ' The relative path, not the absolute one, is what is handed to EditTextSub.
                EditTextSub(str12, "q122", 1)
                Try
                    Dim img3 As Image
                    ' The thumbnail is re-read from the recorded path and scaled to the button
                    ' size less 2 pixels each way. Failures here, such as a button 2 pixels wide
                    ' or smaller, are ignored and leave the old image in place.
                    Dim img2 As Image = Image.FromFile(Application.StartupPath & "/" & str12)
                    img3 = New Bitmap(img2, Me.Button7.Width - 2, Me.Button7.Height - 2)
                    img2.Dispose()
                    '关闭原图象，才能给源图象保存
                    Me.Button7.Image = img3
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' Errors from loading, copying, saving or EditTextSub are shown with the exception
            ' message, a fixed line of text and LianXi appended.
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as T112_TextChanged, for q123. Input with surrounding spaces, such as " 42 ",
    ''' passes IsNumeric and is shown back as "42".
    ''' </summary>
    Private Sub T123_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T123.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T123.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T123.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q123]='" & Me.T123.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q124; an emptied box is saved as '' rather than 0.
    ''' </summary>
    Private Sub T124_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T124.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T124.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T124.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q124]='" & Me.T124.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q125; "9.5" is saved and shown as 10, "8.5" as 8.
    ''' </summary>
    Private Sub T125_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T125.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T125.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T125.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q125]='" & Me.T125.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q126; each change opens its own connection, so rapid typing issues one update
    ''' per keystroke.
    ''' </summary>
    Private Sub T126_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T126.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T126.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T126.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q126]='" & Me.T126.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag for q127: checked is "0" and cleared is "1".
    ''' </summary>
    Private Sub T127_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T127.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T127.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q127]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same image flow as Button7_Click, recorded for column q128 and shown on Button8.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Me.OpenFileDialog1.ShowDialog()
            If Me.OpenFileDialog1.FileName <> "" Then
                Dim str11 As String, img12 As Image, str12 As String
                ' A file already under StartupPath\images is referenced in place; any other file
                ' is copied into images first.
                If Mid(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    str12 = Strings.Right(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    str11 = Application.StartupPath & "/images/"
                    Dim img11 As Image = Image.FromFile(Me.OpenFileDialog1.FileName)
                    img12 = GetMinPic1(img11)
                    img12.Save(str11 & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName))
                    img12.Dispose()
                    img11.Dispose()
                    str12 = "images/" & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName)
                End If
                ' Column q128 is the only difference from Button7_Click in what is passed to
                ' EditTextSub.
                EditTextSub(str12, "q128", 1)
                Try
                    Dim img3 As Image
                    Dim img2 As Image = Image.FromFile(Application.StartupPath & "/" & str12)
                    ' The thumbnail is scaled to Button8's size less 2 pixels; errors here are
                    ' ignored.
                    img3 = New Bitmap(img2, Me.Button8.Width - 2, Me.Button8.Height - 2)
                    img2.Dispose()
                    '关闭原图象，才能给源图象保存
                    Me.Button8.Image = img3
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' Errors from the load, copy or save steps above are reported here with the same
            ' message text as Button7_Click.
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)

        End Try
    End Sub

    ''' <summary>
    ''' Same normalise-then-save flow as T112_TextChanged, for q129.
    ''' </summary>
    Private Sub T129_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T129.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T129.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    ' Rounds halves to even, so "0.5" is stored as 0 and "1.5" as 2.
                    str = CInt(str)
                End If
            End If
            Me.T129.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q129]='" & Me.T129.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q130; empty or non-numeric text is stored as ''.
    ''' </summary>
    Private Sub T130_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T130.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T130.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T130.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q130]='" & Me.T130.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q131; the box is rewritten with the value that was saved.
    ''' </summary>
    Private Sub T131_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T131.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T131.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T131.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q131]='" & Me.T131.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow for q132; values beyond the Integer range are saved as ''.
    ''' </summary>
    Private Sub T132_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T132.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim str As String
            str = Me.T132.Text
            If IsDBNull(str) Then
                str = ""
            Else
                If IsNumeric(str) = False OrElse Math.Abs(CDbl(str)) > Integer.MaxValue Then
                    str = ""
                Else
                    str = CInt(str)
                End If
            End If
            Me.T132.Text = str
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q132]='" & Me.T132.Text & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag for q133: checked saves "0", cleared saves "1".
    ''' </summary>
    Private Sub T133_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T133.CheckedChanged
        If isFirstPostBack = True Then
            Dim str1 As String
            If Me.T133.Checked = True Then str1 = "0" Else str1 = "1"
            Dim mycn As New OleDbConnection
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()
            Dim mycm As New OleDbCommand
            Dim mycmd As String
            mycmd = "update qnbase set [q133]='" & str1 & "' where [q0]=1"
            mycm = New OleDbCommand(mycmd, mycn)
            mycm.ExecuteNonQuery()
            mycn.Close()
            mycn = Nothing
        End If
    End Sub
End Class
