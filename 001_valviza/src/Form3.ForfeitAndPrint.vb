' Handles a dialog that flags checked prize entries in the database, optionally runs a make-up
' draw, lays out panels when the form is resized, and prints a results page. Button6 drives the
' flow: each checked "JXq_" box updates its row through QiJiangZhi, Panel2 is rebuilt, and then
' FuZhiShuJi may run. The resize handler centers the panels and calls the layout routines. The
' print handler draws the title, status and result text stacked down the page.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gates the resize layout in Form3_SizeChanged; while False, resizing moves no panels.
    ''' </summary>
    Dim isFirstPostBack As Boolean


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Flagging checked entries runs before the ComboBox2 test, so it happens whatever the
        ' selection; Panel6 is then hidden in every case.
        IsBJXCheckBox(Panel15.Controls)
        If ComboBox2.SelectedValue = 0 Then
        Else
            '补遗
            If T146.Checked Then
                ' A zero count skips FuZhiShuJi; CInt rounds the decimal NumericUpDown value.
                If CInt(NumericUpDown1.Value) > 0 Then
                    FuZhiShuJi(TextBox2.Text, CInt(NumericUpDown1.Value))
                End If
            End If
        End If
        Panel6.Visible = False
        Me.Focus()

    End Sub

    Sub IsBJXCheckBox(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        For Each obj As Control In objs
            If TypeOf (obj) Is CheckBox Then
                Dim chk As CheckBox = obj
                ' A name such as JXq_12 splits into "JXq" and "12", and the second part is the row
                ' id.
                Dim cstrArr() As Object = Split(obj.Name, "_")
                If cstrArr(0) = "JXq" Then
                    If chk.Checked Then
                        QiJiangZhi(cstrArr(1))
                    End If
                End If
            End If
        Next
        ' Panel2 is cleared and refilled by JiangXiang only after every checked entry has been
        ' written.
        Panel2.Controls.Clear()
        JiangXiang()
        If Panel2.Visible Then
            PaoMaDengTxt()
        End If
    End Sub
    Sub QiJiangZhi(ByVal Sid As String)
        'q12用来标识是否已经进入抽奖特等奖用
        Dim obCnt As New System.Data.OleDb.OleDbConnection()
        obCnt.ConnectionString = DB_CnStr()
        obCnt.Open()
        Dim sCommand As New OleDbCommand()
        ' CInt converts the id before it is joined into the SQL, so a non-numeric suffix throws
        ' here.
        Dim strCommand As String = "update shuju set [q12]='1' where [q0]=" & CInt(Sid) & ""
        sCommand = New OleDbCommand(strCommand, obCnt)
        sCommand.ExecuteNonQuery()
        obCnt.Close()
        obCnt = Nothing
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        TextBox1.Text = "补摇 " & ComboBox1.Text

    End Sub

    Private Sub Form3_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If isFirstPostBack Then
            Panel1.Width = Me.Width
            Panel1.Height = Me.Height
            Panel1.Top = 0
            Panel1.Left = 0
            ' For a 1000-pixel form and a 400-pixel panel, Left = (1000 - 400) / 2 = 300.
            Panel3.Left = (Me.Width - Panel3.Width) / 2
            Panel3.Top = (Me.Height - Panel3.Height) / 2
            Panel6.Left = (Me.Width - Panel6.Width) / 2
            Panel6.Top = (Me.Height - Panel6.Height) / 2
            AutoPaiBan()
            ' Top is fixed at 320 and the left value is blanked before the layout calls below.
            JiangXiangTxtTopArr(YiChouWanJiangId) = "320"
            JXTxtTop = 320
            JiangXiangTxtLeftArr(YiChouWanJiangId) = ""
            JXTxtLeft = 999999999

            JXAddAuto()
            IsJXTopLeftCenter(Panel1.Controls)
            WeiZhiJiangTopLeftAll("q16", "q17", "320", "")
        End If
    End Sub

    Dim PrintFont As System.Drawing.Font
    Dim PrintColor As System.Drawing.Color

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Any drawing error is caught and ignored.
        Try

            '定义抬头内容的字体和底色及标题颜色  
            '打印抬头内容 
            Dim newFont As System.Drawing.Font = New System.Drawing.Font("宋体", 35)
            ' Blocks stack at x 30: title at y 30, status at y 90, PrintStr at y 150.
            e.Graphics.DrawString(L20.Text & vbCrLf, newFont, New Pen(PrintColor, 1).Brush, 30, 30)

            Dim newFont1 As System.Drawing.Font = New System.Drawing.Font("宋体", 15)
            e.Graphics.DrawString(PrintZhuangTaiStr & vbCrLf, newFont1, New Pen(PrintColor, 1).Brush, 30, 30 + 60)


            e.Graphics.DrawString(PrintStr & vbCrLf, PrintFont, New Pen(PrintColor, 1).Brush, 30, 60 + 90)
            newFont.Dispose() : newFont1.Dispose()

        Catch ex As Exception

        End Try


    End Sub

End Class
