Imports Npgsql

''' <summary>
''' The store master (TENPOMF): one store by company and code.
''' </summary>
Public Class clsTenpo

    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKAISYA As Integer
    ''' <summary>
    ''' Company and code are the input key; mstrTENPO_Name is filled only on success.
    ''' </summary>
    Public mintCD As Integer

    Public mstrTENPO_Name As String

    '------------------------------------------------------------------------------------------
    '   店舗の存在チェック
    '------------------------------------------------------------------------------------------
    Public Function fncTENPO_Check() As Boolean
        Try
            Using cmd As New NpgsqlCommand("SELECT tenpo_name FROM tenpomf WHERE kaisya = @kaisya AND cd = @cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKAISYA)
                cmd.Parameters.AddWithValue("cd", mintCD)
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' When no store exists, the result is False and the name keeps its previous
                    ' value. A failed query is caught and also returns False.
                    If Not rdr.Read() Then Return False
                    mstrTENPO_Name = rdr.GetString(0)
                    Return True
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
