' Derives a machine-bound key string from hardware identifiers through MD5, and loads prize rows
' from a Jet database into parallel arrays and two combo boxes. key() builds KeyStr from the disk
' signature, processor id and fixed text. CDKey() then hashes chenggong joined to KeyStr, so key()
' has to run first or the hash covers chenggong alone. ShowJX reads all rows, packs each column
' into one "_^*"-delimited string, and splits those strings into arrays that share one index per
' row. It then calls BuJiangShowJX to bind the combo boxes, and clicking PanelButton hands off to
' ChouJiang.
Imports System.Management
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Dim JiangXiangNameXianShiArr()
    Dim JiangXiangXuHaoWidthStrArr()
    Dim JiangXiangJPNameXianShiArr()
    Dim JiangXiangJPImgXianShiArr()
    Dim JiangXiangZhongJiangRenShuArr()
    ''' <summary>
    ''' ShowJX adds each row's Q18 to this total without resetting it first, so every call to ShowJX
    ''' adds to the previous sum.
    ''' </summary>
    Dim ZongZhongJiangRenShu As Integer
    Private uint1 As String
    Private chenggong As String
    Private KCDKeyStr As String
    Private KeyStr As String

    Sub CDKey()
        '注意,一定要在原来的key基础上加密
        '有用md5加密只取中间17位方法
        Dim keyss As String
        keyss = chenggong & KeyStr
        ' funcMD5 returns 16 bytes as dash-separated hex, which is 47 characters. Mid(…, 7, 17)
        ' keeps characters 7 to 23, and unlike key() the dashes are not removed here, so KCDKeyStr
        ' includes some "-" characters.
        KCDKeyStr = Mid(funcMD5(keyss), 7, 17)

    End Sub
    ''' <summary>
    ''' Each hardware lookup sits in its own Try, so a failing WMI query leaves that part at its
    ''' fallback instead of stopping the key from being built.
    ''' </summary>
    Sub key()
        Dim strCPU As String
        Dim strMAC As String
        Const cstrMACID As String = "QuNengWenZiTuPianYaoHaovip50"
        Dim strSum As String
        Dim sn As UInteger
        Dim strJiaMi As String
        Dim tempuser As String

        Try
            ' The Index = 0 filter restricts the query to the first physical disk. If the query
            ' fails or returns nothing, sn stays 0 and "0" goes into the hash.
            Dim oMs As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive Where Index = 0")

            Dim oReturn As ManagementObjectCollection = oMs.Get()
            Dim oItem As ManagementObject
            For Each oItem In oReturn
                sn = oItem("signature")
            Next
        Catch ex As Exception

        End Try

        Try
            Dim oMs As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            ' "CPU" is kept only when the query succeeds but returns no rows. An exception sets
            ' the value to "" instead.
            strCPU = "CPU"
            Dim oReturn As ManagementObjectCollection = oMs.Get()
            Dim oItem As ManagementObject
            For Each oItem In oReturn
                ' With several processors, the last one enumerated wins.
                strCPU = oItem("ProcessorId")
            Next
        Catch ex As Exception
            strCPU = ""
        End Try


        strMAC = ""
        Try
            Dim strTemp As String

            strTemp = ""

            Dim objService As Object
            Dim objSet As Object
            Dim objItem As Object

            objService = GetObject("Winmgmts:")
            objSet = objService.InstancesOf("Win32_NetworkAdapterConfiguration")

            For Each objItem In objSet
                ' Every adapter's address is concatenated in enumeration order, and adapters that
                ' have no address add nothing to the text.
                strTemp = strTemp & objItem.macaddress
            Next

            ' 17 characters is exactly one colon-separated MAC such as 00:11:22:33:44:55, which
            ' here is the first address found.
            strMAC = Strings.Left(strTemp, 17)
        Catch ex As Exception

        End Try


        tempuser = "lorlalia" & uint1
        strSum = tempuser
        ' The order is prefix plus uint1, then sn as decimal digits, then the constant, then the
        ' processor id. Changing any part or the order changes the resulting key.
        strSum = strSum & sn & cstrMACID & strCPU

        strJiaMi = ""

        ' Removing the dashes leaves 32 hex characters. Mid(…, 7, 17) keeps characters 7 to 23 of
        ' them.
        strJiaMi = Mid(Replace(funcMD5(strSum), "-", ""), 7, 17)

        ' Three overlapping slices of the 17-character string are each passed through JiaMi and
        ' joined: characters 2–8 (7 chars), 7–16 (10 chars) and 10–16 (7 chars).
        KeyStr = JiaMi(Mid(strJiaMi, 2, 7)) & "" & JiaMi(Mid(strJiaMi, 7, 10)) & JiaMi(Mid(strJiaMi, 10, 7))


    End Sub
    '==============================MD5
    Function funcMD5(ByVal str As String) As String

        Dim md5Obj As System.Security.Cryptography.HashAlgorithm

        md5Obj = System.Security.Cryptography.CryptoConfig.CreateFromName("MD5")
        ' The input is trimmed and encoded as UTF-16 little-endian before hashing, so " abc" and
        ' "abc" hash the same. The result is uppercase hex pairs separated by "-".
        Return BitConverter.ToString(md5Obj.ComputeHash(New System.Text.UnicodeEncoding().GetBytes(Trim(str))))

    End Function
    Function DB_CnStr() As String
        ' The database file is found relative to the executable's folder, under shuju/db.mdb, and
        ' opened with the Jet 4.0 OLE DB provider.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/shuju/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    ''' <summary>
    ''' Fills the lists with Q1 as the shown text and Q0 as the value, sorted by Q8.
    ''' </summary>
    Sub BuJiangShowJX()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim DR As DataRow
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = cn
        cmd.CommandText = "select Q0,Q1 from jiangxiang order by Q8 asc"
        da = New OleDb.OleDbDataAdapter(cmd)
        da.Fill(ds, "shuju")
        Dim dt As New DataTable
        dt = ds.Tables(0)
        DR = dt.NewRow
        ' Both combo boxes use the same DataTable through the form's binding context, so they
        ' share one currency manager and selecting in one moves the other.
        ComboBox1.DataSource = dt
        ComboBox1.DisplayMember = "Q1"
        ComboBox1.ValueMember = "Q0"

        ComboBox2.DataSource = dt
        ComboBox2.DisplayMember = "Q1"
        ComboBox2.ValueMember = "Q0"
        ' The DataTable keeps its rows after the connection closes because Fill has already copied
        ' them.
        cn.Close()
        cn = Nothing
    End Sub

    Sub ShowJX()
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        ' Q0 descending breaks ties between rows with equal Q8. This order decides which array
        ' index belongs to which row.
        Dim cmd As New OleDb.OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 desc", cn)

        Dim i As Integer
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader

        Dim strid As String
        Dim strmc As String
        Dim strmcxs As String
        Dim strmcft As String
        Dim strmctop As String
        Dim strmcleft As String
        Dim strztop As String
        Dim strzleft As String
        Dim strztxfont As String
        Dim strjtop As String
        Dim strjleft As String
        Dim strxhwz As String
        Dim stralign As String
        Dim strzr As String
        Dim strpp As String
        Dim strls As String
        Dim strjp As String
        Dim strjpxs As String
        Dim strjpft As String
        Dim strjptop As String
        Dim strjpleft As String
        Dim strimgxs As String
        Dim strimg As String
        Dim strimgkd As String
        Dim strimggd As String
        Dim strimgtop As String
        Dim strimgleft As String
        Dim strpicxs As String
        Dim strpickd As String
        Dim strpicgd As String
        Dim strpicfs As String
        strid = ""
        strmc = ""
        strztop = ""
        strzleft = ""
        strztxfont = ""
        strzr = ""
        strls = ""

        strjtop = ""
        strjleft = ""
        strxhwz = ""
        stralign = ""
        strmcxs = ""
        strmcft = ""
        strmctop = ""
        strmcleft = ""

        strjpxs = ""
        strjp = ""
        strjpft = ""
        strjptop = ""
        strjpleft = ""

        strimgxs = ""
        strimg = ""
        strimgkd = ""
        strimggd = ""
        strimgtop = ""
        strimgleft = ""

        strpicxs = ""
        strpickd = ""
        strpicgd = ""
        strpicfs = ""
        strpp = ""
        ' Each value is followed by "_^*", so n rows split into n+1 elements with an empty last
        ' one. A value that itself contains "_^*" would shift every later element of that array.
        While dr.Read = True
            strid = strid & dr.Item("Q0") & "_^*"               'id

            strmc = strmc & dr.Item("Q1") & "_^*"               '名称

            strmcxs = strmcxs & dr.Item("Q12") & "_^*"          '名称显示
            strmcft = strmcft & dr.Item("Q13") & "_^*"          '名称字体
            strmctop = strmctop & dr.Item("Q14") & "_^*"        '名称top
            strmcleft = strmcleft & dr.Item("Q15") & "_^*"   '名称left
            strztop = strztop & dr.Item("Q16") & "_^*"          '姓名top
            strzleft = strzleft & dr.Item("Q17") & "_^*"        '姓名left
            strztxfont = strztxfont & dr.Item("Q21") & "_^*"    '姓名字体

            strjtop = strjtop & dr.Item("Q22") & "_^*"          '间top
            strjleft = strjleft & dr.Item("Q23") & "_^*"        '间left

            strxhwz = strxhwz & dr.Item("Q33") & "_^*"          '序号位置

            strzr = strzr & dr.Item("Q18") & "_^*"              '中奖人数
            ZongZhongJiangRenShu = ZongZhongJiangRenShu + dr.Item("Q18")
            strpp = strpp & dr.Item("Q19") & "_^*"
            strls = strls & dr.Item("Q20") & "_^*"              '列数

            strjpxs = strjpxs & dr.Item("Q24") & "_^*"          '奖品列表名称显示
            strjp = strjp & dr.Item("Q25") & "_^*"              '奖品列表名称
            strjpft = strjpft & dr.Item("Q26") & "_^*"          '奖品列表名称字体
            strjptop = strjptop & dr.Item("Q27") & "_^*"        '奖品列表名称top
            strjpleft = strjpleft & dr.Item("Q28") & "_^*"      '奖品列表名称left

            stralign = stralign & dr.Item("Q35") & "_^*"
            strimgxs = strimgxs & dr.Item("Q36") & "_^*"        '显示奖品图片
            ' Each image path is prefixed with the startup folder and "/", so Q37 is read as a
            ' path relative to the executable.
            strimg = strimg & Application.StartupPath & "/" & dr.Item("Q37") & "_^*"    '奖品图片
            strimgkd = strimgkd & dr.Item("Q38") & "_^*"        '图片宽度
            strimggd = strimggd & dr.Item("Q39") & "_^*"        '图片高度
            strimgtop = strimgtop & dr.Item("Q40") & "_^*"      '图片top
            strimgleft = strimgleft & dr.Item("Q41") & "_^*"    '图片left

            strpicxs = strpicxs & dr.Item("Q42") & "_^*"
            strpickd = strpickd & dr.Item("Q43") & "_^*"
            strpicgd = strpicgd & dr.Item("Q44") & "_^*"
            strpicfs = strpicfs & dr.Item("Q45") & "_^*"

            i = i + 1
        End While

        '关闭读取器
        dr.Close()
        cn.Close()
        cn = Nothing

        ' The split arrays line up by index with the query order, so element k of each array
        ' describes the same row.
        JiangXiangIdArr = Split(strid, "_^*")
        JiangXiangNameArr = Split(strmc, "_^*")
        JiangXiangNameXianShiArr = Split(strmcxs, "_^*")
        JiangXiangNameFontArr = Split(strmcft, "_^*")
        JiangXiangNameTopArr = Split(strmctop, "_^*")
        JiangXiangNameLeftArr = Split(strmcleft, "_^*")
        ' This picks the index of the last row. With 3 rows, Split gives 4 elements, UBound is 3,
        ' and the result is 2, the row with the largest Q8. With no rows, Split("") gives one
        ' element and the result is -1.
        DangQianJiangXiang = UBound(JiangXiangNameArr) - 1

        JiangXiangTxtTopArr = Split(strztop, "_^*")
        JiangXiangTxtLeftArr = Split(strzleft, "_^*")
        JiangXiangTxtFontArr = Split(strztxfont, "_^*")
        JiangXiangTxtJianTopArr = Split(strjtop, "_^*")
        JiangXiangTxtJianLeftArr = Split(strjleft, "_^*")
        JiangXiangXuHaoWidthStrArr = Split(strxhwz, "_^*")
        JiangXiangTxtAlignArr = Split(stralign, "_^*")
        JiangXiangZhongJiangRenShuArr = Split(strzr, "_^*")
        MeiPingXianShiArr = Split(strpp, "_^*")
        LieShuArr = Split(strls, "_^*")


        JiangXiangJPNameXianShiArr = Split(strjpxs, "_^*")
        JiangXiangJPNameArr = Split(strjp, "_^*")
        JiangXiangJPNameFontArr = Split(strjpft, "_^*")
        JiangXiangJPNameTopArr = Split(strjptop, "_^*")
        JiangXiangJPNameLeftArr = Split(strjpleft, "_^*")

        JiangXiangJPImgXianShiArr = Split(strimgxs, "_^*")
        JiangXiangJPImgArr = Split(strimg, "_^*")
        JiangXiangJPImgWidthArr = Split(strimgkd, "_^*")
        JiangXiangJPImgHeightArr = Split(strimggd, "_^*")
        JiangXiangJPImgTopArr = Split(strimgtop, "_^*")
        JiangXiangJPImgLeftArr = Split(strimgleft, "_^*")

        JiangXiangImgXianShiNameArr = Split(strpicxs, "_^*")
        JiangXiangImgWidthArr = Split(strpickd, "_^*")
        JiangXiangImgHeightArr = Split(strpicgd, "_^*")
        JiangXiangImgFangShiArr = Split(strpicfs, "_^*")

        ' This runs after the arrays are filled and opens its own connection to rebind both combo
        ' boxes.
        BuJiangShowJX()

    End Sub

    ''' <summary>
    ''' The panel button only forwards to ChouJiang.
    ''' </summary>
    Private Sub PanelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelButton.Click
        ChouJiang()
    End Sub


End Class
