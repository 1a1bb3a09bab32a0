' Edits the point settings record of one store: the record is read with company, store and KUBN 1,
' shown in date and number fields, and then inserted, updated or deleted. At startup the form
' opens the database, gives its connection and common object to the staff, store and point-record
' objects and the lookup dialog, and keeps asking for a staff code until it is valid. When focus
' leaves the store number field, the store is checked and its point record is looked up. Finding a
' record or not decides between 変更/削除 and 新規, locks the store field and enables F12. F12 copies
' the fields into the record, runs the chosen write and resets the screen. The mode in mint処理区分,
' the shared Fkey array and the flags mblnChk_Cancel and mblnERR_On link focus-driven checks with
' function-key clicks.
Imports FrmMCalendar

Public Class mFrmH7630DK

    ''' <summary>
    ''' Holds one of the constants below (フリー through 設定). sub処理区分画面設定 colours the screen by it, and
    ''' sub実行処理 picks insert, update or delete by it.
    ''' </summary>
    Dim mint処理区分 As Integer
    Const フリー = 0
    Const 新規 = 1
    Const 変更 = 2
    Const 削除 = 3
    Const 出力 = 4
    Const 印字 = 5
    Const 設定 = 6

#Region "構造定義"
    ''' <summary>
    ''' Describes one input item: its tag, position and tab data, and two memo texts.
    ''' subTextBox_GotFocus reads mstrMemo1 through the focused box's Tag.
    ''' </summary>
    Public Structure 項目
        Dim mstrName As String     '項目名称
        Dim mintLevel As Integer   '項目レベル
        Dim mintTag As Integer     'タグナンバー
        Dim mintLine As Integer    '行位置情報
        Dim mintPos1 As Integer    '項目位置
        Dim mintPos2 As Integer    '項目位置
        Dim mintPos3 As Integer    '項目位置
        Dim mintPos4 As Integer    '項目位置
        Dim mintIndex As Integer   '配列Index
        Dim mintTabStop As Integer '項目位置
        Dim mintHome As Integer    '項目位置
        Dim mstrNewSet As String   '項目位置

        Dim mstrMemo1 As String    '説明1
        Dim mstrMemo2 As String    '説明2
    End Structure
    ''' <summary>
    ''' Declared with upper bound 50, so it has 51 slots, 0 to 50. A TextBox Tag used as an index
    ''' must stay in that range.
    ''' </summary>
    Dim mudt項目Data(50) As 項目  '項目
    Public mbln有効(50) As Boolean '有効データ存在チェック
    ''' <summary>
    ''' Used as the upper bound of cntTextBox and mudtItemNM, so each of those arrays has 6 slots, 0
    ''' to 5. It is declared above them, so its value of 5 is set before their sizes are taken.
    ''' </summary>
    Dim mintMax_項目 As Integer = 5
    Dim mstr画面定義_File As String = "\INI\H7630DK_ﾎﾟｲﾝﾄ店舗設定.xml"
    Dim mstrXml画面定義_File As String

    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    '項目定義の構造と同じ構造をXML側でも定義
    Structure XmlData
        Dim Xml名称 As String
        Dim Xml会社 As String
        Dim Xmlメーカ As String

        Dim Xml漢字 As String
        Dim Xml仮名 As String
        Dim Xml親CD As String
    End Structure
    'XMLシリアライザーでXMLを扱う
    Public mXml画面定義 As New XmlData
    Dim serializer As New Xml.Serialization.XmlSerializer(GetType(XmlData))

#End Region


#Region "クラスnew"
    ''' <summary>
    ''' subTextBox_Leave indexes this array by TabIndex, so only a box whose TabIndex is 0 to 5 can
    ''' be looked up.
    ''' </summary>
    Private cntTextBox(mintMax_項目) As NnsTextBox.NnsTextBox
