' Chou switches the draw between starting and stopping, flipping ChouJiangKaiGuan on each call. On
' the start path it moves DangQianJiangXiang down past items whose winner count is zero or less.
' If the index falls below zero, it ends the whole draw and may open a results window. Otherwise
' it records the state through EditQNBase, lays out the item labels and image from the per-item
' arrays with fixed fallbacks, checks that enough entries remain, and then starts the looped
' MusicGunDong sound, Zhong and Timer1. On the stop path it plays MusicZhong once, runs IsJXText
' over Panel1's controls and puts KaiShiTu back on PanelButton. Every per-item array is read at
' the same DangQianJiangXiang index, so they must stay the same length and order.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Resources
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call adds one to QiDongShu, whichever branch it takes. ChouJiangBaoHuBool is cleared on
    ''' entry and set back to True only on the two normal exits of the start branch. It therefore
    ''' stays False after a stop and after either early close for too few entries.
    ''' </summary>
    Public Sub Chou()

        ChouJiangBaoHuBool = False

        QiDongShu = QiDongShu + 1
        Rem 限制启动次数
        If ZhongJiangTiShiC = False Then
            ' Once the counter reaches 30, and only while ZhongJiangTiShiC is False, Panel7 is
            ' shown as an overlay inset 100 pixels on each side. On a 1024x768 form it becomes
            ' 824x568 at (100,100). The string literals are converted to integers by the property
            ' assignments.
            If QiDongShu >= 30 Then
                Panel7.Visible = True
                Panel7.Width = Me.Width - 200
                Panel7.Height = Me.Height - 200
                Panel7.Top = "100"
                Panel7.Left = "100"
                ' Panel8 becomes a 40-pixel strip across the overlay's width, and Panel9 is placed
                ' 5 pixels in from the top and from the right edge worked out from Panel7's width.
                ' Button3 is centred 20 pixels above the bottom, and TopMost keeps the form above
                ' other windows.
                Panel8.Width = Panel7.Width
                Panel8.Height = "40"
                Panel9.Top = "5"
                Panel9.Left = Panel7.Width - Panel9.Width - 5
                Button3.Top = Panel7.Height - Button3.Height - 20
                Button3.Left = (Panel7.Width - Button3.Width) / 2
                Me.TopMost = True
            End If
        End If

        ' Start path: the switch is cleared here, so the next call takes the stop path.
        If ChouJiangKaiGuan = True Then
            ChouJiangBaoHuBool = False
            ChouJiangKaiGuan = False
            ChaRuBool = False
            Dim ImgURLTingZhiTu1 As System.Drawing.Image
            ' The image is copied into a new Bitmap and the file-backed one is disposed, because
            ' Image.FromFile keeps the file locked while that image is alive. A missing or
            ' unreadable file leaves the current button picture in place.
            Try
                Dim ImgTempTingZhiTu1 As System.Drawing.Image = System.Drawing.Image.FromFile(TingZhiTu)
                ImgURLTingZhiTu1 = New Bitmap(ImgTempTingZhiTu1)
                ImgTempTingZhiTu1.Dispose()
                PanelButton.BackgroundImage = ImgURLTingZhiTu1
            Catch exc As Exception
            End Try

            ' Finds the next item to draw by stepping DangQianJiangXiang down while the current
            ' item's count is zero or less. With counts {5,0,0} and a starting index of 2, the
            ' index goes 2 to 1 to 0 and stops at 0 because that count is 5. With {0,0} it drops
            ' to -1, and the draw ends on the next pass.
            Do
                ' An index below zero means every item has been used up. Q91 is saved as -2, the
                ' status and button are reset, and ChouJiangKaiGuan is set back to True, so any
                ' further call lands here again.
                If DangQianJiangXiang < 0 Then
                    EditQNBase("Q91", "-2")
                    LZhuangTai.Text = "[" & ChouJiangQiShu & "]摇号活动已结束。"
                    ZhuangTaiLeftSub()
                    ChouJiangKaiGuan = True
                    Dim Imgurl8 As System.Drawing.Image
                    Try
                        Dim ImgTemp8 As System.Drawing.Image = System.Drawing.Image.FromFile(KaiShiTu)
                        Imgurl8 = New Bitmap(ImgTemp8)
                        ImgTemp8.Dispose()
                        PanelButton.BackgroundImage = Imgurl8
                    Catch exc As Exception
                    End Try
                    ' Q93Bool gates the results window entirely. When Q94Bool is also True the
                    ' user is asked first; otherwise Form8 opens straight away. In both cases
                    ' Form1's labels are filled before Form8.Show, with LYiChouWanJiang set to 0.
                    If Q93Bool = True Then
                        If Q94Bool = True Then
                            Dim A9 As Microsoft.VisualBasic.MsgBoxResult = MsgBox("号项已摇完,是否要查看摇号结果？", MsgBoxStyle.YesNo, "全能摇号提示您")
                            If A9 = MsgBoxResult.Yes Then

                                Form1.LChouJiangQiShu.Text = ChouJiangQiShu
                                Form1.LWenOrImgStr.Text = WenOrImgStr
                                Form1.LYiChouWanJiang.Text = 0
                                Form8.Show()
                            End If
                        Else

                            Form1.LChouJiangQiShu.Text = ChouJiangQiShu
                            Form1.LWenOrImgStr.Text = WenOrImgStr
                            Form1.LYiChouWanJiang.Text = 0
                            Form8.Show()
                        End If
                    End If
                    ChouJiangBaoHuBool = True
                    Exit Sub
                End If

                ' While the stored state is still -1, each pass stamps ChouJiangQiShu with the
                ' current time as yyyy-MM-dd HH:mm:ss and saves it as Q90. The state only changes
                ' after the loop, so every skipped item repeats this stamp.
                If ChouJiangHuoDongZhuangTai = "-1" Then
                    ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    EditQNBase("Q90", ChouJiangQiShu)
                End If

                If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= 0 Then
                    DangQianJiangXiang = DangQianJiangXiang - 1
                Else
                    Exit Do
                End If

            Loop

            ' The chosen index becomes the new state, both in memory and through EditQNBase as
            ' Q91. Later calls therefore no longer stamp a new ChouJiangQiShu.
            ChouJiangHuoDongZhuangTai = DangQianJiangXiang
            EditQNBase("Q91", DangQianJiangXiang)

            ' A visibility field of "0" shows the label; any other value, including empty, hides
            ' it. The same rule applies to LJPName and LJPImg below.
            If JiangXiangNameXianShiArr(DangQianJiangXiang) = "0" Then
                LJXName.Visible = True
            Else
                LJXName.Visible = False
            End If
            LJXName.Text = JiangXiangNameArr(DangQianJiangXiang)
            ' A font field that is DBNull or empty gives the default: yellow, bold, 42 point.
            ' Otherwise it is a ten-part comma list: HTML colour, family, size, GraphicsUnit
            ' number, GDI character set, vertical flag, then four flags where 1 adds Bold, Italic,
            ' Underline and Strikeout. For example, "#FF0000,Arial,36,3,1,False,1,0,0,0" gives red
            ' bold Arial at 36 points. DBNull is tested before the empty-string comparison, and
            ' the GoTo skips the parsing. Any parse error, such as fewer than ten parts or a
            ' non-numeric flag, is swallowed and keeps whatever was already set.
            Try
                If IsDBNull(JiangXiangNameFontArr(DangQianJiangXiang)) Then
                    LJXName.ForeColor = Color.Yellow
                    LJXName.Font = New Font("宋体", 42, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 1
                End If
                If JiangXiangNameFontArr(DangQianJiangXiang) = "" Then
                    LJXName.ForeColor = Color.Yellow
                    LJXName.Font = New Font("宋体", 42, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 1
                End If
                Dim FontArr1() As Object
                FontArr1 = Split(JiangXiangNameFontArr(DangQianJiangXiang), ",")

                Dim fontArr As String = FontArr1(0)
                Dim fontArr2 As String = FontArr1(1)
                Dim fontArr3 As String = FontArr1(2)
                Dim fontArr4 As String = FontArr1(3)
                Dim fontArr5 As String = FontArr1(4)
                Dim fontArr6 As String = FontArr1(5)
                Dim fontArr7 As String = FontArr1(6)
                Dim fontArr8 As String = FontArr1(7)
                Dim fontArr9 As String = FontArr1(8)
                Dim fontArr10 As String = FontArr1(9)

                LJXName.ForeColor = ColorTranslator.FromHtml(fontArr)
                Dim fontss2 As New FontFamily(fontArr2)
                Dim fontStyles2 As FontStyle = FontStyle.Regular
                ' Each flag is compared numerically, so "1" adds its style and "0" leaves it out;
                ' the chosen styles are OR-ed together.
                If fontArr7 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Bold
                End If

                If fontArr8 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Italic
                End If

                If fontArr9 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Underline
                End If

                If fontArr10 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Strikeout
                End If

                ' The fourth part is cast to a GraphicsUnit value. The size, character set and
                ' vertical flag are converted from text in the Font constructor call.
                Dim units2 As GraphicsUnit = CInt(fontArr4)
                LJXName.Font = New Font(fontss2, fontArr3, fontStyles2, units2, CByte(fontArr5), fontArr6)
            Catch ex As Exception
            End Try

1:

            ' Positions fall back to fixed defaults when DBNull or empty. The top becomes 190, and
            ' the left centres the label from the form and label widths, e.g. (1024 - 300) / 2 =
            ' 362.
            If IsDBNull(JiangXiangNameTopArr(DangQianJiangXiang)) Then
                LJXName.Top = 190
            ElseIf JiangXiangNameTopArr(DangQianJiangXiang) = "" Then
                LJXName.Top = 190
            Else
                LJXName.Top = JiangXiangNameTopArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangNameLeftArr(DangQianJiangXiang)) Then
                LJXName.Left = (Me.Width - LJXName.Width) / 2
            ElseIf JiangXiangNameLeftArr(DangQianJiangXiang) = "" Then
                LJXName.Left = (Me.Width - LJXName.Width) / 2
            Else
                LJXName.Left = JiangXiangNameLeftArr(DangQianJiangXiang)
            End If

            If JiangXiangJPNameXianShiArr(DangQianJiangXiang) = "0" Then
                LJPName.Visible = True
            Else
                LJPName.Visible = False
            End If
            LJPName.Text = JiangXiangJPNameArr(DangQianJiangXiang)

            ' Same font parsing as for LJXName, but the default is bold 20 point.
            Try
                If IsDBNull(JiangXiangJPNameFontArr(DangQianJiangXiang)) Then

                    LJPName.ForeColor = Color.Yellow
                    LJPName.Font = New Font("宋体", 20, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 2
                End If
                If JiangXiangJPNameFontArr(DangQianJiangXiang) = "" Then
                    LJPName.ForeColor = Color.Yellow
                    LJPName.Font = New Font("宋体", 20, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 2
                End If
                Dim FontArr1() As Object
                FontArr1 = Split(JiangXiangJPNameFontArr(DangQianJiangXiang), ",")

                Dim fontArr As String = FontArr1(0)
                Dim fontArr2 As String = FontArr1(1)
                Dim fontArr3 As String = FontArr1(2)
                Dim fontArr4 As String = FontArr1(3)
                Dim fontArr5 As String = FontArr1(4)
                Dim fontArr6 As String = FontArr1(5)
                Dim fontArr7 As String = FontArr1(6)
                Dim fontArr8 As String = FontArr1(7)
                Dim fontArr9 As String = FontArr1(8)
                Dim fontArr10 As String = FontArr1(9)

                LJPName.ForeColor = ColorTranslator.FromHtml(fontArr)
                Dim fontss2 As New FontFamily(fontArr2)
                Dim fontStyles2 As FontStyle = FontStyle.Regular
                If fontArr7 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Bold
                End If

                If fontArr8 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Italic
                End If

                If fontArr9 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Underline
                End If

                If fontArr10 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Strikeout
                End If

                Dim units2 As GraphicsUnit = CInt(fontArr4)
                LJPName.Font = New Font(fontss2, fontArr3, fontStyles2, units2, CByte(fontArr5), fontArr6)
            Catch ex As Exception
            End Try
2:
            ' The default top is 300. Besides centring, a left value of "r" right-aligns with a
            ' 20-pixel margin, e.g. 1024 - 300 - 20 = 704.
            If IsDBNull(JiangXiangJPNameTopArr(DangQianJiangXiang)) Then
                LJPName.Top = 300

            ElseIf JiangXiangJPNameTopArr(DangQianJiangXiang) = "" Then
                LJPName.Top = 300

            Else
                LJPName.Top = JiangXiangJPNameTopArr(DangQianJiangXiang)

            End If

            If IsDBNull(JiangXiangJPNameLeftArr(DangQianJiangXiang)) Then
                LJPName.Left = (Me.Width - LJPName.Width) / 2

            ElseIf JiangXiangJPNameLeftArr(DangQianJiangXiang) = "" Then
                LJPName.Left = (Me.Width - LJPName.Width) / 2

            ElseIf JiangXiangJPNameLeftArr(DangQianJiangXiang) = "r" Then
                LJPName.Left = Me.Width - LJPName.Width - 20

            Else
                LJPName.Left = JiangXiangJPNameLeftArr(DangQianJiangXiang)

            End If

            If JiangXiangJPImgXianShiArr(DangQianJiangXiang) = "0" Then
                LJPImg.Visible = True
            Else
                LJPImg.Visible = False
            End If

            ' Unlike the button picture, a failed load here clears LJPImg's background, so the
            ' previous item's image is not left showing.
            Dim ImgURL1 As System.Drawing.Image
            Try
                Dim ImgTemp1 As System.Drawing.Image = System.Drawing.Image.FromFile(JiangXiangJPImgArr(DangQianJiangXiang))
                ImgURL1 = New Bitmap(ImgTemp1)
                ImgTemp1.Dispose()
                LJPImg.BackgroundImage = ImgURL1
            Catch exc As Exception
                LJPImg.BackgroundImage = Nothing
            End Try

            ' Width and height (200 each by default) are set before the position, so the centred
            ' or right-aligned left uses the new size.
            If IsDBNull(JiangXiangJPImgWidthArr(DangQianJiangXiang)) Then
                LJPImg.Width = 200
            ElseIf JiangXiangJPImgWidthArr(DangQianJiangXiang) = "" Then
                LJPImg.Width = 200
            Else
                LJPImg.Width = JiangXiangJPImgWidthArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangJPImgHeightArr(DangQianJiangXiang)) Then
                LJPImg.Height = 200
            ElseIf JiangXiangJPImgHeightArr(DangQianJiangXiang) = "" Then
                LJPImg.Height = 200
            Else
                LJPImg.Height = JiangXiangJPImgHeightArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangJPImgTopArr(DangQianJiangXiang)) Then
                LJPImg.Top = 350
            ElseIf JiangXiangJPImgTopArr(DangQianJiangXiang) = "" Then
                LJPImg.Top = 350
            Else
                LJPImg.Top = JiangXiangJPImgTopArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangJPImgLeftArr(DangQianJiangXiang)) Then
                LJPImg.Left = (Me.Width - LJPImg.Width) / 2
            ElseIf JiangXiangJPImgLeftArr(DangQianJiangXiang) = "" Then
                LJPImg.Left = (Me.Width - LJPImg.Width) / 2
            ElseIf JiangXiangJPImgLeftArr(DangQianJiangXiang) = "r" Then
                LJPImg.Left = Me.Width - LJPImg.Width - 20
            Else
                LJPImg.Left = JiangXiangJPImgLeftArr(DangQianJiangXiang)
            End If

            ' The text colour, font and offsets below are stored in fields rather than applied to
            ' a control in this method. The default font matches LJXName's.
            Try
                If IsDBNull(JiangXiangTxtFontArr(DangQianJiangXiang)) Then
                    JXTxtColor = Color.Yellow
                    JXTxtFont = New Font("宋体", 42, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 3
                End If
                If JiangXiangTxtFontArr(DangQianJiangXiang) = "" Then
                    JXTxtColor = Color.Yellow
                    JXTxtFont = New Font("宋体", 42, FontStyle.Bold _
                    , GraphicsUnit.Point, CType(134, Byte))
                    GoTo 3
                End If
                Dim FontArr1() As Object
                FontArr1 = Split(JiangXiangTxtFontArr(DangQianJiangXiang), ",")

                Dim fontArr As String = FontArr1(0)
                Dim fontArr2 As String = FontArr1(1)
                Dim fontArr3 As String = FontArr1(2)
                Dim fontArr4 As String = FontArr1(3)
                Dim fontArr5 As String = FontArr1(4)
                Dim fontArr6 As String = FontArr1(5)
                Dim fontArr7 As String = FontArr1(6)
                Dim fontArr8 As String = FontArr1(7)
                Dim fontArr9 As String = FontArr1(8)
                Dim fontArr10 As String = FontArr1(9)

                JXTxtColor = ColorTranslator.FromHtml(fontArr)
                Dim fontss2 As New FontFamily(fontArr2)
                Dim fontStyles2 As FontStyle = FontStyle.Regular
                If fontArr7 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Bold
                End If

                If fontArr8 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Italic
                End If

                If fontArr9 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Underline
                End If

                If fontArr10 = 1 Then
                    fontStyles2 = fontStyles2 Or FontStyle.Strikeout
                End If

                Dim units2 As GraphicsUnit = CInt(fontArr4)
                JXTxtFont = New Font(fontss2, fontArr3, fontStyles2, units2, CByte(fontArr5), fontArr6)
            Catch ex As Exception
            End Try

3:
            ' Each of these fields falls back to a fixed value when DBNull or empty; otherwise the
            ' text is converted to the field's type on assignment.
            If IsDBNull(JiangXiangTxtTopArr(DangQianJiangXiang)) Then
                JXTxtTop = 320
            ElseIf JiangXiangTxtTopArr(DangQianJiangXiang) = "" Then
                JXTxtTop = 320
            Else
                JXTxtTop = JiangXiangTxtTopArr(DangQianJiangXiang)
            End If
            If IsDBNull(JiangXiangTxtLeftArr(DangQianJiangXiang)) Then
                JXTxtLeft = 999999999
            ElseIf JiangXiangTxtLeftArr(DangQianJiangXiang) = "" Then
                JXTxtLeft = 999999999
            Else
                JXTxtLeft = JiangXiangTxtLeftArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangTxtJianTopArr(DangQianJiangXiang)) Then
                JXTxtJianTop = 20
            ElseIf JiangXiangTxtJianTopArr(DangQianJiangXiang) = "" Then
                JXTxtJianTop = 20
            Else
                JXTxtJianTop = JiangXiangTxtJianTopArr(DangQianJiangXiang)
            End If
            If IsDBNull(JiangXiangTxtJianLeftArr(DangQianJiangXiang)) Then
                JXTxtJianLeft = 20
            ElseIf JiangXiangTxtJianLeftArr(DangQianJiangXiang) = "" Then
                JXTxtJianLeft = 20
            Else
                JXTxtJianLeft = JiangXiangTxtJianLeftArr(DangQianJiangXiang)
            End If

            If IsDBNull(JiangXiangXuHaoWidthStrArr(DangQianJiangXiang)) Then
                JXXuHaoWidth = 255
            ElseIf JiangXiangXuHaoWidthStrArr(DangQianJiangXiang) = "" Then
                JXXuHaoWidth = 255
            Else
                JXXuHaoWidth = JiangXiangXuHaoWidthStrArr(DangQianJiangXiang)
            End If

            ' MeiPingXianShi is taken as it is, with no DBNull or empty check, unlike the layout
            ' fields around it.
            MeiPingXianShi = MeiPingXianShiArr(DangQianJiangXiang)

            If IsDBNull(LieShuArr(DangQianJiangXiang)) Then
                LieShu = 1
            ElseIf LieShuArr(DangQianJiangXiang) = "" Then
                LieShu = 1
            Else
                LieShu = LieShuArr(DangQianJiangXiang)
            End If

            ' Shrinks the per-round count for the last, partial round. With 10 winners and 4 per
            ' round, 10 Mod 4 = 2 and 4 * (10 \ 4) = 8, so once 8 have been drawn this round draws
            ' 2. When the total divides evenly, the value stays unchanged.
            If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShi <> 0 Then
                If MeiPingXianShi * (JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) \ MeiPingXianShi) = DangQianJiangXiangZhongJiangRenShu Then
                    MeiPingXianShi = JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShi
                End If
            End If

            ' Both branches refresh the remaining-entry counts. Each then drops the last element
            ' of GunDongShuJuArr and GunDongShuJuIMGArr unless the array holds exactly one, so a
            ' length of 5 becomes indices 0 To 3. Each array is trimmed by its own length.
            If NeiDingBol Then
                ShowMingDanShengYuNeiDing()
                ShowMingDanShengYu(MingDanShu)
                If GunDongShuJuArr.Length <> 1 Then
                    ReDim Preserve GunDongShuJuArr(0 To GunDongShuJuArr.Length - 2)
                    ReDim Preserve GunDongShuJuIMGArr(0 To GunDongShuJuIMGArr.Length - 2)
                End If


                ' When ChuJiangFangShi is True and the round needs more entries than remain (here
                ' the sum of three remaining counts), a message is shown and the switch is reset.
                ' Form9 is then closed with any error ignored, and this form closes before
                ' anything starts.
                If ChuJiangFangShi = True Then
                    If MeiPingXianShi > (DangQianNeiDingShengYuInt + ZongNeiDingShengYuInt + ZhengChangChouShengYuInt) Then
                        MsgBox("当前号项摇号名单数据，少于中号数据！" & vbCrLf & vbCrLf & "检查一下是否黑名单设置过多或者名单被其他号项内定。" & vbCrLf & vbCrLf & "请增加摇号名单数据，或减少号项中号数量。" & vbCrLf & vbCrLf & LianXi)
                        ChouJiangKaiGuan = True
                        Try
                            Form9.Close()
                        Catch ex As Exception
                        End Try
                        Me.Close()
                        Exit Sub
                    End If
                End If

            Else
                ShowMingDanShengYuBuNeiDing(MingDanShu)
                If GunDongShuJuArr.Length <> 1 Then
                    ReDim Preserve GunDongShuJuArr(0 To GunDongShuJuArr.Length - 2)
                    ReDim Preserve GunDongShuJuIMGArr(0 To GunDongShuJuIMGArr.Length - 2)

                End If

                ' Same check, but against ZhengChangChouShengYuInt alone.
                If ChuJiangFangShi = True Then
                    If MeiPingXianShi > ZhengChangChouShengYuInt Then
                        MsgBox("当前号项摇号名单数据，少于中号数据！" & vbCrLf & vbCrLf & "检查一下摇号数据。" & vbCrLf & vbCrLf & "请增加摇号名单数据，或减少号项中号数量。" & vbCrLf & vbCrLf & LianXi)
                        ChouJiangKaiGuan = True
                        Try
                            Form9.Close()
                        Catch ex As Exception
                        End Try
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' JXAdd runs first, then the looped MusicGunDong sound, Zhong and Timer1.
            ' JiangXiangAdd is set only after the timer is on.
            JXAdd()

            PlayFileLoop(MusicGunDong)
            Zhong()
            Timer1.Enabled = True
            JiangXiangAdd = True

            ' Q8BooleanLX is raised only while the round counter is still zero, before it is
            ' incremented.
            If DangQianJiangXiangLunShu = 0 Then
                Q8BooleanLX = True
            End If

            DangQianJiangXiangLunShu = DangQianJiangXiangLunShu + 1

            ' Total rounds is a ceiling division that uses the unadjusted MeiPingXianShiArr value,
            ' so it stays fixed while MeiPingXianShi shrinks. For example, 10 winners at 4 per
            ' round give 2 + 1 = 3.
            DangQianJiangXiangZongLunShu = JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) \ MeiPingXianShiArr(DangQianJiangXiang)
            If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShiArr(DangQianJiangXiang) <> 0 Then
                DangQianJiangXiangZongLunShu = DangQianJiangXiangZongLunShu + 1
            End If

            ' YiChouWanJiang keeps the item's id from JiangXiangIdArr, while YiChouWanJiangId
            ' keeps its array index.
            YiChouWanJiang = JiangXiangIdArr(DangQianJiangXiang)

            YiChouWanJiangId = DangQianJiangXiang
            ' The status text shows this round's possibly reduced count, the round number, total
            ' rounds, the number drawn so far and the item's total. ZhuangTaiLeftSub follows, as
            ' in the end-of-draw path.
            LZhuangTai.Text = "正在摇取【" & JiangXiangNameArr(DangQianJiangXiang) & "】，本轮摇" & MeiPingXianShi & "名（第" & DangQianJiangXiangLunShu & "轮/共" & DangQianJiangXiangZongLunShu & "轮，已摇取" & DangQianJiangXiangZhongJiangRenShu & "名/共" & JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) & "名）"
            ZhuangTaiLeftSub()
            ChouJiangBaoHuBool = True
        Else
            ' Stop path: the switch is set so the next call starts again, and ChaRuBool is raised.
            ' MusicZhong plays once instead of looping, IsJXText runs over Panel1's controls, and
            ' KaiShiTu replaces the button picture using the same copy-and-dispose load.
            ChouJiangKaiGuan = True
            ChouJiangBaoHuBool = False
            ChaRuBool = True
            PlayFile(MusicZhong)
            IsJXText(Panel1.Controls)
            Dim ImgURL2 As System.Drawing.Image
            Try
                Dim ImgTemp2 As System.Drawing.Image = System.Drawing.Image.FromFile(KaiShiTu)
                ImgURL2 = New Bitmap(ImgTemp2)
                ImgTemp2.Dispose()
                PanelButton.BackgroundImage = ImgURL2
            Catch exc As Exception
            End Try
        End If
    End Sub

End Class
