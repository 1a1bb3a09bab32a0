Namespace Global.cntFkeyPanel

    ''' <summary>
    ''' The function-key panel: twelve buttons for F1 to F12 and a message line. Slots 1 to 12 are
    ''' the first row, 13 to 24 the second (shown while Shift is held).
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>
        ''' Each array has 25 entries: index 0 is unused and 1 to 24 are the slots. A slot whose
        ''' entry here is False shows a disabled button and raises no key event.
        ''' </summary>
        Public mcntFPintF_FUNC() As Boolean
        Public mcntFPstrL_NAME() As String
        Public mcntFPstrB_NAME() As String
        Public mcntFPcolBColor() As Color
        Public mcntFPcolFColor() As Color
        Public mcntFPstrMsg As String

        ''' <summary>
        ''' The event passes the slot number 1 to 24, already shifted for the row that is shown.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)
        ''' <summary>
        ''' The Boolean is True when the pointer enters a button and False when it leaves; intI is
        ''' that button's slot.
        ''' </summary>
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        ''' <summary>
        ''' This holds 13 elements, with index 0 left unused so that button n is F-key n.
        ''' </summary>
        Private mbtnF(12) As Button
        Private mlblMsg As New Label
        ''' <summary>0 while the first row is shown, 12 while the second is.</summary>
        Private mintRow As Integer

        Public Sub New()
            Size = New Size(1012, 100)
            For intI As Integer = 1 To 12
                mbtnF(intI) = New Button
                With mbtnF(intI)
                    ' Buttons are spaced 84 pixels apart, so F12 starts at x 928 and ends at 1008,
                    ' inside the panel's width of 1012.
                    .Location = New Point(4 + (intI - 1) * 84, 4)
                    .Size = New Size(80, 60)
                    ' The tag holds the key number 1 to 12; the handlers add mintRow to it to get
                    ' the slot.
                    .Tag = intI
                    ' The buttons are left out of tab order so that Tab and SelectNextControl pass
                    ' them by.
                    .TabStop = False
                    .Font = New Font("MS UI Gothic", 12.0!)
                End With
                AddHandler mbtnF(intI).Click, AddressOf subButton_Click
                AddHandler mbtnF(intI).MouseEnter, AddressOf subButton_MouseEnter
                AddHandler mbtnF(intI).MouseLeave, AddressOf subButton_MouseLeave
                Controls.Add(mbtnF(intI))
            Next
            mlblMsg.Location = New Point(4, 68)
            mlblMsg.Size = New Size(1004, 28)
            mlblMsg.Font = New Font("MS UI Gothic", 14.25!)
            mlblMsg.ForeColor = Color.Blue
            Controls.Add(mlblMsg)
            mcntFP_Init()
        End Sub

        Public Sub mcntFP_Init()
            ' The arrays are replaced, which leaves every slot disabled with empty names and
            ' Color.Empty colors until the caller fills them and calls cntsubFP_Disp.
            mcntFPintF_FUNC = New Boolean(24) {}
            mcntFPstrL_NAME = New String(24) {}
            mcntFPstrB_NAME = New String(24) {}
            mcntFPcolBColor = New Color(24) {}
            mcntFPcolFColor = New Color(24) {}
            mcntFPstrMsg = ""
        End Sub

        ''' <summary>1: slots 1-12 on the buttons, 2: slots 13-24, 5: the message line.</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1, 2
                    ' Mode 2 sets the offset to 12, so button 3 shows slot 15. Mode 1 sets it to
                    ' 0.
                    mintRow = (intMode - 1) * 12
                    For intI As Integer = 1 To 12
                        Dim intSlot As Integer = intI + mintRow
                        With mbtnF(intI)
                            .Text = mcntFPstrL_NAME(intSlot) & vbCrLf & mcntFPstrB_NAME(intSlot)
                            .BackColor = mcntFPcolBColor(intSlot)
                            .ForeColor = mcntFPcolFColor(intSlot)
                            .Enabled = mcntFPintF_FUNC(intSlot)
                        End With
                    Next
                ' Mode 5 updates only the message line; other mode values change nothing.
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
            End Select
        End Sub

        Public Sub cntsubFP_Focus(ByVal intSlot As Integer)
            ' The slot is mapped back to its button: slot 15 gives (14 Mod 12) + 1 = 3.
            mbtnF((intSlot - 1) Mod 12 + 1).Focus()
        End Sub

        ''' <summary>
        ''' Key number 1-24 (F1 = 1); while the second row is shown, F1-F12 are slots 13-24.
        ''' </summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' Only keys 1 to 12 are shifted. With the second row shown, F5 (5) becomes slot 17,
            ' while a key already in 13 to 24 passes through unchanged.
            If intKey <= 12 Then intKey += mintRow
            If mcntFPintF_FUNC(intKey) Then RaiseEvent cntFkey_Down(intKey)
        End Sub

        Private Sub subButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' A click goes through the same check as a key press, so clicking a button counts the
            ' same as pressing its key.
            cntFkey_Down_Chk(CType(sender, Button).Tag)
        End Sub

        Private Sub subButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
            ' The slot is worked out from the row shown at that moment, so the same button reports
            ' 3 or 15.
            RaiseEvent cntFkey_Mouse(True, CType(sender, Button).Tag + mintRow)
        End Sub

        Private Sub subButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent cntFkey_Mouse(False, CType(sender, Button).Tag + mintRow)
        End Sub

    End Class

End Namespace
