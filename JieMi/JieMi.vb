Namespace My
    ' The decryptor has no window of its own: it asks for the password, opens the folder it stands
    ' in and ends.
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            e.Cancel = True
            Do
                Dim MiMa As String = InputBox("请输入密码：", "解密")
                If MiMa = Nothing Then Exit Sub
                Dim Shu As Integer = JieWen(My.Application.Info.DirectoryPath, MiMa)
                If Shu < 0 Then
                    MsgBox("密码错误，请重新输入！", MsgBoxStyle.Exclamation, "密码错误")
                Else
                    MsgBox("文件夹已解密，共还原" & Shu & "个文件。", MsgBoxStyle.Information, "解密成功")
                    Exit Sub
                End If
            Loop
        End Sub
    End Class
End Namespace
