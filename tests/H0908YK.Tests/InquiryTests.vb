''' <summary>
''' F12 (抽出) on the print-range screen: staff and customer masters, previous balance, payments,
''' credit sales and tax, for the month 2024/02 (closing day 99: 2024/02/01 to 2024/02/29).
''' </summary>
Public Class InquiryTests
    Public Sub New()
        Reset()
        Dim k As String = CStr(Company)
        Sql("DELETE FROM tanto WHERE kaisya = " & k, "DELETE FROM kmf WHERE kaisya = " & k,
            "DELETE FROM uriage WHERE kaisya = " & k, "DELETE FROM nyukin WHERE kaisya = " & k,
            "INSERT INTO tanto VALUES (" & k & ", 1, '山田'), (" & k & ", 2, '佐藤')",
            "INSERT INTO kmf VALUES (" & k & ", 1, '顧客Ａ', 99), (" & k & ", 2, '顧客Ｂ', 99), (" & k & ", 3, '顧客Ｃ', 99), (" & k & ", 4, '顧客Ｄ', 15)",
            "INSERT INTO uriage VALUES " &
            "(" & k & ", 20240115, 1, 1, 3, 11000, 1000), (" & k & ", 20240115, 1, 1, 0, 1000, 1000)," &
            "(" & k & ", 20240210, 1, 1, 3, 22000, 2000), (" & k & ", 20240210, 1, 1, 0, 2000, 2000)," &
            "(" & k & ", 20240212, 2, 1, 3, 5500, 500), (" & k & ", 20240212, 2, 1, 0, 500, 500)," &
            "(" & k & ", 20240218, 1, 2, 3, 1100, 100), (" & k & ", 20240218, 1, 2, 0, 100, 100)," &
            "(" & k & ", 20240215, 3, 2, 1, 3300, 300), (" & k & ", 20240305, 1, 1, 3, 9999, 0)," &
            "(" & k & ", 20240210, 4, 1, 3, 7000, 0)",
            "INSERT INTO nyukin VALUES (" & k & ", 20240120, 1, 1, 5000), (" & k & ", 20240220, 1, 1, 10000), (" & k & ", 20240225, 2, 2, 3000)")
    End Sub

    Private Shared Function Rows() As String()
        Dim grid As DataGridView = CType(gFrm売掛繰越.Controls.Find("dgvUrikake", True)(0), DataGridView)
        Dim list As New List(Of String)
        For Each r As DataGridViewRow In grid.Rows
            Dim cells As New List(Of String)
            For i As Integer = 0 To 8
                cells.Add(CStr(r.Cells(i).FormattedValue))
            Next
            list.Add(String.Join(" ", cells))
        Next
        Return list.ToArray()
    End Function

    Private Sub Inquire(ByVal sort As Integer, ByRef result() As String)
        Dim got() As String = Nothing
        Run([On](GetType(Frmプリント範囲), Sub()
                                              Type(gFrmプリント範囲.txt年月From, "2024/02")
                                              If sort = 2 Then gFrmプリント範囲.rbn1_2.Checked = True
                                              Press(gFrmプリント範囲, Keys.F12)
                                          End Sub),
            [On](GetType(Frm売掛繰越), Sub()
                                         got = Rows()
                                         Press(gFrm売掛繰越, Keys.F1)
                                     End Sub),
            [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
        result = got
    End Sub

    <Fact>
    Public Sub F12ByStaffThenCustomer()
        Dim got() As String = Nothing
        Inquire(1, got)
        Assert.Equal({"1 山田 1 顧客Ａ 6,000 10,000 22,000 2,000 18,000",
                      "1 山田 2 顧客Ｂ 0 0 5,500 500 5,500",
                      "2 佐藤 1 顧客Ａ 0 0 1,100 100 1,100",
                      "2 佐藤 2 顧客Ｂ 0 3,000 0 0 -3,000",
                      "2 佐藤 3 顧客Ｃ 0 0 0 0 0"}, got)
        Assert.Empty(Messages)
    End Sub
End Class
