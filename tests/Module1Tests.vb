''' <summary>The rules of Module1 that the jobs rest on.</summary>
Public Class Module1Tests

    <Fact>
    Public Sub FilesTree_ZiMuLu_KongMuLu()
        Dim Lu As String = DaAn.MuLu("a.txt", "sub/b.txt")
        Assert.Equal(2, FilesTree(Lu, True).Length)
        Assert.Equal({IO.Path.Combine(Lu, "a.txt")}, FilesTree(Lu, False))
        ' An empty folder and a missing path both give Nothing, the latter through the caught
        ' exception.
        Assert.Null(FilesTree(DaAn.MuLu(), True))
        Assert.Null(FilesTree(IO.Path.Combine(Lu, "none"), True))
    End Sub

    <Fact>
    Public Sub QueShiWenJian()
        Dim Lu As String = DaAn.MuLu("a.txt")
        Dim Wu As String = IO.Path.Combine(Lu, "none")
        ' A missing source throws on reading, so 0 comes back.
        Assert.NotEqual(1L, JiaM1(Wu, Wu, "abcd"))
        Assert.NotEqual(1L, JiaM2(Wu, Wu, "abcd"))
        ' One path may serve as source and target, as the whole file is read before it is
        ' rewritten.
        Assert.Equal(1L, JiaM2(IO.Path.Combine(Lu, "a.txt"), IO.Path.Combine(Lu, "a.txt"), "abcd"))
        ' HeWen counts and stores only the entries that exist.
        Assert.Equal(1, HeWen({Wu, IO.Path.Combine(Lu, "a.txt")}, Lu, IO.Path.Combine(Lu, "WenJian.SL"), "abcd"))
        ' KillJ spares WenJian.SL; JieWen then undoes the JiaM2 encryption of the stored a.txt.
        KillJ(Lu)
        Assert.Equal(1, JieWen(Lu, "abcd"))
        Assert.Equal({IO.Path.Combine(Lu, "a.txt")}, IO.Directory.GetFileSystemEntries(Lu))
    End Sub
End Class
