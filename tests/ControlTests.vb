''' <summary>The input box and the key panel, through the form.</summary>
Public Class ControlTests

    <Fact>
    Public Sub Keys_ReachTheirSlot_ShiftedRowIncluded_DisabledKeyRaisesNothing()
        Prepare()
        Dim intMaster As Integer
        ' Each lambda is one step, fired by a timer after the step before it, so a later step can
        ' act on a dialog that an earlier step left open.
        Run(Sub()
                ' F12 is disabled in free mode, so no message box opens and Answer returns
                ' Nothing.
                Press(Keys.F12)
                Assert.Null(Answer())
                ' Shift+F1 is a key on the shifted row; it opens the lookup dialog on master 14,
                ' the staff list.
                Press(Keys.F1, shifted:=True)
            End Sub,
            Sub()
                intMaster = Dialog(Of FrmMs_Get)().mintInMaster
                Press(Keys.Escape)
            End Sub,
            Sub()
                Assert.Equal(14, intMaster)
                ' Clicking the key panel's button must switch the mode just as its function key
                ' does.
                Main().CntFP.Controls.OfType(Of Button)().First(Function(b) b.Text.EndsWith("新規")).PerformClick()
                Assert.Equal(gstr新規処理, Main().lbl処理区分.Text)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub Boxes_RefuseOutOfRangeAndFalseDates_FormatTheRest_AndF12WaitsForAFix()
        Prepare()
        Dim strMsg(3) As String
        Run(Sub()
                ' The box drops "a" and "/" and keeps only "0".
                Type("a0/")
                Assert.Equal("0", Focused().Text)
                ' Store 0 is refused with the store-code message, and the focus stays in the store
                ' box.
                Press(Keys.Enter)
            End Sub,
            Sub() strMsg(0) = Answer(),
            Sub()
                Assert.Equal("txtTenpo", Focused().Name)
                ' Store 3 has no point record, so new mode starts and the focus moves to the start
                ' date.
                Enter("3")
            End Sub,
            Sub() Enter("20261216"),
            Sub()
                Assert.Equal("2026/12/16", Box("txtEdateS").Text)
                ' Month 13 and day 40 are refused, and the focus stays in the box.
                Enter("20261340")
            End Sub,
            Sub() strMsg(1) = Answer(),
            Sub()
                Assert.Equal("txtEDateE", Focused().Name)
                ' An empty date is shown as 0000/00/00.
                Enter("")
            End Sub,
            Sub()
                Assert.Equal("0000/00/00", Box("txtEDateE").Text)
                Enter("12345")
            End Sub,
            Sub()
                Assert.Equal("12,345", Box("txtPTENSUK").Text)
                Box("txtTBAISUFLG").Focus()
                ' The value 2 is outside 0-1. F12 afterwards gives the same message again and
                ' writes nothing to pointmf.
                Enter("2")
            End Sub,
            Sub() strMsg(2) = Answer(),
            Sub() Press(Keys.F12),
            Sub() strMsg(3) = Answer(),
            Sub()
                Assert.Null(Answer())
                Press(Keys.F3)
                Press(Keys.F1)
            End Sub)
        Assert.Equal({"入力は店舗コードです。", "入力は日付です。", "入力は 0-1 です。", "入力は 0-1 です。"}, strMsg)
        Assert.Equal(0L, Sql("SELECT count(*) FROM pointmf"))
    End Sub

End Class
