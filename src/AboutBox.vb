''' <summary>
''' Fills the about window from the assembly's title and version when it loads, and its button
''' closes it.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "关于 " & My.Application.Info.Title
        Label1.Text = My.Application.Info.Title
        Label2.Text = "版本 " & My.Application.Info.Version.ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
