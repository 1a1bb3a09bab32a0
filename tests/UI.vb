Imports System.Reflection
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program from its start (Sub Main) on the test database and plays a user's steps, each
''' from a timer of its own, so that a step can answer the modal dialog an earlier step opened.
''' </summary>
Module UI

    ''' <summary>The program's settings file: the program's folder is the test host's.</summary>
    Public ReadOnly IniFile As String = Application.StartupPath & "/INI/初期設定.xml"
    Private ReadOnly mstrShipped As String = AppDomain.CurrentDomain.BaseDirectory & "/INI/初期設定.xml"
    Private ReadOnly mserializer As New Xml.Serialization.XmlSerializer(GetType(clsCommDB.XmlIni))

    Public Function ReadIni() As clsCommDB.XmlIni
        Using fs As New IO.FileStream(IniFile, IO.FileMode.Open)
            Return CType(mserializer.Deserialize(fs), clsCommDB.XmlIni)
        End Using
    End Function

    ''' <summary>
    ''' Fills h7630dk_test anew from the shipped schema and sample rows, and writes the shipped
    ''' settings, pointed at that database and changed by the (field, value) pairs, as the
    ''' program's settings file.
    ''' </summary>
    Public Sub Prepare(ByVal ParamArray settings() As String)
        NnsTextBox.NnsTextBox.NnsErrValueSh = False ' as in a new process
        Dim ini As New Xml.XmlDocument
        ini.Load(mstrShipped)
        Dim builder As New NpgsqlConnectionStringBuilder(ini.DocumentElement("Xmlオラクル").InnerText) With {.Database = "postgres", .Pooling = False}
        Using cnn As New NpgsqlConnection(builder.ConnectionString)
            cnn.Open()
            If Scalar(cnn, "SELECT count(*) FROM pg_database WHERE datname = 'h7630dk_test'") = 0 Then
                Scalar(cnn, "CREATE DATABASE h7630dk_test")
            End If
        End Using
        builder.Database = "h7630dk_test"
        Using cnn As New NpgsqlConnection(builder.ConnectionString)
            cnn.Open()
            Scalar(cnn, "DROP SCHEMA public CASCADE; CREATE SCHEMA public; " &
                   IO.File.ReadAllText(IO.Path.GetDirectoryName(mstrShipped) & "/../H7630DK.sql") &
                   IO.File.ReadAllText(IO.Path.GetDirectoryName(mstrShipped) & "/../masters.sql"))
        End Using
        ini.DocumentElement("Xmlオラクル").InnerText = builder.ConnectionString
        For intI As Integer = 0 To settings.Length - 1 Step 2
            ini.DocumentElement(settings(intI)).InnerText = settings(intI + 1)
        Next
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IniFile))
        ini.Save(IniFile)
    End Sub

    ''' <summary>Runs SQL on the test database; the first value of the first row, or Nothing.</summary>
    Public Function Sql(ByVal strSQL As String) As Object
        Using cnn As New NpgsqlConnection(ReadIni().Xmlオラクル)
            cnn.Open()
            Return Scalar(cnn, strSQL)
        End Using
    End Function

    Private Function Scalar(ByVal cnn As NpgsqlConnection, ByVal strSQL As String) As Object
        Using cmd As New NpgsqlCommand(strSQL, cnn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs the program with the steps, 200 ms apart; fails when a step fails or when the program
    ''' has not ended two seconds after the last step.
    ''' </summary>
    Public Sub Run(ByVal ParamArray steps() As Action)
        Dim queue As New Queue(Of Action)(steps)
        Dim failure As Exception = Nothing
        Dim timer As Timer = Nothing
        Dim schedule As Action = Nothing
        schedule = Sub()
                       timer = New Timer With {.Interval = If(queue.Count = 0, 2000, 200)}
                       AddHandler timer.Tick,
                           Sub(sender, e)
                               CType(sender, Timer).Dispose()
                               If queue.Count = 0 Then
                                   ' Left open: dialogs are cancelled one by one, then the program is ended.
                                   If failure Is Nothing Then failure = New Exception("the program did not end")
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible And f.Modal)
                                   schedule()
                                   If dialog Is Nothing Then
                                       Application.Exit()
                                   Else
                                       dialog.DialogResult = DialogResult.Cancel
                                   End If
                                   Return
                               End If
                               Dim stepNow As Action = queue.Dequeue()
                               schedule()
                               Try
                                   stepNow()
                               Catch ex As Exception
                                   If failure Is Nothing Then failure = ex
                                   queue.Clear()
                               End Try
                           End Sub
                       timer.Start()
                   End Sub
        schedule()
        mdlH7630DK.Main()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Main() As mFrmH7630DK
        Return Application.OpenForms.OfType(Of mFrmH7630DK)().First()
    End Function

    Public Function Box(ByVal strName As String) As NnsTextBox.NnsTextBox
        Return CType(Main().Controls.Find(strName, True)(0), NnsTextBox.NnsTextBox)
    End Function

    ''' <summary>The open dialog of type T, or Nothing.</summary>
    Public Function Dialog(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>The control that has the focus on the topmost open form.</summary>
    Public Function Focused() As Control
        Dim ctl As Control = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Visible)
        While TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
            ctl = CType(ctl, ContainerControl).ActiveControl
        End While
        Return ctl
    End Function

    ''' <summary>A key pressed on the focused control, as the keyboard sends it; Shift is held for shifted.</summary>
    Public Sub Press(ByVal key As Keys, Optional ByVal shifted As Boolean = False)
        If shifted Then Send(&H100, Keys.ShiftKey)
        Send(&H100, key)
        If shifted Then Send(&H101, Keys.ShiftKey)
    End Sub

    ''' <summary>Characters typed into the focused control, as the keyboard sends them.</summary>
    Public Sub Type(ByVal strText As String)
        For Each chr As Char In strText
            Send(&H102, AscW(chr))
        Next
    End Sub

    Private Sub Send(ByVal intMsg As Integer, ByVal key As Keys)
        Dim ctl As Control = Focused()
        Dim args() As Object = {Message.Create(ctl.Handle, intMsg, New IntPtr(CInt(key)), IntPtr.Zero)}
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, args)
    End Sub

    ''' <summary>Types the text into the focused box and presses Enter.</summary>
    Public Sub Enter(ByVal strText As String)
        Focused().Text = strText
        Press(Keys.Enter)
    End Sub

    ''' <summary>Answers the open message box; its text, or Nothing when none is open.</summary>
    Public Function Answer(Optional ByVal result As DialogResult = DialogResult.OK) As String
        Dim msg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" And f.Visible)
        If msg Is Nothing Then Return Nothing
        msg.DialogResult = result
        Return CStr(msg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(msg))
    End Function

End Module
