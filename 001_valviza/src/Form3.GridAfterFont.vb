' Fills Panel1 with a grid of MeiPingXianShi cells in LieShu columns, each cell showing a random
' entry from ChouJiangMingDanArr. XuHaoBool decides whether text cells get a sequence-number label
' to their left, and WenOrImg decides between text cells and image cells with an optional caption
' underneath. Every branch clears the panel first, then adds a hidden auto-sized label built from
' MaxLenJiangStr whose size sets cell widths or heights. Per-prize settings come from arrays
' indexed by YiChouWanJiangId, and the left edge is centred only while JXTxtLeft still holds
' 999999999, so a value set once is kept by later calls.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Besides Panel1's controls, the fields written here are JXTxtLeft and, in image mode,
    ''' LinShiJXIMGWidth and LinShiJXIMGHeight.
    ''' </summary>
    Public Sub JXAddFontAuto()
        ' True adds a number label beside each text cell; in image mode both halves of this If
        ' build the same layout, with no number labels.
        If XuHaoBool = True Then
            Dim i, m, n As Integer
            i = 0 : n = 0
            QingKongMianBan(Me.Panel1)
            If WenOrImg = True Then
                Dim JX_1 As New System.Windows.Forms.Label
                ' Autosizing on the longest prize string plus two spaces gives a width every text
                ' cell can share; Visible = False keeps it off screen while its Width and Height
                ' still drive the layout below.
                JX_1.Name = "JXa" : JX_1.ForeColor = JXTxtColor : JX_1.Font = JXTxtFont : JX_1.Text = Me.MaxLenJiangStr & Space(2) : JX_1.AutoSize = True : JX_1.Visible = False
                Me.Panel1.Controls.Add(JX_1) '添加一个用于计算高度的控件
                ' m only counts and names the cells; grid position comes from n (column) and i
                ' (row), which start at 0,0.
                For m = 0 To (MeiPingXianShi - 1) '循环添加
                    Dim JX_2 As New System.Windows.Forms.Label
                    Dim JX_id_2 As New System.Windows.Forms.Label
                    JX_2.Name = "JX_" & CStr(m)
                    JX_id_2.Name = "JXid_" & CStr(m)
                    JX_2.ForeColor = JXTxtColor : JX_id_2.ForeColor = JXTxtColor
                    JX_2.Font = JXTxtFont : JX_id_2.Font = JXTxtFont
                    ' The entry is drawn independently for each cell, so the same entry can appear
                    ' in several cells at once.
                    JX_2.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                    ' Numbers end at ZongJiXuHaoInt: with ZongJiXuHaoInt 20 and MeiPingXianShi 5
                    ' the cells read 16, 17, 18, 19 and 20.
                    JX_id_2.Text = CStr(Me.ZongJiXuHaoInt - MeiPingXianShi + 1 + m)
                    JX_2.AutoSize = False : JX_id_2.AutoSize = False
                    ' Autosizing is off so every text cell keeps the measuring label's size
                    ' whatever entry it holds; the number label has its own fixed width,
                    ' JXXuHaoWidth.
                    JX_2.Width = JX_1.Width : JX_id_2.Width = JXXuHaoWidth
                    JX_2.Height = JX_1.Height : JX_id_2.Height = JX_1.Height
                    JX_2.ContextMenuStrip = Me.ContextMenuStrip1

                    ' Alignment of the current prize: DBNull, the left-align value and any
                    ' unrecognised string all give MiddleLeft; only the right and centre values
                    ' change it.
                    If IsDBNull(Me.JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleRight
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleCenter
                    Else
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    End If
                    ' Numbers are centred whatever alignment the prize's text uses.
                    JX_id_2.TextAlign = ContentAlignment.MiddleCenter

                    ' 999999999 marks that no start position is set. The field is overwritten at
                    ' the first cell, so later cells and later calls reuse this value instead of
                    ' recentring. With form width 1200, cell 200, number 40, gap 20 and 4 columns:
                    ' (1200 - (260 * 4 - 20)) / 2 = 90. The division yields a Double that is rounded
                    ' when stored. The result goes negative when the grid is wider than the form.
                    If Me.JXTxtLeft = 999999999 Then Me.JXTxtLeft = (Me.Width - (((JX_1.Width + Me.JXTxtJianLeft + JX_id_2.Width) * Me.LieShu) - Me.JXTxtJianLeft)) / 2 '如果未设置起始位置
                    ' The number label sits at the column's left edge and the text starts
                    ' JXXuHaoWidth to its right. With left 90, cell 200, number 40 and gap 20,
                    ' column 2's text starts at 90 + 2 * 260 + 40 = 650 and its number at 610;
                    ' rows step by the text height plus JXTxtJianTop.
                    JX_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_1.Width + JX_id_2.Width)) + JX_id_2.Width, Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_1.Height)))
                    JX_id_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_1.Width + JX_id_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_1.Height)))

                    JX_2.BackColor = System.Drawing.Color.Transparent : JX_id_2.BackColor = System.Drawing.Color.Transparent
                    ' Text labels and number labels get separate mouse handler sets, and only the
                    ' text label carries ContextMenuStrip1.
                    AddHandler JX_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_2.MouseUp, AddressOf JX_MouseUp
                    AddHandler JX_id_2.MouseDown, AddressOf JXid_MouseDown
                    AddHandler JX_id_2.MouseMove, AddressOf JXid_MouseMove
                    AddHandler JX_id_2.MouseUp, AddressOf JXid_MouseUp
                    Me.Panel1.Controls.Add(JX_2) : Me.Panel1.Controls.Add(JX_id_2)

                    ' Single-line If, so both statements run only at the last column. With LieShu
                    ' 4, n runs 0, 1, 2, 3, is then set to -1 and raised back to 0 while i moves
                    ' to the next row.
                    If n = LieShu - 1 Then n = -1 : i = i + 1
                    n = n + 1
                Next
            Else
                ' Image size per prize: DBNull or an empty string falls back to 220 pixels; any
                ' other value goes through CInt, which throws on text that is not numeric.
                Dim JiangXiangImgWidth As Integer '判定宽高
                If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) Then
                    JiangXiangImgWidth = 220
                Else
                    If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgWidth = 220
                    Else
                        JiangXiangImgWidth = CInt(JiangXiangImgWidthArr(YiChouWanJiangId))
                    End If
                End If

                Dim JiangXiangImgHeight As Integer
                If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) Then
                    JiangXiangImgHeight = 220
                Else
                    If JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgHeight = 220
                    Else
                        JiangXiangImgHeight = CInt(JiangXiangImgHeightArr(YiChouWanJiangId))
                    End If
                End If


                Dim JX_1 As New System.Windows.Forms.Label
                JX_1.Name = "JXa" : JX_1.ForeColor = JXTxtColor : JX_1.Font = JXTxtFont : JX_1.Text = Me.MaxLenJiangStr & Space(2) : JX_1.AutoSize = True : JX_1.Visible = False
                Me.Panel1.Controls.Add(JX_1) '添加一个用于计算高度的控件

                For m = 0 To (MeiPingXianShi - 1) '循环添加
                    Dim JX_2 As New System.Windows.Forms.Label
                    Dim JX_IMG_2 As New System.Windows.Forms.PictureBox
                    JX_2.Name = "JX_" & CStr(m) : JX_IMG_2.Name = "JXIMG_" & CStr(m)
                    JX_2.ForeColor = JXTxtColor : JX_2.Font = JXTxtFont

                    Dim RndInteger As Integer '随机数
                    ' The index is kept so the image path below comes from the same position in
                    ' ChouJiangMingDanIMGArr as the caption text, keeping the two arrays paired.
                    RndInteger = Int(Rnd() * UBound(ChouJiangMingDanArr))
                    JX_2.Text = ChouJiangMingDanArr(RndInteger) : JX_2.AutoSize = False
                    ' The caption is as wide as the image so it lines up beneath it; only its
                    ' height comes from the measuring label.
                    JX_2.Width = JiangXiangImgWidth : JX_2.Height = JX_1.Height
                    JX_2.ContextMenuStrip = Me.ContextMenuStrip1

                    If IsDBNull(Me.JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleRight
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleCenter
                    Else
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    End If

                    ' The box size comes from the prize settings, not from the loaded picture;
                    ' SizeMode below decides how the picture fits that box.
                    JX_IMG_2.Width = JiangXiangImgWidth : JX_IMG_2.Height = JiangXiangImgHeight
                    Try
                        Dim newImage, bmp As Image
                        ' The stored path is appended straight to the startup folder, so it must
                        ' begin with a path separator.
                        newImage = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(RndInteger))
                        ' Copying into a new Bitmap and disposing the loaded image releases the
                        ' file, which Image.FromFile keeps locked while that image lives.
                        bmp = New Bitmap(newImage)
                        newImage.Dispose()
                        JX_IMG_2.Image = bmp
                    Catch ex As Exception
                        Try
                            ' Any load failure, such as a missing file, shows the error image
                            ' instead; if that also fails the exception is swallowed and the box
                            ' stays without an image, so one bad file does not stop the grid being
                            ' built.
                            JX_IMG_2.Image = Image.FromFile(Application.StartupPath + "/images/sys/error.png")
                        Catch exm As Exception

                        End Try
                    End Try


                    ' Every cell has the same box size, so these fields end up holding the shared
                    ' image size; with zero cells they are not written at all.
                    LinShiJXIMGWidth = JX_IMG_2.Width : LinShiJXIMGHeight = JX_IMG_2.Height
                    ' Centring here uses image width plus gap per column: form 1200, image 220,
                    ' gap 20 and 4 columns give (1200 - (240 * 4 - 20)) / 2 = 130.
                    If Me.JXTxtLeft = 999999999 Then Me.JXTxtLeft = (Me.Width - (((JX_IMG_2.Width + Me.JXTxtJianLeft) * Me.LieShu) - Me.JXTxtJianLeft)) / 2 '如果未设置起始位置

                    ' "0" shows the caption under the image and the row pitch adds its height: top
                    ' 50, gap 20, image 220 and caption 30 put row 1's image at 50 + 270 = 320 and
                    ' its caption 220 + 10 lower, at 550.
                    If JiangXiangImgXianShiNameArr(YiChouWanJiangId) = "0" Then
                        JX_IMG_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height + JX_1.Height)))
                        JX_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height + JX_1.Height)) + JX_IMG_2.Height + 10)
                    Else
                        ' Without captions rows step by image height plus gap only; the caption is
                        ' still created and added, just hidden.
                        JX_IMG_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height)))
                        JX_2.Visible = False
                    End If

                    JX_2.BackColor = System.Drawing.Color.Transparent : JX_IMG_2.BackColor = System.Drawing.Color.Transparent
                    JX_IMG_2.ContextMenuStrip = Me.ContextMenuStrip1
                    ' DBNull and unrecognised fit values give Zoom, which keeps the picture's
                    ' aspect ratio inside the box.
                    If IsDBNull(JiangXiangImgFangShiArr(YiChouWanJiangId)) = True Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Zoom
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "固定尺寸" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.StretchImage '如果是不按比例缩放图片
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片裁切" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Normal '如果是不按比例裁切图片
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片居中裁切" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.CenterImage '如果是居中裁切图片
                    Else
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Zoom
                    End If

                    ' Images and captions share the text cells' JX_ mouse handlers and are added
                    ' to the panel as separate controls.
                    AddHandler JX_IMG_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_IMG_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_IMG_2.MouseUp, AddressOf JX_MouseUp
                    Me.Panel1.Controls.Add(JX_IMG_2)

                    AddHandler JX_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_2.MouseUp, AddressOf JX_MouseUp
                    Me.Panel1.Controls.Add(JX_2) '添加文字备用

                    If n = LieShu - 1 Then n = -1 : i = i + 1
                    n = n + 1
                Next
            End If
        Else '无序号
            ' Without numbers each text column is just the cell width plus the gap.
            Dim i, m, n As Integer
            i = 0 : n = 0
            QingKongMianBan(Me.Panel1)
            If WenOrImg = True Then
                Dim JX_1 As New System.Windows.Forms.Label
                JX_1.Name = "JXa" : JX_1.ForeColor = JXTxtColor : JX_1.Font = JXTxtFont : JX_1.Text = Me.MaxLenJiangStr & Space(2) : JX_1.AutoSize = True : JX_1.Visible = False
                Me.Panel1.Controls.Add(JX_1) '添加一个用于计算高度的控件
                For m = 0 To (MeiPingXianShi - 1) '循环添加
                    Dim JX_2 As New System.Windows.Forms.Label
                    JX_2.Name = "JX_" & CStr(m)
                    JX_2.ForeColor = JXTxtColor
                    JX_2.Font = JXTxtFont
                    ' Random entry per cell, repeats allowed, as in the numbered branch.
                    JX_2.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                    JX_2.AutoSize = False : JX_2.Width = JX_1.Width
                    JX_2.Height = JX_1.Height
                    JX_2.ContextMenuStrip = Me.ContextMenuStrip1

                    If IsDBNull(Me.JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleRight
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleCenter
                    Else
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    End If

                    ' Centring without a number column: form 1200, cell 200, gap 20 and 4 columns
                    ' give (1200 - (220 * 4 - 20)) / 2 = 170.
                    If Me.JXTxtLeft = 999999999 Then Me.JXTxtLeft = (Me.Width - (((JX_1.Width + Me.JXTxtJianLeft) * Me.LieShu) - Me.JXTxtJianLeft)) / 2 '如果未设置起始位置
                    ' Column n starts at JXTxtLeft + n * (gap + cell width): with left 170, cell
                    ' 200 and gap 20, column 3 is at 170 + 660 = 830.
                    JX_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_1.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_1.Height)))

                    JX_2.BackColor = System.Drawing.Color.Transparent
                    AddHandler JX_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_2.MouseUp, AddressOf JX_MouseUp
                    Me.Panel1.Controls.Add(JX_2)

                    If n = LieShu - 1 Then n = -1 : i = i + 1
                    n = n + 1
                Next
            Else
                ' From here the image branch matches the numbered one line for line: same size
                ' defaults, same image loading and fallback, same caption rule.
                Dim JiangXiangImgWidth As Integer '判定宽高
                If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) Then
                    JiangXiangImgWidth = 220
                Else
                    If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgWidth = 220
                    Else
                        JiangXiangImgWidth = CInt(JiangXiangImgWidthArr(YiChouWanJiangId))
                    End If
                End If

                Dim JiangXiangImgHeight As Integer
                If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) Then
                    JiangXiangImgHeight = 220
                Else
                    If JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                        JiangXiangImgHeight = 220
                    Else
                        JiangXiangImgHeight = CInt(JiangXiangImgHeightArr(YiChouWanJiangId))
                    End If
                End If


                Dim JX_1 As New System.Windows.Forms.Label
                JX_1.Name = "JXa" : JX_1.ForeColor = JXTxtColor : JX_1.Font = JXTxtFont : JX_1.Text = Me.MaxLenJiangStr & Space(2) : JX_1.AutoSize = True : JX_1.Visible = False
                Me.Panel1.Controls.Add(JX_1) '添加一个用于计算高度的控件

                For m = 0 To (MeiPingXianShi - 1) '循环添加
                    Dim JX_2 As New System.Windows.Forms.Label
                    Dim JX_IMG_2 As New System.Windows.Forms.PictureBox
                    JX_2.Name = "JX_" & CStr(m) : JX_IMG_2.Name = "JXIMG_" & CStr(m)
                    JX_2.ForeColor = JXTxtColor : JX_2.Font = JXTxtFont

                    Dim RndInteger As Integer '随机数
                    RndInteger = Int(Rnd() * UBound(ChouJiangMingDanArr))
                    JX_2.Text = ChouJiangMingDanArr(RndInteger) : JX_2.AutoSize = False
                    JX_2.Width = JiangXiangImgWidth : JX_2.Height = JX_1.Height
                    JX_2.ContextMenuStrip = Me.ContextMenuStrip1

                    If IsDBNull(Me.JiangXiangTxtAlignArr(YiChouWanJiangId)) Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "左对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "右对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleRight
                    ElseIf Me.JiangXiangTxtAlignArr(YiChouWanJiangId) = "居中对齐" Then
                        JX_2.TextAlign = ContentAlignment.MiddleCenter
                    Else
                        JX_2.TextAlign = ContentAlignment.MiddleLeft
                    End If

                    JX_IMG_2.Width = JiangXiangImgWidth : JX_IMG_2.Height = JiangXiangImgHeight
                    Try
                        Dim newImage, bmp As Image
                        ' Same copy-and-dispose load as above, so the image file is not left
                        ' locked.
                        newImage = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(RndInteger))
                        bmp = New Bitmap(newImage)
                        newImage.Dispose()
                        JX_IMG_2.Image = bmp
                    Catch ex As Exception
                        Try
                            JX_IMG_2.Image = Image.FromFile(Application.StartupPath + "/images/sys/error.png")
                        Catch exm As Exception

                        End Try
                    End Try


                    LinShiJXIMGWidth = JX_IMG_2.Width : LinShiJXIMGHeight = JX_IMG_2.Height
                    If Me.JXTxtLeft = 999999999 Then Me.JXTxtLeft = (Me.Width - (((JX_IMG_2.Width + Me.JXTxtJianLeft) * Me.LieShu) - Me.JXTxtJianLeft)) / 2 '如果未设置起始位置

                    If JiangXiangImgXianShiNameArr(YiChouWanJiangId) = "0" Then
                        JX_IMG_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height + JX_1.Height)))
                        JX_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height + JX_1.Height)) + JX_IMG_2.Height + 10)
                    Else
                        JX_IMG_2.Location = New System.Drawing.Point(Me.JXTxtLeft + (n * (Me.JXTxtJianLeft + JX_IMG_2.Width)), Me.JXTxtTop + (i * (Me.JXTxtJianTop + JX_IMG_2.Height)))
                        JX_2.Visible = False
                    End If

                    JX_2.BackColor = System.Drawing.Color.Transparent : JX_IMG_2.BackColor = System.Drawing.Color.Transparent
                    JX_IMG_2.ContextMenuStrip = Me.ContextMenuStrip1
                    If IsDBNull(JiangXiangImgFangShiArr(YiChouWanJiangId)) = True Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Zoom
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "固定尺寸" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.StretchImage '如果是不按比例缩放图片
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片裁切" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Normal '如果是不按比例裁切图片
                    ElseIf Me.JiangXiangImgFangShiArr(YiChouWanJiangId) = "原始图片居中裁切" Then
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.CenterImage '如果是居中裁切图片
                    Else
                        JX_IMG_2.SizeMode = PictureBoxSizeMode.Zoom
                    End If

                    AddHandler JX_IMG_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_IMG_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_IMG_2.MouseUp, AddressOf JX_MouseUp
                    Me.Panel1.Controls.Add(JX_IMG_2)

                    AddHandler JX_2.MouseDown, AddressOf JX_MouseDown
                    AddHandler JX_2.MouseMove, AddressOf JX_MouseMove
                    AddHandler JX_2.MouseUp, AddressOf JX_MouseUp
                    Me.Panel1.Controls.Add(JX_2) '添加文字备用

                    ' Wraps to the next row after column LieShu - 1, as in the other branches.
                    If n = LieShu - 1 Then n = -1 : i = i + 1
                    n = n + 1
                Next
            End If
        End If
    End Sub

End Class
