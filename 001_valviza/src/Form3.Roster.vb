Imports System.Data.OleDb

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The start/stop press. Presses inside the protection interval (Timer6 running) and while a
    ''' stopped round still waits for Timer5 to save it are ignored. Timer6 has not run before the
    ''' first press, so that one always counts.
    ''' </summary>
    Public Sub ChouJiang()
        If BaoHuShiJianBool = False And Timer6.Enabled = True Then Exit Sub
        If ChaRuBool = True And ChouJiangBaoHuBool = False Then Exit Sub
        If BaoHuShiJianInt > 0 Then
            BaoHuShiJianBool = False
            sTime = 0
            Timer6.Enabled = True
        End If
        Chou()
        ' Chou may also end the event or close the form. Only a stop leaves ChaRuBool True.
        If ChouJiangKaiGuan = True And ChaRuBool = True Then
            Timer1.Enabled = False
            Timer5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the roster in Q0 order into ChouJiangMingDanArr (at most n names, plus the empty last
    ''' slot the Rnd() * UBound picks never reach) and, for photo draws, the photo paths matched by
    ''' file stem from shuju/ImgStrAll.txt.
    ''' </summary>
    Public Sub ShowMingDan(ByVal n As Integer)
        Dim strmd As String = ""
        Dim strimg As String = ""
        If WenOrImg = False Then
            ChouJiangMingDanIMGAllArr = Split(IO.File.ReadAllText(Application.StartupPath & "/shuju/ImgStrAll.txt"), vbCrLf)
        End If
        ZongMingDanInt = 0
        ZongHeiMingDanInt = 0
        MaxLenJiangStr = ""
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As New OleDbCommand("select Q1,Q4 from mingdan where q5=0 or q5=1 order by Q0 asc", cn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        While dr.Read
            ZongMingDanInt = ZongMingDanInt + 1
            ' Only names blacklisted for every prize can win nothing at all.
            If InStr(dr("Q4") & "", "~0~") > 0 Then ZongHeiMingDanInt = ZongHeiMingDanInt + 1
            If ZongMingDanInt <= n Then
                strmd = strmd & dr("Q1") & "_^*"
                If WenOrImg = False Then strimg = strimg & ZhongIMGSub(dr("Q1") & "") & "_^*"
                If LenCLong(dr("Q1") & "") > LenCLong(MaxLenJiangStr) Then MaxLenJiangStr = dr("Q1") & ""
            End If
        End While
        dr.Close()
        cn.Close()
        cn = Nothing
        ChouJiangMingDanArr = Split(strmd, "_^*")
        ChouJiangMingDanIMGArr = Split(strimg, "_^*")
    End Sub

    ''' <summary>
    ''' Counts the pre-set names still to be drawn for the current prize ("~id~" in q3) and for
    ''' every prize ("~0~").
    ''' </summary>
    Public Sub ShowMingDanShengYuNeiDing()
        DangQianNeiDingShengYuInt = 0
        ZongNeiDingShengYuInt = 0
        For Each md As String() In MingDanShengYuList(True)
            If md(1) = "2" Then DangQianNeiDingShengYuInt = DangQianNeiDingShengYuInt + 1
            If md(1) = "1" Then ZongNeiDingShengYuInt = ZongNeiDingShengYuInt + 1
        Next
    End Sub

    Public Sub ShowMingDanShengYu(ByVal n As Integer)
        ShengYuArrSub(MingDanShengYuList(True), n)
    End Sub

    Public Sub ShowMingDanShengYuBuNeiDing(ByVal n As Integer)
        ShengYuArrSub(MingDanShengYuList(False), n)
    End Sub

    ''' <summary>
    ''' The roster names the current prize may draw, in Q0 order, as {name, kind}: "0" normal,
    ''' "1" pre-set for every prize, "2" pre-set for this prize. Left out are names blacklisted for
    ''' this prize or all (q4), drawn names when repeats are off, and, with NeiDing, names pre-set
    ''' for another prize. Without a licence only the first 30 names of the roster count.
    ''' </summary>
    Private Function MingDanShengYuList(ByVal NeiDing As Boolean) As List(Of String())
        Dim idStr As String = "~" & If(DangQianJiangXiang < 0, "", JiangXiangIdArr(DangQianJiangXiang)) & "~"
        Dim mdList As New List(Of String())
        Dim i As Integer = 0
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As New OleDbCommand("select Q1,Q3,Q4,Q5 from mingdan where q5=0 or q5=1 order by Q0 asc", cn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        While dr.Read
            i = i + 1
            If ZhongJiangTiShiC = False And i > 30 Then Exit While
            Dim q3 As String = dr("Q3") & ""
            Dim q4 As String = dr("Q4") & ""
            Dim kind As String = "0"
            If InStr(q4, idStr) > 0 Or InStr(q4, "~0~") > 0 Then Continue While
            If ChuJiangFangShi = True And dr("Q5") = 1 Then Continue While
            If NeiDing = True And q3 <> "" Then
                If dr("Q5") = 0 And InStr(q3, idStr) > 0 Then
                    kind = "2"
                ElseIf dr("Q5") = 0 And InStr(q3, "~0~") > 0 Then
                    kind = "1"
                ElseIf InStr(q3, idStr) = 0 And InStr(q3, "~0~") = 0 Then
                    Continue While
                End If
            End If
            mdList.Add(New String() {dr("Q1") & "", kind})
        End While
        dr.Close()
        cn.Close()
        cn = Nothing
        Return mdList
    End Function

    ''' <summary>
    ''' Fills the draw pool so that Zhong, which takes from the end, gets this prize's pre-set
    ''' names first, then the all-prize ones, then normal names in random order. The scroll pool
    ''' gets at most n of them plus the spare last slot the caller drops.
    ''' </summary>
    Private Sub ShengYuArrSub(ByVal mdList As List(Of String()), ByVal n As Integer)
        Dim pool As New List(Of String)
        Randomize()
        ZhengChangChouShengYuInt = 0
        For Each kind As String In New String() {"0", "1", "2"}
            Dim part As New List(Of String)
            For Each md As String() In mdList
                If md(1) = kind Then part.Add(md(0))
            Next
            If kind = "0" Then ZhengChangChouShengYuInt = part.Count
            Do While part.Count > 0
                Dim r As Integer = Int(Rnd() * part.Count)
                pool.Add(part(r))
                part.RemoveAt(r)
            Loop
        Next
        ReDim ChouJiangMingDanShengYuArr(pool.Count - 1)
        ReDim ChouJiangMingDanShengYuIMGArr(pool.Count - 1)
        ReDim GunDongShuJuArr(Math.Min(pool.Count, n))
        ReDim GunDongShuJuIMGArr(Math.Min(pool.Count, n))
        For i As Integer = 0 To pool.Count - 1
            ChouJiangMingDanShengYuArr(i) = pool(i)
            If WenOrImg = False Then ChouJiangMingDanShengYuIMGArr(i) = ZhongIMGSub(pool(i))
            If i < n Then
                GunDongShuJuArr(i) = ChouJiangMingDanShengYuArr(i)
                GunDongShuJuIMGArr(i) = ChouJiangMingDanShengYuIMGArr(i)
            End If
        Next
    End Sub

End Class
