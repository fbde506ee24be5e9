Imports System.Reflection

''' <summary>The jobs of the main window, run as a user runs them; message boxes are answered by DaAn.</summary>
Public Class Form1Tests

    ' Shows Form1 on a folder as 选择 does once the folder dialog has given it.
    Private Shared Function DaKai(ByVal Lu As String) As Form1
        Dim F As New Form1
        F.Show()
        F.TextBox3.Text = Lu
        GetType(Form1).GetMethod("Chc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Nothing)
        Return F
    End Function

    Private Shared Sub JiaMi(ByVal F As Form1, ByVal MiMa As String)
        Using D As New DaAn
            F.TextBox1.Text = MiMa
            F.TextBox2.Text = MiMa
            F.Button3.PerformClick()
            Assert.True(D.DengDai("加密成功"))
        End Using
    End Sub

    Private Shared Sub ZhiYouMiWen(ByVal Lu As String)
        Assert.Equal({"Desktop.ini", "WenJian.SL", "加密大师-解密.exe"}, IO.Directory.GetFiles(Lu).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(N) N, StringComparer.Ordinal))
        Assert.Empty(IO.Directory.GetDirectories(Lu))
        Assert.DoesNotContain("内容", IO.File.ReadAllText(IO.Path.Combine(Lu, "WenJian.SL")))
        Assert.Equal(AscW("M"c), IO.File.ReadAllBytes(IO.Path.Combine(Lu, "加密大师-解密.exe"))(0))
    End Sub

    <Fact>
    Public Sub DuoXianCheng_JiuJieMiChengXu_JieMiHuanYuan()
        ' A folder opened before still holds its old decryptor: mode 1 must still finish.
        Dim Lu As String = DaAn.MuLu("a.txt", "sub/b.txt", "加密大师-解密.exe")
        Using F As Form1 = DaKai(Lu)
            Assert.True(F.Button3.Enabled)
            JiaMi(F, "abcd")
            ' The path is cleared, so 加密 waits for a folder.
            Assert.False(F.Button3.Enabled)
        End Using
        ZhiYouMiWen(Lu)
        Assert.Equal(-1, JieWen(Lu, "abce"))
        Assert.True(IO.File.Exists(IO.Path.Combine(Lu, "WenJian.SL")))
        Assert.Equal(2, JieWen(Lu, "abcd"))
        Assert.Equal("内容 of a.txt", IO.File.ReadAllText(IO.Path.Combine(Lu, "a.txt")))
        Assert.Equal("内容 of sub/b.txt", IO.File.ReadAllText(IO.Path.Combine(Lu, "sub", "b.txt")))
        Assert.Equal(3, IO.Directory.GetFiles(Lu, "*", IO.SearchOption.AllDirectories).Length)
        ' A folder that holds only an old decryptor and archive leaves no file to encrypt.
        Lu = DaAn.MuLu("加密大师-解密.exe", "WenJian.SL")
        Using F As Form1 = DaKai(Lu)
            JiaMi(F, "abcd")
        End Using
        ZhiYouMiWen(Lu)
    End Sub

    <Fact>
    Public Sub XuanXiang_ZhuWenJian_JieMiHuanYuan()
        Dim Lu As String = DaAn.MuLu("a.txt", "sub/b.txt")
        Using F As Form1 = DaKai(Lu)
            Using X As New Xuan
                X.Show()
                X.Radio2.Checked = True
                X.Button1.PerformClick()
            End Using
            Assert.Equal(2, Fang)
            Using X As New Xuan
                X.Show()
                X.Button2.PerformClick()
            End Using
            Assert.Equal(2, Fang)
            ' The digit root of "abcg" is 1, so file by file this takes JiaM1.
            JiaMi(F, "abcg")
        End Using
        ZhiYouMiWen(Lu)
        Assert.Equal(2, JieWen(Lu, "abcg"))
        Assert.Equal("内容 of sub/b.txt", IO.File.ReadAllText(IO.Path.Combine(Lu, "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub MiMaCuoWu_WenJianBuBian()
        Dim Lu As String = DaAn.MuLu("a.txt")
        Using F As Form1 = DaKai(Lu), D As New DaAn
            For Each MiMa In {({"", ""}), ({"abcd", "abce"}), ({"abc", "abc"})}
                F.TextBox1.Text = MiMa(0)
                F.TextBox2.Text = MiMa(1)
                F.Button3.PerformClick()
            Next
            Assert.Equal({"密码为空", "密码错误", "密码错误"}, D.Titles)
            Assert.True(F.Button3.Enabled)
        End Using
        Assert.Equal({IO.Path.Combine(Lu, "a.txt")}, IO.Directory.GetFileSystemEntries(Lu))
    End Sub

    <Fact>
    Public Sub KongWenJianJia_QingChuLuJing()
        Using F As Form1 = DaKai(DaAn.MuLu())
            Assert.Equal("", F.TextBox3.Text)
            Assert.False(F.Button3.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TuiChu()
        Dim F As Form1 = DaKai(DaAn.MuLu("a.txt"))
        Using D As New DaAn
            ' While 加密 is grey with a folder set, closing is refused.
            F.Button3.Enabled = False
            F.Button4.PerformClick()
            Assert.Equal({"退出失败"}, D.Titles)
            Assert.True(F.Visible)
            F.TextBox3.Text = Nothing
            F.Button4.PerformClick()
            Assert.True(F.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub MiMaKuang()
        Using F As New Form1
            F.Show()
            Dim K As ShuMi = F.TextBox1
            Dim AnJian As MethodInfo = GetType(ShuMi).GetMethod("TextBox1_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim E As New KeyPressEventArgs("a"c)
            AnJian.Invoke(K, {K.TextBox1, E})
            Assert.Equal("*"c, E.KeyChar)
            E = New KeyPressEventArgs("!"c)
            AnJian.Invoke(K, {K.TextBox1, E})
            Assert.Equal(vbNullChar, E.KeyChar)
            Assert.Equal("a", K.Text)
            AnJian.Invoke(K, {K.TextBox1, New KeyPressEventArgs(ChrW(8))})
            Assert.Null(K.Text)
            ' The keypad's keys add their characters, and the box shows one asterisk each.
            K.btn_Click(New Button With {.Text = "7"}, EventArgs.Empty)
            K.btn_Click(New Button With {.Text = "x"}, EventArgs.Empty)
            Assert.Equal("7x", K.Text)
            Assert.Equal("**", K.TextBox1.Text)
            ' Typed or clicked, a character replaces the selected ones and goes in at the caret.
            K.Text = "abcdef"
            K.TextBox1.Select(1, 2)
            AnJian.Invoke(K, {K.TextBox1, New KeyPressEventArgs("x"c)})
            Assert.Equal("axdef", K.Text)
            K.Text = "abcdef"
            K.TextBox1.Select(1, 2)
            For Each Jian In {"x", "y", "z"}
                K.btn_Click(New Button With {.Text = Jian}, EventArgs.Empty)
            Next
            Assert.Equal("axyzdef", K.Text)
            Assert.Equal("*******", K.TextBox1.Text)
            ' Delete would change the box and not the password; the box's WndProc raises KeyDown first.
            K.TextBox1.Select(0, 1)
            Dim XiaoXi As Message = Message.Create(K.TextBox1.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)
            GetType(RichTextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(K.TextBox1, {XiaoXi})
            Assert.Equal("*******", K.TextBox1.Text)
            K.ToolStripMenuItem1.PerformClick()
            Assert.Null(K.Text)
            Assert.Equal("", K.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GuanYu()
        Using A As New AboutBox
            A.Show()
            Assert.Equal("双龙加密大师", A.Label1.Text)
            Assert.StartsWith("版本 1.", A.Label2.Text)
            A.Button1.PerformClick()
            Assert.False(A.Visible)
        End Using
    End Sub
End Class
