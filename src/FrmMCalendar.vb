Namespace Global.FrmMCalendar

    ''' <summary>
    ''' The date picker: a click on a date or Enter takes it, Esc takes none.
    ''' </summary>
    Public Class mFrmMCalendar
        Inherits Form

        ''' <summary>
        ''' This is public so the caller can set the calendar's date or range before showing the
        ''' form.
        ''' </summary>
        Public WithEvents mclMCalender1 As New MonthCalendar
        ''' <summary>
        ''' The flag is set only by subDate_Take, and this class never clears it. mdtmOutDate is
        ''' meaningful only while the flag is True.
        ''' </summary>
        Public mblnOutFlag As Boolean
        Public mdtmOutDate As Date

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog
            ' KeyPreview sends Enter and Esc to the form's OnKeyDown before the calendar sees
            ' them.
            KeyPreview = True
            ' With one day allowed, the range in DateSelected and SelectionEnd both name that
            ' single date.
            mclMCalender1.MaxSelectionCount = 1
            mclMCalender1.Location = New Point(8, 8)
            Controls.Add(mclMCalender1)
            ' The form is sized to the calendar plus an 8-pixel margin on every side.
            ClientSize = New Size(mclMCalender1.Width + 16, mclMCalender1.Height + 16)
        End Sub

        Private Sub subDate_Take(ByVal dtmDate As Date)
            mdtmOutDate = dtmDate
            mblnOutFlag = True
            Close()
        End Sub

        Private Sub mclMCalender1_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles mclMCalender1.DateSelected
            subDate_Take(e.End)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                subDate_Take(mclMCalender1.SelectionEnd)
            ElseIf e.KeyCode = Keys.Escape Then
                Close()
            End If
            MyBase.OnKeyDown(e)
        End Sub

    End Class

End Namespace
