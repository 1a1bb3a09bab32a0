''' <summary>The lookup, password, calendar and settings dialogs, through the form.</summary>
Public Class DialogTests

    <Fact>
    Public Sub StoreLookup_PickedStoreIsLoaded()
        Prepare()
        Sql("INSERT INTO pointmf (kaisya, kubn, tenpo, pointk) VALUES (1, 1, 2, 150)")
        Dim strRows As String = Nothing
        ' Home in the store box opens the store lookup.
        Run(Sub() Press(Keys.Home),
            Sub()
                Dim list As ListView = Dialog(Of FrmMs_Get)().Controls.OfType(Of ListView)().First()
                strRows = String.Join(",", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & i.SubItems(1).Text))
                ' Row 1 is the second row, store 2. That store has a point record, so picking it
                ' loads the record in change mode.
                list.Items(1).Selected = True
                Press(Keys.Enter)
            End Sub,
            Sub()
                ' Each row is the code followed by the name, in the order of the master rows.
                Assert.Equal("1本店,2駅前店,3郊外店", strRows)
                Assert.Equal({"2", "駅前店", "150"}, {Box("txtTenpo").Text, Main().lblTenpoNM.Text, Box("txtPOINTK").Text})
                Assert.Equal(gstr変更処理, Main().lbl処理区分.Text)
                Press(Keys.F3)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub StaffChange_AsksThePassword_WrongOneIsRefused_AndThePickFromTheListAgainAsksItToo()
        Prepare()
        Dim strMsg As String = Nothing
        ' This step is kept in a variable because a wrong password brings the staff list back and
        ' the same pick is made again.
        Dim PickStaff2 = Sub()
                             Dialog(Of FrmMs_Get)().Controls.OfType(Of ListView)().First().Items(1).Selected = True
                             Press(Keys.Enter)
                         End Sub
        ' Shift+F1 opens the staff list; picking staff 2 then asks for the password.
        Run(Sub() Press(Keys.F1, shifted:=True),
            PickStaff2,
            Sub() Enter("1"),
            Sub() strMsg = Answer(),
            Sub()
                ' After the refusal the staff list is open again, and the header still shows staff
                ' 1.
                Assert.Equal("パスワードが違います。担当者入力できません", strMsg)
                Assert.Equal(14, Dialog(Of FrmMs_Get)().mintInMaster)
                Assert.Equal({"1", "山田 太郎"}, {Main().CntHP.mcntHP_NAME(8), Main().CntHP.mcntHP_NAME(9)})
                PickStaff2()
            End Sub,
            Sub() Enter("1234"),
            Sub()
                ' Only the correct password moves staff 2 into header labels 8 and 9 and into
                ' glngIni担当者.
                Assert.Equal({"2", "佐藤 花子"}, {Main().CntHP.mcntHP_NAME(8), Main().CntHP.mcntHP_NAME(9)})
                Assert.Equal(2L, glngIni担当者)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub Calendar_OpensOnTodayForAnEmptyDate_AndThePickedDateLandsInTheBox()
        Prepare()
        Dim dtmShown As Date
        ' Store 3 has no record, so new mode puts the focus in the start date, where Home opens
        ' the calendar.
        Run(Sub() Enter("3"),
            Sub() Press(Keys.Home),
            Sub()
                Dim calendar As MonthCalendar = Dialog(Of FrmMCalendar.mFrmMCalendar)().mclMCalender1
                dtmShown = calendar.SelectionEnd
                calendar.SetDate(#12/24/2026#)
                Press(Keys.Enter)
            End Sub,
            Sub()
                ' The date box held 0000/00/00, so the calendar opened on today. The picked date
                ' is written as yyyy/MM/dd and the focus moves on to the end date.
                Assert.Equal(Today, dtmShown)
                Assert.Equal("2026/12/24", Box("txtEdateS").Text)
                Assert.Equal("txtEDateE", Focused().Name)
                Press(Keys.F3)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub Settings_ApplyToModeConfirmationAndCalendar_AndAreSaved()
        Prepare()
        Dim firstDay As Day
        ' Shift+F5 opens the settings dialog.
        Run(Sub() Press(Keys.F5, shifted:=True),
            Sub()
                Dim settings As FrmH7630DK_設定 = Dialog(Of FrmH7630DK_設定)()
                Dim combos() As ComboBox = settings.Controls.OfType(Of ComboBox)().ToArray()
                ' Index 1 of the first combo is saved as mode "1", and index 1 of the second is
                ' saved as week start "2", which the calendar shows as Monday.
                combos(0).SelectedIndex = 1
                combos(1).SelectedIndex = 1
                ' With the check off, F12 later registers without a confirmation box.
                settings.Controls.OfType(Of CheckBox)().First().Checked = False
                settings.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub,
            Sub()
                Press(Keys.F3)
                Assert.Equal(gstr新規処理, Main().lbl処理区分.Text)
                Enter("3")
            End Sub,
            Sub() Press(Keys.F12),
            Sub()
                Assert.Equal("店舗番号 : 3 を新規登録しました。", Main().CntFP.mcntFPstrMsg)
                ' Store 1 has no point record, so it is accepted in new mode and the focus moves
                ' to the start date.
                Enter("1")
            End Sub,
            Sub() Press(Keys.Home),
            Sub()
                firstDay = Dialog(Of FrmMCalendar.mFrmMCalendar)().mclMCalender1.FirstDayOfWeek
                Press(Keys.Escape)
            End Sub,
            Sub()
                Press(Keys.F3)
                Press(Keys.F1)
            End Sub)
        Assert.Equal(Day.Monday, firstDay)
        ' These values are read back from the settings file after the program has ended.
        Assert.Equal({"1", "False", "2"}, {ReadIni().XmlメンテMode, ReadIni().Xml実行チェック, ReadIni().Xml週開始曜日})
    End Sub

End Class
