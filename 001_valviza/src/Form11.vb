' Gives a form its own minimize and close buttons and lets the user drag the form by pressing
' anywhere on its surface. On load, each button gets its normal image from the images/sys folder
' under the startup path, and hovering or leaving swaps in another image. Every image handler
' follows one pattern: load the file, copy it into a new Bitmap, dispose the loaded image, dispose
' the button's current background, then assign the copy. Any exception, such as a missing file, is
' swallowed, so the button keeps whatever image it had. Dragging shares bFormDragging and
' oPointClicked: mouse down sets them, mouse move reads them and mouse up clears the flag.
Partial Public Class Form11

    Private oOriginalRegion As Region = Nothing
    ''' <summary>
    ''' True from a mouse down on the form until the next mouse up. Mouse move repositions the form
    ''' only while it is set.
    ''' </summary>
    Private bFormDragging As Boolean = False
    ''' <summary>
    ''' The client-area point where the mouse was pressed, kept so the form follows the cursor at
    ''' the same offset.
    ''' </summary>
    Private oPointClicked As Point

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/guanbi.png")
            ' Copying into a new Bitmap lets the loaded image be disposed at once, so
            ' Image.FromFile does not keep the file locked.
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            Me.GuanBi.BackgroundImage = imageA
        Catch ee As Exception

        End Try
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/zuixiao.png")
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            Me.ZuiXiaoHua.BackgroundImage = imageA
        Catch ee As Exception

        End Try
    End Sub

    Private Sub ZuiXiaoHua_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint

    End Sub

    Private Sub ZuiXiaoHua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/zuixiao_bg.png")
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            ' The old background is disposed before it is replaced, so repeated hovers do not pile
            ' up undisposed bitmaps. This runs only after the new image has loaded, so a failed
            ' load leaves the old image intact.
            If Me.ZuiXiaoHua.BackgroundImage IsNot Nothing Then Me.ZuiXiaoHua.BackgroundImage.Dispose()
            Me.ZuiXiaoHua.BackgroundImage = imageA
        Catch ee As Exception

        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/zuixiao.png")
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            If Me.ZuiXiaoHua.BackgroundImage IsNot Nothing Then Me.ZuiXiaoHua.BackgroundImage.Dispose()
            Me.ZuiXiaoHua.BackgroundImage = imageA
        Catch ee As Exception

        End Try
    End Sub

    Private Sub GuanBi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub

    Private Sub GuanBi_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/guanbi_bg.png")
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            If Me.GuanBi.BackgroundImage IsNot Nothing Then Me.GuanBi.BackgroundImage.Dispose()
            Me.GuanBi.BackgroundImage = imageA
        Catch ee As Exception

        End Try
    End Sub

    Private Sub GuanBi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim imageA As Image
            Dim imageB As Image
            imageB = System.Drawing.Image.FromFile(Application.StartupPath + "/images/sys/guanbi.png")
            imageA = New Bitmap(imageB)
            imageB.Dispose()
            If Me.GuanBi.BackgroundImage IsNot Nothing Then Me.GuanBi.BackgroundImage.Dispose()
            Me.GuanBi.BackgroundImage = imageA
        Catch ee As Exception

        End Try
    End Sub

    Private Sub Form11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If bFormDragging = True Then
            Dim tmpPoint As Point
            ' Example: the press was at client (10,5), the cursor is now at client (30,15), and
            ' the client origin is at screen (100,100). The screen point (130,115) minus (10,5)
            ' places the form at (120,110), so it moved by the cursor's 20,10 delta.
            tmpPoint = Me.PointToScreen(New Point(e.X, e.Y))
            tmpPoint.Offset(oPointClicked.X * -1, oPointClicked.Y * -1)
            Me.Location = tmpPoint
        End If
    End Sub

    Private Sub Form11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Any mouse up over the form ends the drag, whichever button was pressed.
        bFormDragging = False
    End Sub

    Private Sub Form11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        oPointClicked = New Point(e.X, e.Y)
        bFormDragging = True
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        ' Process.Start with an address instead of a program path hands it to the shell, which
        ' opens it in the default handler.
        System.Diagnostics.Process.Start("http://www.help-site.example/help.htm")
    End Sub
End Class
