''' <summary>
''' The staff password entry: Enter takes the number typed, Esc gives 0. The entry is masked.
''' </summary>
Public Class FrmPassWord
    Inherits Form

    ''' <summary>
    ''' The value is 0 after Esc, and also after an empty entry, so a caller cannot tell the two
    ''' apart.
    ''' </summary>
    Public mintPassWord As Integer

    Private mtxtPassWord As New TextBox

    Public Sub New()
        Text = "パスワード"
        ClientSize = New Size(260, 60)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        ' KeyPreview lets Enter and Esc typed in the text box reach the form's OnKeyDown.
        KeyPreview = True
        With mtxtPassWord
            .Font = New Font("MS UI Gothic", 14.25!)
            .Location = New Point(20, 16)
            .Width = 220
            .PasswordChar = "*"c
        End With
        Controls.Add(mtxtPassWord)
    End Sub

    ''' <summary>Each showing starts empty.</summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Visible Then
            ' Both the value and the text are reset so that nothing from the previous showing
            ' carries over.
            mintPassWord = 0
            mtxtPassWord.Text = ""
            mtxtPassWord.Focus()
        End If
        MyBase.OnVisibleChanged(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Val reads the leading digits: "12ab" gives 12, and "" or "ab" gives 0. A number
            ' beyond the Integer range makes CInt throw.
            mintPassWord = CInt(Val(mtxtPassWord.Text))
            Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mintPassWord = 0
            Close()
        End If
        MyBase.OnKeyDown(e)
    End Sub

End Class
