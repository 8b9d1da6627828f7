' Runs the context-menu actions for Form3's display elements: centering, hiding and auto-layout of
' the prize grid, plus the prize font picker. Each change is saved through OleDb to the qnbase or
' jiangxiang table. IdStr names the element the menu acts on. Its prefix before "_" decides
' whether the whole prize grid (JX or JXIMG) or a single control is handled. YiChouWanJiang is the
' jiangxiang row key (q0), and YiChouWanJiangId indexes the per-prize arrays that mirror that row.
' Every database helper opens, uses and closes its own connection, so calls can come in any order.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Drawing.Bitmap
Imports System.ComponentModel.ByteConverter
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Convert
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-prize font strings, indexed by YiChouWanJiangId and kept equal to the q21 value written
    ''' by IsJXTopLeftFont.
    ''' </summary>
    Dim JiangXiangTxtFontArr() As Object
    ''' <summary>
    ''' Per-prize vertical gap between grid rows; the image auto-layout resets it to "20" when the
    ''' rows overflow the panel height.
    ''' </summary>
    Dim JiangXiangTxtJianTopArr() As Object
    ''' <summary>
    ''' Per-prize horizontal gap; a DBNull or empty entry is read as 20 by the auto-layout.
    ''' </summary>
    Dim JiangXiangTxtJianLeftArr() As Object

    ''' <summary>
    ''' Per-prize item count per screen and column count; the auto-layout never lets the column
    ''' count exceed the per-screen count.
    ''' </summary>
    Dim MeiPingXianShiArr(), LieShuArr() As Object

    ''' <summary>
    ''' Lets the user pick a font and color on the sample label "JXa" and saves them to q21 for the
    ''' current prize. The chosen font, color and size of JXa are then copied to every grid label
    ''' JX_n with n below MeiPingXianShi. Any exception, including a database one, is swallowed, and
    ''' the changes made before it stay in place.
    ''' </summary>
    Public Sub IsJXTopLeftFont(ByVal objs As Control.ControlCollection)
        Try
            ' The second loop applies whatever JXFont, Fcolor, JWidth and JHeight hold once the
            ' first loop has finished.
            Dim JXFont As New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
            Dim Fcolor As Color
            Dim JWidth, JHeight As Integer
            For Each obby As Control In objs
                If TypeOf obby Is Label AndAlso obby.Name = "JXa" Then
                    FontDialog1.Font = obby.Font
                    FontDialog1.Color = obby.ForeColor
                    ' The dialog result is not checked; the dialog was seeded with the label's own
                    ' font and color, so a cancel writes those back.
                    FontDialog1.ShowDialog()
                    Dim myConnection1 As New OleDbConnection
                    myConnection1.ConnectionString = DB_CnStr()
                    myConnection1.Open()
                    obby.Font = FontDialog1.Font
                    obby.ForeColor = FontDialog1.Color
                    JXFont = FontDialog1.Font
                    JXTxtFont = FontDialog1.Font
                    Fcolor = FontDialog1.Color
                    JXTxtColor = FontDialog1.Color
                    JWidth = obby.Width
                    JHeight = obby.Height
                    Dim FontP As String
                    Dim ShiZFont(), ShiBFont() As Object
                    Dim j As Object
                    ' Color.ToString gives "Color [Red]" for a named color, so the serialized
                    ' string starts with "Red".
                    FontP = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")
                    ' Font.ToString gives "[Font: Name=Arial, Size=12, Units=3, GdiCharSet=1,
                    ' GdiVerticalFont=False]". Mid drops the brackets, and the value after each
                    ' "=" is appended, which yields "Red,Arial,12,3,1,0".
                    ShiZFont = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")
                    For j = LBound(ShiZFont) To UBound(ShiZFont)  '设置字体样式
                        ShiBFont = Split(ShiZFont(j), "=")
                        FontP = FontP & "," & Replace(Replace(ShiBFont(1), "True", "1"), "False", "0")
                    Next
                    ' Bold, italic, underline and strikeout follow as 1/0 flags in that order. A
                    ' bold-only font ends the example as "Red,Arial,12,3,1,0,1,0,0,0".
                    If FontDialog1.Font.Bold = True Then
                        FontP = FontP & ",1"
                    Else
                        FontP = FontP & ",0"
                    End If
                    If FontDialog1.Font.Italic = True Then
                        FontP = FontP & ",1"
                    Else
                        FontP = FontP & ",0"
                    End If
                    If FontDialog1.Font.Underline = True Then
                        FontP = FontP & ",1"
                    Else
                        FontP = FontP & ",0"
                    End If
                    If FontDialog1.Font.Strikeout = True Then
                        FontP = FontP & ",1"
                    Else
                        FontP = FontP & ",0"
                    End If
                    Dim command As New OleDbCommand
                    Dim sqlString As String
                    ' Only the font string is a parameter; the row key YiChouWanJiang is
                    ' concatenated into the SQL.
                    sqlString = "update jiangxiang set [q21]=?" & " where [q0]=" & YiChouWanJiang & ""
                    command = New OleDbCommand(sqlString, myConnection1)
                    command.Parameters.AddWithValue("@q21", FontP)
                    command.ExecuteNonQuery()
                    myConnection1.Close()
                    myConnection1 = Nothing
                    ' The cache is updated after the database write, so a failed write leaves the
                    ' cache unchanged.
                    JiangXiangTxtFontArr(YiChouWanJiangId) = FontP
                    Exit For
                End If
            Next

            ' Grid labels are named "JX_n". Only those with index n below the per-screen count are
            ' restyled.
            For Each obby As Control In objs
                If TypeOf obby Is Label Then
                    Dim MeiPingYuFen() As Object
                    MeiPingYuFen = Split(obby.Name, "_")
                    If MeiPingYuFen(0) = "JX" Then
                        If MeiPingYuFen(1) < MeiPingXianShi Then
                            obby.Font = JXFont
                            obby.ForeColor = Fcolor
                            obby.Width = JWidth
                            obby.Height = JHeight

                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Centers the element named by IdStr across the form's width and saves its new top. For a JX
    ''' or JXIMG id, the whole grid is re-laid out, and the top of grid item 0 goes to q16/q17. PMD
    ''' centers Panel2 (q80/q81). Any other id centers Me.Controls(IdStr), and the checks below
    ''' store its top in that element's column pair.
    ''' </summary>
    Private Sub ToolStripMenuItemCenter_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCenter.Click

        Dim ttstr() As Object
        ttstr = Split(IdStr, "_")
        If ttstr(0) = "JX" Or ttstr(0) = "JXIMG" Then
            IsJXTopLeftCenter(Panel1.Controls)
            WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop, "")
            JiangXiangTxtLeftArr(YiChouWanJiangId) = ""
        Else
            If ttstr(0) = "PMD" Then
                ' The division gives a Double that is rounded on assignment: a form of 1025 and a
                ' panel of 200 give 412.5, which is stored as 412.
                Panel2.Left = (Me.Width - Panel2.Width) / 2
                WeiZhiTopLeft("q80", "q81", Panel2.Top, "")
            Else
                ' L20, L25, LZhuangTai, PLogo, PanelButton, LJXName, LJPName and LJPImg are all
                ' centered here before the checks below save them.
                Me.Controls(IdStr).Left = (Me.Width - Me.Controls(IdStr).Width) / 2
            End If

        End If
        ' These form-level elements go to qnbase through WeiZhiTopLeft with an empty left value.
        If IdStr = "L20" Then
            WeiZhiTopLeft("q23", "q24", Me.Controls(IdStr).Top, "")
        End If
        If IdStr = "L25" Then
            WeiZhiTopLeft("q28", "q29", Me.Controls(IdStr).Top, "")
        End If
        If IdStr = "LZhuangTai" Then
            WeiZhiTopLeft("q86", "q87", Me.Controls(IdStr).Top, "")
        End If
        If IdStr = "PLogo" Then
            WeiZhiTopLeft("q125", "q126", Me.Controls(IdStr).Top, "")
        End If

        If IdStr = "PanelButton" Then
            WeiZhiTopLeft("q61", "q62", Me.Controls(IdStr).Top, "")
        End If
        ' These prize-level elements go to jiangxiang. Their cached top and left are refreshed
        ' from the centered control so that they match the saved row.
        If IdStr = "LJXName" Then
            WeiZhiJiangTopLeft("q14", "q15", Me.Controls(IdStr).Top, "")
            JiangXiangNameTopArr(YiChouWanJiangId) = (Me.Controls(IdStr).Top).ToString
            JiangXiangNameLeftArr(YiChouWanJiangId) = (Me.Controls(IdStr).Left).ToString
        End If
        If IdStr = "LJPName" Then
            WeiZhiJiangTopLeft("q27", "q28", Me.Controls(IdStr).Top, "")
            JiangXiangJPNameTopArr(YiChouWanJiangId) = (Me.Controls(IdStr).Top).ToString
            JiangXiangJPNameLeftArr(YiChouWanJiangId) = (Me.Controls(IdStr).Left).ToString
        End If
        If IdStr = "LJPImg" Then
            WeiZhiJiangTopLeft("q40", "q41", Me.Controls(IdStr).Top, "")
            JiangXiangJPImgTopArr(YiChouWanJiangId) = (Me.Controls(IdStr).Top).ToString
            JiangXiangJPImgLeftArr(YiChouWanJiangId) = (Me.Controls(IdStr).Left).ToString
        End If

    End Sub
    ''' <summary>
    ''' Lays out the first MeiPingXianShi grid items in LieShu columns centered on the form. Each
    ''' item's column is its name index Mod LieShu, and each item keeps its own top. With XuHaoBool
    ''' set, a serial-number width JXXuHaoWidth is reserved before each text label, and the matching
    ''' "JXid_n" control is moved there. Item 0 records the grid origin in LinShiJXTop/LinShiJXLeft
    ''' for the callers to save.
    ''' </summary>
    Public Sub IsJXTopLeftCenter(ByVal objs As Control.ControlCollection)
        If XuHaoBool = True Then
            Try
                For Each obby As Control In objs
                    If TypeOf obby Is Label Then
                        Dim MeiPingYuFen() As Object
                        MeiPingYuFen = Split(obby.Name, "_")
                        If MeiPingYuFen(0) = "JX" Then
                            If MeiPingYuFen(1) < MeiPingXianShi Then
                                If WenOrImg = True Then
                                    ' The row width is LieShu cells of label, serial width and
                                    ' gap, minus one trailing gap. Form 1000, label 200, serial
                                    ' 40, gap 20 and 3 columns give 760, so the left edge is 120.
                                    JXTxtLeft = (Me.Width - (((obby.Width + JXXuHaoWidth + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2
                                    ' Continuing the example, JX_4 falls in column 1 at 120 + 260
                                    ' + 40 = 420, after its serial-number slot.
                                    obby.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * (JXTxtJianLeft + obby.Width + JXXuHaoWidth) + JXXuHaoWidth, obby.Top)
                                    If MeiPingYuFen(1) = 0 Then
                                        LinShiJXTop = obby.Top
                                        LinShiJXLeft = JXTxtLeft
                                    End If
                                    ' If Panel1 has no JXid_n, the lookup yields Nothing, the call
                                    ' throws, and the Catch ends the whole layout pass.
                                    Panel1.Controls.Item("JXid_" & MeiPingYuFen(1)).left = obby.Left - JXXuHaoWidth
                                Else
                                    ' In image mode, the label is centered under its image column.
                                    ' The label uses whatever JXTxtLeft holds when it is reached,
                                    ' and each JXIMG picture box in this same loop recomputes that
                                    ' value.
                                    obby.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * ((JXTxtJianLeft + LinShiJXIMGWidth)) + ((LinShiJXIMGWidth - obby.Width) / 2), obby.Top)
                                End If
                            End If
                        End If
                    End If
                    ' Picture boxes are placed only in image mode and never reserve a
                    ' serial-number width.
                    If WenOrImg = False Then
                        If TypeOf obby Is PictureBox Then
                            Dim pict As PictureBox
                            Dim MeiPingYuFen() As Object
                            pict = obby
                            MeiPingYuFen = Split(obby.Name, "_")
                            If MeiPingYuFen(0) = "JXIMG" Then
                                If MeiPingYuFen(1) < MeiPingXianShi Then
                                    ' Form 1000, image 220, gap 20 and 3 columns give a row of 700
                                    ' and a left edge of 150.
                                    JXTxtLeft = (Me.Width - (((pict.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2
                                    pict.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * (JXTxtJianLeft + pict.Width), pict.Top)
                                    If MeiPingYuFen(1) = 0 Then
                                        LinShiJXTop = pict.Top
                                        LinShiJXLeft = JXTxtLeft
                                    End If

                                End If

                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        Else
            ' This is the same layout without serial numbers. Form 1000, label 200, gap 20 and 3
            ' columns give a row of 640 and a left edge of 180.
            Try
                For Each obby As Control In objs
                    If TypeOf obby Is Label Then
                        Dim MeiPingYuFen() As Object
                        MeiPingYuFen = Split(obby.Name, "_")
                        If MeiPingYuFen(0) = "JX" Then
                            If MeiPingYuFen(1) < MeiPingXianShi Then
                                If WenOrImg = True Then
                                    JXTxtLeft = (Me.Width - (((obby.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2
                                    obby.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * (JXTxtJianLeft + obby.Width), obby.Top)
                                    If MeiPingYuFen(1) = 0 Then
                                        LinShiJXTop = obby.Top
                                        LinShiJXLeft = JXTxtLeft
                                    End If
                                Else
                                    obby.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * ((JXTxtJianLeft + LinShiJXIMGWidth)) + ((LinShiJXIMGWidth - obby.Width) / 2), obby.Top)
                                End If
                            End If

                        End If
                    End If
                    If WenOrImg = False Then
                        If TypeOf obby Is PictureBox Then
                            Dim pict As PictureBox
                            Dim MeiPingYuFen() As Object
                            pict = obby
                            MeiPingYuFen = Split(obby.Name, "_")
                            If MeiPingYuFen(0) = "JXIMG" Then
                                If MeiPingYuFen(1) < MeiPingXianShi Then
                                    JXTxtLeft = (Me.Width - (((pict.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2
                                    pict.Location = New Point(JXTxtLeft + (CInt(MeiPingYuFen(1)) Mod LieShu) * (JXTxtJianLeft + pict.Width), pict.Top)
                                    If MeiPingYuFen(1) = 0 Then
                                        LinShiJXTop = pict.Top
                                        LinShiJXLeft = JXTxtLeft
                                    End If

                                End If

                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub LPaoMaDeng_MouseHover(sender As Object, e As EventArgs) Handles LPaoMaDeng.MouseHover
        ' Hovering stops the Timer2 ticks so that the marquee text holds still.
        Timer2.Enabled = False
        '鼠标进入时时停止
    End Sub

    Private Sub LPaoMaDeng_MouseLeave(sender As Object, e As EventArgs) Handles LPaoMaDeng.MouseLeave
        ' Leaving turns Timer2 back on whatever its state was before the hover.
        Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' Hides the element named by IdStr and stores a hidden flag of '1' in that element's column.
    ''' PMD hides Panel2, stops its timer and flags q76. Form-level elements are flagged in qnbase,
    ''' while LJXName, LJPName and LJPImg are flagged in the current prize's jiangxiang row.
    ''' </summary>
    Private Sub ToolStripMenuItemHide_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHide.Click

        Dim ttstr() As Object
        ttstr = Split(IdStr, "_")
        If ttstr(0) = "PMD" Then
            EditHide("q76")
            Panel2.Visible = False
            Timer2.Enabled = False
        Else
            ' The search takes in child controls too, such as LPaoMaDeng inside Panel2.
            Me.Controls.Find(IdStr, True)(0).Visible = False
        End If

        If IdStr = "L20" Then
            EditHide("q146")
        End If

        If IdStr = "L25" Then
            EditHide("q147")
        End If

        If IdStr = "LZhuangTai" Then
            EditHide("q82")
        End If

        If IdStr = "PLogo" Then
            EditHide("q121")
        End If

        If IdStr = "PanelButton" Then
            EditHide("q57")
        End If
        If IdStr = "LJXName" Then
            EditJXHide("q12")
        End If
        If IdStr = "LJPName" Then
            EditJXHide("q24")
        End If

        If IdStr = "LJPImg" Then
            EditJXHide("q36")
        End If
    End Sub

    ''' <summary>
    ''' Sets the given qnbase column to '1' on the single row q0=1. The column name is concatenated
    ''' into the SQL, and every call in this file passes a fixed name.
    ''' </summary>
    Public Sub EditHide(ByVal Qid As String)
        Dim myConnection1 As New OleDbConnection
        myConnection1.ConnectionString = DB_CnStr()
        myConnection1.Open()
        Dim command As New OleDbCommand
        Dim sqlString As String
        sqlString = "update qnbase set [" & Qid & "]='" & "1" & "'" & " where [q0]=" & "1"
        command = New OleDbCommand(sqlString, myConnection1)
        command.ExecuteNonQuery()
        myConnection1.Close()
        myConnection1 = Nothing
    End Sub
    ''' <summary>
    ''' Like EditHide, but it writes to the jiangxiang row of the current prize, YiChouWanJiang.
    ''' </summary>
    Public Sub EditJXHide(ByVal Qid As String)
        Dim myConnection1 As New OleDbConnection
        myConnection1.ConnectionString = DB_CnStr()
        myConnection1.Open()
        Dim command As New OleDbCommand
        Dim sqlString As String
        sqlString = "update jiangxiang set [" & Qid & "]='" & "1" & "'" & " where [q0]=" & YiChouWanJiang & ""
        command = New OleDbCommand(sqlString, myConnection1)
        command.ExecuteNonQuery()
        myConnection1.Close()
        myConnection1 = Nothing
    End Sub
    Private Sub ToolStripMenuItemAuto_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemAuto.Click
        '自动设置行数
        Dim ttstr() As Object
        ttstr = Split(IdStr, "_")
        If ttstr(0) = "JX" Or ttstr(0) = "JXIMG" Then
            ' The column count is clamped to the per-screen count: 5 columns with 3 per screen
            ' become 3, which is saved to q20.
            If CInt(LieShuArr(YiChouWanJiangId)) > CInt(MeiPingXianShiArr(YiChouWanJiangId)) Then
                LieShuArr(YiChouWanJiangId) = MeiPingXianShiArr(YiChouWanJiangId)
                LieShu = MeiPingXianShiArr(YiChouWanJiangId)
                EditJXAuto("q20", LieShu)

            End If


            '是否要自动设置的行数加文字以上行的高度小于面板的高度若超过，则自动设置行距
            Dim LinShiLabel As New Label
            ' A hidden, autosized label with the longest prize text plus two spaces measures how
            ' wide one text cell must be.
            LinShiLabel.Name = "LinShiTextBox_1"
            LinShiLabel.Font = JXTxtFont
            LinShiLabel.Text = MaxLenJiangStr + Space(2)

            LinShiLabel.AutoSize = True
            LinShiLabel.Visible = False
            Panel1.Controls.Add(LinShiLabel)
            If IsDBNull(JiangXiangTxtJianLeftArr(YiChouWanJiangId)) Then
                JXTxtJianLeft = 20
            Else
                If JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "" Then
                    JXTxtJianLeft = 20
                Else
                    JXTxtJianLeft = JiangXiangTxtJianLeftArr(YiChouWanJiangId)
                End If
            End If

            If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) Then
                JiangXiangImgWidthArr(YiChouWanJiangId) = "220"
            Else
                If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                    JiangXiangImgWidthArr(YiChouWanJiangId) = "220"
                End If
            End If
            ' The grid top is forced to 320 in both modes, and the height check below reserves
            ' that space.
            JiangXiangTxtTopArr(YiChouWanJiangId) = "320"
            JXTxtTop = 320

            If WenOrImg = True Then
                ' If the row overflows the panel, the column count shrinks with a gap of 20. A
                ' panel of 1000 and a cell of 300 give 1000 \ 320 = 3. A cell wider than the panel
                ' still gets one column.
                If LieShuArr(YiChouWanJiangId) * (LinShiLabel.Width + JXTxtJianLeft) > Panel1.Width Then
                    LieShuArr(YiChouWanJiangId) = (Math.Max(Panel1.Width \ (LinShiLabel.Width + 20), 1)).ToString()
                    LieShu = LieShuArr(YiChouWanJiangId)
                    JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "20"
                    JXTxtJianLeft = 20
                    EditJXAuto("q23", JXTxtJianLeft)
                    EditJXAuto("q20", LieShu)
                End If
            Else
                ' An image row that overflows the panel shrinks the image width. Panel 1000, 4
                ' columns, width 220 and gap 40 give 1040 > 1000, so the width becomes 1000 \ 4 -
                ' 20 = 230, which fits exactly with a gap of 20.
                If LieShuArr(YiChouWanJiangId) * (JiangXiangImgWidthArr(YiChouWanJiangId) + JXTxtJianLeft) > Panel1.Width Then
                    JiangXiangImgWidthArr(YiChouWanJiangId) = CStr((Panel1.Width \ LieShuArr(YiChouWanJiangId)) - 20)
                    JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "20"
                    JXTxtJianLeft = 20
                    EditJXAuto("q43", JiangXiangImgWidthArr(YiChouWanJiangId))
                    EditJXAuto("q23", JXTxtJianLeft)
                End If
                Dim MYCOUNT As Integer
                ' MYCOUNT is the row count rounded up: 10 items in 4 columns give 2.5, which is
                ' not 2, so there are 3 rows.
                If MeiPingXianShiArr(YiChouWanJiangId) / LieShu = MeiPingXianShiArr(YiChouWanJiangId) \ LieShu Then
                    MYCOUNT = MeiPingXianShiArr(YiChouWanJiangId) \ LieShu
                Else
                    MYCOUNT = MeiPingXianShiArr(YiChouWanJiangId) \ LieShu + 1
                End If
                ' The rows must fit below top 320 with 85 more held back. A panel of 800 leaves
                ' 395. With 3 rows, image 150, label 30 and gap 20, 600 > 395, so the image height
                ' becomes 395 \ 3 - 30 - 20 = 81.
                If (MYCOUNT) * (JiangXiangImgHeightArr(YiChouWanJiangId) + LinShiLabel.Height + JXTxtJianTop) > Panel1.Height - 320 - 85 Then
                    JiangXiangImgHeightArr(YiChouWanJiangId) = CStr(((Panel1.Height - 320 - 85) \ MYCOUNT) - LinShiLabel.Height - 20)

                    JiangXiangTxtJianTopArr(YiChouWanJiangId) = "20"
                    JXTxtJianTop = 20
                    JiangXiangTxtTopArr(YiChouWanJiangId) = "320"
                    JXTxtTop = 320
                    EditJXAuto("q44", JiangXiangImgHeightArr(YiChouWanJiangId))
                    EditJXAuto("q22", JXTxtJianTop)
                End If
            End If
            '补充添加与删除
            JXAddAuto()

            ' The recentering happens after JXAddAuto, and the grid top is then saved as the fixed
            ' 320.
            IsJXTopLeftCenter(Panel1.Controls)
            WeiZhiJiangTopLeft("q16", "q17", "320", "")
            JiangXiangTxtLeftArr(YiChouWanJiangId) = ""
        Else
            ' A non-grid control is only centered here; its position is not saved.
            Me.Controls(IdStr).Left = (Me.Width - Me.Controls(IdStr).Width) / 2
        End If
    End Sub

    ''' <summary>
    ''' Writes one value into the given jiangxiang column of the current prize's row. OleDb binds
    ''' the "?" by position, so the parameter name is not used, and Nothing is stored as an empty
    ''' string.
    ''' </summary>
    Public Sub EditJXAuto(ByVal Qid As String, ByVal QVal As String)
        Dim myConnection1 As New OleDbConnection
        myConnection1.ConnectionString = DB_CnStr()
        myConnection1.Open()
        Dim command As New OleDbCommand
        Dim sqlString As String
        sqlString = "update jiangxiang set [" & Qid & "]=?" & " where [q0]=" & YiChouWanJiang & ""
        command = New OleDbCommand(sqlString, myConnection1)
        command.Parameters.AddWithValue("@val", If(QVal Is Nothing, "", QVal))
        command.ExecuteNonQuery()
        myConnection1.Close()
        myConnection1 = Nothing

    End Sub
End Class
