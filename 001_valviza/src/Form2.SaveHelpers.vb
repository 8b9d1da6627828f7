' Persists settings edited on Form2 into the OleDb database, mostly into the qnbase row whose q0
' is 1, with one column per control. Each handler opens its own connection from DB_CnStr, runs a
' single UPDATE and closes it. The text, selection, check and value handlers write only while
' isFirstPostBack is True. Font buttons turn the FontDialog choice into a comma-separated string.
' Image buttons shrink and copy a picture into the images folder under the startup path, then
' store its relative path through EditTextSub; sound buttons copy a wav file into the Music
' folder, store its path the same way and play it through PlayFile.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Math


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses of the click and change handlers below can
    ''' attach to these controls.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents T2 As System.Windows.Forms.ComboBox
    Friend WithEvents B21 As System.Windows.Forms.Button
    Friend WithEvents T23 As System.Windows.Forms.TextBox
    Friend WithEvents T24 As System.Windows.Forms.TextBox
    Friend WithEvents T25 As System.Windows.Forms.TextBox
    Friend WithEvents B26 As System.Windows.Forms.Button
    Friend WithEvents T28 As System.Windows.Forms.TextBox
    Friend WithEvents T29 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Appended to the message box shown when one of the image buttons fails.
    ''' </summary>
    Dim LianXi As String
    ''' <summary>
    ''' Longest side, in pixels, that GetMinPic lets a picture keep; GetMinPic1 uses the smaller
    ''' limit below.
    ''' </summary>
    Private Const Int_SmallSize As Integer = 2560
    '需要改变的尺寸，宽度和高度，必须一致
    Private Const Int_SmallSize1 As Integer = 500

    ''' <summary>
    ''' Lets the user pick a font and colour for B21, applies them to the button and stores them as
    ''' one string in column q21. The dialog result is not checked, so Cancel writes back the font
    ''' and colour the dialog was seeded with. Any failure, including the database open, ends the
    ''' handler without a message.
    ''' </summary>
    Private Sub B21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B21.Click
        Try
            FontDialog1.Font = B21.Font
            FontDialog1.Color = B21.ForeColor
            FontDialog1.ShowDialog()
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            ' The connection opens after the dialog closes and before the button changes, so a
            ' failed open leaves the button as it was.
            DataRs.Open()
            B21.Font = FontDialog1.Font
            B21.ForeColor = FontDialog1.Color
            Dim FontTmp As String
            ' Color.ToString gives "Color [Red]" for a named colour, reduced here to "Red"; a
            ' colour built from ARGB values gives "A=255, R=10, G=20, B=30", which carries its own
            ' commas into the stored string.
            FontTmp = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            '------------------------------------------------
            Dim str() As String
            ' Font.ToString has the form "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
            ' GdiVerticalFont=False]"; Mid drops the two brackets and the split on commas yields
            ' one "key=value" piece per property.
            str = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim strstr() As String
            Dim i
            For i = LBound(str) To UBound(str)
                strstr = Split(str(i), "=")
                ' Keeps only the text after each equals sign and maps booleans to 1 and 0, so the
                ' example adds ",Arial,9,3,1,0" after the colour.
                FontTmp = FontTmp & "," & Replace(Replace(strstr(1), "True", "1"), "False", "0")
            Next
            '------------------------------------------------
            If FontDialog1.Font.Bold = True Then FontTmp = FontTmp & ",1"
            ' Together with the line above and the pairs below, appends the bold, italic,
            ' underline and strikeout flags as four more 1/0 fields, so a plain Arial 9 in Red is
            ' stored as "Red,Arial,9,3,1,0,0,0,0,0".
            If FontDialog1.Font.Bold = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Italic = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Italic = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Underline = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Underline = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Strikeout = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Strikeout = False Then FontTmp = FontTmp & ",0"
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            ' The font string travels as a parameter, so commas and quotes inside it need no
            ' escaping.
            update = "update qnbase set [q21]=? where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.Parameters.AddWithValue("?", FontTmp)
            ' The affected row count is ignored; if no row has q0 = 1 nothing is stored and no
            ' error is raised.
            cmd1.ExecuteNonQuery()

            DataRs.Close()
            DataRs = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps q23 in step with T23 on every edit. Writing the normalised text back raises
    ''' TextChanged again when it differs, and that second pass finds text that normalises to
    ''' itself, so the loop stops after one extra update.
    ''' </summary>
    Private Sub T23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T23.TextChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim numText As String
            numText = T23.Text
            ' Non-numeric text, or text outside the Integer range, becomes empty. Numeric text
            ' is rounded to a whole number: "007" gives "7" and "3.6" gives "4".
            If IsDBNull(numText) = True Then
                numText = ""
            ElseIf IsNumeric(numText) = False OrElse Math.Abs(CDbl(numText)) > Integer.MaxValue Then
                numText = ""
            Else
                ' CInt rounds halves to the even neighbour, so "2.5" becomes "2" while "3.5"
                ' becomes "4".
                numText = CStr(CInt(numText))
            End If
            T23.Text = numText
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            ' The value is concatenated into the SQL; after normalisation it holds only an
            ' optional minus sign and digits, or nothing.
            update = "update qnbase set [q23]='" & T23.Text & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation and re-entry as the T23 handler, stored in column q24.
    ''' </summary>
    Private Sub T24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T24.TextChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim numText As String
            numText = T24.Text
            If IsDBNull(numText) = True Then
                numText = ""
            ElseIf IsNumeric(numText) = False OrElse Math.Abs(CDbl(numText)) > Integer.MaxValue Then
                numText = ""
            Else
                numText = CStr(CInt(numText))
            End If
            T24.Text = numText
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q24]='" & T24.Text & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Stores T25 as free text in q25 without numeric normalisation; doubling each single quote
    ''' keeps a value such as O'Neil intact inside the quoted SQL literal.
    ''' </summary>
    Private Sub T25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T25.TextChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q25]='" & Replace(T25.Text, "'", "''") & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same font selection and serialisation as B21, applied to B26 and stored in column q26.
    ''' </summary>
    Private Sub B26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B26.Click
        Try
            FontDialog1.Font = B26.Font
            FontDialog1.Color = B26.ForeColor
            FontDialog1.ShowDialog()
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            B26.Font = FontDialog1.Font
            B26.ForeColor = FontDialog1.Color
            Dim FontTmp As String
            FontTmp = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            '------------------------------------------------
            Dim str() As String
            str = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim strstr() As String
            Dim i
            For i = LBound(str) To UBound(str)
                strstr = Split(str(i), "=")
                FontTmp = FontTmp & "," & Replace(Replace(strstr(1), "True", "1"), "False", "0")
            Next
            '------------------------------------------------
            If FontDialog1.Font.Bold = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Bold = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Italic = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Italic = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Underline = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Underline = False Then FontTmp = FontTmp & ",0"

            If FontDialog1.Font.Strikeout = True Then FontTmp = FontTmp & ",1"
            If FontDialog1.Font.Strikeout = False Then FontTmp = FontTmp & ",0"
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q26]=? where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.Parameters.AddWithValue("?", FontTmp)
            cmd1.ExecuteNonQuery()

            DataRs.Close()
            DataRs = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same normalisation and re-entry as the T23 handler, stored in column q28.
    ''' </summary>
    Private Sub T28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T28.TextChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim numText As String
            numText = T28.Text
            If IsDBNull(numText) = True Then
                numText = ""
            ElseIf IsNumeric(numText) = False OrElse Math.Abs(CDbl(numText)) > Integer.MaxValue Then
                numText = ""
            Else
                numText = CStr(CInt(numText))
            End If
            T28.Text = numText
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q28]='" & T28.Text & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation and re-entry as the T23 handler, stored in column q29.
    ''' </summary>
    Private Sub T29_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T29.TextChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim numText As String
            numText = T29.Text
            If IsDBNull(numText) = True Then
                numText = ""
            ElseIf IsNumeric(numText) = False OrElse Math.Abs(CDbl(numText)) > Integer.MaxValue Then
                numText = ""
            Else
                numText = CStr(CInt(numText))
            End If
            T29.Text = numText
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q29]='" & T29.Text & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Writes NameStr into column IdStr of the qnbase row whose q0 equals IdInt. The column name is
    ''' spliced into the SQL between brackets and must name an existing column, while the value
    ''' travels as a parameter and Nothing is stored as an empty string. No exception is caught
    ''' here, so failures reach the caller.
    ''' </summary>
    Public Sub EditTextSub(ByVal NameStr As String, ByVal IdStr As String, ByVal IdInt As Integer)
        Dim DataRs As New OleDb.OleDbConnection
        DataRs.ConnectionString = DB_CnStr()
        DataRs.Open()
        Dim cmd1 As OleDbCommand = New OleDbCommand()
        Dim update As String
        update = "update qnbase set [" & IdStr & "]=? where [q0]=" & IdInt
        cmd1 = New OleDbCommand(update, DataRs)
        cmd1.Parameters.AddWithValue("?", If(NameStr, ""))
        cmd1.ExecuteNonQuery()
        DataRs.Close()
        DataRs = Nothing
    End Sub
    ''' <summary>
    ''' Same update as EditTextSub, but against the jiangxiang table.
    ''' </summary>
    Public Sub EditJXTextSub(ByVal NameStr As String, ByVal IdStr As String, ByVal IdInt As Integer)
        Dim DataRs As New OleDb.OleDbConnection
        DataRs.ConnectionString = DB_CnStr()
        DataRs.Open()
        Dim cmd1 As OleDbCommand = New OleDbCommand()
        Dim update As String
        update = "update jiangxiang set [" & IdStr & "]=? where [q0]=" & IdInt
        cmd1 = New OleDbCommand(update, DataRs)
        cmd1.Parameters.AddWithValue("?", If(NameStr, ""))
        cmd1.ExecuteNonQuery()
        DataRs.Close()
        DataRs = Nothing
    End Sub

    ''' <summary>
    ''' Scales a picture whose longer side exceeds Int_SmallSize down to that size, keeping the
    ''' aspect ratio; smaller pictures come back as the very same object.
    ''' </summary>
    Private Function GetMinPic(ByVal MaxPic As Image) As Image
        If MaxPic.Height > Int_SmallSize Or MaxPic.Width > Int_SmallSize Then '定义最大像素大小，是长宽屌丝点，不是长宽屌丝点的就维持原大小
            Dim PicHe As Integer '定义高度变量
            Dim PicWi As Integer '定义宽度变量
            If MaxPic.Height > MaxPic.Width Then '判断是否是宽度比高度小，这张图的尺寸
                ' Integer / Integer in VB yields a Double and the assignment rounds back to
                ' Integer: a picture 3000 wide by 4000 high gives 3000 / (4000 / 2560) = 1920 by
                ' 2560.
                PicWi = MaxPic.Width / (MaxPic.Height / Int_SmallSize) '将宽度按固定比例进行缩小
                PicHe = Int_SmallSize '将高度的数值赋给高度变量
            Else
                PicWi = Int_SmallSize '将小一些的宽度数值赋给宽度变量
                ' A square picture also lands in this branch; 5120 wide by 3000 high gives 2560 by
                ' 3000 / 2 = 1500.
                PicHe = MaxPic.Height / (MaxPic.Width / Int_SmallSize) '将高度按固定比例进行缩小
            End If
            ' The new Bitmap is a separate image, so the caller has both it and the original to
            ' dispose.
            Return New Bitmap(MaxPic, New Size(PicWi, PicHe)) '返回新的图片尺寸，等比例缩小。
        End If
        Return MaxPic '不是需要处理的就原样返回
    End Function

    ''' <summary>
    ''' Same scaling as GetMinPic with the 500-pixel limit of Int_SmallSize1: 1000 by 800 becomes
    ''' 500 by 400, and 400 by 300 is returned unchanged.
    ''' </summary>
    Private Function GetMinPic1(ByVal MaxPic As Image) As Image
        If MaxPic.Height > Int_SmallSize1 Or MaxPic.Width > Int_SmallSize1 Then '定义最大像素大小，是长宽屌丝点，不是长宽屌丝点的就维持原大小
            Dim PicHe As Integer '定义高度变量
            Dim PicWi As Integer '定义宽度变量
            If MaxPic.Height > MaxPic.Width Then '判断是否是宽度比高度小，这张图的尺寸
                PicWi = MaxPic.Width / (MaxPic.Height / Int_SmallSize1) '将宽度按固定比例进行缩小
                PicHe = Int_SmallSize1 '将高度的数值赋给高度变量
            Else
                PicWi = Int_SmallSize1 '将小一些的宽度数值赋给宽度变量
                PicHe = MaxPic.Height / (MaxPic.Width / Int_SmallSize1) '将高度按固定比例进行缩小
            End If
            Return New Bitmap(MaxPic, New Size(PicWi, PicHe)) '返回新的图片尺寸，等比例缩小。
        End If
        Return MaxPic '不是需要处理的就原样返回
    End Function

    ''' <summary>
    ''' Picks the picture stored in q1 of row 1 and shows a preview of it on Button1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName <> "" Then
                Dim mystr As String
                ' With the startup path removed, a file inside the images folder leaves
                ' "\images\...", so characters two to seven read "images" and the file is used
                ' where it is; Replace removes the startup path wherever it occurs, not only at
                ' the start.
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    ' Drops the leading separator: "\images\logo.png" becomes "images\logo.png",
                    ' which is stored as is.
                    mystr = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim strPath As String = Application.StartupPath & "/images/"
                    ' Image.FromFile keeps the source file open until the image is disposed, which
                    ' is why both images are disposed right after saving.
                    Dim MaxPic As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Dim MinPic As Image = GetMinPic(MaxPic)
                    ' Saved under the original file name in the images folder, which has to exist
                    ' for the save to succeed.
                    MinPic.Save(strPath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ' When GetMinPic returned the original, MinPic and MaxPic are the same object
                    ' and the second Dispose finds it already disposed, which Image allows.
                    MinPic.Dispose()
                    MaxPic.Dispose()
                    mystr = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' The path is saved before the preview is built, so a failed preview still leaves
                ' the setting stored.
                EditTextSub(mystr, "q1", 1)
                Try
                    Dim myimage As Image
                    Dim MaxPic As Image = Image.FromFile(Application.StartupPath & "/" & mystr)
                    ' The preview is a copy two pixels smaller than the button in each direction;
                    ' disposing MaxPic next releases the file on disk while the copy stays on the
                    ' button.
                    myimage = New Bitmap(MaxPic, New Size(Button1.Width - 2, Button1.Height - 2))
                    MaxPic.Dispose()
                    Button1.Image = myimage
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            ' Reached when the dialog, loading, shrinking, saving or the database write fails; a
            ' failure in the preview alone is swallowed by the inner Try.
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the combo box text in q2, passed as a parameter.
    ''' </summary>
    Private Sub T2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.SelectedIndexChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q2]=? where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.Parameters.AddWithValue("?", T2.Text)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The stored flag is inverted: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T5.CheckedChanged
        If isFirstPostBack = True Then
            Dim NowVal As String
            If T5.Checked = True Then
                NowVal = "0"
            Else
                NowVal = "1"
            End If
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q5]='" & NowVal & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores T6.Value, turned into text by concatenation, in q6 as a quoted string literal.
    ''' </summary>
    Private Sub T6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T6.ValueChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q6]='" & T6.Value & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores T7.Value, turned into text by concatenation, in q7 as a quoted string literal.
    ''' </summary>
    Private Sub T7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T7.ValueChanged
        If isFirstPostBack = True Then
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q7]='" & T7.Value & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Chooses a wav file for q17 and plays it at once. The FileName reset before ShowDialog means
    ''' a cancelled dialog leaves an empty name and skips everything.
    ''' </summary>
    Private Sub B4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B4.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim mystr As String = Application.StartupPath
            Dim mystr2 As String = OpenFileDialog1.FileName
            If mystr2 <> "" Then
                ' A file under the startup path is stored relative to it: startup C:\App and file
                ' C:\App\Music\a.wav give "Music\a.wav".
                If Strings.Left(mystr2, Len(mystr)) = mystr Then
                    mystr2 = Strings.Right(Replace(mystr2, mystr, ""), Len(Replace(mystr2, mystr, "")) - 1)
                Else
                    ' Any other file is copied into the Music folder, overwriting a file of the
                    ' same name, and referred to as "Music/" plus its name.
                    System.IO.File.Copy(mystr2, Application.StartupPath & "/Music/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName), True)
                    mystr2 = "Music/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(mystr2, "q17", 1)
                PlayFile(mystr2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stops any current sound when given an empty path or one not ending in lowercase ".wav", so
    ''' "a.WAV" only stops playback; otherwise loads the file and starts it, stopping instead if
    ''' loading or playing throws.
    ''' </summary>
    Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        If Strings.Right(WavPath, 4) <> ".wav" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As System.Exception
            SoundPlayer.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' Same selection, copy and playback as B4, stored in q8.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim mystr As String = Application.StartupPath
            Dim mystr2 As String = OpenFileDialog1.FileName
            If mystr2 <> "" Then
                If Strings.Left(mystr2, Len(mystr)) = mystr Then
                    mystr2 = Strings.Right(Replace(mystr2, mystr, ""), Len(Replace(mystr2, mystr, "")) - 1)
                Else
                    System.IO.File.Copy(mystr2, Application.StartupPath & "/Music/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName), True)
                    mystr2 = "Music/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(mystr2, "q8", 1)
                PlayFile(mystr2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Inverted flag like T5: checked saves "0", unchecked "1", stored in q57.
    ''' </summary>
    Private Sub T57_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T57.CheckedChanged
        If isFirstPostBack = True Then
            Dim NowVal As String
            If T57.Checked = True Then
                NowVal = "0"
            Else
                NowVal = "1"
            End If
            Dim DataRs As New OleDb.OleDbConnection
            DataRs.ConnectionString = DB_CnStr()
            DataRs.Open()
            Dim cmd1 As OleDbCommand = New OleDbCommand()
            Dim update As String
            update = "update qnbase set [q57]='" & NowVal & "' where [q0]=1"
            cmd1 = New OleDbCommand(update, DataRs)
            cmd1.ExecuteNonQuery()
            DataRs.Close()
            DataRs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same image flow as Button1, but shrunk with the 500-pixel limit of GetMinPic1, stored in q58
    ''' and previewed on Button4.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName <> "" Then
                Dim mystr As String
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    mystr = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim strPath As String = Application.StartupPath & "/images/"
                    Dim MaxPic As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Dim MinPic As Image = GetMinPic1(MaxPic)
                    MinPic.Save(strPath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    MinPic.Dispose()
                    MaxPic.Dispose()
                    mystr = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(mystr, "q58", 1)
                Try
                    Dim myimage As Image
                    Dim MaxPic As Image = Image.FromFile(Application.StartupPath & "/" & mystr)
                    myimage = New Bitmap(MaxPic, New Size(Button4.Width - 2, Button4.Height - 2))
                    MaxPic.Dispose()
                    Button4.Image = myimage
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same image flow as Button4 with the 500-pixel limit, stored in q14 and previewed on
    ''' Button10.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName <> "" Then
                Dim mystr As String
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    mystr = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim strPath As String = Application.StartupPath & "/images/"
                    Dim MaxPic As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Dim MinPic As Image = GetMinPic1(MaxPic)
                    MinPic.Save(strPath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    MinPic.Dispose()
                    MaxPic.Dispose()
                    mystr = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(mystr, "q14", 1)
                Try
                    Dim myimage As Image
                    Dim MaxPic As Image = Image.FromFile(Application.StartupPath & "/" & mystr)
                    myimage = New Bitmap(MaxPic, New Size(Button10.Width - 2, Button10.Height - 2))
                    MaxPic.Dispose()
                    Button10.Image = myimage
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

End Class
