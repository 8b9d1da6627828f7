' Shows a full-screen or windowed display whose every setting comes from the qnbase row with Q0=1:
' screen placement, window mode, sound, background image, two text labels and a logo panel. Load
' reads that row once, and the mouse and context-menu handlers let the user drag, centre, hide or
' restyle the labels and logo. Each change is written back to the same row through WeiZhiTopLeft,
' EditFont or EditHide, so the next Load restores it. IdStr, set when the context menu opens,
' names the control that the menu items then act on. The drag fields carry the grab point from
' MouseDown through MouseMove to MouseUp.
Imports System.Data.OleDb
Public Class Form9

    ''' <summary>
    ''' Adds two extended window style bits on top of those the base class supplies; the Or keeps
    ''' the existing bits.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 Or &H80000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' One drag flag per movable control, so a MouseMove on one control never moves another.
    ''' </summary>
    Private MovBoll_PLogo As Boolean
    Private MovBoll_L109 As Boolean
    Private MovBoll_L113 As Boolean
    ''' <summary>
    ''' Shared by all three drag sequences: Curr holds the control's location at the latest step and
    ''' is what MouseUp saves, and Mous holds the grab point inside the control.
    ''' </summary>
    Private CurrX As Integer
    Private CurrY As Integer
    Private MousX As Integer
    Private MousY As Integer

    ''' <summary>
    ''' Name of the control that opened the context menu; the menu item handlers look the control up
    ''' by this name.
    ''' </summary>
    Private IdStr As String 'id

    ''' <summary>
    ''' A single player shared by PlayFile and PlayFileLoop, so starting one sound or stopping it
    ''' affects whatever was playing before.
    ''' </summary>
    Private SoundPlayer As New System.Media.SoundPlayer() '申明播放类

    Private Sub Form9_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Looped playback would otherwise go on after the window is gone.
        SoundPlayer.Stop()
    End Sub

    Private Sub Form9_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Escape, Space and Enter each close the window and return focus to Form3.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            My.Forms.Form3.Focus()
        End If


        If e.KeyCode = Keys.Space Then
            Close()
            My.Forms.Form3.Focus()
        End If

        If e.KeyCode = Keys.Enter Then
            Close()
            My.Forms.Form3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every database method in this form opens its own connection with this string, which points
    ''' to shuju/db.mdb under the startup folder.
    ''' </summary>
    Public Function DB_CnStr() As String

        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ''' <summary>
    ''' Applies the Q0=1 row field by field, and each field has a fallback used when it is null or
    ''' empty. If no such row exists, the form keeps its designer settings and only the Form3 step
    ''' at the end runs.
    ''' </summary>
    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Focus()
        Me.TopMost = True

        Dim CnDataBase As New OleDbConnection

        CnDataBase.ConnectionString = DB_CnStr()
        CnDataBase.Open()
        Dim CmdClass As OleDbCommand

        ' Only the first matching row is read, because Read is called once.
        CmdClass = New OleDbCommand("select * from qnbase where Q0=1", CnDataBase)
        Dim Stud As OleDbDataReader

        Stud = CmdClass.ExecuteReader

        If Stud.Read Then

            Try

                ' For the first literal option or an empty choice, the form keeps the position
                ' Windows gives it.
                If Form1.ComboBox1.Text = "当前屏幕" Or Form1.ComboBox1.Text = "" Then
                Else

                    If Form1.ComboBox1.Text = "主屏幕" Then
                        ' Worked case: a 1920-wide primary screen and an 800-wide form give Left =
                        ' 560. The Double from / is rounded when it is assigned to the Integer
                        ' property.
                        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
                        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
                    Else
                        Dim Strnum As Integer
                        ' Mid is 1-based, so the second character of the choice is used as the
                        ' index into Screen.AllScreens; a text whose second character is 1 selects
                        ' AllScreens(1). If that character is not a digit or names no screen, the
                        ' exception lands in the empty Catch and the position stays unchanged.
                        Strnum = Mid(Form1.ComboBox1.Text, 2, 1)

                        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                        Me.Left = Screen.AllScreens(Strnum).Bounds.Left + (Screen.AllScreens(Strnum).Bounds.Width - Me.Width) / 2
                        Me.Top = Screen.AllScreens(Strnum).Bounds.Top + (Screen.AllScreens(Strnum).Bounds.Height - Me.Height) / 2
                        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                    End If

                End If

            Catch ex As Exception

            End Try


            ' A null, "0" or empty Q13 all produce the same borderless maximized window without a
            ' control box; any other value produces a normal window.
            If IsDBNull(Stud("Q13")) Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else
                ' This runs after the screen positioning, so any centring above used the form's
                ' size before Q42 and Q43 were applied.
                If Stud("Q13") = "0" Or Stud("Q13") = "" Then

                    Me.MinimizeBox = False
                    Me.MaximizeBox = False
                    Me.ControlBox = False

                    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Else
                    Me.MinimizeBox = True
                    Me.MaximizeBox = False
                    Me.ControlBox = True

                    ' Appending "" lets a null Q20 become an empty title instead of failing the
                    ' assignment.
                    Me.Text = Stud("Q20") & ""

                    If IsDBNull(Stud("Q42")) Then
                        ' The fallback sizes are 800 by 600. A non-numeric Q42 or Q43 raises an
                        ' exception here, and there is no Try around this block.
                        Me.Width = 800
                    Else
                        If Stud("Q42") = "" Then
                            Me.Width = 800
                        Else
                            Me.Width = Stud("Q42")
                        End If
                    End If


                    If IsDBNull(Stud("Q43")) Then
                        Me.Height = 600
                    Else
                        If Stud("Q43") = "" Then
                            Me.Height = 600
                        Else
                            Me.Height = Stud("Q43")
                        End If
                    End If



                    Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                End If


            End If

            Dim Wavfile As String
            ' A Q108 containing a colon is taken as a full path; otherwise it is joined to the
            ' startup folder, so "snd/a.wav" becomes StartupPath & "/snd/a.wav". A null Q108
            ' becomes an empty path, which PlayFile treats as a request to stop.
            If IsDBNull(Stud("Q108")) Then
                Wavfile = ""
            Else
                If InStr(Stud("Q108"), ":") Then
                    Wavfile = Stud("Q108")
                Else
                    Wavfile = Application.StartupPath & "/" & Stud("Q108")
                End If
            End If

            ' Only a Q117 of "0" loops the sound; a null or any other value plays it once.
            If IsDBNull(Stud("Q117")) Then
                PlayFile(Wavfile)
            Else
                If Stud("Q117") = "0" Then
                    PlayFileLoop(Wavfile)
                Else
                    PlayFile(Wavfile)
                End If
            End If

            Try

                ' Image.FromFile("") throws, and the Catch below swallows it, so a null or empty
                ' Q106 leaves the designer background in place.
                If IsDBNull(Stud("Q106")) Then
                    Me.BackgroundImage = System.Drawing.Image.FromFile("")
                Else
                    If Stud("Q106") = "" Then
                        Me.BackgroundImage = System.Drawing.Image.FromFile("")
                    Else
                        Dim FromImg As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & Stud("Q106"))
                        ' Copying into a new Bitmap and disposing the loaded image releases the
                        ' file handle that FromFile keeps open, so the picture file stays free to
                        ' replace.
                        Dim newImg As New System.Drawing.Bitmap(FromImg)

                        FromImg.Dispose()
                        Me.BackgroundImage = newImg
                    End If
                End If

            Catch ex As Exception
            End Try


            ' Each of the five literal values maps to Zoom, Tile, Stretch, Center or None in that
            ' order; a null or unknown value falls back to Stretch.
            If IsDBNull(Stud("Q107")) Then
                Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
            Else
                If Stud("Q107") = "自适应" Then
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
                ElseIf Stud("Q107") = "平铺" Then
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Tile
                ElseIf Stud("Q107") = "拉伸" Then
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
                ElseIf Stud("Q107") = "居中" Then
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
                ElseIf Stud("Q107") = "正常" Then
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.None
                Else
                    Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
                End If
            End If


            If IsDBNull(Stud("Q109")) Then
                L109.Text = ""
            Else
                L109.Text = Stud("Q109")
            End If

            ' The same Try covers the font spec, so a malformed spec leaves L109's font and color
            ' as they were.
            Try

                If IsDBNull(Stud("Q110")) Then
                    L109.ForeColor = Color.Black
                    L109.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    If Stud("Q110") = "" Then
                        L109.ForeColor = Color.Black
                        L109.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    Else


                        Dim Str1 As String()
                        ' Q110 holds ten comma-separated fields in the order EditFont writes them:
                        ' color, font face, size, GraphicsUnit as an integer, charset, vertical
                        ' flag, then bold, italic, underline and strikeout as 1 or 0. An example
                        ' is "Red,Arial,12,3,134,0,1,0,0,0". Fewer than ten fields makes an index
                        ' go out of range before any property changes.
                        Str1 = Split(Stud("Q110"), ",", , CompareMethod.Binary)

                        Dim ColorStr As String
                        Dim Fontface As String
                        Dim Size As String
                        Dim GranUnit As String
                        Dim GdiCharset As String
                        Dim GdiVertical As String
                        Dim Bold As String
                        Dim Italic As String
                        Dim Underline As String
                        Dim Strikeout As String

                        ColorStr = Str1(0)
                        Fontface = Str1(1)
                        Size = Str1(2)
                        GranUnit = Str1(3)
                        GdiCharset = Str1(4)
                        GdiVertical = Str1(5)
                        Bold = Str1(6)
                        Italic = Str1(7)
                        Underline = Str1(8)
                        Strikeout = Str1(9)

                        ' FromHtml accepts named colors such as Red as well as #RRGGBB values.
                        Dim mycolor As Color = ColorTranslator.FromHtml(ColorStr)
                        L109.ForeColor = mycolor


                        Dim myfontstyle As FontStyle, myfontfamily As FontFamily, GraphicsUnit As GraphicsUnit
                        myfontfamily = New FontFamily(Fontface)
                        myfontstyle = FontStyle.Regular
                        ' The string is compared numerically, so "1" turns the style on. "0"
                        ' leaves it off, and a non-numeric value throws into the Catch.
                        If Bold = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Bold
                        End If

                        If Italic = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Italic
                        End If

                        If Underline = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Underline
                        End If

                        If Strikeout = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Strikeout
                        End If

                        ' This integer is the GraphicsUnit enum value; for example, 3 is Point.
                        GraphicsUnit = CInt(GranUnit)


                        ' CBool accepts either the 0/1 that EditFont writes or True/False text for
                        ' the vertical flag.
                        L109.Font = New Font(myfontfamily, CSng(Size), myfontstyle, GraphicsUnit, CByte(GdiCharset), CBool(GdiVertical))
                    End If

                End If

            Catch ex As Exception
            End Try

            ' The fallback vertical position is 300 pixels from the top of the client area.
            If IsDBNull(Stud("Q111")) Then
                L109.Top = 300
            Else
                If Stud("Q111") = "" Then
                    L109.Top = 300
                Else
                    L109.Top = Stud("Q111")
                End If
            End If


            ' Centres horizontally across Me.Width using the label's width after the font above
            ' was applied. An empty Q112 is how the Center menu item asks for this on every load.
            If IsDBNull(Stud("Q112")) Then
                L109.Left = (Me.Width - L109.Width) / 2
            Else
                If Stud("Q112") = "" Then
                    L109.Left = (Me.Width - L109.Width) / 2
                Else
                    L109.Left = Stud("Q112")
                End If
            End If


            ' Visibility is inverted: only "0" shows the control, and a null or any other value
            ' hides it. EditHide writes '1' to hide a control.
            If IsDBNull(Stud("Q148")) Then
                L109.Visible = False
            Else
                If Stud("Q148") = "0" Then
                    L109.Visible = True
                Else
                    L109.Visible = False
                End If
            End If

            If IsDBNull(Stud("Q149")) Then
                L113.Visible = False
            Else
                If Stud("Q149") = "0" Then
                    L113.Visible = True
                Else
                    L113.Visible = False
                End If
            End If

            If IsDBNull(Stud("Q133")) Then
                PLogo.Visible = False
            Else
                If Stud("Q133") = "0" Then
                    PLogo.Visible = True
                Else
                    PLogo.Visible = False
                End If
            End If


            ' As with the background, a null or empty Q134 makes FromFile throw and leaves the
            ' designer image in place.
            Try

                If IsDBNull(Stud("Q134")) Then
                    PLogo.BackgroundImage = System.Drawing.Image.FromFile("")
                Else
                    If Stud("Q134") = "" Then
                        PLogo.BackgroundImage = System.Drawing.Image.FromFile("")
                    Else
                        Dim FromImg As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & Stud("Q134"))
                        Dim newImg As New System.Drawing.Bitmap(FromImg)

                        FromImg.Dispose()
                        PLogo.BackgroundImage = newImg
                    End If
                End If

            Catch ex As Exception
            End Try

            ' Width and height are set before Left, so the centring fallback uses the new width:
            ' an 800-wide form and a 200-wide logo give Left 300.
            If IsDBNull(Stud("Q135")) Then
                PLogo.Width = 200
            Else
                If Stud("Q135") = "" Then
                    PLogo.Width = 200
                Else
                    PLogo.Width = Stud("Q135")
                End If
            End If

            If IsDBNull(Stud("Q136")) Then
                PLogo.Height = 80
            Else
                If Stud("Q136") = "" Then
                    PLogo.Height = 80
                Else
                    PLogo.Height = Stud("Q136")
                End If
            End If

            If IsDBNull(Stud("Q137")) Then
                PLogo.Top = 100
            Else
                If Stud("Q137") = "" Then
                    PLogo.Top = 100
                Else
                    PLogo.Top = Stud("Q137")
                End If
            End If


            If IsDBNull(Stud("Q138")) Then
                PLogo.Left = (Me.Width - PLogo.Width) / 2
            Else
                If Stud("Q138") = "" Then
                    PLogo.Left = (Me.Width - PLogo.Width) / 2
                Else
                    PLogo.Left = Stud("Q138")
                End If
            End If


            ' L113 is configured exactly as L109 is, but from Q113 to Q116, with a fallback Top of
            ' 404.
            If IsDBNull(Stud("Q113")) Then
                L113.Text = ""
            Else
                L113.Text = Stud("Q113")
            End If

            Try

                If IsDBNull(Stud("Q114")) Then
                    L113.ForeColor = Color.Black
                    L113.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    If Stud("Q114") = "" Then
                        L113.ForeColor = Color.Black
                        L113.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte), False)
                    Else


                        Dim Str1 As String()
                        ' The field layout is the same as Q110.
                        Str1 = Split(Stud("Q114"), ",", , CompareMethod.Binary)

                        Dim ColorStr As String
                        Dim Fontface As String
                        Dim Size As String
                        Dim GranUnit As String
                        Dim GdiCharset As String
                        Dim GdiVertical As String
                        Dim Bold As String
                        Dim Italic As String
                        Dim Underline As String
                        Dim Strikeout As String

                        ColorStr = Str1(0)
                        Fontface = Str1(1)
                        Size = Str1(2)
                        GranUnit = Str1(3)
                        GdiCharset = Str1(4)
                        GdiVertical = Str1(5)
                        Bold = Str1(6)
                        Italic = Str1(7)
                        Underline = Str1(8)
                        Strikeout = Str1(9)
                        Dim mycolor As Color = ColorTranslator.FromHtml(ColorStr)
                        L113.ForeColor = mycolor


                        Dim myfontstyle As FontStyle, myfontfamily As FontFamily, GraphicsUnit As GraphicsUnit
                        myfontfamily = New FontFamily(Fontface)
                        myfontstyle = FontStyle.Regular
                        If Bold = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Bold
                        End If

                        If Italic = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Italic
                        End If

                        If Underline = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Underline
                        End If

                        If Strikeout = 1 Then
                            myfontstyle = myfontstyle Or FontStyle.Strikeout
                        End If

                        GraphicsUnit = CInt(GranUnit)
                        L113.Font = New Font(myfontfamily, CSng(Size), myfontstyle, GraphicsUnit, CByte(GdiCharset), CBool(GdiVertical))
                    End If

                End If

            Catch ex As Exception
            End Try


            If IsDBNull(Stud("Q115")) Then
                L113.Top = 404
            Else
                If Stud("Q115") = "" Then
                    L113.Top = 404
                Else
                    L113.Top = Stud("Q115")
                End If
            End If


            ' Uses the same centring rule as L109, so an empty Q116 keeps the label centred on
            ' every load.
            If IsDBNull(Stud("Q116")) Then
                L113.Left = (Me.Width - L113.Width) / 2
            Else
                If Stud("Q116") = "" Then
                    L113.Left = (Me.Width - L113.Width) / 2
                Else
                    L113.Left = Stud("Q116")
                End If
            End If


        End If

        ' The reader is closed whether or not a row was found.
        Stud.Close()
        CnDataBase.Close()
        CnDataBase = Nothing

        Try
            ' Form3 is shown and aligned to this form's top-left corner; any error here is
            ' ignored.
            My.Forms.Form3.Show()
            My.Forms.Form3.Top = Me.Top
            My.Forms.Form3.Left = Me.Left
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Accepts only paths whose last four characters are .wav; any other path, an empty path or a
    ''' load failure stops the current sound, so an invalid setting silences the player.
    ''' </summary>
    Public Sub PlayFile(ByVal WavPath As String)

        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If

        If Microsoft.VisualBasic.Right(WavPath, 4) <> ".wav" Then
            SoundPlayer.Stop()
            Exit Sub
        End If

        SoundPlayer.SoundLocation = WavPath
        Try
            ' Load reads the file synchronously before Play, so a missing or invalid file fails
            ' inside the Try.
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As Exception
            SoundPlayer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same checks as PlayFile but repeats the sound until Stop is called, for example
    ''' from FormClosing.
    ''' </summary>
    Public Sub PlayFileLoop(ByVal WavPath As String)

        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If

        If Microsoft.VisualBasic.Right(WavPath, 4) <> ".wav" Then
            SoundPlayer.Stop()
            Exit Sub
        End If

        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.PlayLooping()
        Catch ex As Exception
            SoundPlayer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A right-click shows the MRight label at the click point with its coordinates; any other
    ''' button closes the form.
    ''' </summary>
    Private Sub Form9_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then


            MRight.Visible = True
            MRight.Text = "上距：" & e.Y & "左距：" & e.X
            MRight.Top = e.Y
            MRight.Left = e.X

            ' Clamps the label so it stays inside the form. With a form height of 600 and a label
            ' height of 20, a click at y 595 puts the label at Top 580.
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If

            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If

        Else
            MRight.Visible = False
            Close()
            My.Forms.Form3.Focus()
        End If


    End Sub

    Private Sub PLogo_MouseClick(sender As Object, e As MouseEventArgs) Handles PLogo.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            ' The event coordinates are relative to the panel, so adding the panel's Top and Left
            ' converts them to form coordinates.
            MRight.Top = e.Y + PLogo.Top
            MRight.Left = e.X + PLogo.Left

            ' The text is built before clamping, so it shows the true position even when the label
            ' is moved back inside.
            MRight.Text = "上距：" & MRight.Top & "左距：" & MRight.Left

            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If

            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If

        Else
            MRight.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Right-clicks also pass through MouseDown and MouseUp, so they save the panel's current
    ''' position as well.
    ''' </summary>
    Private Sub PLogo_MouseDown(sender As Object, e As MouseEventArgs) Handles PLogo.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = PLogo.Left
        CurrY = PLogo.Top
        MovBoll_PLogo = True
    End Sub

    Private Sub PLogo_MouseMove(sender As Object, e As MouseEventArgs) Handles PLogo.MouseMove
        If MovBoll_PLogo = True Then
            ' e.X is relative to the panel, which moves with the drag, so the offset since the
            ' last event is added to Left. Example: Left 100, grabbed at x 10, event at x 15 gives
            ' Left 105.
            CurrX = PLogo.Left - MousX + e.X
            CurrY = PLogo.Top - MousY + e.Y
            PLogo.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    ''' <summary>
    ''' If the mouse never moved, CurrX and CurrY still hold the location recorded on MouseDown, so
    ''' the unchanged position is written back.
    ''' </summary>
    Private Sub PLogo_MouseUp(sender As Object, e As MouseEventArgs) Handles PLogo.MouseUp
        MovBoll_PLogo = False
        WeiZhiTopLeft("q137", "q138", CurrY, CurrX)
    End Sub

    ''' <summary>
    ''' Writes a Top value and a Left value into the two named columns of the Q0=1 row. Passing ""
    ''' as the Left value stores an empty Left, which Load reads as "centre horizontally". The
    ''' values arrive as strings, so the Integer arguments passed by callers are converted to text
    ''' first.
    ''' </summary>
    Public Sub WeiZhiTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim CnDataBase As New OleDbConnection
        CnDataBase.ConnectionString = DB_CnStr()
        CnDataBase.Open()
        Dim MyCommand As OleDbCommand
        MyCommand = New OleDbCommand
        Dim StrSql As String
        ' Column names are inserted into the SQL text, but the values go through placeholders.
        ' OleDb binds placeholders by position, so the first added parameter is always the Top
        ' column.
        StrSql = "update qnbase set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=1"

        MyCommand = New OleDbCommand(StrSql, CnDataBase)
        MyCommand.Parameters.AddWithValue("@TopIntVal", TopIntVal)
        MyCommand.Parameters.AddWithValue("@LeftIntVal", LeftIntVal)
        MyCommand.ExecuteNonQuery()

        CnDataBase.Close()
        CnDataBase = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same drag sequence as the logo panel, saved to Q111 and Q112.
    ''' </summary>
    Private Sub L109_MouseDown(sender As Object, e As MouseEventArgs) Handles L109.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L109.Left
        CurrY = L109.Top
        MovBoll_L109 = True
    End Sub

    Private Sub L109_MouseMove(sender As Object, e As MouseEventArgs) Handles L109.MouseMove
        If MovBoll_L109 = True Then
            CurrX = L109.Left - MousX + e.X
            CurrY = L109.Top - MousY + e.Y
            L109.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L109_MouseUp(sender As Object, e As MouseEventArgs) Handles L109.MouseUp
        MovBoll_L109 = False
        WeiZhiTopLeft("q111", "q112", CurrY, CurrX)
    End Sub

    ''' <summary>
    ''' Uses the same drag sequence, saved to Q115 and Q116.
    ''' </summary>
    Private Sub L113_MouseDown(sender As Object, e As MouseEventArgs) Handles L113.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L113.Left
        CurrY = L113.Top
        MovBoll_L113 = True
    End Sub

    Private Sub L113_MouseMove(sender As Object, e As MouseEventArgs) Handles L113.MouseMove
        If MovBoll_L113 = True Then
            CurrX = L113.Left - MousX + e.X
            CurrY = L113.Top - MousY + e.Y
            L113.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L113_MouseUp(sender As Object, e As MouseEventArgs) Handles L113.MouseUp
        MovBoll_L113 = False
        WeiZhiTopLeft("q115", "q116", CurrY, CurrX)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' SourceControl is resolved at run time and gives the control that was right-clicked. Its
        ' name is used as the key into Controls by every menu item handler.
        IdStr = sender.SourceControl.Name

        ' Font editing is offered only for the two labels, and the reset item only on the form
        ' itself. Hide and Center are offered only on the child controls.
        If IdStr = "PLogo" Or IdStr = "Form9" Then
            ToolStripMenuItemFont.Visible = False
        Else
            ToolStripMenuItemFont.Visible = True
        End If

        If IdStr = "Form9" Then
            ToolStripMenuItemMainAuto.Visible = True
        Else
            ToolStripMenuItemMainAuto.Visible = False
        End If

        If IdStr = "Form9" Then
            ToolStripMenuItemHide.Visible = False
        Else
            ToolStripMenuItemHide.Visible = True
        End If

        If IdStr = "Form9" Then
            ToolStripMenuItemCenter.Visible = False
        Else
            ToolStripMenuItemCenter.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Maps each label to the column that holds its font spec; PLogo is skipped because the menu
    ''' hides the item for it.
    ''' </summary>
    Private Sub ToolStripMenuItemFont_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFont.Click
        If IdStr = "L109" Then
            EditFont("q110")
        End If

        If IdStr = "L113" Then
            EditFont("q114")
        End If

    End Sub

    ''' <summary>
    ''' Centres the control now and stores its Top with an empty Left, so Load keeps it centred even
    ''' if the form's width changes later.
    ''' </summary>
    Private Sub ToolStripMenuItemCenter_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCenter.Click
        Controls(IdStr).Left = (Me.Width - Controls(IdStr).Width) / 2
        If IdStr = "L109" Then
            WeiZhiTopLeft("q111", "q112", Controls(IdStr).Top, "")
        End If

        If IdStr = "L113" Then
            WeiZhiTopLeft("q115", "q116", Controls(IdStr).Top, "")
        End If

        If IdStr = "PLogo" Then
            WeiZhiTopLeft("q137", "q138", Controls(IdStr).Top, "")
        End If
    End Sub

    ''' <summary>
    ''' Hides the control now and sets its visibility column to '1', so Load keeps it hidden until
    ''' the column is set back to "0".
    ''' </summary>
    Private Sub ToolStripMenuItemHide_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHide.Click
        Controls(IdStr).Visible = False
        If IdStr = "L109" Then
            EditHide("q148")
        End If

        If IdStr = "L113" Then
            EditHide("q149")
        End If

        If IdStr = "PLogo" Then
            EditHide("q133")
        End If
    End Sub

    ''' <summary>
    ''' Edits the font of the control named by IdStr and stores it in the ten-field form that Load
    ''' parses. Any failure, including a failed connection, ends the method silently.
    ''' </summary>
    Public Sub EditFont(ByVal Qid As String)

        Try
            FontDialog1.Font = Controls(IdStr).Font
            FontDialog1.Color = Controls(IdStr).ForeColor

            ' The dialog result is not checked; after Cancel the dialog still holds the values
            ' loaded above, so the same font is written back.
            FontDialog1.ShowDialog()

            Dim CnDataBase As OleDbConnection
            CnDataBase = New OleDbConnection

            CnDataBase.ConnectionString = DB_CnStr()
            CnDataBase.Open()

            Controls(IdStr).Font = FontDialog1.Font
            Controls(IdStr).ForeColor = FontDialog1.Color


            ' Color.ToString gives text such as "Color [Red]"; stripping the wrapper leaves "Red",
            ' which FromHtml reads on load.
            Dim Str2 As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            Dim Arystr() As String, i As Object, Arystr1() As String

            ' Font.ToString gives "[Font: Name=Arial, Size=12, Units=3, GdiCharSet=134,
            ' GdiVerticalFont=False]". Dropping the brackets and splitting on commas leaves five
            ' name=value pairs in the order Load expects.
            Arystr = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",", , CompareMethod.Binary)

            For i = LBound(Arystr) To UBound(Arystr)
                Arystr1 = Split(Arystr(i), "=", , CompareMethod.Binary)
                ' Takes the text after "=" from each pair and turns True/False into 1/0. The
                ' example above becomes "Red,Arial,12,3,134,0".
                Str2 = Str2 & "," & Replace(Replace(Arystr1(1), "True", "1"), "False", "0")

            Next

            ' These four flags complete the ten fields, so the result reads like
            ' "Red,Arial,12,3,134,0,1,0,0,0".
            If FontDialog1.Font.Bold = True Then Str2 = Str2 & ",1" Else Str2 = Str2 & ",0"
            If FontDialog1.Font.Italic = True Then Str2 = Str2 & ",1" Else Str2 = Str2 & ",0"
            If FontDialog1.Font.Underline = True Then Str2 = Str2 & ",1" Else Str2 = Str2 & ",0"
            If FontDialog1.Font.Strikeout = True Then Str2 = Str2 & ",1" Else Str2 = Str2 & ",0"

            Dim MyCommand As OleDbCommand
            MyCommand = New OleDbCommand
            Dim StrSql As String
            StrSql = "update qnbase set [" & Qid & "]=? where [q0]=1"

            MyCommand = New OleDbCommand(StrSql, CnDataBase)
            MyCommand.Parameters.AddWithValue("@FontVal", Str2)
            MyCommand.ExecuteNonQuery()

            CnDataBase.Close()
            CnDataBase = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Used by the Hide menu item; the column name goes into the SQL text directly and the value is
    ''' the fixed literal '1'.
    ''' </summary>
    Public Sub EditHide(ByVal Qid As String)

        Dim CnDataBase As OleDbConnection
        CnDataBase = New OleDbConnection

        CnDataBase.ConnectionString = DB_CnStr()
        CnDataBase.Open()

        Dim MyCommand As OleDbCommand
        MyCommand = New OleDbCommand
        Dim StrSql As String
        StrSql = "update qnbase set [" & Qid & "]='1'" & " where [q0]=1"

        MyCommand = New OleDbCommand(StrSql, CnDataBase)
        MyCommand.ExecuteNonQuery()

        CnDataBase.Close()
        CnDataBase = Nothing
    End Sub

    ''' <summary>
    ''' Resets all three movable controls to Load's fallback positions. The labels are stored with
    ''' an empty Left so they stay centred.
    ''' </summary>
    Private Sub ToolStripMenuItemMainAuto_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemMainAuto.Click
        L109.Top = 300
        L109.Left = (Me.Width - L109.Width) / 2
        WeiZhiTopLeft("q111", "q112", L109.Top, "")

        L113.Top = 404
        L113.Left = (Me.Width - L113.Width) / 2
        WeiZhiTopLeft("q115", "q116", L113.Top, "")


        PLogo.Top = 100
        PLogo.Left = 100
        ' Unlike the labels, the logo's Left of 100 is stored explicitly, so Load will not centre
        ' it.
        WeiZhiTopLeft("q137", "q138", PLogo.Top, PLogo.Left)
    End Sub
End Class
