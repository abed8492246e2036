''' <summary>
''' 売上累積Ｆ（この問合せでは接続と共通クラスのみ使用）
''' </summary>
Public Class clsURTZ
    ''' <summary>
    ''' Set by the caller. This class runs no queries of its own.
    ''' </summary>
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB
End Class
