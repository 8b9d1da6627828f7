Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one settings row from the qnbase table and copies each Qn column into the matching
    ''' control or form field. Each column has one of a few shapes: text copied with null as empty,
    ''' a "0"-means-checked flag, an integer with a fallback default, a ten-field font string, or an
    ''' image file name. Each font and image column has its own Try. Text, flag and integer columns
    ''' have none, so a bad value in one of those stops the handler at that column.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays False while controls are filled from the database and becomes True only
        ' on the last line. If an exception leaves this handler early, it remains False.
        isFirstPostBack = False
        ' Default contact text. Only a non-empty Q120 replaces it.
        LianXi = "技术支持QQ：10001000 手机：13800000000、13800000001 固话：010-00000000" & ControlChars.CrLf & "网站：www.lottery-tool.example 网店：shop.lottery-tool.example "

        ' If ListBox1 has no items, setting SelectedIndex to 0 throws ArgumentOutOfRangeException
        ' and SetJX is skipped. Any error here is swallowed so the settings below still load.
        Try
            ' ShowJX runs first, then the selection, then SetJX. If ShowJX itself throws, neither
            ' the selection nor SetJX runs, and that error is discarded just as the empty-list
            ' case is.
            ShowJX()
            ListBox1.SelectedIndex = 0
            SetJX()
        Catch ex As Exception
        End Try
        Dim cnn As OleDb.OleDbConnection

        Dim cmd As OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        cnn = New OleDb.OleDbConnection
        cnn.ConnectionString = DB_CnStr()
        ' Open is outside any Try. If the connection string is wrong or the database cannot be
        ' reached, the exception leaves the handler here, so no control is filled from the
        ' database and isFirstPostBack stays False.
        cnn.Open()

        ' Only the first row with Q0=1 is read. If no such row exists, every control keeps its
        ' designer value, LianXi keeps the default and JXEdit is not assigned.
        cmd = New OleDb.OleDbCommand("select * from qnbase where Q0=1", cnn)
        ' Each myReader("Qn") lookup below finds its column by name in the current row. A name the
        ' table lacks throws IndexOutOfRangeException. Outside the font and image Try blocks that
        ' ends the handler at that column, while inside them it is swallowed and only that one
        ' control is skipped.
        myReader = cmd.ExecuteReader
        ' The query has no ORDER BY, so when several rows have Q0=1 the database decides which one
        ' comes first. Only one Read is made, so any later rows are never looked at.
        If myReader.Read Then
            ' Only "1" selects photo-name mode and shows TJ42–TJ45 with their labels. Null or any
            ' other value selects list-font mode. Every branch sets all six visibilities, so the
            ' result never depends on the designer state.
            If IsDBNull(myReader("Q119")) Then
                ' Null takes the same path as any value other than "1", and this branch body
                ' matches the Else branch exactly.
                T119a.Checked = True

                Label18.Text = "中号名单字体"
                TJ42.Visible = False
                Label41.Visible = False
                TJ43.Visible = False
                Label42.Visible = False
                TJ44.Visible = False
                TJ45.Visible = False
            ElseIf myReader("Q119") = "1" Then
                T119b.Checked = True

                ' Photo-name mode relabels Label18 and shows the four TJ boxes and their two
                ' labels. List-font mode hides them all again.
                Label18.Text = "照片名称字体"
                TJ42.Visible = True
                Label41.Visible = True
                TJ43.Visible = True
                Label42.Visible = True
                TJ44.Visible = True
                TJ45.Visible = True
            Else
                T119a.Checked = True

                Label18.Text = "中号名单字体"
                TJ42.Visible = False
                Label41.Visible = False
                TJ43.Visible = False
                Label42.Visible = False
                TJ44.Visible = False
                TJ45.Visible = False
            End If

            ' Checkbox convention used throughout: "0" means checked, while null or any other
            ' value means unchecked.
            If IsDBNull(myReader("Q22")) Then
                T22.Checked = False
            ElseIf myReader("Q22") = "0" Then
                T22.Checked = True
            Else
                T22.Checked = False
            End If


            If IsDBNull(myReader("Q120")) Then
            Else
                ' An empty string keeps the default text. A string of spaces is not empty, though,
                ' so it replaces LianXi and the contact text then looks blank.
                If myReader("Q120") = "" Then
                Else
                    LianXi = myReader("Q120")
                End If
            End If


            ' Null checks T13 but leaves T42 and T43 in their designer Enabled state. Only the "0"
            ' and other-value branches set it explicitly.
            If IsDBNull(myReader("Q13")) Then
                T13.Checked = True
            ElseIf myReader("Q13") = "0" Then
                T13.Checked = True
                ' T13 is linked to the T42 and T43 boxes. A T13 checked by "0" disables both
                ' boxes, and an unchecked T13 enables them. The text of T42 and T43 is still
                ' loaded below in every case, so a disabled box can show stored text.
                T42.Enabled = False
                T43.Enabled = False
            Else
                T13.Checked = False
                T42.Enabled = True
                T43.Enabled = True
            End If


            ' Null becomes an empty box. An empty string is copied through unchanged, and so is
            ' any other text.
            If IsDBNull(myReader("Q42")) Then T42.Text = "" Else T42.Text = myReader("Q42")
            If IsDBNull(myReader("Q43")) Then T43.Text = "" Else T43.Text = myReader("Q43")
            ' T15 defaults to 180 when the column is null or empty. A stored value must be integer
            ' text within T15's Minimum..Maximum range. Otherwise CInt or the Value setter throws
            ' outside any Try, and the rest of the fields and the closing lines at the end are
            ' skipped.
            If IsDBNull(myReader("Q15")) Then
                T15.Value = 180
            ElseIf myReader("Q15") = "" Then
                T15.Value = 180
            Else
                ' CInt also accepts decimal text and rounds halves to the even integer, so "180.5"
                ' becomes 180 and "181.5" becomes 182. Text such as "abc" throws
                ' InvalidCastException.
                T15.Value = CInt(myReader("Q15"))
            End If
            If IsDBNull(myReader("Q16")) Then T16.Text = "" Else T16.Text = myReader("Q16")
            ' Null shows "全部", but an empty stored string leaves the box empty.
            If IsDBNull(myReader("Q144")) Then T144.Text = "全部" Else T144.Text = myReader("Q144")
            If IsDBNull(myReader("Q20")) Then T20.Text = "" Else T20.Text = myReader("Q20")

            ' Null or empty Q21 falls back to black 42-point bold 宋体. Any parse or font error in
            ' the stored entry is swallowed so that loading continues with the next field.
            Try
                If IsDBNull(myReader("Q21")) Then
                    B21.ForeColor = Color.Black
                    ' Both fallback branches write the colour as well as the font, so a null or
                    ' empty column overrides whatever ForeColor and Font the designer gave B21.
                    B21.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q21") = "" Then
                    B21.ForeColor = Color.Black
                    B21.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Q21 holds ten comma-separated fields: 0 colour (HTML form), 1 font family
                    ' name, 2 size, 3 GraphicsUnit as an integer, 4 charset byte, 5
                    ' gdiVerticalFont, 6–9 bold/italic/underline/strikeout flags. For example
                    ' "#FF0000,宋体,42,3,134,False,1,0,0,0" gives red 42-point bold 宋体. Fewer than
                    ' ten fields throw IndexOutOfRangeException before anything is applied, so B21
                    ' keeps its current font and colour.
                    Dim AA As Object() = Split(myReader("Q21"), ",")
                    ' Split breaks the string at every comma and trims nothing, so each field
                    ' reaches its conversion with any surrounding spaces intact. A family name
                    ' that contains a comma would shift every later field one place to the right.
                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    ' Only indexes 0 to 9 are read, so an eleventh or later field is ignored. For
                    ' example, "#FF0000,宋体,42,3,134,False,1,0,0,0,extra" loads exactly like the
                    ' ten-field string.
                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    ' Field 0 is the colour. ForeColor is applied before the family is built, so a
                    ' valid colour with an uninstalled font changes the colour but leaves the old font.
                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    ' FromHtml accepts "#RRGGBB" text and named colours such as "Red". An empty
                    ' first field becomes Color.Empty instead of throwing. Unrecognised text
                    ' throws, and the Catch below skips the rest of this entry.
                    B21.ForeColor = fColor

                    ' Field 1 is the family name. New FontFamily throws ArgumentException when no
                    ' installed font has that name, and the Catch below swallows it.
                    fontName = New FontFamily(bStrFontName)

                    ' Regular is the zero value, and each matching flag is ORed in on top of it.
                    ' Bold is 1, Italic 2, Underline 4 and Strikeout 8, so flags "1,0,1,0" give
                    ' Bold Or Underline, which is 5.
                    fStyle = FontStyle.Regular
                    ' Fields 6–9 are compared with the number 1, so "1" sets the style bit and "0"
                    ' leaves it clear. Non-numeric text throws InvalidCastException, which the
                    ' Catch swallows.
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    ' The String is converted to a number before the comparison, so "1.0" and " 1"
                    ' also count as set, while "2" counts as clear.
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    ' Field 3 is cast straight to the enum. For example 3 is GraphicsUnit.Point
                    ' and 2 is Pixel.
                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    ' Field 2 is the size, field 4 the charset byte and field 5 the
                    ' gdiVerticalFont flag. A size of zero or less, or a charset outside 0–255,
                    ' throws. The exception is swallowed and B21 keeps its previous font.
                    B21.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try
            If IsDBNull(myReader("Q23")) Then T23.Text = "" Else T23.Text = myReader("Q23")
            If IsDBNull(myReader("Q24")) Then T24.Text = "" Else T24.Text = myReader("Q24")
            If IsDBNull(myReader("Q25")) Then T25.Text = "" Else T25.Text = myReader("Q25")


            ' Same ten-field font format and fallback as Q21, applied to B26.
            Try
                If IsDBNull(myReader("Q26")) Then
                    B26.ForeColor = Color.Black
                    B26.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q26") = "" Then
                    B26.ForeColor = Color.Black
                    B26.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for B26: "#0000FF,黑体,24,2,134,False,0,0,1,0" turns B26 blue
                    ' and gives it a 24-pixel underlined 黑体 font. Field 3 is 2 (Pixel), and only
                    ' the third flag is 1. If 黑体 is not installed, B26 still turns blue but keeps
                    ' its old font.
                    Dim AA As Object() = Split(myReader("Q26"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    B26.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    ' Field 5 goes through CBool, which accepts "True" and "False" as well as
                    ' numeric text, so "0" gives False and "1" gives True. Any other word throws,
                    ' and B26 keeps its old font.
                    B26.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try


            ' Same ten-field font format and fallback as Q21, applied to B161.
            Try
                If IsDBNull(myReader("Q161")) Then
                    B161.ForeColor = Color.Black
                    B161.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q161") = "" Then
                    B161.ForeColor = Color.Black
                    B161.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for B161: "Red,宋体,30,3,134,True,1,1,0,0" is read as the named
                    ' colour red with a 30-point bold italic 宋体 font. gdiVerticalFont is set
                    ' because field 5 is True, and the first two flags are 1.
                    Dim AA As Object() = Split(myReader("Q161"), ",")
                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    B161.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    ' CSng accepts fractional sizes, so a size field of "10.5" gives a 10.5-unit
                    ' font. The unit itself comes from field 3.
                    B161.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try

            If IsDBNull(myReader("Q28")) Then T28.Text = "" Else T28.Text = myReader("Q28")
            If IsDBNull(myReader("Q29")) Then T29.Text = "" Else T29.Text = myReader("Q29")
            If IsDBNull(myReader("Q1")) Then
            Else
                ' A null Q1 skips this block and leaves the designer image. An empty Q1 is not
                ' null, so the path becomes the program folder followed by "/". FromFile cannot
                ' open that path, and the error is swallowed in the same way.
                Try
                    ' The stored value is a file name relative to the program folder. The image is
                    ' scaled to 2 pixels less than the button in each direction, so a 120×50
                    ' button gets a 118×48 bitmap. The source is disposed right after the copy
                    ' because Image.FromFile keeps the file locked until disposal. A missing or
                    ' unreadable file is swallowed and the button keeps its current image.
                    Dim img As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" & myReader("Q1"))
                    ' The bitmap size is taken from Button1 at load time. If the button is 2
                    ' pixels or less in either direction, the width or height is zero or less, New
                    ' Bitmap throws, and the button keeps its old image. Resizing the button later
                    ' does not rescale this bitmap.
                    Dim bmp As Bitmap = New Bitmap(img, Button1.Width - 2, Button1.Height - 2)
                    img.Dispose()
                    ' Button1 holds the scaled copy rather than the loaded file, so the image file
                    ' on disk can change while the form stays open.
                    Button1.Image = bmp
                Catch ex As Exception
                End Try
            End If
            If IsDBNull(myReader("Q2")) Then T2.Text = "" Else T2.Text = myReader("Q2")
            ' Q3 goes into a field rather than a control. Null becomes an empty string.
            If IsDBNull(myReader("Q3")) Then MingDanUrl = "" Else MingDanUrl = myReader("Q3")

            If IsDBNull(myReader("Q5")) Then
                T5.Checked = False
            ElseIf myReader("Q5") = "0" Then
                T5.Checked = True
            Else
                T5.Checked = False
            End If

            ' Default 0 for null or empty. The same integer and range rule as T15 applies, with no
            ' Try around it.
            If IsDBNull(myReader("Q6")) Then
                T6.Value = 0
            ElseIf myReader("Q6") = "" Then
                T6.Value = 0
            Else
                ' Worked rounding for this conversion: "2.5" gives 2 and "3.5" gives 4, because
                ' halves round to the even integer before T6 applies its range check.
                T6.Value = CInt(myReader("Q6"))
            End If

            ' Default 0 for null or empty. The same integer and range rule as T15 applies, with no
            ' Try around it.
            If IsDBNull(myReader("Q7")) Then
                T7.Value = 0
            ElseIf myReader("Q7") = "" Then
                T7.Value = 0
            Else
                T7.Value = CInt(myReader("Q7"))
            End If

            ' Default 0 for null or empty. The same integer and range rule as T15 applies, with no
            ' Try around it.
            If IsDBNull(myReader("Q145")) Then
                T145.Value = 0
            ElseIf myReader("Q145") = "" Then
                T145.Value = 0
            Else
                T145.Value = CInt(myReader("Q145"))
            End If

            ' Music selections are kept in fields rather than shown in controls. Null becomes an
            ' empty string.
            If IsDBNull(myReader("Q17")) Then Music17Str = "" Else Music17Str = myReader("Q17").ToString
            If IsDBNull(myReader("Q8")) Then Music8Str = "" Else Music8Str = myReader("Q8").ToString
            ' Q4 is assigned without ToString, so the assignment itself converts the Object to
            ' String. For a text column the result matches the ToString lines around it.
            If IsDBNull(myReader("Q4")) Then Music4Str = "" Else Music4Str = myReader("Q4")

            If IsDBNull(myReader("Q104")) Then Music104Str = "" Else Music104Str = myReader("Q104").ToString

            ' T57 and the run of flags from T146 to T159 each read one column with the
            ' "0"-means-checked rule. Unlike T13, none of them changes any other control here.
            If IsDBNull(myReader("Q57")) Then
                T57.Checked = False
            ElseIf myReader("Q57") = "0" Then
                T57.Checked = True
            Else
                T57.Checked = False
            End If

            If IsDBNull(myReader("Q146")) Then
                T146.Checked = False
            ElseIf myReader("Q146") = "0" Then
                T146.Checked = True
            Else
                T146.Checked = False
            End If

            If IsDBNull(myReader("Q147")) Then
                T147.Checked = False
            ElseIf myReader("Q147") = "0" Then
                T147.Checked = True
            Else
                T147.Checked = False
            End If

            If IsDBNull(myReader("Q148")) Then
                T148.Checked = False
            ElseIf myReader("Q148") = "0" Then
                T148.Checked = True
            Else
                T148.Checked = False
            End If


            If IsDBNull(myReader("Q149")) Then
                T149.Checked = False
            ElseIf myReader("Q149") = "0" Then
                T149.Checked = True
            Else
                T149.Checked = False
            End If

            If IsDBNull(myReader("Q150")) Then
                T150.Checked = False
            ElseIf myReader("Q150") = "0" Then
                T150.Checked = True
            Else
                T150.Checked = False
            End If

            If IsDBNull(myReader("Q151")) Then
                T151.Checked = False
            ElseIf myReader("Q151") = "0" Then
                T151.Checked = True
            Else
                T151.Checked = False
            End If

            If IsDBNull(myReader("Q152")) Then
                T152.Checked = False
            ElseIf myReader("Q152") = "0" Then
                T152.Checked = True
            Else
                T152.Checked = False
            End If


            If IsDBNull(myReader("Q153")) Then
                T153.Checked = False
            ElseIf myReader("Q153") = "0" Then
                T153.Checked = True
            Else
                T153.Checked = False
            End If

            If IsDBNull(myReader("Q159")) Then
                T159.Checked = False
            ElseIf myReader("Q159") = "0" Then
                T159.Checked = True
            Else
                T159.Checked = False
            End If

            If IsDBNull(myReader("Q58")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button4. Failures are
                    ' swallowed.
                    Dim img1 As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q58").ToString)
                    ' Button4 gets the same 2-pixel margin, so a 75×23 button receives a 73×21
                    ' bitmap.
                    Dim bmp As Bitmap = New Bitmap(img1, Button4.Width - 2, Button4.Height - 2)
                    img1.Dispose()
                    Button4.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q14")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button10.
                    Dim img2 As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q14").ToString)
                    Dim bmp As Bitmap = New Bitmap(img2, Button10.Width - 2, Button10.Height - 2)
                    img2.Dispose()
                    Button10.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q59")) Then T59.Text = "" Else T59.Text = myReader("Q59")
            If IsDBNull(myReader("Q60")) Then T60.Text = "" Else T60.Text = myReader("Q60")
            If IsDBNull(myReader("Q61")) Then T61.Text = "" Else T61.Text = myReader("Q61")
            If IsDBNull(myReader("Q62")) Then T62.Text = "" Else T62.Text = myReader("Q62")

            If IsDBNull(myReader("Q121")) Then
                T121.Checked = False
            ElseIf myReader("Q121") = "0" Then
                T121.Checked = True
            Else
                T121.Checked = False
            End If

            If IsDBNull(myReader("Q122")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button7.
                    Dim img As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q122").ToString)
                    Dim bmp As Bitmap = New Bitmap(img, Button7.Width - 2, Button7.Height - 2)
                    img.Dispose()
                    Button7.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q123")) Then T123.Text = "" Else T123.Text = myReader("Q123")
            If IsDBNull(myReader("Q124")) Then T124.Text = "" Else T124.Text = myReader("Q124")
            If IsDBNull(myReader("Q125")) Then T125.Text = "" Else T125.Text = myReader("Q125")
            If IsDBNull(myReader("Q126")) Then T126.Text = "" Else T126.Text = myReader("Q126")

            If IsDBNull(myReader("Q127")) Then
                T127.Checked = False
            ElseIf myReader("Q127") = "0" Then
                T127.Checked = True
            Else
                T127.Checked = False
            End If

            If IsDBNull(myReader("Q128")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button8.
                    Dim img As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q128").ToString)
                    Dim bmp As Bitmap = New Bitmap(img, Button8.Width - 2, Button8.Height - 2)
                    img.Dispose()
                    Button8.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q129")) Then T129.Text = "" Else T129.Text = myReader("Q129")
            If IsDBNull(myReader("Q130")) Then T130.Text = "" Else T130.Text = myReader("Q130")
            If IsDBNull(myReader("Q131")) Then T131.Text = "" Else T131.Text = myReader("Q131")
            If IsDBNull(myReader("Q132")) Then T132.Text = "" Else T132.Text = myReader("Q132")
            If IsDBNull(myReader("Q133")) Then
                T133.Checked = False
            ElseIf myReader("Q133") = "0" Then
                T133.Checked = True
            Else
                T133.Checked = False
            End If

            If IsDBNull(myReader("Q134")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button13.
                    Dim img As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q134").ToString)
                    Dim bmp As Bitmap = New Bitmap(img, Button13.Width - 2, Button13.Height - 2)
                    img.Dispose()
                    Button13.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q135")) Then T135.Text = "" Else T135.Text = myReader("Q135")
            If IsDBNull(myReader("Q136")) Then T136.Text = "" Else T136.Text = myReader("Q136")
            If IsDBNull(myReader("Q137")) Then T137.Text = "" Else T137.Text = myReader("Q137")
            If IsDBNull(myReader("Q138")) Then T138.Text = "" Else T138.Text = myReader("Q138")

            If IsDBNull(myReader("Q76")) Then
                T76.Checked = False
            ElseIf myReader("Q76") = "0" Then
                T76.Checked = True
            Else
                T76.Checked = False
            End If

            ' This uses the inverse of the usual convention. Only "1" unchecks the box, while null
            ' or any other value checks it. Q142 and Q143 below follow the same rule.
            If IsDBNull(myReader("Q141")) Then
                T141.Checked = True
            ElseIf myReader("Q141") = "1" Then
                T141.Checked = False
            Else
                T141.Checked = True
            End If

            If IsDBNull(myReader("Q142")) Then
                T142.Checked = True
            ElseIf myReader("Q142") = "1" Then
                T142.Checked = False
            Else
                T142.Checked = True
            End If

            If IsDBNull(myReader("Q143")) Then
                T143.Checked = True
            ElseIf myReader("Q143") = "1" Then
                T143.Checked = False
            Else
                T143.Checked = True
            End If
            ' Same ten-field font format and fallback as Q21, applied to T77.
            Try
                If IsDBNull(myReader("Q77")) Then
                    T77.ForeColor = Color.Black
                    T77.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q77") = "" Then
                    T77.ForeColor = Color.Black
                    T77.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T77: "#00FF00,黑体,36,2,134,False,0,1,0,0" gives green
                    ' 36-pixel italic 黑体. The colour is set first, so if the family lookup fails,
                    ' T77 turns green but keeps its previous font.
                    Dim AA As Object() = Split(myReader("Q77"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T77.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    ' A unit field of 1 gives GraphicsUnit.Display, which the Font constructor
                    ' rejects with ArgumentException. The Catch swallows it, and only the colour
                    ' change from above remains.
                    T77.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try
            If IsDBNull(myReader("Q78")) Then T78.Text = "" Else T78.Text = myReader("Q78")
            If IsDBNull(myReader("Q79")) Then T79.Text = "" Else T79.Text = myReader("Q79")
            If IsDBNull(myReader("Q80")) Then T80.Text = "" Else T80.Text = myReader("Q80")
            If IsDBNull(myReader("Q81")) Then T81.Text = "" Else T81.Text = myReader("Q81")
            If IsDBNull(myReader("Q100")) Then T100.Text = "" Else T100.Text = myReader("Q100")
            If IsDBNull(myReader("Q101")) Then T101.Text = "" Else T101.Text = myReader("Q101")
            ' Default 200 for null or empty. The same integer and range rule as T15 applies.
            If IsDBNull(myReader("Q102")) Then
                ' Worked cases: null or "" gives 200, "250" gives 250, and "250.5" gives 250 after
                ' rounding half to even, as long as each result lies inside T102's range.
                T102.Value = 200
            ElseIf myReader("Q102") = "" Then
                T102.Value = 200
            Else
                T102.Value = CInt(myReader("Q102"))
            End If
            If IsDBNull(myReader("Q82")) Then
                T82.Checked = False
            ElseIf myReader("Q82") = "0" Then
                T82.Checked = True
            Else
                T82.Checked = False
            End If

            ' Same ten-field format as Q21, but the fallback size here is 20 rather than 42.
            Try
                If IsDBNull(myReader("Q83")) Then
                    T83.ForeColor = Color.Black
                    T83.Font = New Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q83") = "" Then
                    T83.ForeColor = Color.Black
                    T83.Font = New Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T83: "#000000,宋体,20,3,134,False,1,0,0,0" produces the
                    ' same font and colour as the 20-point fallback, so storing it looks the same
                    ' as leaving the column empty.
                    Dim AA As Object() = Split(myReader("Q83"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T83.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T83.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try

            If IsDBNull(myReader("Q86")) Then T86.Text = "" Else T86.Text = myReader("Q86")
            If IsDBNull(myReader("Q87")) Then T87.Text = "" Else T87.Text = myReader("Q87")
            ' Null shows "1", but an empty stored string leaves the box empty.
            If IsDBNull(myReader("Q158")) Then T158.Text = "1" Else T158.Text = myReader("Q158")
            If IsDBNull(myReader("Q46")) Then
                T46.Checked = False
            ElseIf myReader("Q46") = "0" Then
                T46.Checked = True
            Else
                T46.Checked = False
            End If
            If IsDBNull(myReader("Q47")) Then T47.Text = "" Else T47.Text = myReader("Q47")
            If IsDBNull(myReader("Q48")) Then T48.Text = "" Else T48.Text = myReader("Q48")
            If IsDBNull(myReader("Q49")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button2.
                    Dim img As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q49").ToString)
                    Dim bmp As Bitmap = New Bitmap(img, Button2.Width - 2, Button2.Height - 2)
                    img.Dispose()
                    Button2.Image = bmp
                Catch ex As Exception
                End Try
            End If


            If IsDBNull(myReader("Q98")) Then T98.Text = "" Else T98.Text = myReader("Q98")
            If IsDBNull(myReader("Q45")) Then T45.Text = "" Else T45.Text = myReader("Q45")


            ' Same ten-field font format and fallback as Q21, applied to T32.
            Try
                If IsDBNull(myReader("Q32")) Then
                    T32.ForeColor = Color.Black
                    T32.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q32") = "" Then
                    T32.ForeColor = Color.Black
                    T32.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T32: flags "1,1,1,1" set all four styles, since 1 Or 2 Or
                    ' 4 Or 8 is 15. A stored "#000000,宋体,42,3,134,False,1,1,1,1" therefore gives
                    ' bold, italic, underlined and struck-out text.
                    Dim AA As Object() = Split(myReader("Q32"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T32.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T32.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception

            End Try
            If IsDBNull(myReader("Q33")) Then T33.Text = "" Else T33.Text = myReader("Q33")


            ' This multi-line If behaves like the one-line null checks around it: null becomes an
            ' empty box and any other value is copied unchanged.
            If IsDBNull(myReader("Q27")) Then
                T27.Text = ""
            Else
                T27.Text = myReader("Q27")
            End If
            If IsDBNull(myReader("Q50")) Then T50.Text = "" Else T50.Text = myReader("Q50")


            ' Same ten-field font format and fallback as Q21, applied to T51.
            Try
                If IsDBNull(myReader("Q51")) Then
                    T51.ForeColor = Color.Black
                    T51.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q51") = "" Then
                    T51.ForeColor = Color.Black
                    T51.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T51: a nine-field string such as
                    ' "#000000,宋体,42,3,134,False,1,0,0" fails at index 9 before the colour line
                    ' runs, so T51 keeps both its current colour and its font.
                    Dim AA As Object() = Split(myReader("Q51"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T51.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T51.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try

            If IsDBNull(myReader("Q70")) Then T70.Text = "" Else T70.Text = myReader("Q70")
            If IsDBNull(myReader("Q71")) Then T71.Text = "" Else T71.Text = myReader("Q71")
            If IsDBNull(myReader("Q67")) Then T67.Text = "" Else T67.Text = myReader("Q67")


            ' Same ten-field font format and fallback as Q21, applied to T72.
            Try
                If IsDBNull(myReader("Q72")) Then
                    T72.ForeColor = Color.Black
                    T72.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q72") = "" Then
                    T72.ForeColor = Color.Black
                    T72.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T72: if field 6 is "yes", comparing it with 1 throws
                    ' InvalidCastException. ForeColor has already been set by then, so T72 shows
                    ' the new colour with its old font.
                    Dim AA As Object() = Split(myReader("Q72"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T72.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T72.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try

            If IsDBNull(myReader("Q68")) Then T68.Text = "" Else T68.Text = myReader("Q68")
            If IsDBNull(myReader("Q69")) Then T69.Text = "" Else T69.Text = myReader("Q69")
            If IsDBNull(myReader("Q9")) Then T9.Text = "" Else T9.Text = myReader("Q9")


            ' Same ten-field font format and fallback as Q21, applied to T10.
            Try
                If IsDBNull(myReader("Q10")) Then
                    T10.ForeColor = Color.Black
                    T10.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q10") = "" Then
                    T10.ForeColor = Color.Black
                    T10.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T10: a size field of "0" passes CSng, but the Font
                    ' constructor then throws. T10 keeps its old font, while the colour from field
                    ' 0 has already been applied.
                    Dim AA As Object() = Split(myReader("Q10"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T10.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T10.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try

            If IsDBNull(myReader("Q11")) Then T11.Text = "" Else T11.Text = myReader("Q11")
            If IsDBNull(myReader("Q12")) Then T12.Text = "" Else T12.Text = myReader("Q12")

            ' T93, T94 and T63 each follow the plain "0"-means-checked rule and change only their
            ' own box.
            If IsDBNull(myReader("Q93")) Then
                T93.Checked = False
            ElseIf myReader("Q93") = "0" Then
                T93.Checked = True
            Else
                T93.Checked = False
            End If
            If IsDBNull(myReader("Q94")) Then
                T94.Checked = False
            ElseIf myReader("Q94") = "0" Then
                T94.Checked = True
            Else
                T94.Checked = False
            End If

            If IsDBNull(myReader("Q63")) Then
                T63.Checked = False
            ElseIf myReader("Q63") = "0" Then
                T63.Checked = True
            Else
                T63.Checked = False
            End If

            ' Same ten-field font format and fallback as Q21, applied to T64.
            Try
                If IsDBNull(myReader("Q64")) Then
                    T64.ForeColor = Color.Black
                    T64.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q64") = "" Then
                    T64.ForeColor = Color.Black
                    T64.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T64: a value holding only a colour, such as "#000000",
                    ' splits into one field. AA(1) throws at once, so neither the colour nor the
                    ' font of T64 changes.
                    Dim AA As Object() = Split(myReader("Q64"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T64.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T64.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try

            If IsDBNull(myReader("Q65")) Then T65.Text = "" Else T65.Text = myReader("Q65")
            If IsDBNull(myReader("Q66")) Then T66.Text = "" Else T66.Text = myReader("Q66")

            If IsDBNull(myReader("Q53")) Then T53.Text = "" Else T53.Text = myReader("Q53")
            If IsDBNull(myReader("Q54")) Then T54.Text = "" Else T54.Text = myReader("Q54")
            If IsDBNull(myReader("Q55")) Then T55.Text = "" Else T55.Text = myReader("Q55")
            If IsDBNull(myReader("Q56")) Then T56.Text = "" Else T56.Text = myReader("Q56")
            ' Default 600 for null or empty. The same integer and range rule as T15 applies.
            If IsDBNull(myReader("Q52")) Then
                T52.Value = 600
            ElseIf myReader("Q52") = "" Then
                T52.Value = 600
            Else
                ' Worked cases: "600.5" rounds to 600 and "601.5" to 602, and each result must
                ' then fit T52's Minimum and Maximum.
                T52.Value = CInt(myReader("Q52"))
            End If

            ' JXEdit is True for null, empty, "-1" or "-2", and False for any other stored value.
            If IsDBNull(myReader("Q91")) Then
                JXEdit = True
            ElseIf myReader("Q91") = "" Then
                JXEdit = True
            ElseIf myReader("Q91") = "-1" Then
                ' As with the other comparisons, a numeric -1 or -2 in the column also matches.
                ' Worked cases: "0" and "-3" give False, while "-1" gives True.
                JXEdit = True
            ElseIf myReader("Q91") = "-2" Then
                JXEdit = True
            Else
                JXEdit = False
            End If

            ' Same ten-field font format and fallback as Q21, applied to T103.
            Try
                If IsDBNull(myReader("Q103")) Then
                    T103.ForeColor = Color.Black
                    T103.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q103") = "" Then
                    T103.ForeColor = Color.Black
                    T103.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T103: "#808080,宋体,16,3,134,False,0,0,0,1" gives grey
                    ' 16-point 宋体 with only Strikeout set, because the fourth flag alone is 1.
                    Dim AA As Object() = Split(myReader("Q103"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T103.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T103.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try

            If IsDBNull(myReader("Q105")) Then
                T105.Checked = False
            ElseIf myReader("Q105") = "0" Then
                T105.Checked = True
            Else
                T105.Checked = False
            End If


            If IsDBNull(myReader("Q106")) Then
            Else
                Try
                    ' Same loading and scaling as the Q1 image, here for Button12.
                    Dim img4 As Image = System.Drawing.Image.FromFile(Application.StartupPath + "/" + myReader("Q106").ToString)
                    ' Button12 uses the same 2-pixel margin, so a button less than 3 pixels wide
                    ' or high keeps its current image.
                    Dim bmp As Bitmap = New Bitmap(img4, Button12.Width - 2, Button12.Height - 2)
                    img4.Dispose()
                    Button12.Image = bmp
                Catch ex As Exception
                End Try
            End If

            If IsDBNull(myReader("Q107")) Then T107.Text = "" Else T107.Text = myReader("Q107")

            ' Music108Str follows the same null-to-empty rule as the music fields loaded earlier.
            If IsDBNull(myReader("Q108")) Then Music108Str = "" Else Music108Str = myReader("Q108").ToString

            If IsDBNull(myReader("Q109")) Then T109.Text = "" Else T109.Text = myReader("Q109")


            ' Same ten-field font format and fallback as Q21, applied to T110.
            Try
                If IsDBNull(myReader("Q110")) Then
                    T110.ForeColor = Color.Black
                    T110.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q110") = "" Then
                    T110.ForeColor = Color.Black
                    T110.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T110: unit field "4" is GraphicsUnit.Inch, so
                    ' "#000000,宋体,1,4,134,False,1,0,0,0" gives a bold font with an em size of one
                    ' inch rather than one point.
                    Dim AA As Object() = Split(myReader("Q110"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T110.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T110.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try


            If IsDBNull(myReader("Q111")) Then T111.Text = "" Else T111.Text = myReader("Q111")
            If IsDBNull(myReader("Q112")) Then T112.Text = "" Else T112.Text = myReader("Q112")

            If IsDBNull(myReader("Q113")) Then T113.Text = "" Else T113.Text = myReader("Q113")


            ' Same ten-field font format and fallback as Q21, applied to T114.
            Try
                If IsDBNull(myReader("Q114")) Then
                    T114.ForeColor = Color.Black
                    T114.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                ElseIf myReader("Q114") = "" Then
                    T114.ForeColor = Color.Black
                    T114.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
                Else
                    ' Worked example for T114: unit field "6" is GraphicsUnit.Millimeter, so a
                    ' size field of "10" gives a 10 mm em size. The integer is cast to the enum
                    ' without any range check, which leaves the Font constructor to accept or
                    ' reject an unknown unit.
                    Dim AA As Object() = Split(myReader("Q114"), ",")

                    Dim fColor As Color
                    Dim fontName As FontFamily
                    Dim fGraphicsUnit As GraphicsUnit
                    Dim fStyle As FontStyle

                    Dim bStrForeColor As String = AA(0)
                    Dim bStrFontName As String = AA(1)
                    Dim bStrSize As String = AA(2)
                    Dim bstrUnit As String = AA(3)
                    Dim bByteCharSet As String = AA(4)
                    Dim bStrGdiVertical As String = AA(5)
                    Dim bStrBold As String = AA(6)
                    Dim bStrItalic As String = AA(7)
                    Dim bStrUnderline As String = AA(8)
                    Dim bStrStrikeout As String = AA(9)

                    fColor = ColorTranslator.FromHtml(bStrForeColor)
                    T114.ForeColor = fColor

                    fontName = New FontFamily(bStrFontName)

                    fStyle = FontStyle.Regular
                    If bStrBold = 1 Then fStyle = fStyle Or FontStyle.Bold
                    If bStrItalic = 1 Then fStyle = fStyle Or FontStyle.Italic
                    If bStrUnderline = 1 Then fStyle = fStyle Or FontStyle.Underline
                    If bStrStrikeout = 1 Then fStyle = fStyle Or FontStyle.Strikeout

                    fGraphicsUnit = CType(CInt(bstrUnit), GraphicsUnit)


                    T114.Font = New Font(fontName, CSng(bStrSize), fStyle, fGraphicsUnit, CByte(bByteCharSet), CBool(bStrGdiVertical))
                End If
            Catch ex2 As Exception
            End Try
            If IsDBNull(myReader("Q115")) Then T115.Text = "" Else T115.Text = myReader("Q115")
            If IsDBNull(myReader("Q116")) Then T116.Text = "" Else T116.Text = myReader("Q116")

            ' T117 and T118 are the last columns read. After them, control leaves the If and the
            ' reader is closed.
            If IsDBNull(myReader("Q117")) Then
                T117.Checked = False
            ElseIf myReader("Q117") = "0" Then
                T117.Checked = True
            Else
                T117.Checked = False
            End If
            If IsDBNull(myReader("Q118")) Then
                T118.Checked = False
            ElseIf myReader("Q118") = "0" Then
                T118.Checked = True
            Else
                T118.Checked = False
            End If
        End If
        ' Reached only when nothing above threw outside a Try. The reader is closed before the
        ' connection it reads from.
        myReader.Close()
        cnn.Close()
        ' Setting cnn to Nothing after Close only clears the local reference. No connection is
        ' kept on the form between loads.
        cnn = Nothing
        ' Set last so the flag turns True only after every stored setting has been applied to the
        ' controls.
        isFirstPostBack = True
    End Sub
End Class
