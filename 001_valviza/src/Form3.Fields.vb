Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Private SoundPlayer As New System.Media.SoundPlayer() '申明播放类
    Dim LianXi As String
    Dim ChuJiangFangShi As Boolean
    Dim ZhongJiangTiShiC As Boolean
    Dim MingDanShu As Integer
    Dim ChouJiangHuoDongZhuangTai As String
    Dim KaiShiTu, TingZhiTu As String
    Dim ZhuangTaiLeft As String
    Dim YinCangHaoMaWeiStart, YinCangHaoMaWeiEnd As Integer
    Dim QiDongShu As Integer
    Dim Q93Bool, Q94Bool As Boolean
    Dim NeiDingBol As Boolean
    Dim MusicZhong, MusicKaiQi, MusicGunDong As String
    Dim GunDongFangShiBool As Boolean
    Dim PaoMaDengKaiShiZhi As String
    Dim PMDWEInt As Integer
    Dim GunDongShuJuArr(), GunDongShuJuIMGArr()
    Dim ChouJiangMingDanShengYuArr(), ChouJiangMingDanShengYuIMGArr()
    Dim ChouJiangMingDanIMGAllArr()
    Dim BianHua(), BianHuaIMG()
    Dim xiangmu1, kaifa2, wangcheng1 As String
    Dim ZongMingDanInt, ZongHeiMingDanInt As Integer
    Dim ZongNeiDingShengYuInt, DangQianNeiDingShengYuInt, ZhengChangChouShengYuInt As Integer
    Dim Q8BooleanLX As Boolean
    Dim Q8IntLX As Integer
    Dim ChaRuBool As Boolean
    Dim T4i, T4is As Integer
    Dim DiYiCiYunXingBool As Boolean = True
    Dim NeiDingYiChouZhongStr As String
    Dim JiangXiangAdd As Boolean

    ' Mono first stacks the designer's children newest on top, the reverse of Windows; raising them
    ' from the back to the front restores the designer's order (Panel1 behind the other controls).
    Private Sub Form3_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For Each c As Control In Me.Controls.Cast(Of Control)().Reverse().ToArray()
            c.BringToFront()
        Next
    End Sub

    ' Form1 holds JiaMi and JieMi; Form3's licence lines use the same two through it.
    Public Function JiaMi(ByVal JM As String)
        Return Form1.JiaMi(JM)
    End Function
    Public Function JieMi(ByVal JM As String)
        Return Form1.JieMi(JM)
    End Function
End Class
