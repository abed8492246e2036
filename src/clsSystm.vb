''' <summary>
''' システムマスター（systm）
''' </summary>
Public Class clsSystm
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB

    Public Structure udtSYSTM
        Public mintKAISYA As Integer
        Public mintHAJIME As Integer                        '経理期首（月）
        Public mintSIME As Integer                          '経理締日
    End Structure
    ''' <summary>
    ''' A single element holds the company key and the values read for it.
    ''' </summary>
    Public mudtSYSTM(0) As udtSYSTM

    Public Sub subシステム_Clear_All()
        ' Resets every field to zero, including mintKAISYA, so the company must be set after
        ' clearing and before fncシステム_get.
        mudtSYSTM(0) = New udtSYSTM
    End Sub

    'mudtSYSTM(0)の会社の行を取得
    Public Function fncシステム_get() As Boolean
        Try
            Using cmd As New Npgsql.NpgsqlCommand("SELECT hajime, sime FROM systm WHERE kaisya = @kaisya", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mudtSYSTM(0).mintKAISYA)
                Using rdr = cmd.ExecuteReader()
                    ' With no row, the method returns False and keeps the previous HAJIME and
                    ' SIME. Only the first row is read.
                    If Not rdr.Read() Then Return False
                    mudtSYSTM(0).mintHAJIME = rdr.GetInt32(0)
                    ' GetInt32 throws on a non-integer column type. The Catch below turns that
                    ' into False.
                    mudtSYSTM(0).mintSIME = rdr.GetInt32(1)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
