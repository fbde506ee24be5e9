''' <summary>
''' Answers the message boxes that the code under test shows. Mono's MessageBox is a form, so a timer
''' on the test's own thread closes each one as it opens and keeps its title.
''' </summary>
Friend Class DaAn
    Implements IDisposable
    Public ReadOnly Titles As New List(Of String)
    Private WithEvents T As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
            If F.GetType.Name = "MessageBoxForm" Then
                Titles.Add(F.Text)
                F.Close()
            End If
        Next
    End Sub

    ''' <summary>Pumps this thread's messages until a box with that title was answered.</summary>
    Public Function DengDai(ByVal Title As String) As Boolean
        Dim Jie As Date = Now.AddSeconds(60)
        Do Until Titles.Contains(Title) OrElse Now > Jie
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Titles.Contains(Title)
    End Function

    ''' <summary>A new folder under the temporary one, with the given files (relative path, text).</summary>
    Public Shared Function MuLu(ParamArray WenJian() As String) As String
        Dim Lu As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(Lu)
        For Each F As String In WenJian
            Dim Mu As String = IO.Path.Combine(Lu, F)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Mu))
            IO.File.WriteAllText(Mu, "内容 of " & F)
        Next
        Return Lu
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        T.Dispose()
    End Sub
End Class
