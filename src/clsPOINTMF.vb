Imports Npgsql

Namespace Global.clsPOINTMF

    ''' <summary>
    ''' The point settings (POINTMF): one record by company, division and store, with the staff,
    ''' terminal, program id and server date/time of its last write.
    ''' </summary>
    Public Class mclsPointMF

        ''' <summary>
        ''' The fields follow mstrColumns in order; FncPOINTMF_Read reads them by ordinal 0 to 12.
        ''' </summary>
        Public Structure Data
            Dim intEDATES As Integer     'イベント期間開始
            Dim intEDATEE As Integer     'イベント期間終了
            Dim intPTENSUK As Integer    'イベント換算 円
            Dim intPTENSUP As Integer    'イベント換算 点
            Dim intPBAISU As Integer     '倍セール
            Dim intPKASANK As Integer    '特別加算 円
            Dim intPKASANP As Integer    '特別加算 点
            Dim intTBAISUFLG As Integer  '手打ち倍率変更
            Dim intBAISUGEND As Integer  '限度
            Dim intHDATE As Integer      '変更日付
            Dim intPOINTK As Integer     '通常換算 円
            Dim intPOINTP As Integer     '通常換算 点
            Dim intTBAISU As Integer     '通常倍セール
        End Structure
        ''' <summary>
        ''' Reads and writes use element 0 only.
        ''' </summary>
        Public mudtPOINTMF() As Data = New Data(0) {}

        Public mcnnMate As NpgsqlConnection
        ''' <summary>
        ''' This supplies the server date and time that are written as upddate and updtime.
        ''' </summary>
        Public mobjcommDB As H7630DK.clsCommDB
        ''' <summary>
        ''' A record is keyed by company, division and store. The store delete uses only company and
        ''' store.
        ''' </summary>
        Public mintKAISYA As Integer
        Public mintKUBN As Integer
        Public mintTENPO As Integer
        ''' <summary>
        ''' Staff, terminal and program id are written with every insert and update as the record's
        ''' last writer.
        ''' </summary>
        Public mlngTANTO As Long
        Public mintTNMTNO As Integer
        Public mstrPGMID As String

        ''' <summary>
        ''' This list sets the reader ordinals in FncPOINTMF_Read and must match the columns named
        ''' in both write statements; a new column means changing all three.
        ''' </summary>
        Const mstrColumns As String = "edates, edatee, ptensuk, ptensup, pbaisu, pkasank, pkasanp, tbaisuflg, baisugend, hdate, pointk, pointp, tbaisu"

        Public Sub subPOINTMF_Clear_All()
            ' This replaces the array with one element whose fields are all 0.
            mudtPOINTMF = New Data(0) {}
        End Sub

        '--------------------------------------------------------------------------------------
        '   読込
        '--------------------------------------------------------------------------------------
        Public Function FncPOINTMF_Read() As Boolean
            Try
                ' subKey_Set adds only company and store, so kubn is added here to narrow the read
                ' to one division.
                Using cmd As New NpgsqlCommand("SELECT " & mstrColumns & " FROM pointmf WHERE kaisya = @kaisya AND kubn = @kubn AND tenpo = @tenpo", mcnnMate)
                    subKey_Set(cmd)
                    cmd.Parameters.AddWithValue("kubn", mintKUBN)
                    Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                        ' When no record exists, the result is False and element 0 keeps its
                        ' earlier contents. A database error also gives False, so the two cases
                        ' look the same to the caller.
                        If Not rdr.Read() Then Return False
                        With mudtPOINTMF(0)
                            .intEDATES = rdr.GetInt32(0) : .intEDATEE = rdr.GetInt32(1)
                            .intPTENSUK = rdr.GetInt32(2) : .intPTENSUP = rdr.GetInt32(3)
                            .intPBAISU = rdr.GetInt32(4)
                            .intPKASANK = rdr.GetInt32(5) : .intPKASANP = rdr.GetInt32(6)
                            .intTBAISUFLG = rdr.GetInt32(7) : .intBAISUGEND = rdr.GetInt32(8)
                            .intHDATE = rdr.GetInt32(9)
                            .intPOINTK = rdr.GetInt32(10) : .intPOINTP = rdr.GetInt32(11)
                            .intTBAISU = rdr.GetInt32(12)
                        End With
                        Return True
                    End Using
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        '--------------------------------------------------------------------------------------
        '   新規登録
        '--------------------------------------------------------------------------------------
        Public Function FncPOINTMF_新規() As Boolean
            ' Any error from the insert, such as a refused row, ends in the Catch and returns
            ' False.
            Return fncPOINTMF_Write("INSERT INTO pointmf (kaisya, kubn, tenpo, " & mstrColumns & ", tanto, tnmtno, pgmid, upddate, updtime) VALUES " &
                "(@kaisya, @kubn, @tenpo, @edates, @edatee, @ptensuk, @ptensup, @pbaisu, @pkasank, @pkasanp, @tbaisuflg, @baisugend, @hdate, @pointk, @pointp, @tbaisu, @tanto, @tnmtno, @pgmid, @upddate, @updtime)")
        End Function

        '--------------------------------------------------------------------------------------
        '   変更登録
        '--------------------------------------------------------------------------------------
        Public Function fncPOINTMF_変更() As Boolean
            ' The update reports True only when exactly one record matched the three keys; if no
            ' record exists it affects 0 rows and returns False.
            Return fncPOINTMF_Write("UPDATE pointmf SET edates = @edates, edatee = @edatee, ptensuk = @ptensuk, ptensup = @ptensup, pbaisu = @pbaisu, " &
                "pkasank = @pkasank, pkasanp = @pkasanp, tbaisuflg = @tbaisuflg, baisugend = @baisugend, hdate = @hdate, pointk = @pointk, pointp = @pointp, tbaisu = @tbaisu, " &
                "tanto = @tanto, tnmtno = @tnmtno, pgmid = @pgmid, upddate = @upddate, updtime = @updtime WHERE kaisya = @kaisya AND kubn = @kubn AND tenpo = @tenpo")
        End Function

        '--------------------------------------------------------------------------------------
        '   店舗の削除
        '--------------------------------------------------------------------------------------
        Public Function FncPOINTMF_Tenpo_削除() As Boolean
            Try
                ' With no division in the condition, this removes the store's records for every
                ' division. It returns True even when nothing was deleted.
                Using cmd As New NpgsqlCommand("DELETE FROM pointmf WHERE kaisya = @kaisya AND tenpo = @tenpo", mcnnMate)
                    subKey_Set(cmd)
                    cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Writes element 0 under the keys with the audit fields; True when one record was written.
        ''' </summary>
        Private Function fncPOINTMF_Write(ByVal strSQL As String) As Boolean
            Try
                ' Fetching the server time inside the Try means a failure here also returns False
                ' before anything is written.
                mobjcommDB.pfcGetSysdate()
                Using cmd As New NpgsqlCommand(strSQL, mcnnMate)
                    subKey_Set(cmd)
                    With cmd.Parameters
                        .AddWithValue("kubn", mintKUBN)
                        .AddWithValue("edates", mudtPOINTMF(0).intEDATES)
                        .AddWithValue("edatee", mudtPOINTMF(0).intEDATEE)
                        .AddWithValue("ptensuk", mudtPOINTMF(0).intPTENSUK)
                        .AddWithValue("ptensup", mudtPOINTMF(0).intPTENSUP)
                        .AddWithValue("pbaisu", mudtPOINTMF(0).intPBAISU)
                        .AddWithValue("pkasank", mudtPOINTMF(0).intPKASANK)
                        .AddWithValue("pkasanp", mudtPOINTMF(0).intPKASANP)
                        .AddWithValue("tbaisuflg", mudtPOINTMF(0).intTBAISUFLG)
                        .AddWithValue("baisugend", mudtPOINTMF(0).intBAISUGEND)
                        .AddWithValue("hdate", mudtPOINTMF(0).intHDATE)
                        .AddWithValue("pointk", mudtPOINTMF(0).intPOINTK)
                        .AddWithValue("pointp", mudtPOINTMF(0).intPOINTP)
                        .AddWithValue("tbaisu", mudtPOINTMF(0).intTBAISU)
                        .AddWithValue("tanto", mlngTANTO)
                        .AddWithValue("tnmtno", mintTNMTNO)
                        .AddWithValue("pgmid", mstrPGMID)
                        .AddWithValue("upddate", mobjcommDB.mintSYSDATE)
                        .AddWithValue("updtime", mobjcommDB.mintSYSDATE_Time)
                    End With
                    ' The statement succeeds only when exactly one row was affected.
                    Return cmd.ExecuteNonQuery() = 1
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub subKey_Set(ByVal cmd As NpgsqlCommand)
            cmd.Parameters.AddWithValue("kaisya", mintKAISYA)
            cmd.Parameters.AddWithValue("tenpo", mintTENPO)
        End Sub

    End Class

End Namespace
