' Persists one group of settings from this form into the single qnbase row whose q0 is 1, and
' handles the form's window chrome, dragging, advanced-settings visibility and the list of entries
' stored in the jiangxiang table. Each setting handler opens its own OleDb connection from
' DB_CnStr(), runs one UPDATE of its own column and closes the connection. Every setting write is
' gated on isFirstPostBack being True, so control changes made while it is False are not saved.
' The list buttons change jiangxiang rows and keep ListBox1 and JiangXiangArr aligned by index,
' then call ShowJX, SetJX and QingChuJiang to refresh.
Imports System.Data.OleDb
Imports Microsoft

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks an image for setting q134 and stores a path relative to Application.StartupPath. A
    ''' file already under the app's images folder is referenced where it is. Any other file is
    ''' passed through GetMinPic1 and saved into images/ under its own file name, overwriting any
    ''' file of that name. The stored path is then handed to EditTextSub and previewed on the
    ''' button.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Try
            ' Clearing FileName first lets a cancelled dialog be detected by the empty-name check
            ' below, because a value from an earlier pick is not carried over.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()

            If OpenFileDialog1.FileName = "" Then Exit Sub
            Dim picAddr As String, pic As Image, picAddr2 As String
            ' Strips the startup folder from the chosen path and tests characters 2 to 7. For
            ' example, StartupPath "C:\app" and file "C:\app\images\a.png" leave "\images\a.png",
            ' whose Mid(…, 2, 6) is "images", so the file counts as already inside the app.
            If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                ' Drops the leading separator from the remainder, so "\images\a.png" becomes
                ' "images\a.png", a path relative to the startup folder.
                picAddr2 = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
            Else
                picAddr = Application.StartupPath & "/images/"
                Dim picFile As Image = Image.FromFile(OpenFileDialog1.FileName)
                ' The original is decoded first and GetMinPic1's result is what gets written. Both
                ' images are disposed after saving, which releases the lock that Image.FromFile
                ' holds on the source file.
                pic = GetMinPic1(picFile)
                pic.Save(picAddr & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                pic.Dispose()
                picFile.Dispose()
                ' The stored value always uses the "images/" prefix plus the bare file name,
                ' matching where the copy was just saved.
                picAddr2 = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
            EditTextSub(picAddr2, "q134", 1)
            Try
                Dim bm0 As Bitmap
                ' The preview is drawn from the stored relative path re-rooted at the startup
                ' folder. The loaded image is copied into a new Bitmap and disposed at once, so
                ' the file on disk is not left locked.
                Dim LoadedImage As Image = Image.FromFile(Application.StartupPath & "/" & picAddr2)
                ' Scaled to two pixels less than the button in each direction, so the picture fits
                ' inside the button's border. Any failure in this preview step is swallowed, and
                ' the setting already saved above stays in place.
                bm0 = New Bitmap(LoadedImage, Button13.Width - 2, Button13.Height - 2)
                LoadedImage.Dispose()
                Button13.Image = bm0
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Any failure in picking, resizing or saving shows the exception text plus a hint and
            ' the LianXi text. Nothing is rethrown.
            MsgBox(ex.Message & vbCrLf & "请关闭摇号界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Saves T135 as a whole number into qnbase.q135. Text that is not numeric, or whose magnitude
    ''' exceeds Integer.MaxValue, is stored as an empty string. Otherwise it is rounded with CInt,
    ''' which rounds halves to even: "2.5" gives 2 and "3.5" gives 4. "-2147483648" is cleared too,
    ''' because its absolute value is one above Integer.MaxValue.
    ''' </summary>
    Private Sub T135_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T135.TextChanged
        ' No write happens unless isFirstPostBack is True. This flag is the only thing separating
        ' saved edits from unsaved ones.
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim p As String = T135.Text
            If IsDBNull(p) = True Then
                p = ""
            Else
                If IsNumeric(p) = False OrElse Math.Abs(CDbl(p)) > Integer.MaxValue Then
                    p = ""
                Else
                    ' CInt returns an Integer that is converted back into the String p, so for
                    ' example "12.7" becomes "13".
                    p = CInt(p)
                End If
            End If
            ' Writing the normalised text back changes the box when rounding or clearing altered
            ' it, which raises TextChanged again. The nested call sees text that is already normal
            ' and writes the same value, so the UPDATE runs twice with identical data.
            T135.Text = p
            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            ' The value is stored as quoted text in column q135 of the qnbase row with q0 = 1. The
            ' q136 to q138 handlers below follow the same pattern for their own columns.
            CCmd = "update qnbase set [q135]='" & T135.Text & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation and write as T135, for column q136. Non-numeric or out-of-range text
    ''' becomes "" and numbers are rounded to an Integer before saving.
    ''' </summary>
    Private Sub T136_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T136.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim p As String = T136.Text
            If IsDBNull(p) = True Then
                p = ""
            Else
                If IsNumeric(p) = False OrElse Math.Abs(CDbl(p)) > Integer.MaxValue Then
                    p = ""
                Else
                    p = CInt(p)
                End If
            End If
            T136.Text = p
            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q136]='" & T136.Text & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation and write as T135, for column q137. T137 and its label are also among the
    ''' controls toggled by GJSetBox1.
    ''' </summary>
    Private Sub T137_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T137.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim p As String = T137.Text
            If IsDBNull(p) = True Then
                p = ""
            Else
                If IsNumeric(p) = False OrElse Math.Abs(CDbl(p)) > Integer.MaxValue Then
                    p = ""
                Else
                    p = CInt(p)
                End If
            End If
            T137.Text = p
            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q137]='" & T137.Text & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation and write as T135, for column q138. T138 and its label are also toggled
    ''' by GJSetBox1.
    ''' </summary>
    Private Sub T138_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T138.TextChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim p As String = T138.Text
            If IsDBNull(p) = True Then
                p = ""
            Else
                If IsNumeric(p) = False OrElse Math.Abs(CDbl(p)) > Integer.MaxValue Then
                    p = ""
                Else
                    p = CInt(p)
                End If
            End If
            T138.Text = p
            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q138]='" & T138.Text & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Clicking T119b only calls QingChuJiang. It reads and saves nothing itself.
    ''' </summary>
    Private Sub T119b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T119b.Click
        QingChuJiang()
    End Sub
    ''' <summary>
    ''' Clicking T119a does the same as T119b, a single QingChuJiang call.
    ''' </summary>
    Private Sub T119a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T119a.Click
        QingChuJiang()
    End Sub

    ''' <summary>
    ''' Stores the inverse of the check state in q141: checked writes "0" and unchecked writes "1".
    ''' The handlers for q142, q143 and q146 to q153 use the same inverted mapping, so anything that
    ''' reads these columns back must map "0" to checked.
    ''' </summary>
    Private Sub T141_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T141.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T141.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q141]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q142: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T142_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T142.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T142.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q142]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q143: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T143_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T143.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T143.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q143]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves T144's current text into q144. This is the only handler here that binds the value as a
    ''' parameter instead of building it into the SQL string.
    ''' </summary>
    Private Sub T144_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T144.SelectedIndexChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            ' OleDb binds "?" placeholders by position, so the "@q144" name given below is not
            ' used for matching. Only the order in which parameters are added matters.
            CCmd = "update qnbase set [q144]=? where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.Parameters.AddWithValue("@q144", T144.Text)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves T145's value into q145 after capping it at 3.
    ''' </summary>
    Private Sub T145_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T145.ValueChanged
        If isFirstPostBack = True Then
            ' Lowering Value raises ValueChanged again from inside this handler. The nested call
            ' sees 3 and saves it, then this outer call saves 3 as well. A value of 5, for
            ' example, ends up stored as "3".
            If T145.Value > 3 Then
                T145.Value = 3
            End If
            Dim mycn As OleDbConnection
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q145]='" & T145.Value & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q146: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T146_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T146.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T146.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q146]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q147: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T147_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T147.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T147.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q147]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q148: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T148_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T148.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T148.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q148]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q149: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T149_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T149.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T149.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q149]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q150: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T150_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T150.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T150.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q150]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q151: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T151_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T151.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T151.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q151]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q152: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T152_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T152.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T152.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q152]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted check-state write for q153: checked saves "0" and unchecked saves "1".
    ''' </summary>
    Private Sub T153_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T153.CheckedChanged
        If isFirstPostBack = True Then
            Dim mycn As OleDbConnection
            Dim strValue As String
            If T153.Checked = True Then
                strValue = "0"
            Else
                strValue = "1"
            End If
            mycn = New OleDbConnection()
            mycn.ConnectionString = DB_CnStr()
            mycn.Open()

            Dim CCmd As String
            Dim myCmd As OleDbCommand
            myCmd = New OleDbCommand()
            CCmd = "update qnbase set [q153]='" & strValue & "' where [q0]=1"
            myCmd = New OleDbCommand(CCmd, mycn)
            myCmd.ExecuteNonQuery()

            mycn.Close()
            mycn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the title label on Form7's default instance before showing it, so the text is already
    ''' in place when the form appears.
    ''' </summary>
    Private Sub Label122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label122.Click
        Form7.LTit.Text = "摇号设置"
        Form7.Show()
    End Sub

    Private Sub ZuiXiaoHua_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Swaps in the hover artwork. The old background is disposed before the new one is assigned,
    ''' so repeated hovering does not pile up undisposed images. The path is relative, so it
    ''' resolves against the process's current directory rather than Application.StartupPath.
    ''' </summary>
    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        Try
            Dim img As Image = Image.FromFile("images/sys/zuixiao_bg.png")
            ' Dispose must come before the assignment. Disposing after assigning would free the
            ' image that was just set.
            If ZuiXiaoHua.BackgroundImage IsNot Nothing Then ZuiXiaoHua.BackgroundImage.Dispose()
            ZuiXiaoHua.BackgroundImage = img
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the normal artwork with the same dispose-then-assign order. Load errors are
    ''' ignored, and the current image then stays in place.
    ''' </summary>
    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim img As Image = Image.FromFile("images/sys/zuixiao.png")
            If ZuiXiaoHua.BackgroundImage IsNot Nothing Then ZuiXiaoHua.BackgroundImage.Dispose()
            ZuiXiaoHua.BackgroundImage = img
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ZuiXiaoHua_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZuiXiaoHua.MouseUp

    End Sub
    Private Sub ZuiXiaoHua_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint

    End Sub
    Private Sub GuanBi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hover artwork for the close control, loaded from a path relative to the current directory.
    ''' The previous background is disposed before it is replaced.
    ''' </summary>
    Private Sub GuanBi_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            Dim img As Image = Image.FromFile("images/sys/guanbi_bg.png")
            If GuanBi.BackgroundImage IsNot Nothing Then GuanBi.BackgroundImage.Dispose()
            GuanBi.BackgroundImage = img
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the close control's normal artwork. Any load failure leaves the existing background
    ''' untouched.
    ''' </summary>
    Private Sub GuanBi_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim img As Image = Image.FromFile("images/sys/guanbi.png")
            If GuanBi.BackgroundImage IsNot Nothing Then GuanBi.BackgroundImage.Dispose()
            GuanBi.BackgroundImage = img
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves the form while bFormDragging is True. oPointClicked is the client-space point where
    ''' the drag was grabbed. For example, a grab at (10, 5) with the cursor at screen (300, 200)
    ''' places the form at (290, 195), which keeps the grabbed spot under the pointer.
    ''' </summary>
    Private Sub Form2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If bFormDragging Then
            ' e.X and e.Y are client coordinates, so they are converted to screen coordinates
            ' before being used as a Location.
            Dim oPointCursor As Point = Me.PointToScreen(New Point(e.X, e.Y))
            oPointCursor.Offset(oPointClicked.X * -1, oPointClicked.Y * -1)
            Me.Location = oPointCursor
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse ends the drag. No further MouseMove will reposition the form until
    ''' bFormDragging is True again.
    ''' </summary>
    Private Sub Form2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bFormDragging = False
    End Sub

    ''' <summary>
    ''' Shows or hides one fixed group of label/field pairs plus several standalone labels,
    ''' depending on GJSetBox1. Both branches must list the same controls. A control added to only
    ''' one branch would stay stuck visible or stuck hidden.
    ''' </summary>
    Private Sub GJSetBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GJSetBox1.CheckedChanged
        If GJSetBox1.Checked Then
            L23.Visible = True
            T23.Visible = True
            L24.Visible = True
            T24.Visible = True
            L28.Visible = True
            T28.Visible = True
            L29.Visible = True
            T29.Visible = True
            L61.Visible = True
            T61.Visible = True
            L62.Visible = True
            T62.Visible = True
            L125.Visible = True
            T125.Visible = True
            L126.Visible = True
            T126.Visible = True

            L78.Visible = True
            T78.Visible = True
            L79.Visible = True
            T79.Visible = True
            L80.Visible = True
            T80.Visible = True
            L81.Visible = True
            T81.Visible = True
            L86.Visible = True
            T86.Visible = True
            L87.Visible = True
            T87.Visible = True
            L33.Visible = True
            T33.Visible = True

            L27.Visible = True
            T27.Visible = True

            L70.Visible = True
            T70.Visible = True
            L71.Visible = True
            T71.Visible = True

            L68.Visible = True
            T68.Visible = True
            L69.Visible = True
            T69.Visible = True
            L11.Visible = True
            T11.Visible = True
            L12.Visible = True
            T12.Visible = True
            L65.Visible = True
            T65.Visible = True
            L66.Visible = True
            T66.Visible = True

            L53.Visible = True
            T53.Visible = True
            L54.Visible = True
            T54.Visible = True
            L55.Visible = True
            T55.Visible = True
            L56.Visible = True
            T56.Visible = True

            L131.Visible = True
            T131.Visible = True
            L132.Visible = True
            T132.Visible = True

            L111.Visible = True
            T111.Visible = True
            L112.Visible = True
            T112.Visible = True

            L115.Visible = True
            T115.Visible = True
            L116.Visible = True
            T116.Visible = True

            L137.Visible = True
            T137.Visible = True
            L138.Visible = True
            T138.Visible = True


            LJ14.Visible = True
            TJ14.Visible = True
            LJ15.Visible = True
            TJ15.Visible = True
            LJ16.Visible = True
            TJ16.Visible = True
            LJ17.Visible = True
            TJ17.Visible = True
            LJ27.Visible = True
            TJ27.Visible = True
            LJ28.Visible = True
            TJ28.Visible = True
            LJ40.Visible = True
            TJ40.Visible = True
            LJ41.Visible = True
            TJ41.Visible = True

            Label19.Visible = True
            Label113.Visible = True
            Label111.Visible = True
            Label109.Visible = True
            Label118.Visible = True
            Label119.Visible = True
            Label1.Visible = True
        Else
            L23.Visible = False
            T23.Visible = False
            L24.Visible = False
            T24.Visible = False
            L28.Visible = False
            T28.Visible = False
            L29.Visible = False
            T29.Visible = False
            L61.Visible = False
            T61.Visible = False
            L62.Visible = False
            T62.Visible = False
            L125.Visible = False
            T125.Visible = False
            L126.Visible = False
            T126.Visible = False
            L78.Visible = False
            T78.Visible = False
            L79.Visible = False
            T79.Visible = False
            L80.Visible = False
            T80.Visible = False
            L81.Visible = False
            T81.Visible = False
            L86.Visible = False
            T86.Visible = False
            L87.Visible = False
            T87.Visible = False
            L33.Visible = False
            T33.Visible = False

            L27.Visible = False
            T27.Visible = False

            L70.Visible = False
            T70.Visible = False
            L71.Visible = False
            T71.Visible = False


            L68.Visible = False
            T68.Visible = False
            L69.Visible = False
            T69.Visible = False
            L11.Visible = False
            T11.Visible = False
            L12.Visible = False
            T12.Visible = False
            L65.Visible = False
            T65.Visible = False
            L66.Visible = False
            T66.Visible = False
            L53.Visible = False
            T53.Visible = False
            L54.Visible = False
            T54.Visible = False
            L55.Visible = False
            T55.Visible = False
            L56.Visible = False
            T56.Visible = False


            L131.Visible = False
            T131.Visible = False
            L132.Visible = False
            T132.Visible = False

            L111.Visible = False
            T111.Visible = False
            L112.Visible = False
            T112.Visible = False

            L115.Visible = False
            T115.Visible = False
            L116.Visible = False
            T116.Visible = False
            L137.Visible = False
            T137.Visible = False
            L138.Visible = False
            T138.Visible = False

            LJ14.Visible = False
            TJ14.Visible = False
            LJ15.Visible = False
            TJ15.Visible = False
            LJ16.Visible = False
            TJ16.Visible = False
            LJ17.Visible = False
            TJ17.Visible = False
            LJ27.Visible = False
            TJ27.Visible = False
            LJ28.Visible = False
            TJ28.Visible = False
            LJ40.Visible = False
            TJ40.Visible = False
            LJ41.Visible = False
            TJ41.Visible = False

            Label19.Visible = False
            Label113.Visible = False
            Label111.Visible = False
            Label109.Visible = False
            Label118.Visible = False
            Label119.Visible = False
            Label1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens Form6's default instance. Calling Show on a form that is already open only re-shows
    ''' it; it does not create a second copy.
    ''' </summary>
    Private Sub Pb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pb.Click
        Form6.Show()
    End Sub
    ''' <summary>
    ''' Loads the hover picture from the startup folder and copies it into a new Bitmap. That way
    ''' the file handle is released at once by disposing LoadedImage.
    ''' </summary>
    Private Sub Pb_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pb.MouseHover
        Try
            Dim bmBMP As Bitmap
            Dim LoadedImage As Image = Image.FromFile(Application.StartupPath & "/images/sys/md2.png")
            bmBMP = New Bitmap(LoadedImage)
            LoadedImage.Dispose()
            Pb.BackgroundImage = bmBMP
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores Pb's normal picture through the same copy-then-dispose steps, so the image file is
    ''' not kept locked.
    ''' </summary>
    Private Sub Pb_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pb.MouseLeave
        Try
            Dim bmBMP As Bitmap
            Dim LoadedImage As Image = Image.FromFile(Application.StartupPath & "/images/sys/md1.png")
            bmBMP = New Bitmap(LoadedImage)
            LoadedImage.Dispose()
            Pb.BackgroundImage = bmBMP
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the help page with the system's default handler for the address.
    ''' </summary>
    Private Sub Label120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label120.Click
        System.Diagnostics.Process.Start("http://www.helpdesk.example/help.htm")
    End Sub

    ''' <summary>
    ''' Inserts a new jiangxiang row with fixed default values, then reloads the list and makes the
    ''' last entry the current one.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim mycn As OleDbConnection
        mycn = New OleDbConnection()
        mycn.ConnectionString = DB_CnStr()
        mycn.Open()
        Dim myCmd As OleDbCommand
        myCmd = New OleDbCommand()
        Dim CCmd As String
        ' Q8 receives the item count taken before the insert, so with 3 existing entries the new
        ' row gets '3'. That is the zero-based position it will occupy at the end of the list. Q9
        ' gets the current local time as yyyy-MM-dd HH:mm:ss.
        CCmd = "insert into jiangxiang(Q1,Q8,Q9,Q12,Q14,Q16,Q18,Q19,Q20,Q22,Q23,Q27,Q28,Q35,Q38,Q39,Q40,Q41,Q42,Q43,Q44) values('新号项','" & ListBox1.Items.Count & "','" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "','0','190','320','1','1','1','20','20','300','r','居中对齐','200','200','350','r','0','220','220')"
        myCmd = New OleDbCommand(CCmd, mycn)
        myCmd.ExecuteNonQuery()

        mycn.Close()
        mycn = Nothing
        ' The order matters. ShowJX reloads first, then the last index is selected, then SetJX and
        ' QingChuJiang run against that selection.
        ShowJX()
        ' If the list comes back empty, Count - 1 is -1, which simply clears the selection rather
        ' than throwing.
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        SetJX()
        QingChuJiang()
    End Sub

    ''' <summary>
    ''' Deletes the selected entry's jiangxiang row, looked up by index in JiangXiangArr. The list
    ''' is then reloaded and the last entry selected.
    ''' </summary>
    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        Dim item As Object
        ' At least one entry must remain. With one or zero items the handler warns and returns
        ' before touching the database.
        If ListBox1.Items.Count <= 1 Then
            MsgBox("请注意：必须保留至少一个号项！" & vbCrLf & vbCrLf & LianXi)
            Exit Sub
        End If
        item = ListBox1.SelectedItem
        ' With no selection nothing is deleted, but the reload, selection and refresh calls below
        ' still run.
        If item Is Nothing Then
        Else
            Dim b As Integer
            b = ListBox1.SelectedIndex
            If b >= 0 And b <= ListBox1.Items.Count - 1 Then

                Dim mycn As OleDbConnection
                mycn = New OleDbConnection()
                mycn.ConnectionString = DB_CnStr()
                mycn.Open()
                Dim myCmd As OleDbCommand
                myCmd = New OleDbCommand()
                Dim CCmd As String
                ' JiangXiangArr is indexed in step with ListBox1, so position b gives the q0 key
                ' of the visible item. For example, b = 2 with keys [7, 9, 4] deletes the row
                ' whose q0 is 4.
                CCmd = "delete * from jiangxiang where [q0]=" & CInt(JiangXiangArr(b)) & ""
                myCmd = New OleDbCommand(CCmd, mycn)
                myCmd.ExecuteNonQuery()

                mycn.Close()
                mycn = Nothing

            End If
        End If

        ' After a delete the selection always moves to the last entry, not to the neighbour of the
        ' removed one.
        ShowJX()
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        SetJX()
        QingChuJiang()
    End Sub
    ''' <summary>
    ''' Moves the selected entry up one place. The ListBox item and its JiangXiangArr key are
    ''' swapped together so index-based lookups stay aligned. JiangXiangSX is then called with each
    ''' moved key and its new index.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim item As Object
        item = ListBox1.SelectedItem
        If item Is Nothing Then
        Else
            Dim iCurSel As Integer
            iCurSel = ListBox1.SelectedIndex
            ' The first entry cannot move up. Index 0 and no selection (SelectedIndex -1) both
            ' fail this test.
            If iCurSel > 0 Then
                ' Removing and re-inserting the same object at iCurSel - 1 moves it up.
                ' Re-selecting it keeps the moved entry as the current one.
                ListBox1.Items.RemoveAt(iCurSel)
                ListBox1.Items.Insert(iCurSel - 1, item)
                ListBox1.SelectedIndex = iCurSel - 1
                Dim i As Integer

                ' Swaps the two keys through i. For example, keys [7, 9, 4] with iCurSel = 2
                ' become [7, 4, 9].
                i = JiangXiangArr(iCurSel)
                JiangXiangArr(iCurSel) = JiangXiangArr(iCurSel - 1)
                JiangXiangArr(iCurSel - 1) = CStr(i)

                ' Continuing that example, these calls are JiangXiangSX(9, 2) and then
                ' JiangXiangSX(4, 1), each pairing a key with its new list position.
                JiangXiangSX(CInt(JiangXiangArr(iCurSel)), iCurSel)
                JiangXiangSX(CInt(JiangXiangArr(iCurSel - 1)), iCurSel - 1)
            End If
        End If
        ' Runs even when nothing moved, because it sits outside both checks.
        QingChuJiang()
    End Sub

End Class
