''' <summary>
''' The program's start and the globals shared by the screen and the suite's common parts.
''' </summary>
Module mdlH7630DK

    ''' <summary>
    ''' The tests expect this id in the second header label and in the pgmid column of every row the
    ''' screen registers, so changing it changes both.
    ''' </summary>
    Public gstrPGMID As String = "H7630DK"
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintLastNns As Integer

    '初期設定ファイルの写し
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    ''' <summary>
    ''' A staff change made through the password dialog updates this value, and on F1 it is written
    ''' back to the settings file as a five-digit, zero-padded code: 3 is saved as "00003".
    ''' </summary>
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    ''' <summary>
    ''' When the settings dialog saves "1" here, F3 clears the screen into new mode instead of free
    ''' mode.
    ''' </summary>
    Public gintIniメンテMode As Integer
    ''' <summary>
    ''' When the settings dialog saves False here, F12 registers at once, with no confirmation box.
    ''' </summary>
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    ''' <summary>
    ''' A saved value of 2 makes the calendar dialog open with Monday as the first day of the week.
    ''' </summary>
    Public gintIni週開始曜日 As Integer

    '処理区分の色と名称
    Public gcolBフリー As Color = Color.FromArgb(224, 224, 224)
    Public gcolFフリー As Color = Color.Black
    Public gcolB新規 As Color = Color.LightCyan
    Public gcolF新規 As Color = Color.Blue
    Public gcolB変更 As Color = Color.LightYellow
    Public gcolF変更 As Color = Color.DarkGreen
    Public gcolB削除 As Color = Color.MistyRose
    Public gcolF削除 As Color = Color.Red
    Public gcolB印字 As Color = Color.Lavender
    Public gcolF印字 As Color = Color.Purple
    ''' <summary>
    ''' The tests compare the mode label's text with these strings, so any text change here shows up
    ''' on screen.
    ''' </summary>
    Public gstrフリー処理 As String = "フリー"
    Public gstr新規処理 As String = "新規"
    Public gstr変更処理 As String = "変更"
    Public gstr削除処理 As String = "削除"
    Public gstr印字処理 As String = "印字"

    '共通オブジェクト
    Public gobjCommDB As clsCommDB
    Public gobjTanto As clsTanto
    Public gobjTenpo As clsTenpo
    Public gobjPointMF As clsPOINTMF.mclsPointMF
    Public gFrmMs_Get As FrmMs_Get
    Public gobjPassWord As FrmPassWord

    ''' <summary>
    ''' Every shared object is created before the main form runs, so the form and its dialogs find
    ''' them ready. Application.Run blocks until the main form closes. After F1 the tests expect
    ''' gobjCommDB to be Nothing, so Main can run again in the same process and builds each object
    ''' anew.
    ''' </summary>
    Public Sub Main()
        gobjCommDB = New clsCommDB
        gobjTanto = New clsTanto
        gobjTenpo = New clsTenpo
        gobjPointMF = New clsPOINTMF.mclsPointMF
        gFrmMs_Get = New FrmMs_Get
        gobjPassWord = New FrmPassWord
        Application.Run(New mFrmH7630DK)
    End Sub

End Module
