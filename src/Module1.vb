''' <summary>
''' What the forms and the decryptor share: the encryption mode, the thread count, the file list, the
''' two ways of encrypting a file and their reverse, and the archive WenJian.SL.
''' </summary>
''' <remarks>
''' An encrypted file is one byte naming the method (1 or 2), a 16-byte salt, then the cipher text.
''' WenJian.SL is a 16-byte salt and the 32-byte check drawn from it and the password, then for each
''' file its path relative to the folder, its length and its encrypted bytes, up to the end.
''' </remarks>
Module Module1
    Public Fang As Integer
    Public Con As Integer

    Public Function FilesTree(ByVal Lu As String, ByVal Zi As Boolean) As String()
        Try
            Dim Fs() As String = IO.Directory.GetFiles(Lu, "*", If(Zi, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly))
            If Fs.Count = 0 Then Return Nothing
            Return Fs
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function JiaM1(ByVal Yuan As String, ByVal Mu As String, ByVal MiMa As String) As Long
        Return JiaM(Yuan, Mu, MiMa, 1)
    End Function

    Public Function JiaM2(ByVal Yuan As String, ByVal Mu As String, ByVal MiMa As String) As Long
        Return JiaM(Yuan, Mu, MiMa, 2)
    End Function

    Private Function JiaM(ByVal Yuan As String, ByVal Mu As String, ByVal MiMa As String, ByVal Fa As Byte) As Long
        Try
            Dim Data() As Byte = IO.File.ReadAllBytes(Yuan)
            Dim Yan() As Byte = SuiJi()
            Dim Mi() As Byte = SuanFa(Fa, MiMa, Yan).CreateEncryptor.TransformFinalBlock(Data, 0, Data.Length)
            Using Fs As IO.FileStream = IO.File.Create(Mu)
                Fs.WriteByte(Fa)
                Fs.Write(Yan, 0, Yan.Length)
                Fs.Write(Mi, 0, Mi.Length)
            End Using
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>Turns what JiaM1 or JiaM2 wrote back into the original bytes.</summary>
    Public Function JieM(ByVal Mi() As Byte, ByVal MiMa As String) As Byte()
        Return SuanFa(Mi(0), MiMa, Mi.Skip(1).Take(16).ToArray).CreateDecryptor.TransformFinalBlock(Mi, 17, Mi.Length - 17)
    End Function

    ' Method 1 is AES and method 2 Triple DES, each keyed from the password and the file's salt.
    Private Function SuanFa(ByVal Fa As Byte, ByVal MiMa As String, ByVal Yan() As Byte) As Security.Cryptography.SymmetricAlgorithm
        Dim SF As Security.Cryptography.SymmetricAlgorithm
        If Fa = 1 Then
            SF = Security.Cryptography.Aes.Create()
        Else
            SF = Security.Cryptography.TripleDES.Create()
        End If
        Dim Ys As New Security.Cryptography.Rfc2898DeriveBytes(MiMa, Yan, 1000)
        SF.Key = Ys.GetBytes(SF.KeySize \ 8)
        SF.IV = Ys.GetBytes(SF.BlockSize \ 8)
        Return SF
    End Function

    Private Function SuiJi() As Byte()
        Dim Yan(15) As Byte
        Using Sj As New Security.Cryptography.RNGCryptoServiceProvider
            Sj.GetBytes(Yan)
        End Using
        Return Yan
    End Function

    Private Function YanZheng(ByVal MiMa As String, ByVal Yan() As Byte) As Byte()
        Return New Security.Cryptography.Rfc2898DeriveBytes(MiMa, Yan, 1000).GetBytes(32)
    End Function

    Public Function HeWen(ByVal Fi() As String, ByVal Lu As String, ByVal WenJian As String, ByVal MiMa As String) As Integer
        Dim Shu As Integer = 0
        Using Bw As New IO.BinaryWriter(IO.File.Create(WenJian))
            Dim Yan() As Byte = SuiJi()
            Bw.Write(Yan)
            Bw.Write(YanZheng(MiMa, Yan))
            For Each F As String In Fi
                If IO.File.Exists(F) Then
                    Dim Data() As Byte = IO.File.ReadAllBytes(F)
                    Bw.Write(F.Substring(Lu.Length).TrimStart("\"c, "/"c))
                    Bw.Write(Data.Length)
                    Bw.Write(Data)
                    Shu += 1
                End If
            Next
        End Using
        Return Shu
    End Function

    ''' <summary>Removes every file and subfolder of the folder but WenJian.SL.</summary>
    Public Sub KillJ(ByVal Lu As String)
        For Each F As String In IO.Directory.GetFiles(Lu, "*", IO.SearchOption.AllDirectories)
            If F <> IO.Path.Combine(Lu, "WenJian.SL") Then
                IO.File.SetAttributes(F, IO.FileAttributes.Normal)
                IO.File.Delete(F)
            End If
        Next
        For Each D As String In IO.Directory.GetDirectories(Lu, "*", IO.SearchOption.AllDirectories)
            IO.File.SetAttributes(D, IO.FileAttributes.Normal)
        Next
        For Each D As String In IO.Directory.GetDirectories(Lu)
            IO.Directory.Delete(D, True)
        Next
    End Sub

    ''' <summary>
    ''' Gives back every file of the folder's WenJian.SL at its path, then removes WenJian.SL and
    ''' Desktop.ini and takes ReadOnly off the folder. Returns the number of files, or -1 for a wrong
    ''' password, which leaves the folder as it is.
    ''' </summary>
    Public Function JieWen(ByVal Lu As String, ByVal MiMa As String) As Integer
        Dim Shu As Integer = 0
        Dim WenJian As String = IO.Path.Combine(Lu, "WenJian.SL")
        Using Br As New IO.BinaryReader(IO.File.OpenRead(WenJian))
            If Not YanZheng(MiMa, Br.ReadBytes(16)).SequenceEqual(Br.ReadBytes(32)) Then Return -1
            IO.File.SetAttributes(Lu, IO.FileAttributes.Normal)
            Do While Br.BaseStream.Position < Br.BaseStream.Length
                Dim Mu As String = IO.Path.Combine(Lu, Br.ReadString())
                Dim Data() As Byte = JieM(Br.ReadBytes(Br.ReadInt32()), MiMa)
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Mu))
                IO.File.WriteAllBytes(Mu, Data)
                Shu += 1
            Loop
        End Using
        For Each F As String In {WenJian, IO.Path.Combine(Lu, "Desktop.ini")}
            If IO.File.Exists(F) Then
                IO.File.SetAttributes(F, IO.FileAttributes.Normal)
                IO.File.Delete(F)
            End If
        Next
        Return Shu
    End Function
End Module
