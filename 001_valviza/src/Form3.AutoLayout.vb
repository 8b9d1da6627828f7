' Builds the winner grid on Panel1 and arranges the form's fixed controls. JXAddAuto clears Panel1
' and sizes every cell from a hidden label holding MaxLenJiangStr. It then fills MeiPingXianShi
' cells in rows of LieShu, starting at y=320, each with a random name from ChouJiangMingDanArr.
' XuHaoBool adds sequence-number labels, WenOrImg chooses text or pictures, and the per-prize
' arrays indexed by YiChouWanJiangId supply alignment, image size and size mode. AutoPaiBan moves
' the fixed controls, passes each position to WeiZhiTopLeft or WeiZhiJiangTopLeft, and writes the
' prize label positions back into the per-prize arrays.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has four layouts: with or without a sequence column (XuHaoBool), each as text or picture
    ''' cells (WenOrImg). Every layout starts by calling QingKongMianBan on Panel1, then adds an
    ''' invisible measuring control, then adds one cell per loop pass.
    ''' </summary>
    Public Sub JXAddAuto() ''获奖人员名单面板 中奖结果面板赋值
        ' These variables are reassigned on every loop pass. Each New control is owned by Panel1
        ' once it is added, so reusing a variable does not drop the control.
        Dim YuanMian1, YuanMian2, YuanMian3 As Label
        If XuHaoBool = True Then
            Dim JXTxtLoopI As Integer = 0
            Dim JXTxtIndex As Integer
            Dim JXTxtLoopJ As Integer = 0
            ' Runs before any control is added, so the new measuring label and cells are the ones
            ' the loop fills.
            QingKongMianBan(Panel1)
            If WenOrImg = True Then
                ' Hidden AutoSize label holding the longest name plus two spaces. Its auto-sized
                ' Width and Height become the size of every name cell, so all cells match the
                ' widest entry.
                YuanMian1 = New Label
                YuanMian1.Name = "JXa"
                YuanMian1.ForeColor = JXTxtColor
                YuanMian1.Font = JXTxtFont
                YuanMian1.Text = MaxLenJiangStr & Space(2)
                YuanMian1.AutoSize = True
                YuanMian1.Visible = False
                Panel1.Controls.Add(YuanMian1)
                ' The cell grid uses JXTxtLoopJ as the column and JXTxtLoopI as the row. Both are
                ' advanced at the bottom of the loop.
                For JXTxtIndex = 0 To MeiPingXianShi - 1
                    YuanMian2 = New Label
                    YuanMian3 = New Label
                    YuanMian2.Name = "JX_" & JXTxtIndex
                    YuanMian3.Name = "JXid_" & JXTxtIndex
                    YuanMian2.ForeColor = JXTxtColor
                    YuanMian3.ForeColor = JXTxtColor
                    YuanMian2.Font = JXTxtFont
                    YuanMian3.Font = JXTxtFont
                    ' Each cell starts with a name picked at random through Rnd. The same
                    ' expression is reused in every layout.
                    YuanMian2.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                    ' Numbers the cells so that the last one equals ZongJiXuHaoInt. For example,
                    ' ZongJiXuHaoInt=20 and MeiPingXianShi=5 give 16, 17, 18, 19, 20. The integer
                    ' result is converted implicitly to Text.
                    YuanMian3.Text = ((ZongJiXuHaoInt - MeiPingXianShi) + 1) + JXTxtIndex
                    YuanMian2.AutoSize = False
                    YuanMian3.AutoSize = False
                    ' AutoSize is off, so these fixed sizes hold even when the random name is
                    ' shorter or longer than the measuring text.
                    YuanMian2.Width = YuanMian1.Width
                    YuanMian3.Width = JXXuHaoWidth
                    YuanMian2.Height = YuanMian1.Height
                    YuanMian3.Height = YuanMian1.Height
                    YuanMian2.ContextMenuStrip = ContextMenuStrip1
                    ' Maps the prize's stored alignment text to a ContentAlignment. A DBNull entry
                    ' or any unrecognised value falls back to MiddleLeft.
                    If IsDBNull(JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                    Else
                        If JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleRight
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                        End If
                    End If
                    YuanMian3.TextAlign = ContentAlignment.MiddleCenter
                    ' JXTxtLeft is computed from the first cell only while it equals 999999999 and
                    ' is then stored, so later cells and later calls reuse it. Example:
                    ' Me.Width=1920, name width 200, gap 40, number width 60 and LieShu=3 give
                    ' (1920-(300*3-40))/2 = 530.
                    If JXTxtLeft = 999999999 Then
                        JXTxtLeft = Math.Round((Me.Width - (((YuanMian1.Width + JXTxtJianLeft + YuanMian3.Width) * LieShu) - JXTxtJianLeft)) / 2)
                    End If
                    ' Each column step is gap + name width + number width. The name label is
                    ' shifted right by the number width so it sits just after its number label.
                    ' With the values above, column 1 places its number at 830 and its name at
                    ' 890.
                    YuanMian2.Location = New Point(JXTxtLeft + (JXTxtLoopJ * (JXTxtJianLeft + YuanMian1.Width + YuanMian3.Width)) + YuanMian3.Width, 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian1.Height)))

                    YuanMian3.Location = New Point(JXTxtLeft + (JXTxtLoopJ * (JXTxtJianLeft + YuanMian1.Width + YuanMian3.Width)), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian1.Height)))
                    YuanMian2.BackColor = Color.Transparent
                    YuanMian3.BackColor = Color.Transparent

                    ' Name and number labels get separate mouse handler sets, JX_ and JXid_. The
                    ' controls are also named by loop index (JX_n, JXid_n).
                    AddHandler YuanMian2.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian2.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian2.MouseUp, AddressOf JX_MouseUp
                    AddHandler YuanMian3.MouseDown, AddressOf JXid_MouseDown
                    AddHandler YuanMian3.MouseMove, AddressOf JXid_MouseMove
                    AddHandler YuanMian3.MouseUp, AddressOf JXid_MouseUp

                    Panel1.Controls.Add(YuanMian2)
                    Panel1.Controls.Add(YuanMian3)
                    ' Wraps to the next row after the last column. Setting J to -1 and then
                    ' incrementing gives 0. With LieShu=3, indices 0 to 5 map to (row,col) (0,0),
                    ' (0,1), (0,2), (1,0), (1,1), (1,2).
                    If JXTxtLoopJ = LieShu - 1 Then
                        JXTxtLoopJ = -1
                        JXTxtLoopI = JXTxtLoopI + 1
                    End If
                    JXTxtLoopJ = JXTxtLoopJ + 1
                Next
            Else '获奖名单图片参数
                Dim JiangXiangImgWidthInt, JiangXiangImgHeightInt As Integer
                ' Picture width and height default to 220 when the prize's setting is DBNull or
                ' empty. Otherwise the stored text is converted implicitly to Integer.
                If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) = True Then
                    JiangXiangImgWidthInt = 220
                Else
                    If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgWidthInt = 220
                    Else
                        JiangXiangImgWidthInt = JiangXiangImgWidthArr(YiChouWanJiangId)
                    End If
                End If
                If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) = True Then
                    JiangXiangImgHeightInt = 220
                Else
                    If JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgHeightInt = 220
                    Else
                        JiangXiangImgHeightInt = JiangXiangImgHeightArr(YiChouWanJiangId)
                    End If
                End If


                ' Plays the same measuring role as YuanMian1. Here only its Height is used, for
                ' the caption labels and the row stride.
                Dim YuanMian4 As Label
                Dim YuanMian4_1 As Label
                Dim YuanMian4_2 As PictureBox
                YuanMian4 = New Label
                YuanMian4.Name = "JXa"
                YuanMian4.ForeColor = JXTxtColor
                YuanMian4.Font = JXTxtFont
                YuanMian4.Text = MaxLenJiangStr & Space(2)
                YuanMian4.AutoSize = True
                YuanMian4.Visible = False
                Panel1.Controls.Add(YuanMian4)
                Dim RndInteger As Integer
                For JXTxtIndex = 0 To MeiPingXianShi - 1
                    YuanMian4_1 = New Label
                    YuanMian4_2 = New PictureBox
                    YuanMian4_1.Name = "JX_" & JXTxtIndex
                    YuanMian4_2.Name = "JXIMG_" & JXTxtIndex
                    YuanMian4_1.ForeColor = JXTxtColor
                    YuanMian4_1.Font = JXTxtFont
                    ' The index is kept in a variable so that the caption text and the picture
                    ' path come from the same ChouJiangMingDanArr and ChouJiangMingDanIMGArr
                    ' position.
                    RndInteger = Int(Rnd() * UBound(ChouJiangMingDanArr))
                    YuanMian4_1.Text = ChouJiangMingDanArr(RndInteger)
                    YuanMian4_1.AutoSize = False
                    YuanMian4_1.Width = JiangXiangImgWidthInt
                    YuanMian4_1.Height = YuanMian4.Height
                    YuanMian4_1.ContextMenuStrip = ContextMenuStrip1
                    If IsDBNull(JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        YuanMian4_1.TextAlign = ContentAlignment.MiddleLeft
                    Else
                        If JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                            YuanMian4_1.TextAlign = ContentAlignment.MiddleLeft
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                            YuanMian4_1.TextAlign = ContentAlignment.MiddleRight
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                            YuanMian4_1.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            YuanMian4_1.TextAlign = ContentAlignment.MiddleLeft
                        End If
                    End If
                    YuanMian4_2.Width = JiangXiangImgWidthInt
                    YuanMian4_2.Height = JiangXiangImgHeightInt
                    ' Copies the loaded file into a new Bitmap and disposes the original. An Image
                    ' from FromFile keeps its file locked until disposed, so the copy leaves the
                    ' file free while the picture is shown.
                    Try
                        Dim img1 As Image = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(RndInteger))
                        Dim img2 As New Bitmap(img1)
                        img1.Dispose()
                        YuanMian4_2.Image = img2
                    Catch ex As Exception
                        ' If the entry's picture cannot be loaded, the error image is shown. If
                        ' that load also fails, the box stays empty and the loop continues.
                        Try
                            YuanMian4_2.Image = Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                        Catch ex0 As Exception

                        End Try
                    End Try
                    ' Stored on every pass. All boxes share one size, so after the loop these
                    ' fields hold that common picture size.
                    LinShiJXIMGWidth = YuanMian4_2.Width
                    LinShiJXIMGHeight = YuanMian4_2.Height
                    ' Same stored-once centering as the text layout, with the picture width as the
                    ' cell width. Example: width 220, gap 40, LieShu=4 and Me.Width=1920 give
                    ' (1920-(260*4-40))/2 = 460.
                    If JXTxtLeft = 999999999 Then
                        JXTxtLeft = Math.Round((Me.Width - (((YuanMian4_2.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2)
                    End If
                    ' When the setting is "0", the caption label is shown 10 pixels under its
                    ' picture. The row stride then includes the caption height.
                    If JiangXiangImgXianShiNameArr(YiChouWanJiangId) = "0" Then
                        YuanMian4_2.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian4_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian4_2.Height + YuanMian4.Height)))
                        YuanMian4_1.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian4_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian4_2.Height + YuanMian4.Height)) + YuanMian4_2.Height + 10)
                    Else
                        YuanMian4_2.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian4_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian4_2.Height)))
                        YuanMian4_1.Visible = False
                    End If

                    YuanMian4_1.BackColor = Color.Transparent
                    YuanMian4_2.BackColor = Color.Transparent
                    YuanMian4_2.ContextMenuStrip = ContextMenuStrip1
                    ' Maps the stored fit mode to a PictureBoxSizeMode. A DBNull entry or an
                    ' unknown value falls back to Zoom.
                    If IsDBNull(JiangXiangImgFangShiArr(YiChouWanJiangId)) Then
                        YuanMian4_2.SizeMode = PictureBoxSizeMode.Zoom
                    Else
                        If JiangXiangImgFangShiArr(YiChouWanJiangId) = "固定尺寸" Then
                            YuanMian4_2.SizeMode = PictureBoxSizeMode.StretchImage
                        ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片裁切" Then
                            YuanMian4_2.SizeMode = PictureBoxSizeMode.Normal
                        ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片居中裁切" Then
                            YuanMian4_2.SizeMode = PictureBoxSizeMode.CenterImage
                        Else
                            YuanMian4_2.SizeMode = PictureBoxSizeMode.Zoom
                        End If
                    End If

                    ' The picture and its caption share the JX_ handlers, so both respond to the
                    ' mouse the same way as text name cells.
                    AddHandler YuanMian4_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian4_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian4_2.MouseUp, AddressOf JX_MouseUp
                    Panel1.Controls.Add(YuanMian4_2)
                    AddHandler YuanMian4_1.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian4_1.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian4_1.MouseUp, AddressOf JX_MouseUp
                    Panel1.Controls.Add(YuanMian4_1)
                    If JXTxtLoopJ = LieShu - 1 Then
                        JXTxtLoopJ = -1
                        JXTxtLoopI = JXTxtLoopI + 1
                    End If
                    JXTxtLoopJ = JXTxtLoopJ + 1
                Next
            End If
        Else
            ' Layout without the sequence column. Only name labels are created, so each cell is
            ' one name width wide.
            Dim JXTxtLoopI As Integer = 0
            Dim JXTxtIndex As Integer
            Dim JXTxtLoopJ As Integer = 0
            QingKongMianBan(Panel1)
            If WenOrImg = True Then
                YuanMian1 = New Label
                YuanMian1.Name = "JXa"
                YuanMian1.ForeColor = JXTxtColor
                YuanMian1.Font = JXTxtFont
                YuanMian1.Text = MaxLenJiangStr & Space(2)
                YuanMian1.AutoSize = True
                YuanMian1.Visible = False
                Panel1.Controls.Add(YuanMian1)
                For JXTxtIndex = 0 To MeiPingXianShi - 1
                    YuanMian2 = New Label
                    YuanMian2.Name = "JX_" & JXTxtIndex
                    YuanMian2.ForeColor = JXTxtColor
                    YuanMian2.Font = JXTxtFont
                    ' The name label here carries no number label beside it, so the JXid_ handlers
                    ' are not attached.
                    YuanMian2.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                    YuanMian2.AutoSize = False
                    YuanMian2.Width = YuanMian1.Width
                    YuanMian2.Height = YuanMian1.Height
                    YuanMian2.ContextMenuStrip = ContextMenuStrip1
                    If IsDBNull(JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                    Else
                        If JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleRight
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                            YuanMian2.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            YuanMian2.TextAlign = ContentAlignment.MiddleLeft
                        End If
                    End If
                    ' Centering without number labels. Example: name width 200, gap 40, LieShu=3
                    ' and Me.Width=1920 give (1920-(240*3-40))/2 = 620.
                    If JXTxtLeft = 999999999 Then
                        JXTxtLeft = Math.Round((Me.Width - (((YuanMian1.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2)
                    End If
                    ' The column step is gap + name width. With the values above, columns start at
                    ' 620, 860 and 1100.
                    YuanMian2.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian1.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian1.Height)))
                    YuanMian2.BackColor = Color.Transparent
                    AddHandler YuanMian2.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian2.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian2.MouseUp, AddressOf JX_MouseUp
                    Panel1.Controls.Add(YuanMian2)
                    If JXTxtLoopJ = LieShu - 1 Then
                        JXTxtLoopJ = -1
                        JXTxtLoopI = JXTxtLoopI + 1
                    End If
                    JXTxtLoopJ = JXTxtLoopJ + 1
                Next
            Else
                ' The picture branch below matches the one in the sequence-number layout: 220
                ' defaults, bitmap copy, error-image fallback and the same fit-mode mapping.
                Dim JiangXiangImgWidthInt, JiangXiangImgHeightInt As Integer
                If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) = True Then
                    JiangXiangImgWidthInt = 220
                Else
                    If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgWidthInt = 220
                    Else
                        JiangXiangImgWidthInt = JiangXiangImgWidthArr(YiChouWanJiangId)
                    End If
                End If
                If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) = True Then
                    JiangXiangImgHeightInt = 220
                Else
                    If JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgHeightInt = 220
                    Else
                        JiangXiangImgHeightInt = JiangXiangImgHeightArr(YiChouWanJiangId)
                    End If
                End If


                Dim YuanMian5 As Label
                Dim YuanMian5_1 As Label
                Dim YuanMian5_2 As PictureBox
                YuanMian5 = New Label
                YuanMian5.Name = "JXa"
                YuanMian5.ForeColor = JXTxtColor
                YuanMian5.Font = JXTxtFont
                YuanMian5.Text = MaxLenJiangStr & Space(2)
                YuanMian5.AutoSize = True
                YuanMian5.Visible = False
                Panel1.Controls.Add(YuanMian5)
                Dim RndInteger As Integer
                For JXTxtIndex = 0 To MeiPingXianShi - 1
                    YuanMian5_1 = New Label
                    YuanMian5_2 = New PictureBox
                    YuanMian5_1.Name = "JX_" & JXTxtIndex
                    YuanMian5_2.Name = "JXIMG_" & JXTxtIndex
                    YuanMian5_1.ForeColor = JXTxtColor
                    YuanMian5_1.Font = JXTxtFont
                    ' This index again ties the caption text to the picture path from the same
                    ' position.
                    RndInteger = Int(Rnd() * UBound(ChouJiangMingDanArr))
                    YuanMian5_1.Text = ChouJiangMingDanArr(RndInteger)
                    YuanMian5_1.AutoSize = False
                    YuanMian5_1.Width = JiangXiangImgWidthInt
                    YuanMian5_1.Height = YuanMian5.Height
                    YuanMian5_1.ContextMenuStrip = ContextMenuStrip1
                    If IsDBNull(JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        YuanMian5_1.TextAlign = ContentAlignment.MiddleLeft
                    Else
                        If JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                            YuanMian5_1.TextAlign = ContentAlignment.MiddleLeft
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                            YuanMian5_1.TextAlign = ContentAlignment.MiddleRight
                        ElseIf JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                            YuanMian5_1.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            YuanMian5_1.TextAlign = ContentAlignment.MiddleLeft
                        End If
                    End If
                    YuanMian5_2.Width = JiangXiangImgWidthInt
                    YuanMian5_2.Height = JiangXiangImgHeightInt
                    ' Copying and disposing releases the file lock, as in the branch above.
                    Try
                        Dim img1 As Image = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(RndInteger))
                        Dim img2 As New Bitmap(img1)
                        img1.Dispose()
                        YuanMian5_2.Image = img2
                    Catch ex As Exception
                        Try
                            YuanMian5_2.Image = Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                        Catch ex0 As Exception

                        End Try
                    End Try
                    LinShiJXIMGWidth = YuanMian5_2.Width
                    LinShiJXIMGHeight = YuanMian5_2.Height
                    If JXTxtLeft = 999999999 Then
                        JXTxtLeft = Math.Round((Me.Width - (((YuanMian5_2.Width + JXTxtJianLeft) * LieShu) - JXTxtJianLeft)) / 2)
                    End If

                    ' The caption-under-picture rule repeats here. Without a caption, the stride
                    ' drops the caption height.
                    If JiangXiangImgXianShiNameArr(YiChouWanJiangId) = "0" Then
                        YuanMian5_2.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian5_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian5_2.Height + YuanMian5.Height)))
                        YuanMian5_1.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian5_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian5_2.Height + YuanMian5.Height)) + YuanMian5_2.Height + 10)
                    Else

                        YuanMian5_2.Location = New Point(JXTxtLeft + JXTxtLoopJ * (JXTxtJianLeft + YuanMian5_2.Width), 320 + (JXTxtLoopI * (JXTxtJianTop + YuanMian5_2.Height)))
                        YuanMian5_1.Visible = False
                    End If

                    YuanMian5_1.BackColor = Color.Transparent
                    YuanMian5_2.BackColor = Color.Transparent
                    YuanMian5_2.ContextMenuStrip = ContextMenuStrip1
                    If IsDBNull(JiangXiangImgFangShiArr(YiChouWanJiangId)) Then
                        YuanMian5_2.SizeMode = PictureBoxSizeMode.Zoom
                    Else
                        If JiangXiangImgFangShiArr(YiChouWanJiangId) = "固定尺寸" Then
                            YuanMian5_2.SizeMode = PictureBoxSizeMode.StretchImage
                        ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片裁切" Then
                            YuanMian5_2.SizeMode = PictureBoxSizeMode.Normal
                        ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片居中裁切" Then
                            YuanMian5_2.SizeMode = PictureBoxSizeMode.CenterImage
                        Else
                            YuanMian5_2.SizeMode = PictureBoxSizeMode.Zoom
                        End If
                    End If

                    AddHandler YuanMian5_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian5_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian5_2.MouseUp, AddressOf JX_MouseUp
                    Panel1.Controls.Add(YuanMian5_2)
                    AddHandler YuanMian5_1.MouseDown, AddressOf JX_MouseDown
                    AddHandler YuanMian5_1.MouseMove, AddressOf JX_MouseMove
                    AddHandler YuanMian5_1.MouseUp, AddressOf JX_MouseUp
                    Panel1.Controls.Add(YuanMian5_1)
                    ' Same row wrap as the other layouts. Every cell uses a column in 0 to
                    ' LieShu-1.
                    If JXTxtLoopJ = LieShu - 1 Then
                        JXTxtLoopJ = -1
                        JXTxtLoopI = JXTxtLoopI + 1
                    End If
                    JXTxtLoopJ = JXTxtLoopJ + 1
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' The menu entry only runs AutoPaiBan, so the menu and direct calls produce the same layout.
    ''' </summary>
    Private Sub ToolStripMenuItemMainAuto_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemMainAuto.Click
        AutoPaiBan()
    End Sub

    ''' <summary>
    ''' Each control is moved first and WeiZhiTopLeft or WeiZhiJiangTopLeft is called after it with
    ''' a key pair and the new position. Because of this order, the helpers always receive the
    ''' updated values.
    ''' </summary>
    Public Sub AutoPaiBan() ''自动排版
        '  +PanelButton 按钮面板、L20中奖按钮、L25摇奖按钮、LZhuangTai状态栏、Panel2走马灯面板
        L20.Top = 30
        ' Centers horizontally. Example: Me.Width=1920 and L20.Width=300 give Left=810.
        L20.Left = Math.Round((Me.Width - L20.Width) / 2)
        ' Most calls pass an empty string in place of Left. Only PLogo passes both coordinates.
        WeiZhiTopLeft("q23", "q24", L20.Top, "")
        L25.Top = 86
        L25.Left = Math.Round((Me.Width - L25.Width) / 2)
        WeiZhiTopLeft("q28", "q29", L25.Top, "")

        ' Positions from the bottom edge: the button panel sits 100 pixels above it and the status
        ' bar 50 pixels above it. Both follow the current form height.
        PanelButton.Top = Me.Height - PanelButton.Height - 100
        PanelButton.Left = Math.Round((Me.Width - PanelButton.Width) / 2)
        WeiZhiTopLeft("q61", "q62", PanelButton.Top, "")

        LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
        LZhuangTai.Left = Math.Round((Me.Width - LZhuangTai.Width) / 2)
        WeiZhiTopLeft("q86", "q87", LZhuangTai.Top, "")

        ' PaoMaDengFangXiang chooses between the bottom edge and the top edge for Panel2. Left is
        ' always 0.
        If PaoMaDengFangXiang = True Then
            Panel2.Top = Me.Height - Panel2.Height
        Else
            Panel2.Top = 0
        End If
        Panel2.Left = 0
        WeiZhiTopLeft("q80", "q81", Panel2.Top, "")

        ' The logo gets a fixed position, not one derived from the form size.
        PLogo.Top = 100
        PLogo.Left = 100
        WeiZhiTopLeft("q125", "q126", PLogo.Top, PLogo.Left)

        ' The prize name label is centered at y=190. Its new Top and Left are then saved as
        ' strings into the arrays for the current prize (YiChouWanJiangId).
        LJXName.Top = 190
        LJXName.Left = Math.Round((Me.Width - LJXName.Width) / 2)
        WeiZhiJiangTopLeft("q14", "q15", LJXName.Top, "")
        ' These writes overwrite any earlier stored position for this prize, so they hold the auto
        ' layout until changed again.
        JiangXiangNameTopArr(YiChouWanJiangId) = LJXName.Top.ToString
        JiangXiangNameLeftArr(YiChouWanJiangId) = LJXName.Left.ToString

        ' The prize-item labels are aligned 20 pixels from the right edge. The "r" argument is
        ' passed only for these two.
        LJPName.Top = 300
        LJPName.Left = Me.Width - LJPName.Width - 20
        WeiZhiJiangTopLeft("q27", "q28", LJPName.Top, "r")
        JiangXiangJPNameTopArr(YiChouWanJiangId) = LJPName.Top.ToString
        JiangXiangJPNameLeftArr(YiChouWanJiangId) = LJPName.Left.ToString

        LJPImg.Top = 350
        LJPImg.Left = Me.Width - LJPImg.Width - 20
        WeiZhiJiangTopLeft("q40", "q41", LJPImg.Top, "r")
        JiangXiangJPImgTopArr(YiChouWanJiangId) = LJPImg.Top.ToString
        JiangXiangJPImgLeftArr(YiChouWanJiangId) = LJPImg.Left.ToString
    End Sub
    ''' <summary>
    ''' Hides Panel6 and gives the form input focus again, the same as Button5.
    ''' </summary>
    Private Sub Panel14_Click(sender As System.Object, e As System.EventArgs) Handles Panel14.Click
        Panel6.Visible = False
        Me.Focus()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Panel6.Visible = False
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Resets the count in NumericUpDown1 before the new selection is applied. TextBox2 gets "补摇 "
    ''' followed by the chosen item's text.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        NumericUpDown1.Value = 0
        TextBox2.Text = "补摇 " & ComboBox2.Text

        ' T146 is unchecked before SubQiJiang runs, so SubQiJiang always starts with T146 cleared.
        T146.Checked = False
        ' Needs a selected item with a non-null SelectedValue, because ToString is called on it
        ' directly.
        SubQiJiang(ComboBox2.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for controls attached to it at run time. It keeps
    ''' NumericUpDown1 equal to the net number of check/uncheck events.
    ''' </summary>
    Private Sub JXq_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ' sender is used late-bound, so any attached control must expose a Checked property.
        If sender.Checked = True Then
            NumericUpDown1.Value = NumericUpDown1.Value + 1
        Else
            ' Unchecking never lowers the count below 0. This matters when ComboBox2 has already
            ' reset it while boxes were still checked.
            If Convert.ToInt32(NumericUpDown1.Value) > 0 Then
                NumericUpDown1.Value = NumericUpDown1.Value - 1
            End If
        End If
    End Sub

End Class
