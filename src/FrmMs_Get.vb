''' <summary>
''' マスター検索（この問合せでは接続のみ使用）
''' </summary>
Public Class FrmMs_Get
    Public mcnnMate As Npgsql.NpgsqlConnection
End Class
