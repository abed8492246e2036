''' <summary>
''' 店舗マスター（tenpo）
''' </summary>
Public Class clsTenpo
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB

    '店舗名称（無い時は""）
    Public Function fncTenpo_Nm_Get(ByVal intKaisya As Integer, ByVal intCd As Integer) As String
        Try
            ' No row, a NULL name, or any database error all give "". A caller cannot tell a
            ' missing store from a failed query.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT nm FROM tenpo WHERE kaisya = @kaisya AND cd = @cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", intKaisya)
                cmd.Parameters.AddWithValue("cd", intCd)
                Dim wobj As Object = cmd.ExecuteScalar()
                If wobj Is Nothing OrElse IsDBNull(wobj) Then Return ""
                Return CStr(wobj)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
