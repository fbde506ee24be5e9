''' <summary>
''' A password entry control that stores the real characters in Pas while its text box shows one
''' asterisk per character. Pas and the box must stay equal in length, because every edit maps box
''' positions straight onto Pas positions. Letters and digits can be typed or clicked on a pop-up
''' keypad form. Both routes run the same splice over the box's caret and selection, and then put a
''' single asterisk in the box. Backspace and the menu item wipe the whole value, and Delete is
''' blocked.
''' </summary>
Public Class ShuMi
    Private Pas As String
    Private FF As Form

    Public Property Text() As String
        Get
            Return Pas
        End Get
        Set(ByVal value As String)
            Pas = value
            ' Rebuilding the mask from the new value keeps the box length equal to Len(Pas).
            TextBox1.Clear()
            For i As Integer = 1 To Len(value)
                TextBox1.AppendText("*")
            Next
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Return TextBox1.Enabled
        End Get
        Set(ByVal value As Boolean)
            TextBox1.Enabled = value
            PictureBox1.Enabled = value
        End Set
    End Property
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Both are cleared together so they stay the same length.
        Pas = Nothing
        TextBox1.Text = Nothing
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim Str As String = Nothing
        ' Backspace wipes the whole password, not one character.
        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar Like "[a-zA-Z0-9]" Then
                Dim LikeLn As Integer = 1 '用于计数真实字符的位置
                ' Pas is rebuilt from box position 0 to Len(Pas) inclusive, so a caret at the very
                ' end still gets the key. For example, with Pas "abc", the caret at 1 and no
                ' selection, typing x gives "a", "x", "b", "c", which is "axbc".
                For i As Integer = 0 To Len(Pas)
                    If i = TextBox1.SelectionStart Then
                        Str = Str & e.KeyChar
                    ElseIf i > TextBox1.SelectionStart And i <= TextBox1.SelectionLength + TextBox1.SelectionStart Then
                        ' A selected character is replaced: its place in Pas is passed over.
                        LikeLn = LikeLn + 1
                    Else
                        Str = Str & Mid(Pas, LikeLn, 1)
                        LikeLn = LikeLn + 1
                    End If
                Next
                Pas = Str
                ' The box then inserts this asterisk itself, replacing any selection just as the
                ' splice did.
                e.KeyChar = "*"
            Else
                ' Any other character is swapped for a null character, and Pas is left unchanged.
                e.KeyChar = vbNullChar
            End If
        Else
            TextBox1.Text = Nothing
            Pas = Nothing
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Delete never reaches KeyPress, so it would change the box and not Pas.
        If e.KeyCode = Keys.Delete Then e.Handled = True
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        ' FF is Nothing until the first keypad opens, and the empty Catch absorbs that case. Later
        ' calls close the previous keypad, so only one stays open.
        Try
            FF.Close()
        Catch ex As Exception
        End Try
        FF = New Form
        FF.Size = New Size(273, 115)
        Dim Btn As Button
        Dim left As Integer = 4
        Dim top As Integer = 7
        '--------------------变量--------------
        Dim Asc0 As Integer = 48
        '--------------------变量--------------
        For x = 0 To 3
            left = 2
            For y = 0 To 8
                Btn = New Button
                Btn.FlatStyle = FlatStyle.Flat
                FF.Controls.Add(Btn)
                Btn.Location = New Point(left, top)
                Btn.Size = New Size(28, 23)
                Btn.ForeColor = Color.Yellow
                Btn.Text = Chr(Asc0)
                AddHandler Btn.Click, AddressOf btn_Click
                left = left + 30
                Asc0 = Asc0 + 1
                ' Four rows of nine make 36 keys. Codes 48 to 57 give 0 to 9, then the code jumps
                ' to 97, so a to z fill the remaining 26 keys exactly.
                If Asc0 = 58 Then
                    Asc0 = 97
                End If
            Next
            top = top + 25
        Next
        FF.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        FF.BackColor = Color.Black
        FF.ShowInTaskbar = False
        AddHandler FF.Click, AddressOf Fo_Click
        FF.Show(Me)
        ' The keypad is placed at the pointer after it is shown.
        FF.Location = MousePosition
    End Sub
    Public Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Focus()
        Dim LikeLn As Integer = 1 '用于计数真实字符的位置
        Dim Str As String = Nothing
        ' This is the same splice as in the KeyPress handler, with the clicked key's text in place
        ' of the typed character.
        For i As Integer = 0 To Len(Pas)
            If i = TextBox1.SelectionStart Then
                Str = Str & Char.Parse(CType(sender, Button).Text.Trim) '这里用CharParse是因为str最不再输出到文本框，文本
                '框好像不支持直接赋值为char类型，所以使用char.parse将其转化为字符
            ElseIf i > TextBox1.SelectionStart And i <= TextBox1.SelectionLength + TextBox1.SelectionStart Then
                LikeLn = LikeLn + 1
            Else
                Str = Str & Mid(Pas, LikeLn, 1)
                LikeLn = LikeLn + 1
            End If
        Next
        Pas = Str
        ' The asterisk goes where the character went in Pas: over the selection, or at the caret.
        TextBox1.SelectedText = "*"
    End Sub
    Sub Fo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click on the keypad's background, outside its keys, closes it.
        Dim f As Form = CType(sender, Form)
        f.Close()
    End Sub

    Private Sub TextBox1_Click(sender As Object, e As System.EventArgs) Handles TextBox1.Click
        ' Clicking back into the box dismisses any open keypad.
        Try
            FF.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
