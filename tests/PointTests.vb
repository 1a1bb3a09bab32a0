''' <summary>The point settings kept by store.</summary>
Public Class PointTests

    ''' <summary>
    ''' One fully filled record for company 1, kubn 1, store 2. Its dates are stored as yyyyMMdd
    ''' integers.
    ''' </summary>
    Const Store2 As String = "INSERT INTO pointmf (kaisya, kubn, tenpo, edates, edatee, ptensuk, ptensup, pbaisu, pkasank, pkasanp, tbaisuflg, baisugend, hdate, pointk, pointp, tbaisu) " &
        "VALUES (1, 1, 2, 20261201, 20261231, 12345, 5, 2, 3000, 30, 1, 10, 20270101, 100, 1, 1)"

    <Fact>
    Public Sub StoreEntry_LoadsRecord_OrTurnsToNew_OrRefusesUnknownStore()
        Prepare()
        Sql(Store2)
        Dim strMsg As String = Nothing
        ' The record loads in change mode. Dates are shown with slashes, and 12345 and 3000 are
        ' grouped with commas. The store box is disabled so the key cannot change.
        Run(Sub() Enter("2"),
            Sub()
                Assert.Equal({"2026/12/01", "2026/12/31", "12,345", "3,000", "2027/01/01", "100"},
                             {"txtEdateS", "txtEDateE", "txtPTENSUK", "txtPKASANK", "txtHDATE", "txtPOINTK"}.Select(Function(n) Box(n).Text).ToArray())
                Assert.Equal(gstr変更処理, Main().lbl処理区分.Text)
                Assert.Equal("駅前店", Main().lblTenpoNM.Text)
                Assert.False(Box("txtTenpo").Enabled)
                Press(Keys.F3)
            End Sub,
            Sub() Enter("3"),
            Sub()
                Assert.Equal(gstr新規処理, Main().lbl処理区分.Text)
                Assert.Equal({"0000/00/00", "0"}, {Box("txtEdateS").Text, Box("txtPTENSUK").Text})
                Press(Keys.F3)
            End Sub,
            Sub() Enter("9"),
            Sub() strMsg = Answer(),
            Sub()
                Assert.Equal("店舗は設定されていません", strMsg)
                Assert.Equal("", Box("txtTenpo").Text)
                Assert.Equal(gstrフリー処理, Main().lbl処理区分.Text)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewMode_F12_RegistersTheBoxes_WithStaffTerminalAndServerDate()
        Prepare()
        Dim strConfirm As String = Nothing
        Run(Sub() Enter("3"),
            Sub()
                ' Setting Text directly skips key handling, so the boxes hold already formatted
                ' values when F12 runs.
                Box("txtEdateS").Text = "2026/12/01"
                Box("txtPTENSUK").Text = "12,345"
                Box("txtHDATE").Text = "2027/01/01"
                Box("txtTBAISU").Text = "3"
                Press(Keys.F12)
            End Sub,
            Sub() strConfirm = Answer(DialogResult.Yes),
            Sub()
                Assert.Contains("新規登録処理", strConfirm)
                Assert.Equal("店舗番号 : 3 を新規登録しました。", Main().CntFP.mcntFPstrMsg)
                Press(Keys.F1)
            End Sub)
        ' Slashes and commas are stripped before saving, and the end date that was never entered
        ' is saved as 0. Staff and terminal 1 come from the settings, and pgmid comes from the
        ' program id.
        Assert.Equal("20261201 0 12345 20270101 3 1 1 H7630DK",
                     Sql("SELECT concat_ws(' ', edates, edatee, ptensuk, hdate, tbaisu, tanto, tnmtno, pgmid) FROM pointmf WHERE kaisya = 1 AND kubn = 1 AND tenpo = 3"))
        ' upddate is the database server's date as a yyyyMMdd integer, so it is compared with
        ' now() on the same server.
        Assert.Equal(Sql("SELECT to_char(now(), 'YYYYMMDD')::integer"), Sql("SELECT upddate FROM pointmf WHERE tenpo = 3"))
    End Sub

    <Fact>
    Public Sub ChangeMode_F12_UpdatesTheRecord()
        Prepare()
        Sql(Store2)
        Run(Sub() Enter("2"),
            Sub()
                Box("txtPOINTK").Text = "200"
                Press(Keys.F12)
            End Sub,
            Sub() Answer(DialogResult.Yes),
            Sub()
                Assert.Equal("店舗番号 : 2 を変更登録しました。", Main().CntFP.mcntFPstrMsg)
                Press(Keys.F1)
            End Sub)
        ' Only pointk changed; ptensuk keeps its value and the table still holds one row.
        Assert.Equal("200 12345 1", Sql("SELECT concat_ws(' ', pointk, ptensuk, count(*) OVER ()) FROM pointmf"))
    End Sub

    <Fact>
    Public Sub DeleteMode_F12_DeletesTheStoresRecord()
        Prepare()
        Sql(Store2)
        Run(Sub() Enter("2"),
            Sub()
                ' F8 switches the loaded record to delete mode before F12.
                Press(Keys.F8)
                Press(Keys.F12)
            End Sub,
            Sub() Answer(DialogResult.Yes),
            Sub()
                Assert.Equal("店舗番号 : 2 を削除しました。", Main().CntFP.mcntFPstrMsg)
                Press(Keys.F1)
            End Sub)
        Assert.Equal(0L, Sql("SELECT count(*) FROM pointmf"))
    End Sub

    <Fact>
    Public Sub F12_OnARecordAddedOrDeletedMeanwhile_ReportsTheFailure()
        Prepare()
        Sql(Store2)
        Dim strMsg(1) As String
        Run(Sub() Enter("3"),
            Sub()
                ' A row for store 3 is inserted behind the screen while it is in new mode. The
                ' insert must fail and leave that row untouched.
                Sql("INSERT INTO pointmf (kaisya, kubn, tenpo, pointk) VALUES (1, 1, 3, 7)")
                Press(Keys.F12)
            End Sub,
            Sub() Answer(DialogResult.Yes),
            Sub() strMsg(0) = Answer(),
            Sub() Enter("2"),
            Sub()
                ' Store 2's row is removed while the screen holds it in change mode, so the update
                ' finds no row.
                Sql("DELETE FROM pointmf WHERE tenpo = 2")
                Press(Keys.F12)
            End Sub,
            Sub() Answer(DialogResult.Yes),
            Sub() strMsg(1) = Answer(),
            Sub() Press(Keys.F1))
        Assert.Equal({"店舗番号 : 3 の登録(削除)に失敗しました。", "店舗番号 : 2 の登録(削除)に失敗しました。"}, strMsg)
        ' Only the row inserted meanwhile remains, with its pointk of 7.
        Assert.Equal("3 7", Sql("SELECT string_agg(tenpo || ' ' || pointk, ',') FROM pointmf"))
    End Sub

    <Fact>
    Public Sub ModeMismatch_IsRefused_AndTheStoreBoxCleared()
        Prepare()
        Sql(Store2)
        Dim strMsg(2) As String
        Run(Sub()
                ' F6 picks new mode before any store is entered, so store 2, which already has a
                ' record, is refused and the box is cleared.
                Press(Keys.F6)
                Enter("2")
            End Sub,
            Sub() strMsg(0) = Answer(),
            Sub()
                Assert.Equal("", Box("txtTenpo").Text)
                Press(Keys.F7)
                Enter("3")
            End Sub,
            Sub() strMsg(1) = Answer(),
            Sub()
                ' Delete mode on store 3, which has no record, is refused with the not-registered
                ' message, and the mode label stays on delete.
                Press(Keys.F8)
                Enter("3")
            End Sub,
            Sub() strMsg(2) = Answer(),
            Sub()
                Assert.Equal(gstr削除処理, Main().lbl処理区分.Text)
                Press(Keys.F1)
            End Sub)
        Assert.Equal({"すでにポイント設定に登録済みです。", "ポイント設定は未登録です。", "ポイント設定は未登録です。"}, strMsg)
    End Sub

End Class
