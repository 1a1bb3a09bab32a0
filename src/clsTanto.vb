Imports Npgsql

''' <summary>
''' The staff master (TANTOMF): one staff member by company and code.
''' </summary>
Public Class clsTanto

    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKAISYA As Integer
    ''' <summary>
    ''' Company and code are the input key; the three fields below are filled only when the check
    ''' returns True.
    ''' </summary>
    Public mlngCD As Long

    Public mstrTANTO_Name As String
    Public mintPassWord As Integer
    Public mintLevel As Integer

    '------------------------------------------------------------------------------------------
    '   担当者の存在チェック
    '------------------------------------------------------------------------------------------
    Public Function fncTANTO_Check() As Boolean
        Try
            Using cmd As New NpgsqlCommand("SELECT tanto_name, password, level FROM tantomf WHERE kaisya = @kaisya AND cd = @cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKAISYA)
                cmd.Parameters.AddWithValue("cd", mlngCD)
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' When no staff member exists, the result is False and the name, password and
                    ' level keep their previous values. Any database error also returns False.
                    If Not rdr.Read() Then Return False
                    mstrTANTO_Name = rdr.GetString(0)
                    ' The password is held as an Integer, the same type that FrmPassWord produces
                    ' from the entry.
                    mintPassWord = rdr.GetInt32(1)
                    mintLevel = rdr.GetInt32(2)
                    Return True
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
