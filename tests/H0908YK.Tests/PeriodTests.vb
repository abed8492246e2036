''' <summary>
''' The period that the inquiry's amounts rest on: from the day after the previous closing date to
''' the closing date; the previous one is a month earlier, or the previous month's end after a month end.
''' </summary>
Public Class PeriodTests
    <Fact>
    Public Sub PaymentsOfThePeriodEndingOnTheClosingDate()
        Reset(False)
        Sql("DELETE FROM nyukin WHERE kaisya = 9",
            "INSERT INTO nyukin VALUES (9, 20240115, 1, 1, 1), (9, 20240116, 1, 1, 2), (9, 20240215, 1, 1, 4), (9, 20240216, 1, 1, 8)," &
            "(9, 20240229, 1, 1, 16), (9, 20240301, 1, 1, 32), (9, 20240330, 1, 1, 64), (9, 20240331, 1, 1, 128)")
        Dim sums As New List(Of Decimal)
        Using cnn As New Npgsql.NpgsqlConnection(ShippedIni().Xmlオラクル)
            cnn.Open()
            Dim tanfuri As New clsTANFURI With {.mcnnMate = cnn, .gintKAISYA = Company}
            For Each closing In {20240215, 20240229, 20240330, 20240331}
                Dim dt As New DataTable
                tanfuri.gintSdateS = closing
                Assert.True(tanfuri.FncYK_入金_Get(dt))
                sums.Add(If(dt.Rows.Count = 0, 0, CDec(dt.Rows(0)("DATA1"))))
            Next
        End Using
        Assert.Equal({6D, 28D, 96D, 224D}, sums)
    End Sub
End Class
