''' <summary>
''' その他名称マスター（sname）
''' </summary>
Public Class clsSname
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB

    Public Structure udtSNAME
        Public mintKAISYA As Integer
        Public mintMAIN As Integer
        Public mlngSUB As Long
        Public mdecVALUE1 As Decimal
    End Structure
    ''' <summary>
    ''' A single element holds both the key and the result: the caller sets KAISYA, MAIN and SUB,
    ''' calls fncその他名_get, then reads mdecVALUE1 from the same element.
    ''' </summary>
    Public mudtSNAME(0) As udtSNAME

    'mudtSNAME(0)の会社・MAIN・SUBのVALUE1を取得
    Public Function fncその他名_get() As Boolean
        Try
            Using cmd As New Npgsql.NpgsqlCommand("SELECT value1 FROM sname WHERE kaisya = @kaisya AND main = @main AND sub = @sub", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mudtSNAME(0).mintKAISYA)
                cmd.Parameters.AddWithValue("main", mudtSNAME(0).mintMAIN)
                cmd.Parameters.AddWithValue("sub", mudtSNAME(0).mlngSUB)
                Dim wobj As Object = cmd.ExecuteScalar()
                ' No row or a NULL value returns False and leaves mdecVALUE1 unchanged.
                If wobj Is Nothing OrElse IsDBNull(wobj) Then Return False
                ' CDec converts the scalar from the database to Decimal.
                mudtSNAME(0).mdecVALUE1 = CDec(wobj)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
