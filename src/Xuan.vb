''' <summary>
''' Sets Fang to 1 or 2 from the checked radio button and closes. The second button closes without
''' touching Fang.
''' </summary>
Public Class Xuan

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        If Radio1.Checked = True Then
            Fang = 1
        ElseIf Radio2.Checked = True Then
            Fang = 2
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
