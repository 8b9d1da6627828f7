Imports valviza.My

Public Class LoginTests
    Private Shared Function IsOpen(ByVal t As Type) As Boolean
        ' Only a visible open form of type t counts, so a hidden Form2 leaves IsOpen false.
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) t.IsInstanceOfType(x) AndAlso x.Visible)
    End Function

    Private Shared Function LogIn(ByVal password As String) As List(Of String)
        Dim f4 As valviza.Form4 = MyProject.Forms.Form4
        f4.TextBox1.Text = password
        ' LogIn types the password into Form4, raises Button1_Click, answers messages with OK and
        ' returns what Answering collected.
        Return Answering(DialogResult.OK, Sub() CallPrivate(f4, "Button1_Click", f4.Button1, EventArgs.Empty))
    End Function

    <Fact>
    Public Sub SettingsLoginWithTheShippedPasswordOpensForm2()
        OnUi(Sub()
                 FreshDb()
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 CallPrivate(f, "Pa_Click", f.Pa, EventArgs.Empty)
                 Assert.Equal("登录摇号设置", MyProject.Forms.Form4.LTit.Text)
                 ' After FreshDb the password "1" is accepted. Form2 opens and Form4 hides.
                 LogIn("1")
                 Assert.True(IsOpen(GetType(valviza.Form2)))
                 Assert.False(MyProject.Forms.Form4.Visible)
                 ' The next login starts with the cursor in the password box again.
                 MyProject.Forms.Form4.ActiveControl = MyProject.Forms.Form4.Button1
                 CallPrivate(f, "Pd_Click", f.Pd, EventArgs.Empty)
                 Assert.Same(MyProject.Forms.Form4.TextBox1, MyProject.Forms.Form4.ActiveControl)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub ViewDataLoginFillsForm1sLabelsAndOpensForm8()
        OnUi(Sub()
                 FreshDb()
                 ' q90 supplies the session and q119 '1' the picture mode. The view-data login
                 ' copies these into Form1's labels, sets prize "0" for all, and shows Form8 with
                 ' the stored winner.
                 Exec("update qnbase set q90='2024-05-01 09:00:00', q119='1' where q0=1")
                 Exec("insert into shuju (q1,q2,q3,q4,q11,q12) values ('1','一等奖','2024-05-01 09:01:00','张三','2024-05-01 09:00:00','0')")
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 CallPrivate(f, "Pd_Click", f.Pd, EventArgs.Empty)
                 LogIn("1")
                 Assert.Equal("2024-05-01 09:00:00", f.LChouJiangQiShu.Text)
                 Assert.Equal("图片摇号", f.LWenOrImgStr.Text)
                 Assert.Equal("0", f.LYiChouWanJiang.Text)
                 Assert.True(MyProject.Forms.Form8.Visible)
                 Assert.Equal("一等奖" & vbCrLf & "张三", MyProject.Forms.Form8.PShuJu.Controls(0).Text)
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub WrongOrEmptyPasswordIsRefusedAndTheWindowStays()
        OnUi(Sub()
                 FreshDb()
                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 CallPrivate(f, "Pa_Click", f.Pa, EventArgs.Empty)
                 ' A wrong password and an empty one each give exactly one message. Form4 stays
                 ' visible and Form2 is not opened.
                 Assert.Single(LogIn("2"))
                 Assert.Single(LogIn(""))
                 Assert.True(MyProject.Forms.Form4.Visible)
                 Assert.False(IsOpen(GetType(valviza.Form2)))
                 CloseAll()
             End Sub)
    End Sub

    <Fact>
    Public Sub Form7SetsThePasswordForm4Checks()
        OnUi(Sub()
                 FreshDb()
                 Dim f2 As valviza.Form2 = MyProject.Forms.Form2
                 ' Label122_Click on Form2 opens Form7 even though Form2 was never shown.
                 CallPrivate(f2, "Label122_Click", f2.Label122, EventArgs.Empty)
                 Dim f7 As valviza.Form7 = MyProject.Forms.Form7
                 Assert.Equal("摇号设置", f7.LTit.Text)
                 f7.TextBox1.Text = "abc"
                 f7.TextBox2.Text = "abd"
                 ' Two different entries give one message and leave q18 at "1". Matching entries
                 ' store "abc" and hide Form7.
                 Assert.Single(Answering(DialogResult.OK, Sub() CallPrivate(f7, "Button1_Click", f7.Button1, EventArgs.Empty)))
                 Assert.Equal("1", Scalar("select q18 from qnbase where q0=1"))
                 f7.TextBox2.Text = "abc"
                 CallPrivate(f7, "Button1_Click", f7.Button1, EventArgs.Empty)
                 Assert.Equal("abc", Scalar("select q18 from qnbase where q0=1"))
                 Assert.False(f7.Visible)

                 Dim f As valviza.Form1 = MyProject.Forms.Form1
                 f.Show()
                 CallPrivate(f, "Pa_Click", f.Pa, EventArgs.Empty)
                 ' After the change the old "1" is refused with one message, while "abc" passes
                 ' with none and opens Form2.
                 Assert.Single(LogIn("1"))
                 Assert.Empty(LogIn("abc"))
                 Assert.True(IsOpen(GetType(valviza.Form2)))
                 CloseAll()
             End Sub)
    End Sub
End Class
