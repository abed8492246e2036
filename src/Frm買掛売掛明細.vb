''' <summary>
''' 買掛売掛明細（この問合せでは接続のみ使用）
''' </summary>
Public Class Frm買掛売掛明細
    Public gcnnMate As Npgsql.NpgsqlConnection
End Class
