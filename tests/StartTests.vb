''' <summary>The program's start and end.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsHeaderFromSettingsAndStaffMaster_InFreeMode()
        Prepare()
        Run(Sub()
                Dim names() As String = Main().CntHP.mcntHP_NAME
                ' Label 0 holds the title and label 1 the program id. Labels 3 to 9 hold store,
                ' terminal and staff pairs, and the staff name comes from the staff master. Label
                ' 2 is only checked for its "Ver " prefix.
                Assert.Equal({"ポイント店舗設定", "H7630DK", "店舗番号:", "1", "端末番号:", "1", "担当者:", "1", "山田 太郎"},
                             {names(0), names(1), names(3), names(4), names(5), names(6), names(7), names(8), names(9)})
                Assert.StartsWith("Ver ", names(2))
                Assert.Equal(gstrフリー処理, Main().lbl処理区分.Text)
                ' The focus starts in the store box.
                Assert.Equal("txtTenpo", Focused().Name)
                Press(Keys.F1)
            End Sub)
    End Sub

    <Fact>
    Public Sub F1_WritesStaffBackToSettings_AndClosesConnection()
        ' The settings start with staff 3, which F1 writes back zero-padded, with staff level 1.
        Prepare("Xml担当者", "3")
        Dim cnn As Npgsql.NpgsqlConnection = Nothing
        Run(Sub()
                ' The connection is captured before F1 because F1 leaves gobjCommDB as Nothing.
                cnn = gobjCommDB.mcnnMate
                Press(Keys.F1)
            End Sub)
        Assert.Equal(ConnectionState.Closed, cnn.State)
        Assert.Equal("00003", ReadIni().Xml担当者)
        Assert.Equal("1", ReadIni().Xml担当Level)
        Assert.Null(gobjCommDB)
    End Sub

    ''' <summary>
    ''' Without settings, or with settings whose database does not answer: the message, then the
    ''' program ends at once, raising nothing in its own code and writing no settings.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub StartFailure_GivesMessage_AndEndsWithoutWritingSettings(ByVal blnSettings As Boolean)
        ' The program and its libraries are copied to a fresh folder, so they start in a separate
        ' process with either no settings at all or settings whose database port is 1 and cannot
        ' answer.
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "h7630dk-startfailure")
        If IO.Directory.Exists(strDir) Then IO.Directory.Delete(strDir, True)
        IO.Directory.CreateDirectory(strDir)
        For Each strFile In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(f) f.EndsWith(".dll") Or f.Contains("H7630DK.exe"))
            IO.File.Copy(strFile, IO.Path.Combine(strDir, IO.Path.GetFileName(strFile)), True)
        Next
        Dim strIni As String = IO.Path.Combine(strDir, "INI", "初期設定.xml")
        Dim strSettings As String = Nothing
        If blnSettings Then
            strSettings = IO.File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "/INI/初期設定.xml").Replace("Port=5432", "Port=1")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strIni))
            IO.File.WriteAllText(strIni, strSettings)
        End If
        ' The program runs under mono. MONO_IOMAP=all lets Windows-style paths resolve on this
        ' file system.
        Dim info As New ProcessStartInfo("mono", "H7630DK.exe") With {.WorkingDirectory = strDir, .UseShellExecute = False, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(info)
            ' Standard error is read asynchronously, before any wait, so a full pipe cannot stall
            ' the program.
            Dim errors = program.StandardError.ReadToEndAsync()
            ' xdotool waits for a window named exactly H7630DK, the message box, and presses
            ' Return on it. Each wait is capped at 20 seconds.
            Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ^H7630DK$ key --window %1 Return") With {.UseShellExecute = False})
            Assert.True(search.WaitForExit(20000), "no message box")
            Assert.True(program.WaitForExit(20000), "the program did not end")
            ' No stack frame from the program's own code may appear in the error output.
            Assert.DoesNotContain("at H7630DK.", errors.Result)
        End Using
        ' The settings file must be unchanged: the same text as written, or still absent when none
        ' was written.
        Assert.Equal(strSettings, If(IO.File.Exists(strIni), IO.File.ReadAllText(strIni), Nothing))
    End Sub

End Class
