''' <summary>
''' 担当者マスター（tanto）
''' </summary>
Public Class clsTanto
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKAISYA As Integer

    '会社の担当者をコード順にdtb（CD,NM）へ
    Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
        Try
            ' Every staff member of the company, in code order, in columns CD and NM.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT cd AS ""CD"", nm AS ""NM"" FROM tanto WHERE kaisya = @kaisya ORDER BY cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKAISYA)
                Using da As New Npgsql.NpgsqlDataAdapter(cmd)
                    da.Fill(dtb)
                End Using
            End Using
            ' Fill appends to dtb. Any database error returns False.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
