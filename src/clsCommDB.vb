Imports Npgsql

''' <summary>
''' The suite's common settings and database class: the settings file INI\初期設定.xml and the
''' one database connection that the staff, store, point and lookup parts share.
''' Xmlオラクル keeps its name but holds a PostgreSQL connection string.
''' </summary>
Public Class clsCommDB

    ''' <summary>
    ''' The settings file path is this folder followed by "\INI\初期設定.xml", so the folder is given
    ''' without a trailing backslash.
    ''' </summary>
    Public mstrPATH As String
    Public mcnnMate As NpgsqlConnection
    ''' <summary>
    ''' The server date is held as a yyyymmdd number and the time as hhmmss (14:05:09 gives 140509).
    ''' Only pfcGetSysdate fills them.
    ''' </summary>
    Public mintSYSDATE As Integer
    Public mintSYSDATE_Time As Integer

    Const mstr初期設定_File As String = "\INI\初期設定.xml"

    '初期設定ファイルの構造
    Public Structure XmlIni
        Dim Xml会社 As String
        Dim Xml店舗 As String
        Dim Xml名称 As String
        Dim Xml端末 As String
        Dim Xml端末名称 As String
        Dim Xml担当者 As String
        Dim Xml複数起動 As String
        Dim Xmlオラクル As String
        Dim XmlCSV_READ_PATH As String
        Dim XmlCSV_READ_PATHLast As String
        Dim XmlCSV_READ_Last As String
        Dim XmlCSV_WRITE_PATH As String
        Dim XmlCSV_WRITE_PATHLast As String
        Dim XmlCSV_WRITE_Last As String
        Dim XmlEXCEL_PATH As String
        Dim XmlPDF_PATH As String
        Dim XmlLOG_PATH As String
        Dim XmlLOG As String
        Dim Xml端末Level As String
        Dim Xml担当Level As String
        Dim XmlメンテMode As String
        Dim Xml実行チェック As String
        Dim XmlSuperPassWord As String
        Dim XmlPrintNo As String
        Dim Xml検索 As String
        Dim Xml週開始曜日 As String
    End Structure
    Public Xml初期設定 As New XmlIni
    ''' <summary>
    ''' XmlSerializer reads and writes every field of XmlIni under its own field name, so renaming a
    ''' field changes the element it maps to in the file.
    ''' </summary>
    Dim serializer As New Xml.Serialization.XmlSerializer(GetType(XmlIni))

    '------------------------------------------------------------------------------------------
    '   初期設定ファイルの読込
    '------------------------------------------------------------------------------------------
    Public Function pfc共通開始(ByVal objArg As Object) As Boolean
        Try
            ' Any failure, such as a missing file or malformed XML, returns False and leaves
            ' Xml初期設定 as it was.
            Using fs As New IO.FileStream(mstrPATH & mstr初期設定_File, IO.FileMode.Open, IO.FileAccess.Read)
                Xml初期設定 = CType(serializer.Deserialize(fs), XmlIni)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------------------
    '   データベース接続
    '------------------------------------------------------------------------------------------
    Public Function pfcDBOpen() As Boolean
        Try
            ' This needs pfc共通開始 to have run first, because the connection string comes from the
            ' settings just read.
            mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------------------
    '   サーバーの現在日時
    '------------------------------------------------------------------------------------------
    Public Sub pfcGetSysdate()
        ' Both values come from one statement, and PostgreSQL's now() stays the same within it, so
        ' the date and time always describe the same moment.
        Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD')::integer, to_char(now(), 'HH24MISS')::integer", mcnnMate)
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                ' There is no Try here, so a failed query reaches the caller. fncPOINTMF_Write
                ' calls this inside its own Try.
                rdr.Read()
                mintSYSDATE = rdr.GetInt32(0)
                mintSYSDATE_Time = rdr.GetInt32(1)
            End Using
        End Using
    End Sub

    '------------------------------------------------------------------------------------------
    '   初期設定ファイルの書込
    '------------------------------------------------------------------------------------------
    Public Sub psb共通終了()
        ' FileMode.Create replaces the whole file with the current Xml初期設定, which includes the
        ' values changed by the settings dialog.
        Using fs As New IO.FileStream(mstrPATH & mstr初期設定_File, IO.FileMode.Create, IO.FileAccess.Write)
            serializer.Serialize(fs, Xml初期設定)
        End Using
    End Sub

End Class
