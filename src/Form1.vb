Public Class Form1
    ''' <summary>
    ''' In mode 1 each file gets one thread here. The array's length is the count that Jia waits for
    ''' before the run is finished.
    ''' </summary>
    Dim XianCheng() As System.Threading.Thread
    ''' <summary>
    ''' Holds the file paths that FilesTree lists for the chosen folder. Both modes read it, and Chu
    ''' and Zhu pass it to HeWen.
    ''' </summary>
    Dim Fi() As String
    ''' <summary>
    ''' Elapsed-time counter. Timer1 raises it by 100 per tick, and Fin resets it to 0.
    ''' </summary>
    Dim Ti As Long
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fang picks the mode in Button3_Click: 1 starts one thread per file, and 2 handles every
        ' file in turn on the single thread Zhu. It starts at 1 on each launch.
        Fang = 1
        ' Command() returns the whole command line. When a folder path is passed to the program,
        ' that folder is scanned at once, as if it had been picked with Button1.
        Dim File As String = Command()
        If File = Nothing Then Exit Sub
        Dim Qe As String = Nothing
        ' Skips the first and last characters of the command line, which drops the quotes around a
        ' dragged path. For example, "C:\A" in quotes gives C:\A; a path without quotes is taken whole.
        For k As Integer = 1 To Len(Command()) - 2
            Qe = Qe & Command()(k)
        Next
        If Not File.StartsWith("""") Then Qe = File
        ' Only a path to an existing folder is used. Anything else leaves the form in its idle
        ' state.
        If IO.Directory.Exists(Qe) Then
            TextBox3.Text = Qe
            Button1.Enabled = False
            Button3.Enabled = False
            Label4.Text = "正在处理文件架构......"
            ' The scan runs off the UI thread. Button1 stays disabled until Fnn re-enables it, and
            ' Button3 until Fnn finds a file list.
            Dim Thr3 As New System.Threading.Thread(AddressOf Chc)
            Thr3.Start()
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' The checks run in this order, so a mismatch is reported before a short password. For
        ' example, "abc" typed twice passes the first two checks and fails the length check.
        If TextBox1.Text = Nothing Then
            MsgBox("密码为空，请重新输入！", MsgBoxStyle.Exclamation, "密码为空")
            Exit Sub
        ElseIf TextBox1.Text <> TextBox2.Text Then
            MsgBox("两次输入的密码不相同，请重新输入！", MsgBoxStyle.Exclamation, "密码错误")
            Exit Sub
        ElseIf Len(TextBox1.Text) < 4 Then
            MsgBox("密码长度太短，请重新输入", MsgBoxStyle.Exclamation, "密码错误")
            Exit Sub
        Else
            Me.Cursor = Cursors.AppStarting
            Button3.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            ' A decryptor and archive left by an earlier run in this folder are removed, so they
            ' are not encrypted along with the user's files.
            If IO.File.Exists(TextBox3.Text & "\加密大师-解密.exe") Then
                IO.File.Delete(TextBox3.Text & "\加密大师-解密.exe")
            End If
            If IO.File.Exists(TextBox3.Text & "\WenJian.SL") Then
                IO.File.Delete(TextBox3.Text & "\WenJian.SL")
            End If
            ' Fi was listed before these deletions: the entries of files that are gone are dropped,
            ' so that both modes count and read only the files that are there.
            Fi = Array.FindAll(Fi, AddressOf IO.File.Exists)
            Label4.Text = "正在加密......"
            Ti = 0
            Timer1.Enabled = True
            ' Holds the one-digit value worked out from the password; it picks JiaM1 or JiaM2.
            Dim En As Long
            Select Case Fang
                Case 1
                    For k As Integer = 1 To Len(TextBox1.Text)
                        En += Asc(Mid(TextBox1.Text, k, 1))
                    Next
                    ' Reduces the character-code sum to one digit from 1 to 9. For example, "abcd"
                    ' sums to 97+98+99+100=394, which reduces to 7, so CanShu(3) becomes 2 and JiaM2
                    ' is used.
                    Do While En >= 10
                        En -= 9
                    Loop
                    ' Fi names only files that exist (see above), so each slot of XianCheng
                    ' gets its thread.
                    ReDim XianCheng(0 To Fi.Count - 1)
                    Con = 0
                    For k As Integer = 0 To Fi.Count - 1
                        Application.DoEvents()

                        If IO.File.Exists(Fi(k)) Then
                            Dim El As New IO.FileInfo(Fi(k))
                            ' Any attribute other than Normal, such as ReadOnly or Hidden, is
                            ' cleared because the file is overwritten where it lies.
                            If El.Attributes <> IO.FileAttributes.Normal Then
                                El.Attributes = IO.FileAttributes.Normal
                            End If
                            ' The argument for one thread: source, target, password and method.
                            Dim CanShu(3) As String
                            CanShu(0) = Fi(k)
                            ' Source and target are the same path, so each file is encrypted in
                            ' place.
                            CanShu(1) = CanShu(0)
                            CanShu(2) = TextBox1.Text
                            If En < 5 Then
                                CanShu(3) = 1
                            Else
                                CanShu(3) = 2
                            End If
                            ' CanShu is passed as the thread's start argument, so each thread owns
                            ' its own array and the threads share no per-file data.
                            XianCheng(k) = New System.Threading.Thread(AddressOf Jia)
                            XianCheng(k).Start(CanShu)
                        End If
                    Next
                    ' With no file left no thread is started, so the run is finished here.
                    If Fi.Count = 0 Then Chu()
                Case 2
                    ' Zhu does the same work on one background thread, one file after another.
                    Dim Thr2 As New System.Threading.Thread(AddressOf Zhu)
                    Thr2.Start()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs on its own thread for one file. J(3) picks the method, and a return value of exactly 1
    ''' counts as success.
    ''' </summary>
    Private Sub Jia(ByVal J() As String)
        Do
            Dim D As Long
            If J(3) = 1 Then
                D = JiaM1(J(0), J(1), J(2))
            Else
                D = JiaM2(J(0), J(1), J(2))
            End If
            ' Any result other than 1 is a failure. The prompt is shown from this worker thread,
            ' so several prompts can be open at the same time.
            If D <> 1 Then
                ' Retry reruns the same file. Cancel leaves the file as it is.
                If MsgBox("文件：" & J(0) & "加密失败！", MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, "加密失败") = MsgBoxResult.Retry Then
                    Continue Do
                Else
                    MsgBox("你已选择跳过文件：" & J(0) & " ，请现在立即对该文件进行备份操作再单击是", MsgBoxStyle.Information, "跳过文件")
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop
        ' Only the thread that brings Con up to the slot count builds the archive and finishes the
        ' run; the count is raised atomically, as the threads end at once.
        If System.Threading.Interlocked.Increment(Con) = XianCheng.Count Then
            BianZi()
            Chu()
        End If
    End Sub
    ''' <summary>
    ''' Called from worker threads; Invoke runs the label update on the UI thread and blocks until
    ''' it is done.
    ''' </summary>
    Private Sub BianZi()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf BianZi))
        Else
            Label4.Text = "正在处理......"
        End If
    End Sub

    ''' <summary>
    ''' Finishes the run on the last worker thread, or on the UI thread when Fi is empty. It writes
    ''' the decryptor and Desktop.ini, sets attributes, and then resets the form.
    ''' </summary>
    Private Sub Chu()
        HeWen(Fi, TextBox3.Text, TextBox3.Text & "\WenJian.SL", TextBox1.Text)
        Call KillJ(TextBox3.Text)
        ' File.Create overwrites any existing file with the embedded resource bytes.
        Dim FS3 As IO.FileStream = IO.File.Create(TextBox3.Text & "\加密大师-解密.exe")
        Dim Data() As Byte = My.Resources.Resource1.JIE
        FS3.Write(Data, 0, Data.Count)
        FS3.Close()
        ' The True argument appends to any existing Desktop.ini. IconFile names the decryptor in
        ' the same folder, so Explorer shows its icon for the folder.
        Dim Sr As New IO.StreamWriter(TextBox3.Text & "\Desktop.ini", True, System.Text.Encoding.Default)
        Sr.WriteLine("[.ShellClassInfo]")
        Sr.WriteLine("IconIndex=0")
        Sr.WriteLine("IconFile=加密大师-解密.exe")
        Sr.WriteLine("InfoTip=加密文件夹")
        Sr.Close()
        Dim Sh As New IO.FileInfo(TextBox3.Text & "\WenJian.SL")
        ' Assigning Hidden alone replaces the archive's other attributes.
        Sh.Attributes = IO.FileAttributes.Hidden
        Sh = New IO.FileInfo(TextBox3.Text & "\Desktop.ini")
        Sh.Attributes = (IO.FileAttributes.System Or IO.FileAttributes.Hidden Or IO.FileAttributes.ReadOnly)
        Sh = New IO.FileInfo(TextBox3.Text)
        ' Explorer reads a folder's Desktop.ini only when the folder is marked ReadOnly or System,
        ' so this flag makes the custom icon and tip take effect.
        Sh.Attributes = IO.FileAttributes.ReadOnly
        Fin()
    End Sub

    ''' <summary>
    ''' Resets the form on the UI thread and reports the time. Once the path is cleared, FormClosing
    ''' no longer blocks closing.
    ''' </summary>
    Private Sub Fin()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Fin))
        Else
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            TextBox1.Text = Nothing
            TextBox2.Text = Nothing
            TextBox3.Text = Nothing
            ' The path is cleared, so 加密 stays grey until a folder is chosen again.
            Button3.Enabled = False
            Button1.Enabled = True
            Button2.Enabled = True
            ' Ti counts 100 per tick, so 35 ticks give 3500 and the message shows 3.5 seconds.
            MsgBox("文件夹已加密成功，你现在可以打开文件夹下的解密程序浏览并编辑文件。" & vbLf & "用时：" & CStr(Ti / 1000) & "秒", MsgBoxStyle.Information, "加密成功")
            Me.Cursor = Cursors.Default
            Ti = 0
            Timer1.Enabled = False
            Label4.Text = "准备就绪"
        End If

    End Sub
    ''' <summary>
    ''' Mode 2: encrypts the files one by one on this thread, then does the same finishing steps as
    ''' Chu.
    ''' </summary>
    Private Sub Zhu()
        Dim En3 As Long
        For k As Integer = 1 To Len(TextBox1.Text)
            En3 += Asc(Mid(TextBox1.Text, k, 1))
        Next
        Do While En3 >= 10
            En3 -= 9
        Loop
        Dim FL As IO.FileInfo
        For k As Integer = 0 To Fi.Count - 1
            FL = New IO.FileInfo(Fi(k))
            If FL.Attributes <> IO.FileAttributes.Normal Then
                FL.Attributes = IO.FileAttributes.Normal
            End If
            Do
                Dim D As Long
                ' The method is chosen differently than in mode 1: only a digit of exactly 1 picks
                ' JiaM1. For example, a character-code sum of 10 or 19 reduces to 1, while "abcd",
                ' which reduces to 7, uses JiaM2 here too.
                If En3 = 1 Then
                    D = JiaM1(Fi(k), Fi(k), TextBox1.Text)
                Else
                    D = JiaM2(Fi(k), Fi(k), TextBox1.Text)
                End If
                If D <> 1 Then
                    If MsgBox("文件：" & Fi(k) & "加密失败！", MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, "加密失败") = MsgBoxResult.Retry Then
                        Continue Do
                    Else
                        MsgBox("你已选择跳过文件：" & Fi(k) & " ，请现在立即对该文件进行备份操作再单击是", MsgBoxStyle.Information, "跳过文件")
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop
        Next
        ' Runs only after every file has been handled, because the loop above is sequential.
        BianZi()
        HeWen(Fi, TextBox3.Text, TextBox3.Text & "\WenJian.SL", TextBox1.Text)
        Call KillJ(TextBox3.Text)
        Dim FS3 As IO.FileStream = IO.File.Create(TextBox3.Text & "\加密大师-解密.exe")
        Dim Data() As Byte = My.Resources.Resource1.JIE
        FS3.Write(Data, 0, Data.Count)
        FS3.Close()
        Dim Sr As New IO.StreamWriter(TextBox3.Text & "\Desktop.ini", True, System.Text.Encoding.Default)
        Sr.WriteLine("[.ShellClassInfo]")
        Sr.WriteLine("IconIndex=0")
        Sr.WriteLine("IconFile=加密大师-解密.exe")
        Sr.WriteLine("InfoTip=加密文件夹")
        Sr.Close()
        Dim Sh As New IO.FileInfo(TextBox3.Text & "\WenJian.SL")
        Sh.Attributes = IO.FileAttributes.Hidden
        Sh = New IO.FileInfo(TextBox3.Text & "\Desktop.ini")
        Sh.Attributes = (IO.FileAttributes.System Or IO.FileAttributes.Hidden Or IO.FileAttributes.ReadOnly)
        Sh = New IO.FileInfo(TextBox3.Text)
        Sh.Attributes = IO.FileAttributes.ReadOnly
        Fin()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Button2.ContextMenuStrip.Show(MousePosition)
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Clearing the path first means cancelling the dialog leaves it empty, so nothing changes.
        Fold1.SelectedPath = Nothing
        Fold1.Description = "添加加密文件夹"
        Fold1.ShowDialog()
        If Fold1.SelectedPath = Nothing Then Exit Sub
        TextBox3.Text = Fold1.SelectedPath
        Button1.Enabled = False
        Button3.Enabled = False
        Label4.Text = "正在处理文件架构......"
        Dim Thr3 As New System.Threading.Thread(AddressOf Chc)
        Thr3.Start()
    End Sub

    Private Sub Chc()
        ' Runs on a background thread. Fnn then updates the controls through Invoke.
        Fi = FilesTree(TextBox3.Text, True)
        Fnn()
    End Sub

    Private Sub Fnn()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Fnn))
        Else
            Label4.Text = "准备就绪"
            ' When no list comes back, the path is cleared and encryption stays disabled.
            If Fi Is Nothing Then
                Button3.Enabled = False
                TextBox3.Clear()
            Else
                Button3.Enabled = True
            End If
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Button3 is disabled while a scan or encryption is running and a path is set, so closing
        ' is refused during that time. After Fin clears the path, closing is allowed again.
        If Button3.Enabled = False And TextBox3.Text <> Nothing Then
            MsgBox("加密尚未完成，请等待加密完成后再退出，否则所引起的文件损毁自负！", MsgBoxStyle.Exclamation, "退出失败")
            e.Cancel = True
        End If
    End Sub

    Private Sub 加密选项XToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 加密选项XToolStripMenuItem.Click
        Xuan.ShowDialog(Me)
    End Sub

    Private Sub 关于AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 关于AToolStripMenuItem.Click
        AboutBox.ShowDialog(Me)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Adds 100 per tick; Fin divides the total by 1000 to show seconds.
        Ti += 100
    End Sub
End Class
