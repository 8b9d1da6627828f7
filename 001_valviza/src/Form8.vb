Imports System.Data.OleDb
Public Class Form8

    Private SoundPlayer As New System.Media.SoundPlayer() '申明播放类
    ' From the 摇号结果页设置 tab: each prize in its own column (Q143), scrolling (Q142).
    Private LieXianShi As Boolean
    Private GunDong As Boolean
    ' The top that the next text without a stored top takes: each sits below the one before.
    Private XiaYiTop As Integer
    ' The height of the tallest results column.
    Private ShuJuGao As Integer

    Public Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ' Form3 (F7, F8, end of event) and Form4 call Show each time they want the list, also while
    ' this window is still open, so every Show reads the list again and comes to the front.
    Public Shadows Sub Show()
        MyBase.Show()
        Me.Activate()
        ShowShuJu()
    End Sub

    ''' <summary>
    ''' Lays the page out from the 摇号结果页设置 values in qnbase row 1, as Form9 does from the
    ''' cover settings. Check boxes are "0" when checked; an empty size or position gives the
    ''' default, an empty left centres the item.
    ''' </summary>
    Private Sub Form8_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim reader As OleDbDataReader = New OleDbCommand("select * from qnbase where Q0=1", cn).ExecuteReader()
        If reader.Read() Then
            If reader("Q46") & "" = "0" Then
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                Me.Bounds = Screen.FromControl(Me).Bounds
            Else
                Me.ClientSize = New Size(ShuZhi(reader("Q47"), 800), ShuZhi(reader("Q48"), 600))
            End If

            Try
                ' A copy of the picture, so that the file is not kept open.
                Dim FromImg As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & reader("Q49"))
                Me.BackgroundImage = New System.Drawing.Bitmap(FromImg)
                FromImg.Dispose()
            Catch ex As Exception
            End Try
            Select Case reader("Q98") & ""
                Case "自适应" : Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
                Case "平铺" : Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Tile
                Case "居中" : Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
                Case "正常" : Me.BackgroundImageLayout = Windows.Forms.ImageLayout.None
                Case Else : Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
            End Select

            XiaYiTop = 20
            XianShi(L45, reader("Q150") & "", reader("Q45") & "", reader("Q32") & "", reader("Q33"), reader("Q27"))
            XianShi(L50, reader("Q151") & "", reader("Q50") & "", reader("Q51") & "", reader("Q70"), reader("Q71"))
            XianShi(L67, reader("Q152") & "", reader("Q67") & "", reader("Q72") & "", reader("Q68"), reader("Q69"))
            XianShi(L9, reader("Q153") & "", reader("Q9") & "", reader("Q10") & "", reader("Q11"), reader("Q12"))
            ' The date of the session whose winners are listed (Form1.LChouJiangQiShu).
            XianShi(L63, reader("Q63") & "", Strings.Left(Form1.LChouJiangQiShu.Text, 10), reader("Q64") & "", reader("Q65"), reader("Q66"))

            PShuJu.Width = ShuZhi(reader("Q53"), Me.ClientSize.Width - 100)
            PShuJu.Top = ShuZhi(reader("Q55"), XiaYiTop)
            PShuJu.Height = ShuZhi(reader("Q54"), Me.ClientSize.Height - PShuJu.Top - 20)
            PShuJu.Left = ShuZhi(reader("Q56"), (Me.ClientSize.Width - PShuJu.Width) / 2)
            ZiTi(PShuJu, reader("Q103") & "")
            ' Q142 and Q143 are on unless "1", as Form2_Load reads them.
            GunDong = reader("Q142") & "" <> "1"
            LieXianShi = reader("Q143") & "" <> "1"
            Timer1.Interval = ShuZhi(reader("Q52"), 600)

            PLogo.Visible = reader("Q127") & "" = "0"
            Try
                Dim FromImg As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & reader("Q128"))
                PLogo.BackgroundImage = New System.Drawing.Bitmap(FromImg)
                FromImg.Dispose()
            Catch ex As Exception
            End Try
            PLogo.Size = New Size(ShuZhi(reader("Q129"), 200), ShuZhi(reader("Q130"), 80))
            PLogo.Top = ShuZhi(reader("Q131"), 100)
            PLogo.Left = ShuZhi(reader("Q132"), (Me.ClientSize.Width - PLogo.Width) / 2)

            ' Background music, as Form9 plays its own: a path without ":" is under the startup
            ' folder, only ".wav" plays, and "0" in Q118 plays it in a loop.
            Dim Wavfile As String = reader("Q104") & ""
            If InStr(Wavfile, ":") = 0 Then Wavfile = Application.StartupPath & "/" & Wavfile
            If Microsoft.VisualBasic.Right(Wavfile, 4) = ".wav" Then
                Try
                    SoundPlayer.SoundLocation = Wavfile
                    SoundPlayer.Load()
                    If reader("Q118") & "" = "0" Then SoundPlayer.PlayLooping() Else SoundPlayer.Play()
                Catch ex As Exception
                    SoundPlayer.Stop()
                End Try
            End If
        End If
        reader.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ' A whole number from the settings, or MoRen when it is empty.
    Private Function ShuZhi(ByVal Zhi As Object, ByVal MoRen As Integer) As Integer
        If IsNumeric(Zhi & "") Then Return CInt(Zhi) Else Return MoRen
    End Function

    ''' <summary>
    ''' Gives Ctl the font and colour of a ten-field string that Form2 saves (colour, face, size,
    ''' unit, charset, vertical, bold, italic, underline, strikeout). An empty or unreadable
    ''' string gives Form2's own fallback, black 42-point bold 宋体.
    ''' </summary>
    Private Sub ZiTi(ByVal Ctl As Control, ByVal FontStr As String)
        Try
            Dim AA() As String = Split(FontStr, ",")
            Dim fStyle As FontStyle = FontStyle.Regular
            If AA(6) = "1" Then fStyle = fStyle Or FontStyle.Bold
            If AA(7) = "1" Then fStyle = fStyle Or FontStyle.Italic
            If AA(8) = "1" Then fStyle = fStyle Or FontStyle.Underline
            If AA(9) = "1" Then fStyle = fStyle Or FontStyle.Strikeout
            Ctl.ForeColor = ColorTranslator.FromHtml(AA(0))
            Ctl.Font = New Font(AA(1), CSng(AA(2)), fStyle, CType(CInt(AA(3)), GraphicsUnit), CByte(AA(4)), CBool(AA(5)))
        Catch ex As Exception
            Ctl.ForeColor = Color.Black
            Ctl.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte), False)
        End Try
    End Sub

    ' One text of the page, shown when its box is checked ("0").
    Private Sub XianShi(ByVal Lab As Label, ByVal XianShiStr As String, ByVal Txt As String, ByVal FontStr As String, ByVal TopZhi As Object, ByVal LeftZhi As Object)
        Lab.Visible = XianShiStr = "0"
        Lab.Text = Txt
        ZiTi(Lab, FontStr)
        Lab.Top = ShuZhi(TopZhi, XiaYiTop)
        Lab.Left = ShuZhi(LeftZhi, (Me.ClientSize.Width - Lab.Width) / 2)
        If Lab.Visible Then XiaYiTop = Lab.Bottom + 10
    End Sub

    ' Winners of the session in Form1.LChouJiangQiShu, of the prize in Form1.LYiChouWanJiang
    ' ("0" = all prizes), in draw order, without forfeited rows: one list of prize and name, or
    ' one column a prize.
    Sub ShowShuJu()
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        If Form1.LYiChouWanJiang.Text = "0" Then
            cmd = New OleDbCommand("select Q2,Q4,Q3 from shuju where Q11=? and Q12<>'1' order by Q0 asc", cn)
            cmd.Parameters.AddWithValue("@QiShu", Form1.LChouJiangQiShu.Text)
        Else
            cmd = New OleDbCommand("select Q2,Q4,Q3 from shuju where Q11=? and Q1=? and Q12<>'1' order by Q0 asc", cn)
            cmd.Parameters.AddWithValue("@QiShu", Form1.LChouJiangQiShu.Text)
            cmd.Parameters.AddWithValue("@JiangXiang", Form1.LYiChouWanJiang.Text)
        End If
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Dim JiangXiangArr As New List(Of String)
        Dim LieArr As New List(Of String)
        While reader.Read()
            If LieXianShi Then
                Dim i As Integer = JiangXiangArr.IndexOf(reader("Q2") & "")
                If i < 0 Then
                    JiangXiangArr.Add(reader("Q2") & "")
                    LieArr.Add(reader("Q2") & "")
                    i = LieArr.Count - 1
                End If
                LieArr(i) = LieArr(i) & vbCrLf & reader("Q4")
            Else
                If LieArr.Count = 0 Then LieArr.Add("")
                LieArr(0) = LieArr(0) & reader("Q2") & "  " & reader("Q4") & vbCrLf
            End If
        End While
        reader.Close()
        cn.Close()
        cn = Nothing

        PShuJu.Controls.Clear()
        ShuJuGao = 0
        For i As Integer = 0 To LieArr.Count - 1
            Dim Lab As New Label
            Lab.Name = "LShuJu_" & i
            Lab.BackColor = Color.Transparent
            Lab.TextAlign = ContentAlignment.TopCenter
            Lab.Text = LieArr(i)
            Lab.Width = PShuJu.Width \ LieArr.Count
            Lab.Left = i * Lab.Width
            PShuJu.Controls.Add(Lab)
            Lab.Height = Lab.GetPreferredSize(New Size(Lab.Width, 0)).Height
            If Lab.Height > ShuJuGao Then ShuJuGao = Lab.Height
        Next
        ' Scrolls only a list taller than its area.
        Timer1.Enabled = GunDong And ShuJuGao > PShuJu.Height
    End Sub

    ' Moves the list up a line a tick; once it has gone, it comes in again from below.
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        For Each Lab As Control In PShuJu.Controls
            Lab.Top = Lab.Top - PShuJu.Font.Height
            If Lab.Top + ShuJuGao <= 0 Then Lab.Top = PShuJu.Height
        Next
    End Sub

    ' Esc closes the page; Space starts and pauses the scrolling.
    Private Sub Form8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.Space And GunDong Then Timer1.Enabled = Not Timer1.Enabled
    End Sub

    Private Sub Form8_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        SoundPlayer.Stop()
    End Sub
End Class
