Namespace Global.cntHaedPanel

    ''' <summary>
    ''' The header panel: title, program id and version on the upper line; store, terminal and
    ''' staff on the lower right. The lower left is left free for the screen's mode label.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME() As String

        Private mlblName(9) As Label

        Public Sub New()
            Size = New Size(1012, 96)
            Dim intX() As Integer = {8, 700, 820, 270, 370, 450, 550, 630, 710, 790}
            Dim intW() As Integer = {680, 110, 180, 100, 70, 100, 70, 80, 70, 220}
            For intI As Integer = 0 To 9
                mlblName(intI) = New Label
                With mlblName(intI)
                    .Location = New Point(intX(intI), If(intI < 3, 12, 64))
                    .Size = New Size(intW(intI), If(intI = 0, 40, 28))
                    .Font = New Font("MS UI Gothic", If(intI = 0, 24.0!, 14.25!))
                    .TextAlign = ContentAlignment.MiddleLeft
                End With
                Controls.Add(mlblName(intI))
            Next
            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            mcntHP_NAME = New String(9) {}
            For intI As Integer = 0 To 9
                mcntHP_NAME(intI) = ""
            Next
        End Sub

        Public Sub mcntHP_Disp()
            For intI As Integer = 0 To 9
                mlblName(intI).Text = mcntHP_NAME(intI)
            Next
        End Sub

    End Class

End Namespace
