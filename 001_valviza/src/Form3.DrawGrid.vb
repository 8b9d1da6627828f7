' Builds the grid of draw cells inside Panel1 and lets the user drag that grid to a new position.
' JXAdd clears the panel with QingKongMianBan and measures a hidden label that holds the longest
' prize text. It then lays out MeiPingXianShi cells, row by row, across LieShu columns. Each cell
' shows a randomly chosen entry from ChouJiangMingDanArr, either as text or as a picture from the
' parallel ChouJiangMingDanIMGArr, styled by the per-prize arrays at index DangQianJiangXiang. The
' JXid handlers report the drag offset to IsJXTopLeft and store the resulting position, and
' IsPMDText restyles labels named with a PMD prefix.
Imports System.Data.OleDb
Imports System.IO.File
Imports Microsoft.VisualBasic

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-prize settings indexed by DangQianJiangXiang when drawing and by YiChouWanJiangId when
    ''' saving a drag; entries may be DBNull or empty, so JXAdd checks for both before it uses a
    ''' value.
    ''' </summary>
    Private JiangXiangTxtTopArr(), JiangXiangTxtLeftArr(), JiangXiangTxtAlignArr(), JiangXiangImgXianShiNameArr(), JiangXiangImgWidthArr(), JiangXiangImgHeightArr(), JiangXiangImgFangShiArr() As Object
    ''' <summary>
    ''' Parallel arrays in which the same index NumL gives both an entry's text and its image path
    ''' relative to the startup folder.
    ''' </summary>
    Private ChouJiangMingDanArr(), ChouJiangMingDanIMGArr() As Object
    ''' <summary>
    ''' Number of columns per row; the layout wraps to a new row after column LieShu - 1 and centres
    ''' the block using this count.
    ''' </summary>
    Private LieShu As Integer
    Private JXTxtFont As Drawing.Font
    Private JXTxtColor As Drawing.Color
    Private JXTxtJianTop As Integer
    Private JXTxtJianLeft As Integer
    Private JXXuHaoWidth As Integer
    ''' <summary>
    ''' Longest prize text; with two spaces appended it sets the width of every text cell, so all
    ''' cells share one size.
    ''' </summary>
    Private MaxLenJiangStr As String


    ''' <summary>
    ''' Empties a panel whose cells a redraw replaces. Each cell and its picture is disposed, so
    ''' their window handles and bitmaps are freed.
    ''' </summary>
    Sub QingKongMianBan(ByVal MianBan As Control)
        ' The children are copied to an array first, because disposing a control removes it from
        ' Controls and would change the collection during the loop.
        For Each c As Control In MianBan.Controls.Cast(Of Control).ToArray()
            If TypeOf c Is PictureBox AndAlso CType(c, PictureBox).Image IsNot Nothing Then CType(c, PictureBox).Image.Dispose()
            c.Dispose()
        Next
    End Sub

    Public Sub JXAdd()

        ' xx and yy are the row and column of the next cell in the numbered layout, and xxx and
        ' yyy are the same for the plain layout.
        Dim xx, yy, xxx, yyy, num, num2 As Integer

        ' When XuHaoBool is True, each text cell gets a running number label to the left of the
        ' name; otherwise the names are drawn alone.
        If XuHaoBool = True Then

            xx = 0
            yy = 0
            QingKongMianBan(Panel1)

            If WenOrImg Then

                ' This hidden AutoSize label is measured only for its width and height, which size
                ' every cell; it is added to the panel so the next clear disposes it too.
                Dim JXL_Top As New Label

                JXL_Top.Name = "JXa"
                JXL_Top.ForeColor = JXTxtColor
                JXL_Top.Font = JXTxtFont
                JXL_Top.Text = MaxLenJiangStr & Space(2)
                JXL_Top.AutoSize = True
                JXL_Top.Visible = False
                Panel1.Controls.Add(JXL_Top)

                For num = 0 To MeiPingXianShi - 1

                    Dim JXArr_Label As Label
                    Dim JXArr_Label_XH As Label

                    JXArr_Label = New Label
                    JXArr_Label_XH = New Label

                    JXArr_Label.Name = "JX_" & num
                    JXArr_Label_XH.Name = "JXid_" & num

                    JXArr_Label.ForeColor = JXTxtColor
                    JXArr_Label_XH.ForeColor = JXTxtColor

                    JXArr_Label.Font = JXTxtFont
                    JXArr_Label_XH.Font = JXTxtFont

                    ' The running number continues across redraws, so the second screen of 10
                    ' cells shows 11 through 20 if the first showed 1 through 10.
                    ZongJiXuHaoInt = ZongJiXuHaoInt + 1

                    ' Rnd is below 1, so with UBound 9 the index falls from 0 to 8; each cell
                    ' draws on its own, so two cells can show the same entry.
                    JXArr_Label.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))

                    XuHaoId = XuHaoId + 1

                    JXArr_Label_XH.Text = ZongJiXuHaoInt


                    JXArr_Label.AutoSize = False
                    JXArr_Label_XH.AutoSize = False

                    JXArr_Label.Width = JXL_Top.Width
                    JXArr_Label_XH.Width = JXXuHaoWidth

                    JXArr_Label.Height = JXL_Top.Height
                    JXArr_Label_XH.Height = JXL_Top.Height

                    JXArr_Label.ContextMenuStrip = ContextMenuStrip1


                    ' An unset or unrecognised alignment falls back to middle-left; the three
                    ' recognised strings choose left, right or centre.
                    If IsDBNull(JiangXiangTxtAlignArr(DangQianJiangXiang)) Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "左对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "右对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleRight
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "居中对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleCenter
                    Else
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    End If

                    JXArr_Label_XH.TextAlign = Drawing.ContentAlignment.MiddleCenter

                    ' The value 999999999 marks a left edge not yet chosen, so the block is
                    ' centred once and the result stays in JXTxtLeft for later cells and later
                    ' redraws.
                    If JXTxtLeft = 999999999 Then
                        ' Each column spans the name width, the number width and one gap, minus
                        ' the trailing gap; with Width 1000, name 200, gap 20, number 40 and 3
                        ' columns the block is 760 wide and starts at 120.
                        JXTxtLeft = (Width - ((JXL_Top.Width + JXTxtJianLeft + JXArr_Label_XH.Width) * LieShu - JXTxtJianLeft)) / 2
                    End If

                    ' The name sits just right of its number, so with a left edge of 120, a column
                    ' pitch of 260 and a number width of 40, column 1 puts the number at 380 and
                    ' the name at 420.
                    JXArr_Label.Location = New Point(JXTxtLeft + yy * (JXTxtJianLeft + JXL_Top.Width + JXArr_Label_XH.Width) + JXArr_Label_XH.Width, JXTxtTop + xx * (JXTxtJianTop + JXL_Top.Height))
                    JXArr_Label_XH.Location = New Point(JXTxtLeft + yy * (JXTxtJianLeft + JXL_Top.Width + JXArr_Label_XH.Width), JXTxtTop + xx * (JXTxtJianTop + JXL_Top.Height))

                    JXArr_Label.BackColor = Drawing.Color.Transparent
                    JXArr_Label_XH.BackColor = Drawing.Color.Transparent

                    ' Names and numbers get different drag handlers. Both save the block position
                    ' when released; only the name handler also sets JXTxtLeft.
                    AddHandler JXArr_Label.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXArr_Label.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXArr_Label.MouseUp, AddressOf JX_MouseUp

                    AddHandler JXArr_Label_XH.MouseDown, AddressOf JXid_MouseDown
                    AddHandler JXArr_Label_XH.MouseMove, AddressOf JXid_MouseMove
                    AddHandler JXArr_Label_XH.MouseUp, AddressOf JXid_MouseUp

                    Panel1.Controls.Add(JXArr_Label)
                    Panel1.Controls.Add(JXArr_Label_XH)


                    ' Setting the column to -1 lets the increment below return it to 0; with 3
                    ' columns the sequence is 0, 1, 2, then 0 on the next row.
                    If yy = LieShu - 1 Then
                        yy = -1
                        xx = xx + 1
                    End If

                    yy = yy + 1

                Next

                ' Passes the final running number to EditQNBase under the key Q157, after every
                ' cell has been counted.
                EditQNBase("Q157", ZongJiXuHaoInt)

            Else

                Dim JXImgHeight, JXImgWidth As Integer

                ' A missing or empty width or height falls back to 220; any other value is
                ' converted by late binding, and non-numeric text throws at this point.
                If IsDBNull(JiangXiangImgWidthArr(DangQianJiangXiang)) Then
                    JXImgWidth = 220
                ElseIf JiangXiangImgWidthArr(DangQianJiangXiang) = "" Then
                    JXImgWidth = 220
                Else
                    JXImgWidth = JiangXiangImgWidthArr(DangQianJiangXiang)
                End If

                If IsDBNull(JiangXiangImgHeightArr(DangQianJiangXiang)) Then
                    JXImgHeight = 220
                ElseIf JiangXiangImgHeightArr(DangQianJiangXiang) = "" Then
                    JXImgHeight = 220
                Else
                    JXImgHeight = JiangXiangImgHeightArr(DangQianJiangXiang)
                End If

                ' Here the hidden label supplies only the height of the name strip under each
                ' picture, because the cell width comes from the image size.
                Dim JXL_Top As New Label

                JXL_Top.Name = "JXa"
                JXL_Top.ForeColor = JXTxtColor
                JXL_Top.Font = JXTxtFont
                JXL_Top.Text = MaxLenJiangStr & Space(2)
                JXL_Top.AutoSize = True
                JXL_Top.Visible = False
                Panel1.Controls.Add(JXL_Top)


                For num = 0 To MeiPingXianShi - 1

                    Dim JXLName As New Label
                    Dim JXIMG As New PictureBox

                    Dim NumL As Integer

                    JXLName.Name = "JX_" & num
                    JXIMG.Name = "JXIMG_" & num

                    JXLName.ForeColor = JXTxtColor
                    JXLName.Font = JXTxtFont

                    ' The index is kept in NumL so the name and the picture of a cell come from
                    ' the same entry.
                    NumL = Int((Rnd() * UBound(ChouJiangMingDanArr)))

                    JXLName.Text = ChouJiangMingDanArr(NumL)


                    JXLName.AutoSize = False
                    JXLName.Width = JXImgWidth
                    JXLName.Height = JXL_Top.Height
                    JXLName.ContextMenuStrip = ContextMenuStrip1

                    ' Name labels in picture cells align to the top edge and default to
                    ' top-centre, unlike the middle-left default used for text cells.
                    If IsDBNull(JiangXiangTxtAlignArr(DangQianJiangXiang)) Then
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "左对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "右对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopRight
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "居中对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    Else
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    End If

                    JXIMG.Width = JXImgWidth
                    JXIMG.Height = JXImgHeight

                    Try
                        Dim LoadedImage As Image
                        Dim IMGFLS As Image
                        ' Copying the loaded image into a new Bitmap and disposing the original
                        ' releases the file, which Image.FromFile keeps open while the image
                        ' lives.
                        LoadedImage = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(NumL))
                        IMGFLS = New Bitmap(LoadedImage)
                        LoadedImage.Dispose()
                        JXIMG.Image = IMGFLS

                    Catch ex As Exception
                        ' If the entry's picture fails to load, a fixed error image is used
                        ' instead; if that fails as well, the box is left without an image.
                        Try
                            JXIMG.Image = Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                        Catch ex2 As Exception

                        End Try
                    End Try

                    ' These fields are overwritten on every pass, so after the loop they hold the
                    ' size of the last cell.
                    LinShiJXIMGWidth = JXIMG.Width
                    LinShiJXIMGHeight = JXIMG.Height

                    If JXTxtLeft = 999999999 Then
                        ' Centring in picture mode uses only image width and gap; with Width 1000,
                        ' image 220, gap 20 and 3 columns the block is 700 wide and starts at 150.
                        JXTxtLeft = (Width - ((JXIMG.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                    End If

                    ' When the show-name value is "0", the name is placed 10 pixels below the
                    ' picture and each row grows by the name height; otherwise the name is hidden
                    ' and rows hold only pictures.
                    If JiangXiangImgXianShiNameArr(DangQianJiangXiang) = "0" Then
                        ' Row pitch is gap plus image height plus name height, so with gap 20,
                        ' image 220 and name 30, row 1 starts 270 below JXTxtTop.
                        JXIMG.Location = New Point(JXTxtLeft + yy * (JXTxtJianLeft + JXIMG.Width), JXTxtTop + xx * (JXTxtJianTop + JXIMG.Height + JXL_Top.Height))
                        ' The name label has the same width as the image, so the centring term is
                        ' zero and the name lines up with the picture's left edge.
                        JXLName.Location = New Point(JXTxtLeft + yy * (JXTxtJianLeft + JXIMG.Width) + (JXIMG.Width - JXLName.Width) / 2, JXTxtTop + xx * (JXTxtJianTop + JXIMG.Height + JXL_Top.Height) + JXIMG.Height + 10)
                    Else
                        JXIMG.Location = New Point(JXTxtLeft + yy * (JXTxtJianLeft + JXIMG.Width), JXTxtTop + xx * (JXTxtJianTop + JXIMG.Height))
                        JXLName.Visible = False
                    End If

                    JXLName.BackColor = Drawing.Color.Transparent
                    JXIMG.BackColor = Drawing.Color.Transparent
                    JXIMG.ContextMenuStrip = ContextMenuStrip1

                    ' An unset or unrecognised mode uses Zoom; the three recognised strings choose
                    ' stretch, unscaled from the top-left, or unscaled and centred.
                    If IsDBNull(JiangXiangImgFangShiArr(DangQianJiangXiang)) Then
                        JXIMG.SizeMode = PictureBoxSizeMode.Zoom
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "固定尺寸" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.StretchImage
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "原始图片裁切" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.Normal
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "原始图片居中裁切" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.CenterImage
                    Else
                        JXIMG.SizeMode = PictureBoxSizeMode.Zoom
                    End If

                    ' Pictures and their names share the name drag handlers, so dragging either
                    ' one moves the block the same way as a text cell.
                    AddHandler JXIMG.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXIMG.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXIMG.MouseUp, AddressOf JX_MouseUp

                    Panel1.Controls.Add(JXIMG)

                    AddHandler JXLName.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXLName.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXLName.MouseUp, AddressOf JX_MouseUp

                    Panel1.Controls.Add(JXLName)

                    If yy = LieShu - 1 Then
                        yy = -1
                        xx = xx + 1
                    End If

                    yy = yy + 1

                Next

            End If

        Else


            ' The unnumbered path matches the numbered one without the number column, and it
            ' leaves ZongJiXuHaoInt and XuHaoId unchanged.
            xxx = 0
            yyy = 0
            QingKongMianBan(Panel1)

            If WenOrImg Then

                Dim JXL_Top As New Label

                JXL_Top.Name = "JXa"
                JXL_Top.ForeColor = JXTxtColor
                JXL_Top.Font = JXTxtFont
                JXL_Top.Text = MaxLenJiangStr & Space(2)
                JXL_Top.AutoSize = True
                JXL_Top.Visible = False
                Panel1.Controls.Add(JXL_Top)

                For num2 = 0 To MeiPingXianShi - 1

                    Dim JXArr_Label As Label

                    JXArr_Label = New Label

                    JXArr_Label.Name = "JX_" & num2

                    JXArr_Label.ForeColor = JXTxtColor

                    JXArr_Label.Font = JXTxtFont

                    JXArr_Label.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))

                    JXArr_Label.AutoSize = False

                    JXArr_Label.Width = JXL_Top.Width

                    JXArr_Label.Height = JXL_Top.Height

                    JXArr_Label.ContextMenuStrip = ContextMenuStrip1


                    If IsDBNull(JiangXiangTxtAlignArr(DangQianJiangXiang)) Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "左对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "右对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleRight
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "居中对齐" Then
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleCenter
                    Else
                        JXArr_Label.TextAlign = Drawing.ContentAlignment.MiddleLeft
                    End If


                    If JXTxtLeft = 999999999 Then
                        ' With no number column, the column pitch is the cell width plus one gap;
                        ' with Width 1000, cell 200, gap 20 and 3 columns the block is 640 wide
                        ' and starts at 180.
                        JXTxtLeft = (Width - ((JXL_Top.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                    End If

                    JXArr_Label.Location = New Point(JXTxtLeft + yyy * (JXTxtJianLeft + JXL_Top.Width), JXTxtTop + xxx * (JXTxtJianTop + JXL_Top.Height))
                    JXArr_Label.BackColor = Drawing.Color.Transparent

                    AddHandler JXArr_Label.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXArr_Label.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXArr_Label.MouseUp, AddressOf JX_MouseUp

                    Panel1.Controls.Add(JXArr_Label)

                    If yyy = LieShu - 1 Then
                        yyy = -1
                        xxx = xxx + 1
                    End If

                    yyy = yyy + 1

                Next

            Else

                Dim JXImgHeight, JXImgWidth As Integer

                If IsDBNull(JiangXiangImgWidthArr(DangQianJiangXiang)) Then
                    JXImgWidth = 220
                ElseIf JiangXiangImgWidthArr(DangQianJiangXiang) = "" Then
                    JXImgWidth = 220
                Else
                    JXImgWidth = JiangXiangImgWidthArr(DangQianJiangXiang)
                End If

                If IsDBNull(JiangXiangImgHeightArr(DangQianJiangXiang)) Then
                    JXImgHeight = 220
                ElseIf JiangXiangImgHeightArr(DangQianJiangXiang) = "" Then
                    JXImgHeight = 220
                Else
                    JXImgHeight = JiangXiangImgHeightArr(DangQianJiangXiang)
                End If

                Dim JXL_Top As New Label

                JXL_Top.Name = "JXa"
                JXL_Top.ForeColor = JXTxtColor
                JXL_Top.Font = JXTxtFont
                JXL_Top.Text = MaxLenJiangStr & Space(2)
                JXL_Top.AutoSize = True
                JXL_Top.Visible = False
                Panel1.Controls.Add(JXL_Top)


                For num2 = 0 To MeiPingXianShi - 1

                    Dim JXLName As New Label
                    Dim JXIMG As New PictureBox

                    JXLName.Name = "JX_" & num2
                    JXIMG.Name = "JXIMG_" & num2
                    JXLName.ForeColor = JXTxtColor
                    JXLName.Font = JXTxtFont

                    Dim NumL As Integer

                    NumL = Int((Rnd() * UBound(ChouJiangMingDanArr)))


                    JXLName.Text = ChouJiangMingDanArr(NumL)

                    JXLName.AutoSize = False
                    JXLName.Width = JXImgWidth
                    JXLName.Height = JXL_Top.Height
                    JXLName.ContextMenuStrip = ContextMenuStrip1

                    If IsDBNull(JiangXiangTxtAlignArr(DangQianJiangXiang)) Then
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "左对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopLeft
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "右对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopRight
                    ElseIf JiangXiangTxtAlignArr(DangQianJiangXiang) = "居中对齐" Then
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    Else
                        JXLName.TextAlign = ContentAlignment.TopCenter
                    End If

                    JXIMG.Width = JXImgWidth
                    JXIMG.Height = JXImgHeight


                    Try
                        Dim LoadedImage As Image
                        Dim IMGFLS As Image
                        LoadedImage = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(NumL))
                        IMGFLS = New Bitmap(LoadedImage)
                        LoadedImage.Dispose()
                        JXIMG.Image = IMGFLS

                    Catch ex As Exception
                        Try
                            JXIMG.Image = Image.FromFile(Application.StartupPath & "/images/sys/error.png")
                        Catch ex2 As Exception

                        End Try
                    End Try

                    ' As in the numbered path, the last cell's picture size remains in these
                    ' fields after the loop.
                    LinShiJXIMGWidth = JXIMG.Width
                    LinShiJXIMGHeight = JXIMG.Height

                    If JXTxtLeft = 999999999 Then
                        JXTxtLeft = (Width - ((JXIMG.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                    End If

                    ' The layout below repeats the numbered picture path, using the xxx and yyy
                    ' counters instead.
                    If JiangXiangImgXianShiNameArr(DangQianJiangXiang) = "0" Then
                        JXIMG.Location = New Point(JXTxtLeft + yyy * (JXTxtJianLeft + JXIMG.Width), JXTxtTop + xxx * (JXTxtJianTop + JXIMG.Height + JXL_Top.Height))
                        JXLName.Location = New Point(JXTxtLeft + yyy * (JXTxtJianLeft + JXIMG.Width) + (JXIMG.Width - JXLName.Width) / 2, JXTxtTop + xxx * (JXTxtJianTop + JXIMG.Height + JXL_Top.Height) + JXIMG.Height + 10)
                    Else
                        JXIMG.Location = New Point(JXTxtLeft + yyy * (JXTxtJianLeft + JXIMG.Width), JXTxtTop + xxx * (JXTxtJianTop + JXIMG.Height))
                        JXLName.Visible = False
                    End If

                    JXLName.BackColor = Drawing.Color.Transparent
                    JXIMG.BackColor = Drawing.Color.Transparent
                    JXIMG.ContextMenuStrip = ContextMenuStrip1

                    If IsDBNull(JiangXiangImgFangShiArr(DangQianJiangXiang)) Then
                        JXIMG.SizeMode = PictureBoxSizeMode.Zoom
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "固定尺寸" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.StretchImage
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "原始图片裁切" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.Normal
                    ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "原始图片居中裁切" Then
                        JXIMG.SizeMode = PictureBoxSizeMode.CenterImage
                    Else
                        JXIMG.SizeMode = PictureBoxSizeMode.Zoom
                    End If

                    AddHandler JXIMG.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXIMG.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXIMG.MouseUp, AddressOf JX_MouseUp

                    Panel1.Controls.Add(JXIMG)

                    AddHandler JXLName.MouseDown, AddressOf JX_MouseDown
                    AddHandler JXLName.MouseMove, AddressOf JX_MouseMove
                    AddHandler JXLName.MouseUp, AddressOf JX_MouseUp

                    Panel1.Controls.Add(JXLName)

                    If yyy = LieShu - 1 Then
                        yyy = -1
                        xxx = xxx + 1
                    End If

                    yyy = yyy + 1
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Size of the most recently built picture box, written by each pass of the picture loops in
    ''' JXAdd.
    ''' </summary>
    Private LinShiJXIMGWidth As Integer
    Private LinShiJXIMGHeight As Integer


    ''' <summary>
    ''' Records where the pointer grabbed the number label and raises the shared drag flag that
    ''' JXid_MouseMove checks.
    ''' </summary>
    Private Sub JXid_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        MousX = e.X
        MousY = e.Y
        MovBoll_Jiang = True

    End Sub


    Private Sub JXid_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If MovBoll_Jiang = True Then
            ' The offset is grab point minus current point, so grabbing at X 30 and moving to X 50
            ' gives CurrX -20.
            CurrX = MousX - e.X
            CurrY = MousY - e.Y
            ' Every move, not only the last, hands the whole panel's controls to IsJXTopLeft with
            ' the updated offset.
            IsJXTopLeft(Panel1.Controls)
        End If

    End Sub

    Private Sub JXid_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Clearing the flag first stops any later move event from shifting the block after
        ' release.
        MovBoll_Jiang = False

        ' The stored position is whatever LinShiJXTop and LinShiJXLeft hold when the button is
        ' released, sent to WeiZhiJiangTopLeft under the keys q16 and q17.
        WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop.ToString, LinShiJXLeft.ToString)
        ' Writing into the prize arrays at YiChouWanJiangId keeps the moved position for that
        ' prize when the grid is redrawn.
        JiangXiangTxtTopArr(YiChouWanJiangId) = LinShiJXTop.ToString
        JXTxtTop = LinShiJXTop.ToString
        JiangXiangTxtLeftArr(YiChouWanJiangId) = LinShiJXLeft.ToString

    End Sub

    ''' <summary>
    ''' Counts numbered text cells across redraws; it is only incremented in this file.
    ''' </summary>
    Private XuHaoId As Integer

    ''' <summary>
    ''' Applies a font and colour to every label whose name, split on underscores, begins with PMD,
    ''' leaving other labels unchanged.
    ''' </summary>
    Public Sub IsPMDText(ByVal objs As Windows.Forms.Control.ControlCollection, ByVal objsFont As Drawing.Font, ByVal objsColor As Drawing.Color)

        Try

            For Each obj As Control In objs
                If TypeOf obj Is Label Then
                    ' A name without an underscore yields a one-element array, so its first part
                    ' is the whole name.
                    Dim arrstr() As Object = Split(obj.Name, "_")
                    If arrstr(0) = "PMD" Then
                        obj.Font = objsFont
                        obj.ForeColor = objsColor
                    End If
                    ' This runs for every label, PMD or not, so Panel2 ends at the height of the
                    ' last label in the collection.
                    If PaoMaDengFangXiang = True Then
                        Panel2.Height = obj.Height
                    End If

                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

End Class
