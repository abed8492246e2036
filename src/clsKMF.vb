''' <summary>
''' 顧客マスター（kmf）
''' </summary>
Public Class clsKMF
    ''' <summary>
    ''' Set by the caller before the query. mintKaisya limits rows to one company.
    ''' </summary>
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKaisya As Integer

    'コードがFrom～Toで締日がintSimeの顧客をコード順にdtb（CD,NM）へ
    Public Function Fnc顧客売掛範囲取得_H0907YK(ByVal dtb As DataTable, ByVal lngFrom As Long, ByVal lngTo As Long, ByVal intSime As Integer) As Boolean
        Try
            ' Both code bounds are inclusive. The aliases make the columns CD and NM. Fill appends
            ' rows to dtb and adds those columns if they are missing.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT cd AS ""CD"", nm AS ""NM"" FROM kmf WHERE kaisya = @kaisya AND cd BETWEEN @from AND @to AND sime = @sime ORDER BY cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKaisya)
                cmd.Parameters.AddWithValue("from", lngFrom)
                cmd.Parameters.AddWithValue("to", lngTo)
                cmd.Parameters.AddWithValue("sime", intSime)
                Using da As New Npgsql.NpgsqlDataAdapter(cmd)
                    da.Fill(dtb)
                End Using
            End Using
            Return True
        Catch ex As Exception
            ' Any database error returns False.
            Return False
        End Try
    End Function
End Class
