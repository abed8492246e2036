''' <summary>
''' 担当者・顧客別の売掛（前残、入金、掛売上・消費税）
''' 締日gintSdateSの期間は、前回締日の翌日～gintSdateS。前回締日は１ヶ月前の同日、
''' gintSdateSが月末の時は前月末。
''' </summary>
Public Class clsTANFURI
    Public mcnnMate As Npgsql.NpgsqlConnection
    Public mobjcommDB As clsCommDB

    ''' <summary>
    ''' All of these fields must be set before calling any Fnc method. gintSdateS decides the period
    ''' for every query.
    ''' </summary>
    Public gintKAISYA As Integer
    Public gintSdateS As Integer                            '締日 yyyymmdd
    Public gblnTanto As Boolean                             'True：担当者範囲指定
    Public glngTantoS As Long
    Public glngTantoE As Long
    Public gblnKyaku As Boolean                             'True：得意先範囲指定
    Public glngKyakuS As Long
    Public glngKyakuE As Long

    Private Const C_範囲 As String = " AND (NOT @btanto OR tanto BETWEEN @tantos AND @tantoe) AND (NOT @bkyaku OR kyaku BETWEEN @kyakus AND @kyakue)"

    '前残：期間前の掛売上（区分3）－期間前の入金
    Public Function FncYK_前残_Get(ByVal dtb As DataTable) As Boolean
        ' Payments are negated inside UNION ALL so a single SUM gives the balance. ALL keeps
        ' identical rows that plain UNION would merge. Only sales of type 3 count.
        Return fncSQL_Fill(dtb, "SELECT kyaku AS ""KYAKU"", tanto AS ""TANTO"", SUM(kingaku) AS ""KINGAKU"" FROM (" &
            "SELECT kyaku, tanto, kingaku FROM uriage WHERE kaisya = @kaisya AND dkubn = 3 AND hiduke < @from" & C_範囲 &
            " UNION ALL SELECT kyaku, tanto, -kingaku FROM nyukin WHERE kaisya = @kaisya AND hiduke < @from" & C_範囲 &
            ") w GROUP BY kyaku, tanto")
    End Function

    '入金：期間内の入金
    Public Function FncYK_入金_Get(ByVal dtb As DataTable) As Boolean
        ' Both period ends are inclusive.
        Return fncSQL_Fill(dtb, "SELECT kyaku AS ""KYAKU"", tanto AS ""TANTO"", SUM(kingaku) AS ""DATA1"" FROM nyukin" &
            " WHERE kaisya = @kaisya AND hiduke BETWEEN @from AND @to" & C_範囲 & " GROUP BY kyaku, tanto")
    End Function

    '掛売上・消費税：期間内の売上を顧客・担当者・区分別に集計
    Public Function FncYK_掛売上税_Get(ByVal dtb As DataTable) As Boolean
        ' Grouping also by dkubn gives one row per sales type for each customer and staff pair,
        ' not only type 3.
        Return fncSQL_Fill(dtb, "SELECT kyaku AS ""KYAKU"", tanto AS ""TANTO"", dkubn AS ""DKUBN"", SUM(kingaku) AS ""KINGAKU"", SUM(tax) AS ""TAX"" FROM uriage" &
            " WHERE kaisya = @kaisya AND hiduke BETWEEN @from AND @to" & C_範囲 & " GROUP BY kyaku, tanto, dkubn")
    End Function

    Private Function fncSQL_Fill(ByVal dtb As DataTable, ByVal strSQL As String) As Boolean
        ' gintSdateS must be a valid yyyyMMdd date. ParseExact is outside the Try, so a bad value
        ' throws to the caller.
        Dim wdatTo As Date = Date.ParseExact(CStr(gintSdateS), "yyyyMMdd", Nothing)
        Dim wdat前回 As Date
        ' A closing date on the last day of its month goes back to the previous month end. For
        ' example, the 28th of a 28-day February gives the 31st of January.
        If wdatTo.Day = Date.DaysInMonth(wdatTo.Year, wdatTo.Month) Then
            wdat前回 = wdatTo.AddDays(-wdatTo.Day)                 '前月末
        Else
            ' For example, the 15th gives the 15th of the previous month, so the period starts on
            ' the 16th. AddMonths uses the last day of the previous month when that month is
            ' shorter. For example, the 30th of March gives the end of February.
            wdat前回 = wdatTo.AddMonths(-1)                       '１ヶ月前の同日
        End If
        Try
            Using cmd As New Npgsql.NpgsqlCommand(strSQL, mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", gintKAISYA)
                ' The start is the day after the previous closing date, passed as a yyyymmdd
                ' integer like the @to value.
                cmd.Parameters.AddWithValue("from", CInt(wdat前回.AddDays(1).ToString("yyyyMMdd")))
                cmd.Parameters.AddWithValue("to", gintSdateS)
                cmd.Parameters.AddWithValue("btanto", gblnTanto)
                cmd.Parameters.AddWithValue("tantos", glngTantoS)
                cmd.Parameters.AddWithValue("tantoe", glngTantoE)
                cmd.Parameters.AddWithValue("bkyaku", gblnKyaku)
                cmd.Parameters.AddWithValue("kyakus", glngKyakuS)
                cmd.Parameters.AddWithValue("kyakue", glngKyakuE)
                Using da As New Npgsql.NpgsqlDataAdapter(cmd)
                    da.Fill(dtb)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
