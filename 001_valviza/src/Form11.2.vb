Public Class Form11

    Private oOriginalRegion As System.Drawing.Region = Nothing
    Private bFormDragging As Boolean = False
    Private oPointClicked As Point

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the file is missing or unreadable, the error is swallowed and the button keeps the
        ' image from the form's resources.
        Try
            Dim tempImage1 As Image
            Dim strFileName1 As String = Application.StartupPath & "/images/sys/guanbi.png"
            tempImage1 = Image.FromFile(strFileName1)
            ' Copying into a new Bitmap and then disposing the loaded image frees the PNG file,
            ' which Image.FromFile keeps locked while that image lives.
            GuanBi.BackgroundImage = New Bitmap(tempImage1)
            tempImage1.Dispose()

        Catch ex As Exception

        End Try

        Try
            Dim tempImage2 As Image
            Dim strFileName2 As String = Application.StartupPath & "/images/sys/zuixiao.png"
            tempImage2 = Image.FromFile(strFileName2)
            ZuiXiaoHua.BackgroundImage = New Bitmap(tempImage2)
            tempImage2.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ZuiXiaoHua_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint

    End Sub

    Private Sub ZuiXiaoHua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        ' The form has no border, so this panel takes the place of the title-bar minimize button.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        ' MouseHover fires only after the pointer rests on the panel; MouseLeave below restores
        ' zuixiao.png. On a load failure the current image stays.
        Try
            Dim tempImage As Image
            Dim strFileName As String = Application.StartupPath & "/images/sys/zuixiao_bg.png"
            tempImage = Image.FromFile(strFileName)
            ZuiXiaoHua.BackgroundImage = New Bitmap(tempImage)
            tempImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim tempImage As Image
            Dim strFileName As String = Application.StartupPath & "/images/sys/zuixiao.png"
            tempImage = Image.FromFile(strFileName)
            ZuiXiaoHua.BackgroundImage = New Bitmap(tempImage)
            tempImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub GuanBi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub

    Private Sub GuanBi_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            Dim tempImage As Image
            Dim strFileName As String = Application.StartupPath & "/images/sys/guanbi_bg.png"
            tempImage = Image.FromFile(strFileName)
            GuanBi.BackgroundImage = New Bitmap(tempImage)
            tempImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GuanBi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim tempImage As Image
            Dim strFileName As String = Application.StartupPath & "/images/sys/guanbi.png"
            tempImage = Image.FromFile(strFileName)
            GuanBi.BackgroundImage = New Bitmap(tempImage)
            tempImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the grabbed point oPointClicked under the cursor: cursor at screen (500, 300) with
    ''' oPointClicked (40, 12) puts the form's top-left at (460, 288).
    ''' </summary>
    Private Sub Form11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If bFormDragging Then
            Dim pntMoveToPosition As Point
            pntMoveToPosition = Me.PointToScreen(New Point(e.X, e.Y))
            pntMoveToPosition.Offset((oPointClicked.X * -1), (oPointClicked.Y * -1))
            Me.Location = pntMoveToPosition
        End If
    End Sub

    Private Sub Form11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        bFormDragging = False
    End Sub

    Private Sub Form11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        ' Opens the page with the shell's default handler for http links, normally the default
        ' browser.
        System.Diagnostics.Process.Start("http://www.lottery-help.example/help.htm")
    End Sub


End Class