#End Region

    ''' <summary>
    ''' One enabled flag per function key, indexed by the F constants below. Slot 0 is not a key,
    ''' and slots 1 to 24 match F1 to F24. From FrmH7630DK_Shown on, this points to the same array
    ''' object as CntFP.mcntFPintF_FUNC.
    ''' </summary>
    Dim Fkey() As Boolean = New Boolean(24) {}  'ファンクションキー
    ''' <summary>
    ''' When True, the next staff check or store-field check is skipped. subTANTO_Get and
    ''' txtTenpo_LostFocus reset it to False when they finish, so one cancel covers only one check.
    ''' </summary>
    Dim mblnChk_Cancel As Boolean           'チェック中止=True

    ''' <summary>
    ''' Marks a pending input error. It decides in CntFP_cntFkey_Mouse whether pressing 終了, 中止 or 担当
    ''' should suppress the store-field check.
    ''' </summary>
    Dim mblnERR_On As Boolean               'エラー中=True
    Dim mblnFButton_On As Boolean
    ''' <summary>
    ''' Remembers the control that had focus most recently, so sub処理区分画面設定 can put focus back after
    ''' the screen colour changes.
    ''' </summary>
    Dim mconCONTROL As Control = New Control
    Dim mlbl処理区分 As Label = New Label
    Dim mintMaker As Integer

    ''' <summary>
    ''' Key numbers that index both Fkey and the CntFP arrays, so each one must match the F-key
    ''' number it stands for (F12 is 12).
    ''' </summary>
    Const F終了 = 1
    Const F中止 = 3
    Const Fフリー = 5
    Const F新規 = 6
    Const F変更 = 7
    Const F削除 = 8
    Const F出力 = 9
    Const F検索 = 11
    Const F実行 = 12

    ''' <summary>
    ''' These are 12 above F1 and F5, and their labels are "F1 " and "F5 ", which places them in the
    ''' second set of keys that CntFP draws.
    ''' </summary>
    Const F担当 = 13
    Const F設定 = 17

    Public mudtItemNM(mintMax_項目) As String


    ''' <summary>
    ''' Saves the current staff code, staff level and last CSV write path back into the common
    ''' settings. It then ends the common session, closes the shared connection and drops the global
    ''' objects that Load connected.
    ''' </summary>
    Private Sub mFrmH7630DK_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed


        ' The staff code is written as five digits, so 42 is saved as "00042". The level is saved
        ' with format "0".
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        '
        gobjCommDB.psb共通終了()
        gobjCommDB.mcnnMate.Close()
        '
        gobjCommDB = Nothing
        gobjTanto = Nothing
        gobjTenpo = Nothing
        gobjPointMF = Nothing
        gFrmMs_Get = Nothing
        '
    End Sub

    ''' <summary>
    ''' Sets up the window, starts the common layer and opens the database. If either step fails,
    ''' the whole process ends with End. It then shares the single connection and common object with
    ''' the helper objects and copies every setting from Xml初期設定 into the gstrIni/gintIni globals
    ''' that the rest of the form reads.
    ''' </summary>
    Private Sub mFrmH7630DK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        gstrVER = "Ver " & Me.ProductVersion
        Me.ControlBox = False
        Me.Text = " "

        Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH
        If Not gobjCommDB.pfc共通開始(Nothing) Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If
        If Not gobjCommDB.pfcDBOpen() Then
            MsgBox("データベースに接続できませんでした。強制終了いたします。")
            End
        End If
        ' Every helper must use the connection opened just above, so these assignments must come
        ' after pfcDBOpen has succeeded.
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjPointMF.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate

        gobjTanto.mobjcommDB = gobjCommDB
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjPointMF.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn = gobjCommDB


        '現在時刻取得
        gobjCommDB.pfcGetSysdate()

        '起動時の時間を保存
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
        '
    End Sub


    ''' <summary>
    ''' Fills the header (title, program id, version, store, terminal and staff) and sets up the
    ''' function-key panel. It puts the screen in free mode and clears it, then blocks until a valid
    ''' staff code is set before focus goes to the store field.
    ''' </summary>
    Private Sub FrmH7630DK_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Call CntHP.mcntHP_Init()
        Call CntFP.mcntFP_Init()

        CntHP.mcntHP_NAME(0) = "ポイント店舗設定" : CntHP.mcntHP_NAME(1) = gstrPGMID : CntHP.mcntHP_NAME(2) = gstrVER
        CntHP.mcntHP_NAME(3) = "店舗番号:" : CntHP.mcntHP_NAME(4) = gintIni店舗
        CntHP.mcntHP_NAME(5) = "端末番号:" : CntHP.mcntHP_NAME(6) = gintIni端末
        CntHP.mcntHP_NAME(7) = "担当者:" : CntHP.mcntHP_NAME(8) = glngIni担当者
        Call CntHP.mcntHP_Disp()

        ' Each row sets, for one key, whether it is enabled, its key label, its caption and its
        ' back and fore colours. Keys left out stay as mcntFP_Init left them.
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True : CntFP.mcntFPstrL_NAME(F終了) = "F1" : CntFP.mcntFPstrB_NAME(F終了) = "終了" : CntFP.mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral : CntFP.mcntFPcolFColor(F終了) = System.Drawing.Color.Black
        CntFP.mcntFPintF_FUNC(F中止) = False : CntFP.mcntFPstrL_NAME(F中止) = "F3" : CntFP.mcntFPstrB_NAME(F中止) = "中止" : CntFP.mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink : CntFP.mcntFPcolFColor(F中止) = System.Drawing.Color.Red
        CntFP.mcntFPintF_FUNC(Fフリー) = True : CntFP.mcntFPstrL_NAME(Fフリー) = "F5" : CntFP.mcntFPstrB_NAME(Fフリー) = "フリー" : CntFP.mcntFPcolBColor(Fフリー) = gcolBフリー : CntFP.mcntFPcolFColor(Fフリー) = gcolFフリー
        CntFP.mcntFPintF_FUNC(F新規) = True : CntFP.mcntFPstrL_NAME(F新規) = "F6" : CntFP.mcntFPstrB_NAME(F新規) = "新規" : CntFP.mcntFPcolBColor(F新規) = gcolB新規 : CntFP.mcntFPcolFColor(F新規) = gcolF新規
        CntFP.mcntFPintF_FUNC(F変更) = True : CntFP.mcntFPstrL_NAME(F変更) = "F7" : CntFP.mcntFPstrB_NAME(F変更) = "変更" : CntFP.mcntFPcolBColor(F変更) = gcolB変更 : CntFP.mcntFPcolFColor(F変更) = gcolF変更
        CntFP.mcntFPintF_FUNC(F削除) = True : CntFP.mcntFPstrL_NAME(F削除) = "F8" : CntFP.mcntFPstrB_NAME(F削除) = "削除" : CntFP.mcntFPcolBColor(F削除) = gcolB削除 : CntFP.mcntFPcolFColor(F削除) = gcolF削除
        CntFP.mcntFPintF_FUNC(F出力) = False : CntFP.mcntFPstrL_NAME(F出力) = "F9" : CntFP.mcntFPstrB_NAME(F出力) = "出力" : CntFP.mcntFPcolBColor(F出力) = gcolB印字 : CntFP.mcntFPcolFColor(F出力) = gcolF印字

        CntFP.mcntFPintF_FUNC(F検索) = False : CntFP.mcntFPstrL_NAME(F検索) = "F11" : CntFP.mcntFPstrB_NAME(F検索) = "検索" : CntFP.mcntFPcolBColor(F検索) = Color.LightGray : CntFP.mcntFPcolFColor(F検索) = Color.Black
        CntFP.mcntFPintF_FUNC(F実行) = False : CntFP.mcntFPstrL_NAME(F実行) = "F12" : CntFP.mcntFPstrB_NAME(F実行) = "実行" : CntFP.mcntFPcolBColor(F実行) = Color.WhiteSmoke : CntFP.mcntFPcolFColor(F実行) = Color.DarkGreen

        CntFP.mcntFPintF_FUNC(F担当) = True : CntFP.mcntFPstrL_NAME(F担当) = "F1 " : CntFP.mcntFPstrB_NAME(F担当) = "担当者" : CntFP.mcntFPcolBColor(F担当) = Color.LightGray : CntFP.mcntFPcolFColor(F担当) = Color.Black
        CntFP.mcntFPintF_FUNC(F設定) = True : CntFP.mcntFPstrL_NAME(F設定) = "F5 " : CntFP.mcntFPstrB_NAME(F設定) = "設定" : CntFP.mcntFPcolBColor(F設定) = Color.LightGray : CntFP.mcntFPcolFColor(F設定) = Color.Black

        ' Arrays are reference types, so Fkey now shares CntFP's array. Later writes to Fkey
        ' change what CntFP holds, and subFkey_Function only assigns it back and redraws.
        Fkey = CntFP.mcntFPintF_FUNC

        CntFP.cntsubFP_Disp(1)


        ' Sets the control that sub処理区分画面設定 will focus when it finishes, just below.
        mconCONTROL = txtTenpo

        mint処理区分 = フリー
        Call sub処理区分画面設定()
        Call sub画面初期化()

        mblnChk_Cancel = False

        ' subTANTO_Get(False) never asks for a password. When the code is unknown it opens the
        ' lookup dialog, and the loop runs again while header slot 8 holds 0 or a negative number.
        Call subTANTO_Get(False)
        CntHP.mcntHP_NAME(8) = glngIni担当者
        While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        End While

        CntHP.mcntHP_Disp()

        Me.txtTenpo.Focus()
        txtTenpo.Enabled = True

    End Sub

#Region "ファンクションキー制御"
    '------------------------------------------------------------------------------------------
    '   ファンクション・キー制御
    '------------------------------------------------------------------------------------------
    Private Sub subFkey_Function()

        ' Assigns the shared array back to CntFP and redraws page 1, so Fkey changes made
        ' elsewhere appear only after this call.
        CntFP.mcntFPintF_FUNC = Fkey    'ファンクション・キーの設定を描画
        CntFP.cntsubFP_Disp(1)
    End Sub

    '------------------------------------------------------------------------------------------
    '   テキストボックスGotFocus説明
    '------------------------------------------------------------------------------------------
    Private Sub subTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCNT As Integer

        ' The TextBox Tag is used directly as an index into mudt項目Data, so it must be a number
        ' from 0 to 50.
        intCNT = CType(sender, TextBox).Tag
        Me.lblMemo1.Text = mudt項目Data(intCNT).mstrMemo1


    End Sub
    '   テキストボックスLeave
    '------------------------------------------------------------------------------------------
    Private Sub subTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intTabIndex As Integer

        intTabIndex = CType(sender, NnsTextBox.NnsTextBox).TabIndex

        ' Records where focus went, so a later mode change can return there.
        mconCONTROL = ActiveControl

        ' On the last input box, focus moves to the 実行 key. NnsNextFocus is turned off during the
        ' move and back on afterwards, so the box's own focus move does not also run.
        If intTabIndex = gintLastNns Then
            cntTextBox(intTabIndex).NnsNextFocus = False 'treeviewのKeyDown時の制御が行われるため
            Call subFocus実行()
            cntTextBox(intTabIndex).NnsNextFocus = True
        End If

    End Sub

    Private Sub subFocus実行()
        CntFP.cntsubFP_Focus(F実行)

    End Sub


    ''' <summary>
    ''' Handles form-level keys. Shift switches the key panel to page 2, F1 to F24 go to CntFP, Home
    ''' is left to the field handlers, and the arrow and page keys move focus.
    ''' </summary>
    Private Sub FrmH7630DK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            '---------------------------------------------------------------------------------
            'シフト・キーが押されたら、表示を切り替える
            '---------------------------------------------------------------------------------
            CntFP.cntsubFP_Disp(2)
            Return
        End If

        ' Turns the key code into a key number, for example F7 gives 7 (F7 − F1 + 1), which is
        ' F変更. This relies on F1 to F24 having consecutive key codes.
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            '--------------------------------------------------------------------------
            'ファンクションキーチェック
            '--------------------------------------------------------------------------
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
            Return
        End If

        ' Home opens a lookup or calendar in the handlers of the store and date fields, so at form
        ' level it does nothing.
        If e.KeyCode = Keys.Home Then
            Return
        End If

        Select Case e.KeyCode

            ' Moving up out of txt漢字 sets the cancel flag, so the check started by leaving that
            ' field is skipped.
            Case Keys.Up        'カーソルキー上
                If Me.ActiveControl.Name = "txt漢字" Then
                    mblnChk_Cancel = True
                End If
                Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            Case Keys.Down      'カーソルキー下
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

            ' PageUp goes to the store field when it is editable. When it is locked, focus goes to
            ' the control that follows it in tab order.
            Case Keys.PageUp
                If txtTenpo.Enabled Then
                    txtTenpo.Focus()
                Else
                    Me.SelectNextControl(txtTenpo, True, True, True, True)
                End If
            ' Going back one step from the store field wraps to the last control in tab order.
            Case Keys.PageDown
                Me.SelectNextControl(txtTenpo, False, True, True, True)
        End Select

    End Sub

    Private Sub FrmH7630DK_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Releasing Shift returns the panel to page 1, undoing the page 2 shown in KeyDown.
        If e.KeyCode = Keys.ShiftKey Then
            '--------------------------------------------------------------------------
            'シフト・キーが離されたら、表示を切り替える
            '--------------------------------------------------------------------------
            CntFP.cntsubFP_Disp(1)
            Return
        End If
    End Sub


    ''' <summary>
    ''' Runs before a function-key button click is handled. e False clears the cancel and button
    ''' flags and turns the store field's exit check back on.
    ''' </summary>
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse
        If e = False Then
            mblnChk_Cancel = False
            mblnFButton_On = False
            txtTenpo.NnsExitCheck = True
        Else
            ' For 終了, 中止 and 担当, the store field's exit check is turned off when the focused
            ' control has Tag 2. The next check is also cancelled when an error is pending, so the
            ' user can leave a field that holds bad input.
            If F終了 = intI Or F中止 = intI Or F担当 = intI Then
                Dim intTag As Integer
                intTag = ActiveControl.Tag
                Select Case intTag
                    Case 2
                        txtTenpo.NnsExitCheck = False
                End Select
                If mblnERR_On = True And mblnFButton_On = False Then
                    mblnChk_Cancel = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs the action for the pressed key number. 終了, 中止 and 担当 return early. The mode keys only
    ''' change mint処理区分 and redraw. 実行 writes the record, and 設定 opens the settings dialog.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        If e = F終了 Then
            Call subResetErr()
            Me.Close()
            Exit Sub

        ElseIf e = F中止 Then
            Call subResetErr()
            Call sub画面初期化()
            Exit Sub

        ElseIf e = Fフリー Then
            mint処理区分 = フリー
            Call sub処理区分画面設定()

        ElseIf e = F新規 Then
            mint処理区分 = 新規
            Call sub処理区分画面設定()
        ElseIf e = F変更 Then
            mint処理区分 = 変更

            Call sub処理区分画面設定()
        ElseIf e = F削除 Then
            mint処理区分 = 削除
            Call sub処理区分画面設定()
        ElseIf e = F実行 Then

            ' NnsErrValueSh is a shared flag on the NnsTextBox class and not a property of one
            ' box. While any box reports an error, focus moves on from the key panel and nothing
            ' is written.
            If NnsTextBox.NnsTextBox.NnsErrValueSh = True Then
                Me.SelectNextControl(CntFP, True, True, True, True)

            Else
                ' CInt fails on non-numeric text. This runs only after the store field has been
                ' checked and locked by subPOINTMF_Get or subPOINTMF_Noget.
                Call sub実行処理(CInt(txtTenpo.Text))
            End If
        ElseIf e = F担当 Then

            ' Sets the cancel flag before the lookup dialog opens, so losing focus to it does not
            ' start the store check.
            mblnChk_Cancel = True
            Call subHome_Key_Down(0)

            Exit Sub


        ElseIf e = F設定 Then
            ' Opens the settings dialog as a modal form and disposes of it. The key panel is
            ' redrawn afterwards because the dialog covered it.
            Dim FrmH7630DK設定 As New FrmH7630DK_設定()
            FrmH7630DK設定.ShowDialog()
            FrmH7630DK設定.Dispose()
            FrmH7630DK設定 = Nothing
            CntFP.cntsubFP_Disp(1)


        End If
        e = 0 'Functionキー初期化

    End Sub


    ''' <summary>
    ''' Clears the error flag if it is set. When no error is pending it changes nothing.
    ''' </summary>
    Private Sub subResetErr()
        If mblnERR_On = True Then
            mblnERR_On = False
        Else

            Exit Sub
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Sets the form back colour, the mode label text and its colour for modes フリー to 出力. For 印字 or
    ''' 設定 the screen stays as it was. Focus then returns to mconCONTROL.
    ''' </summary>
    Private Sub sub処理区分画面設定()

        Select Case mint処理区分
            Case フリー
                Me.BackColor = gcolBフリー
                Me.lbl処理区分.ForeColor = gcolFフリー
                Me.lbl処理区分.Text = gstrフリー処理

            Case 新規
                Me.BackColor = gcolB新規
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF新規
                Me.lbl処理区分.Text = gstr新規処理
            Case 変更
                Me.BackColor = gcolB変更
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF変更
                Me.lbl処理区分.Text = gstr変更処理
            Case 削除
                Me.BackColor = gcolB削除
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF削除
                Me.lbl処理区分.Text = gstr削除処理
            Case 出力
                Me.BackColor = gcolB印字
                Me.lbl処理区分.Text = gstr印字処理
                Me.lbl処理区分.ForeColor = gcolF印字
                Me.lbl処理区分.Text = gstr印字処理
        End Select
        mconCONTROL.Focus()

    End Sub
#Region "担当者"
    '------------------------------------------------------------------------------------------
    '   担当者取得
    '------------------------------------------------------------------------------------------
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)
        ' mblnERR_On stays True unless subTANTO_OK clears it.
        Dim bln担当者存在チェック As Boolean
        Dim lng担当者 As Long
        ' Set to True before any check. Only subTANTO_OK clears it, so every failure path, and a
        ' skipped check, leaves the error pending.
        mblnERR_On = True
        ' With the cancel flag set, the lookup is skipped, but the header is still redrawn and the
        ' flag is cleared at the end.
        If mblnChk_Cancel = False Then

            lng担当者 = CntHP.mcntHP_NAME(8)

            With gobjTanto
                .mintKAISYA = gintIni会社
                .mlngCD = lng担当者
                bln担当者存在チェック = .fncTANTO_Check()
            End With

            If bln担当者存在チェック = True Then
                If blnCheck = False Then
                    subTANTO_OK(lng担当者)
                Else
                    ' With blnCheck True, a password of 0 in the staff record means none is
                    ' needed. Otherwise the entry from the password dialog must match it exactly.
                    If gobjTanto.mintPassWord = 0 Then
                        subTANTO_OK(lng担当者)
                    Else
                        gobjPassWord.ShowDialog()
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            subTANTO_OK(lng担当者)
                        Else
                            MsgBox("パスワードが違います。担当者入力できません")
                            mblnERR_On = True
                            ' A wrong password puts the previous valid staff code back in the
                            ' header and opens the lookup again.
                            CntHP.mcntHP_NAME(8) = glngIni担当者
                            Call subHome_Key_Down(0)
                        End If
                    End If
                End If
            Else
                ' Slot 9 is the staff-name slot that subTANTO_OK fills, so an unknown code shows
                ' this text in its place.
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True

                Call subHome_Key_Down(0)

            End If
        End If
        CntHP.mcntHP_Disp()
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Accepts a staff member: shows code and name in the header, makes them the current global
    ''' staff and level, clears the error, and puts focus on the store field, or past it when it is
    ''' locked.
    ''' </summary>
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)
        CntHP.mcntHP_NAME(8) = lngTANTO
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name

        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel
        mblnERR_On = False
        If txtTenpo.Enabled Then
            Me.txtTenpo.Focus()
        Else
            Me.SelectNextControl(txtTenpo, True, True, True, True)
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Opens the shared lookup dialog. Tag 0 uses master 14 and puts the result into the staff
    ''' slot, then runs the staff check again. Tag 3 uses master 3 and fills the store number and
    ''' name. Any other tag leaves intMASTER at 0 and ignores the result.
    ''' </summary>
    Private Sub subHome_Key_Down(ByVal intTag As Integer)

        Dim intMASTER As Integer

        Select Case intTag
            Case 0
                intMASTER = 14
            Case 3
                intMASTER = 3

        End Select

        With gFrmMs_Get
            ' Both filter conditions are cleared first, so no filter left over from an earlier
            ' call survives.
            .mblnInCond1_Flag = False : .mstrInCond1_Name = "" : .mlngInCond1_From = 0 : .mlngInCond1_To = 0
            .mblnInCond2_Flag = False : .mstrInCond2_Name = "" : .mlngInCond2_From = 0 : .mlngInCond2_To = 0

            .mintInMaster = intMASTER
            .mintInKaisya = gintIni会社

            ' Set before the dialog opens, so the focus moves it causes do not start field checks.
            mblnChk_Cancel = True

            ' Filter 1 is always on with range 0 to 999999999, so the dialog height is set to 500.
            ' The 525 branch applies only when filter 2 is on, and this code turns it off above.
            .mblnInCond1_Flag = True
            .mstrInCond1_Name = "メーカ:"
            .mlngInCond1_From = 0
            .mlngInCond1_To = 999999999

            If .mblnInCond1_Flag = True Then
                .Height = 500
                If .mblnInCond2_Flag = True Then
                    .Height = 500 + 25
                End If
            End If

            .ShowDialog()

        End With

        With gFrmMs_Get
            ' mblnOutFlag reports that the user picked an entry. When nothing is picked, the
            ' fields stay as they were.
            If .mblnOutFlag Then

                Select Case intTag
                    Case 0
                        ' The picked code goes into header slot 8 before subTANTO_Get(True) reads
                        ' it from there and checks it with password handling.
                        CntHP.mcntHP_NAME(8) = .mlngOutCD.ToString()
                        Call subTANTO_Get(True)
                        Call subFkey_Function()
                        txtTenpo.Focus()
                        txtTenpo.SelectAll()

                    Case 3
                        ' Writes the store number and name, then moves focus to the next control.
                        ' Leaving the field starts the store check in txtTenpo_LostFocus.
                        txtTenpo.Text = Format(.mlngOutCD, "0")
                        lblTenpoNM.Text = .mstrOutCD
                        Me.SelectNextControl(ActiveControl, True, True, True, True)
                End Select


            End If
        End With
    End Sub

#Region "カレンダー"
    ''' <summary>
    ''' Home in the store field opens the store lookup (tag 3), as a double-click does.
    ''' </summary>
    Private Sub txtTenpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenpo.KeyDown
        If e.KeyCode = Keys.Home Then
            Call subHome_Key_Down(3)
        End If

    End Sub

    Private Sub txtTenpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenpo.DoubleClick
        Call subHome_Key_Down(3)

    End Sub
    ''' <summary>
    ''' Opens the calendar for one of three date fields and writes the picked date back as
    ''' yyyy/MM/dd. Focus then moves on: start date goes to end date, end date to txtPTENSUK, and
    ''' txtHDATE to txtPOINTK.
    ''' </summary>
    Private Sub subCalender_Syori(ByVal intTag As Integer)
        'カレンダ:display
        Dim frmCal As New FrmMCalendar.mFrmMCalendar()

        With frmCal
            .StartPosition = FormStartPosition.CenterScreen
            ' 1 to 7 map to Sunday to Saturday. Any other value keeps the calendar's own first
            ' day.
            Select Case gintIni週開始曜日
                Case 1 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Sunday
                Case 2 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Monday
                Case 3 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Tuesday
                Case 4 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Wednesday
                Case 5 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Thursday
                Case 6 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Friday
                Case 7 : .mclMCalender1.FirstDayOfWeek = System.Windows.Forms.Day.Saturday
            End Select


            ' The argument is replaced by the focused control's Tag, so the case chosen below
            ' depends on which field is active and not on what the caller passed.
            intTag = Me.ActiveControl.Tag    'ALT+

            Select Case intTag
                Case 23

                    ' The field text is turned back into a number and formatted again. A cleared
                    ' field "0000/00/00" becomes 0, which formats to "0000/00/00", fails IsDate,
                    ' and so the calendar opens on today.
                    If IsDate(Format(CInt(Replace(txtEdateS.Text, "/", "")), "0000/00/00")) = True Then
                        .mclMCalender1.SelectionEnd = CDate(Format(CInt(Replace(txtEdateS.Text, "/", "")), "0000/00/00"))
                    Else
                        .mclMCalender1.SelectionEnd = CDate(Format(Now, "yyyy/MM/dd"))
                    End If
                    .Text = "年月日の選択"

                Case 24
                    If IsDate(Format(CInt(Replace(txtEDateE.Text, "/", "")), "0000/00/00")) = True Then
                        .mclMCalender1.SelectionEnd = CDate(Format(CInt(Replace(txtEDateE.Text, "/", "")), "0000/00/00"))
                    Else
                        .mclMCalender1.SelectionEnd = CDate(Format(Now, "yyyy/MM/dd"))
                    End If
                    .Text = "年月日の選択"
                Case 19

                    If IsDate(Format(CInt(Replace(txtHDATE.Text, "/", "")), "0000/00/00")) = True Then
                        .mclMCalender1.SelectionEnd = CDate(Format(CInt(Replace(txtHDATE.Text, "/", "")), "0000/00/00"))
                    Else
                        .mclMCalender1.SelectionEnd = CDate(Format(Now, "yyyy/MM/dd"))
                    End If
                    .Text = "年月日の選択"
            End Select

            .ShowDialog()

            ' The field is changed only when the calendar reports a selection. A cancel leaves it
            ' as it was.
            If frmCal.mblnOutFlag = True Then
                Select Case intTag

                    Case 23

                        txtEdateS.Text = Format(.mdtmOutDate, "yyyy/MM/dd")
                        txtEDateE.Focus()
                        txtEDateE.SelectAll()

                    Case 24

                        txtEDateE.Text = Format(.mdtmOutDate, "yyyy/MM/dd")
                        txtPTENSUK.Focus()
                        txtPTENSUK.SelectAll()

                    Case 19
                        txtHDATE.Text = Format(.mdtmOutDate, "yyyy/MM/dd")
                        txtPOINTK.Focus()
                        txtPOINTK.SelectAll()

                End Select
            End If

        End With
        frmCal.Dispose()
        frmCal = Nothing
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Home in a date field opens the calendar, as a double-click does. Tags 23, 24 and 19 stand
    ''' for start date, end date and txtHDATE.
    ''' </summary>
    Private Sub txtEdateS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdateS.KeyDown
        If e.KeyCode = Keys.Home Then
            Call subCalender_Syori(23)

        End If
    End Sub

    Private Sub txtEdateE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEDateE.KeyDown
        If e.KeyCode = Keys.Home Then
            Call subCalender_Syori(24)

        End If
    End Sub

    Private Sub txtHdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHDATE.KeyDown
        If e.KeyCode = Keys.Home Then
            Call subCalender_Syori(19)

        End If
    End Sub
    Private Sub txtEdateS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdateS.DoubleClick
        Call subCalender_Syori(23)

    End Sub

    Private Sub txtEdateE_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEDateE.DoubleClick
        Call subCalender_Syori(24)

    End Sub
    Private Sub txtHdate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHDATE.DoubleClick
        Call subCalender_Syori(19)

    End Sub
#End Region


    ''' <summary>
    ''' Checks the store number when focus leaves the field. It reads the store's point record and
    ''' hands over to subPOINTMF_Get or subPOINTMF_Noget, which set the mode and key state.
    ''' </summary>
    Private Sub txtTenpo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenpo.LostFocus
        Dim int店舗 As Integer
        Dim bln店舗存在チェック As Boolean
        ' This runs after focus has moved, so ActiveControl is the control that received focus.
        mconCONTROL = ActiveControl
        ' The check is skipped when it has been cancelled or when the box itself reports invalid
        ' input.
        If mblnChk_Cancel = True Or txtTenpo.NnsErrValue = True Then

        ElseIf txtTenpo.Text = Nothing Then
            ' An empty store number keeps focus in the field and leaves an error pending.
            txtTenpo.Focus()
            mblnERR_On = True
        Else

            ' From here on the text is treated as a number. CInt throws on text it cannot convert.
            int店舗 = CInt(txtTenpo.Text)

            With gobjTenpo
                .mintKAISYA = gintIni会社
                .mintCD = int店舗
                bln店舗存在チェック = .fncTENPO_Check()
            End With

            If bln店舗存在チェック = True Then

                lblTenpoNM.Text = gobjTenpo.mstrTENPO_Name

                ' The record key is company, KUBN 1 and store. The object is cleared before the
                ' read, so older data cannot be mistaken for a hit.
                With gobjPointMF
                    .mintKAISYA = gintIni会社
                    .mintKUBN = 1
                    .mintTENPO = int店舗
                    Call .subPOINTMF_Clear_All()
                    '既に登録があるかどうか
                    Dim blnsonzai As Boolean
                    '検索
                    blnsonzai = .FncPOINTMF_Read()

                    If blnsonzai = True Then
                        Call subPOINTMF_Get(int店舗)
                    Else
                        'ここは新規
                        Call subPOINTMF_Noget(int店舗)
                    End If
                End With

            Else
                MsgBox("店舗は設定されていません")
                txtTenpo.Text = ""
                txtTenpo.Focus()
                txtTenpo.SelectAll()
            End If
        End If
        ' Always reset here, so a cancel affects only this one check.
        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Handles an existing record. It refuses 新規 mode, turns フリー into 変更, shows the values and
    ''' locks the store field. It leaves only 中止, 変更, 削除 and 実行 enabled, so the user can switch
    ''' between update and delete.
    ''' </summary>
    Private Sub subPOINTMF_Get(ByVal intTenpo As Integer)

        ' In フリー, 変更 or 削除 mode the empty branch lets the code go on. Any other mode is rejected
        ' and the store field is cleared.
        If mint処理区分 = フリー Or mint処理区分 = 変更 Or mint処理区分 = 削除 Then

        Else
            MsgBox("すでにポイント設定に登録済みです。", , "注意")
            mblnERR_On = True
            txtTenpo.Text = ""
            lblTenpoNM.Text = ""
            txtTenpo.Focus()
            txtTenpo.SelectAll()
            Exit Sub

        End If


        Call subpointMF_内容表示()

        ' Switching フリー to 変更 here means the only modes that reach 実行 through this path are 変更 and
        ' 削除.
        If mint処理区分 = フリー Then
            mint処理区分 = 変更
        End If

        Call sub処理区分画面設定()

        Fkey(F終了) = False
        Fkey(F中止) = True
        Fkey(Fフリー) = False
        Fkey(F新規) = False
        Fkey(F変更) = True
        Fkey(F削除) = True
        Fkey(F出力) = False

        Fkey(F検索) = False
        Fkey(F実行) = True
        Fkey(F担当) = False
        Fkey(F設定) = False
        Call subFkey_Function()
        mblnERR_On = False
        ' Locking the store field keeps the store number fixed until 中止 or a finished run calls
        ' sub画面初期化.
        txtTenpo.Enabled = False

        txtEdateS.Focus()
        txtEdateS.SelectAll()



        ' An empty message clears any earlier result text from the panel.
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)

    End Sub

    ''' <summary>
    ''' Handles a missing record. Only フリー or 新規 mode is accepted. It forces 新規, blanks the fields
    ''' and locks the store field, leaving only 中止 and 実行 enabled, so the only write possible is an
    ''' insert.
    ''' </summary>
    Private Sub subPOINTMF_Noget(ByVal intTenpo As Integer)

        If mint処理区分 = フリー Or mint処理区分 = 新規 Then

        Else
            MsgBox("ポイント設定は未登録です。", , "注意")
            mblnERR_On = True
            txtTenpo.Text = ""
            lblTenpoNM.Text = ""
            txtTenpo.Focus()
            txtTenpo.SelectAll()

            Exit Sub

        End If

        lblTenpoNM.Text = ""
        mint処理区分 = 新規
        Call subPointMF_Data_Clear()
        Call sub処理区分画面設定()
        Fkey(F終了) = False
        Fkey(F中止) = True
        Fkey(Fフリー) = False
        Fkey(F新規) = False
        Fkey(F変更) = False
        Fkey(F削除) = False
        Fkey(F出力) = False

        Fkey(F検索) = False
        Fkey(F実行) = True
        Fkey(F担当) = False
        Fkey(F設定) = False
        mblnERR_On = False
        txtTenpo.Enabled = False

        Call subFkey_Function()


        txtEdateS.Focus()
        txtEdateS.SelectAll()


        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)

    End Sub
    ''' <summary>
    ''' Shows element 0 of the point record. Dates are stored as 8-digit numbers and shown with
    ''' slashes, so 12345678 is shown as "1234/56/78". Other values get thousands separators, so
    ''' 1500 is shown as "1,500".
    ''' </summary>
    Private Sub subpointMF_内容表示()
        Dim WkPointMFData() As clsPOINTMF.mclsPointMF.Data

        WkPointMFData = gobjPointMF.mudtPOINTMF
        txtEdateS.Text = Format(WkPointMFData(0).intEDATES, "0000/00/00")
        txtEDateE.Text = Format(WkPointMFData(0).intEDATEE, "0000/00/00")
        txtPTENSUK.Text = Format(WkPointMFData(0).intPTENSUK, "#,##0")
        txtPTENSUP.Text = Format(WkPointMFData(0).intPTENSUP, "#,##0")
        txtPBAISU.Text = Format(WkPointMFData(0).intPBAISU, "#,##0")
        txtPKASANK.Text = Format(WkPointMFData(0).intPKASANK, "#,##0")
        txtPKASANP.Text = Format(WkPointMFData(0).intPKASANP, "#,##0")
        txtTBAISUFLG.Text = Format(WkPointMFData(0).intTBAISUFLG, "#,##0")
        txtBAISUGEND.Text = Format(WkPointMFData(0).intBAISUGEND, "#,##0")
        txtHDATE.Text = Format(WkPointMFData(0).intHDATE, "0000/00/00")
        txtPOINTK.Text = Format(WkPointMFData(0).intPOINTK, "#,##0")
        txtPOINTP.Text = Format(WkPointMFData(0).intPOINTP, "#,##0")
        txtTBAISU.Text = Format(WkPointMFData(0).intTBAISU, "#,##0")

    End Sub

    ''' <summary>
    ''' Returns the screen to its start state: empty store, zeroed fields, and the key set for
    ''' choosing a mode and a store. 実行 stays disabled until a store has been checked.
    ''' </summary>
    Private Sub sub画面初期化()

        txtTenpo.Text = ""
        lblTenpoNM.Text = ""
        Call subPointMF_Data_Clear()

        Fkey(F終了) = True
        Fkey(F中止) = True
        Fkey(Fフリー) = True
        Fkey(F新規) = True
        Fkey(F変更) = True
        Fkey(F削除) = True
        Fkey(F出力) = False

        Fkey(F検索) = False
        Fkey(F実行) = False
        Fkey(F担当) = True
        Fkey(F設定) = True
        Call subFkey_Function()
        mblnChk_Cancel = False
        ' A maintenance mode below 3 (フリー, 新規 or 変更) becomes the starting mode. Other values keep
        ' the current mode.
        If gintIniメンテMode < 3 Then
            mint処理区分 = gintIniメンテMode
            Call sub処理区分画面設定()
        End If

        lblTenpoNM.Text = ""
        txtTenpo.Enabled = True
        txtTenpo.Focus()
        mintMaker = 0

    End Sub

    ''' <summary>
    ''' Sets every field to its zero form. The date fields get "0000/00/00", which
    ''' subPOINTMF_ITEM_Set turns back into 0.
    ''' </summary>
    Private Sub subPointMF_Data_Clear()

        txtEdateS.Text = "0000/00/00"
        txtEDateE.Text = "0000/00/00"
        txtPTENSUK.Text = "0"
        txtPTENSUP.Text = "0"
        txtPBAISU.Text = "0"
        txtPKASANK.Text = "0"
        txtPKASANP.Text = "0"
        txtTBAISUFLG.Text = "0"
        txtBAISUGEND.Text = "0"
        txtHDATE.Text = "0000/00/00"
        txtPOINTK.Text = "0"
        txtPOINTP.Text = "0"
        txtTBAISU.Text = "0"

    End Sub

    ''' <summary>
    ''' Runs the write for the current mode. When gblnIni実行chk is set, the user is asked to confirm
    ''' first. The result goes to the key panel, or into a message box on failure, and the screen is
    ''' always reset afterwards.
    ''' </summary>
    Private Sub sub実行処理(ByVal intTenpo As Integer)
        Dim strMsg As String
        Dim blnRtn As Boolean
        Dim OK_CANCEL As DialogResult

        strMsg = ""
        If gblnIni実行chk = False Then

        Else
            If mint処理区分 = 新規 Then
                strMsg = "　新規登録処理　を実行してもいいですか？　"
            ElseIf mint処理区分 = 変更 Then
                strMsg = "　変更登録処理　を実行してもいいですか？　"
            ElseIf mint処理区分 = 削除 Then
                strMsg = "　削除処理　を実行してもいいですか？　"
            End If
            OK_CANCEL = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo)

            If OK_CANCEL = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' By the time 実行 is enabled, subPOINTMF_Get or subPOINTMF_Noget has set the mode to 新規, 変更
        ' or 削除, so the Else branch is the delete.
        If mint処理区分 = 新規 Then
            blnRtn = Fnc新規登録処理()

        ElseIf mint処理区分 = 変更 Then
            blnRtn = Fnc変更処理()

        Else
            blnRtn = Fnc削除処理()
        End If


        '強制フォーカス抜ける
        If blnRtn = True Then
            If mint処理区分 = 新規 Then
                CntFP.mcntFPstrMsg = "店舗番号 : " & CStr(intTenpo) & " を新規登録しました。"
            ElseIf mint処理区分 = 変更 Then
                CntFP.mcntFPstrMsg = "店舗番号 : " & CStr(intTenpo) & " を変更登録しました。"
            ElseIf mint処理区分 = 削除 Then
                CntFP.mcntFPstrMsg = "店舗番号 : " & CStr(intTenpo) & " を削除しました。"
            End If
            CntFP.cntsubFP_Disp(5)

        Else
            MsgBox("店舗番号 : " & CStr(intTenpo) & " の登録(削除)に失敗しました。")

        End If

        ' Runs whether the write worked or not, so the form is always ready for the next store.
        Call sub画面初期化()


    End Sub

    ''' <summary>
    ''' Fills the point object with staff, terminal, program id, the record key and all field
    ''' values, and returns what FncPOINTMF_新規 returns.
    ''' </summary>
    Private Function Fnc新規登録処理() As Boolean
        Fnc新規登録処理 = True

        With gobjPointMF
            .mlngTANTO = CntHP.mcntHP_NAME(8)
            ' The clear runs before the key and item fields are set, so it cannot overwrite them.
            Call .subPOINTMF_Clear_All()
            .mintTNMTNO = gintIni端末
            .mstrPGMID = gstrPGMID

            .mintKAISYA = gintIni会社
            .mintKUBN = 1
            ' The text is converted implicitly into the numeric store field. The store field is
            ' locked at this point and was checked on entry.
            .mintTENPO = txtTenpo.Text
            Call subPOINTMF_ITEM_Set()

            Fnc新規登録処理 = .FncPOINTMF_新規()

        End With

    End Function

    ''' <summary>
    ''' Same sequence as Fnc新規登録処理, but it ends with fncPOINTMF_変更, so it writes to the existing
    ''' record for the same company, KUBN 1 and store.
    ''' </summary>
    Private Function Fnc変更処理() As Boolean
        Fnc変更処理 = True

        With gobjPointMF
            .mlngTANTO = CntHP.mcntHP_NAME(8)
            Call .subPOINTMF_Clear_All()

            .mintTNMTNO = gintIni端末
            .mstrPGMID = gstrPGMID

            .mintKAISYA = gintIni会社
            .mintKUBN = 1
            .mintTENPO = txtTenpo.Text
            Call subPOINTMF_ITEM_Set()

            Fnc変更処理 = .fncPOINTMF_変更()

        End With

    End Function

    ''' <summary>
    ''' Sends only staff, terminal, program id, company and store. No KUBN or field values are set
    ''' before FncPOINTMF_Tenpo_削除 is called.
    ''' </summary>
    Private Function Fnc削除処理() As Boolean
        Fnc削除処理 = True

        With gobjPointMF
            .mlngTANTO = CntHP.mcntHP_NAME(8)
            Call .subPOINTMF_Clear_All()
            .mintTNMTNO = gintIni端末
            .mstrPGMID = gstrPGMID

            .mintKAISYA = gintIni会社
            .mintTENPO = txtTenpo.Text

            Fnc削除処理 = .FncPOINTMF_Tenpo_削除()
        End With


    End Function

    ''' <summary>
    ''' Copies the screen fields into element 0 of the point record's data array. It is the reverse
    ''' of subpointMF_内容表示, and the Fnc functions call it after subPOINTMF_Clear_All and before
    ''' their write.
    ''' </summary>
    Private Sub subPOINTMF_ITEM_Set()
        Dim WkPointMFData() As clsPOINTMF.mclsPointMF.Data

        WkPointMFData = gobjPointMF.mudtPOINTMF

        ' Removing the slashes undoes the display format, so "1234/56/78" becomes 12345678. The
        ' number fields below are converted implicitly from their text.
        WkPointMFData(0).intEDATES = CInt(Replace(txtEdateS.Text, "/", ""))
        WkPointMFData(0).intEDATEE = CInt(Replace(txtEDateE.Text, "/", ""))
        WkPointMFData(0).intPTENSUK = txtPTENSUK.Text
        WkPointMFData(0).intPTENSUP = txtPTENSUP.Text
        WkPointMFData(0).intPBAISU = txtPBAISU.Text
        WkPointMFData(0).intPKASANK = txtPKASANK.Text
        WkPointMFData(0).intPKASANP = txtPKASANP.Text
        WkPointMFData(0).intTBAISUFLG = txtTBAISUFLG.Text

        WkPointMFData(0).intBAISUGEND = txtBAISUGEND.Text
        WkPointMFData(0).intHDATE = CInt(Replace(txtHDATE.Text, "/", ""))
        WkPointMFData(0).intPOINTK = txtPOINTK.Text

        WkPointMFData(0).intPOINTP = txtPOINTP.Text
        WkPointMFData(0).intTBAISU = txtTBAISU.Text

    End Sub

End Class
