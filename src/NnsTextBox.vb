Namespace Global.NnsTextBox

    ''' <summary>
    ''' The suite's input box: digits only, select-all on entry, Enter to the next control, and a
    ''' range or date check with its message when the box is left.
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            CHAR_MODE_NUMBER
        End Enum

        Public Enum USE_MODE
            NO_USE_MODE
            DATE_MODE
        End Enum

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean = True
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        ''' <summary>True while any box holds a refused value.</summary>
        Public Shared NnsErrValueSh As Boolean

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            If NnsSelAll Then SelectAll()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter And NnsNextFocus Then
                e.SuppressKeyPress = True
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If NnsCharMode = CHAR_MODE.CHAR_MODE_NUMBER And Not Char.IsControl(e.KeyChar) Then
                If Not (Char.IsDigit(e.KeyChar) Or (NnsMode = USE_MODE.DATE_MODE And e.KeyChar = "/"c)) Then
                    e.Handled = True
                End If
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>
        ''' The check runs before the LostFocus event reaches the form.
        ''' </summary>
        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            If NnsExitCheck Then
                If Text = "" Then Text = NnsDefault
                If Text = "" OrElse fncValue_Check() Then
                    ' Only the refused box clears the shared flag: the box that had the focus
                    ' for a moment before it was taken back passes its own check too.
                    If NnsErrValue Then NnsErrValueSh = False
                    NnsErrValue = False
                Else
                    NnsErrValue = True
                    NnsErrValueSh = True
                    MsgBox(NnsMsg)
                    Focus()
                End If
            End If
            MyBase.OnLostFocus(e)
        End Sub

        ''' <summary>
        ''' A number must lie in NnsMinValue..NnsMaxValue and is shown through NnsFormat; a date must
        ''' be 0 or a real yyyymmdd and is shown as 0000/00/00.
        ''' </summary>
        Private Function fncValue_Check() As Boolean
            Dim strValue As String
            If NnsMode = USE_MODE.DATE_MODE Then
                strValue = Replace(Text, "/", "")
                If Not IsNumeric(strValue) Then Return False
                If CLng(strValue) <> 0 Then
                    If strValue.Length <> 8 OrElse Not IsDate(Format(CLng(strValue), "0000/00/00")) Then Return False
                End If
                Text = Format(CLng(strValue), "0000/00/00")
            Else
                strValue = Replace(Text, ",", "")
                If Not IsNumeric(strValue) Then Return False
                If CDec(strValue) < NnsMinValue Or CDec(strValue) > NnsMaxValue Then Return False
                If NnsFormat <> "" Then Text = Format(CDec(strValue), NnsFormat)
            End If
            Return True
        End Function

    End Class

End Namespace
