''' <summary>
''' F12 (抽出) on the print-range screen: staff and customer masters, previous balance, payments,
''' credit sales and tax, for the month 2024/02 (closing day 99: 2024/02/01 to 2024/02/29).
''' </summary>
Public Class InquiryTests
    ''' <summary>
    ''' Every test starts from the same reset state with the same sample data.
    ''' </summary>
    Public Sub New()
        Reset()
        SampleData()
    End Sub

    ''' <summary>
    ''' The first nine grid cells are read as FormattedValue, so an amount of 6000 comes back as
    ''' "6,000"; the cells are joined with single spaces, one string per row.
    ''' </summary>
    Friend Shared Function Rows() As String()
        Dim grid As DataGridView = gFrm売掛繰越.dgvUrikake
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

    ''' <summary>F12 for 2024/02 with the sort order, staff From and customer To given; the result's rows.</summary>
    Friend Shared Function Inquire(ByVal sort As Integer, Optional ByVal staffFrom As String = "1", Optional ByVal customerTo As String = "9999999999999") As String()
        Dim got() As String = Nothing
        Run([On](GetType(Frmプリント範囲), Sub()
                                              Type(gFrmプリント範囲.txt年月From, "2024/02")
                                              Type(gFrmプリント範囲.txt担当者From, staffFrom)
                                              Type(gFrmプリント範囲.txt得意先To, customerTo)
                                              ' Only sort 2 changes the radio button; any other
                                              ' value keeps the screen's default order, staff then
                                              ' customer.
                                              If sort = 2 Then gFrmプリント範囲.rbn1_2.Checked = True
                                              Press(gFrmプリント範囲, Keys.F12)
                                          End Sub),
            [On](GetType(Frm売掛繰越), Sub()
                                         got = Rows()
                                         Press(gFrm売掛繰越, Keys.F1)
                                     End Sub),
            [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
        Return got
    End Function

    ''' <summary>F12 that shows no result; Messages holds what it showed.</summary>
    Private Shared Sub InquireNothing(ByVal staffFrom As String, ByVal staffTo As String, ByVal customerFrom As String, ByVal month As String)
        ' Only print-range steps follow F12 here, so the run works only if F12 leaves that screen
        ' on top and shows a message instead of the result.
        Run([On](GetType(Frmプリント範囲), Sub()
                                              Type(gFrmプリント範囲.txt担当者To, staffTo)
                                              Type(gFrmプリント範囲.txt担当者From, staffFrom)
                                              Type(gFrmプリント範囲.txt得意先From, customerFrom)
                                              Type(gFrmプリント範囲.txt年月From, month)
                                              Press(gFrmプリント範囲, Keys.F12)
                                          End Sub),
            [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
    End Sub

    <Fact>
    Public Sub F12ByStaffThenCustomer()
        ' The rows are ordered by staff code and then customer code; 18,000 = 6,000 + 22,000 −
        ' 10,000, and 佐藤's −3,000 is a payment with no sales.
        Assert.Equal({"1 山田 1 顧客Ａ 6,000 10,000 22,000 2,000 18,000",
                      "1 山田 2 顧客Ｂ 0 0 5,500 500 5,500",
                      "2 佐藤 1 顧客Ａ 0 0 1,100 100 1,100",
                      "2 佐藤 2 顧客Ｂ 0 3,000 0 0 -3,000",
                      "2 佐藤 3 顧客Ｃ 0 0 0 0 0"}, Inquire(1))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub F12ByCustomerThenStaffKeepsOverlappingCodesApart()
        ' Staff and customer codes share the values 1 and 2, yet each staff/customer pair keeps
        ' its own row; the rows are grouped by customer first.
        Assert.Equal({"1 顧客Ａ 1 山田 6,000 10,000 22,000 2,000 18,000",
                      "1 顧客Ａ 2 佐藤 0 0 1,100 100 1,100",
                      "2 顧客Ｂ 1 山田 0 0 5,500 500 5,500",
                      "2 顧客Ｂ 2 佐藤 0 3,000 0 0 -3,000",
                      "3 顧客Ｃ 2 佐藤 0 0 0 0 0"}, Inquire(2))
    End Sub

    <Fact>
    Public Sub F12WritesTheStoreCodeAndF1PutsItBackWhenTheMasterSays3()
        ' This adds an sname row for company 9 whose last value is 3; the Finally removes it even
        ' if the run fails, so later tests never see it.
        Sql("DELETE FROM sname WHERE kaisya = 9", "INSERT INTO sname VALUES (9, 999, 251, '', 3)")
        Dim during As String = Nothing
        Try
            Run([On](GetType(Frmプリント範囲), Sub()
                                                  gFrmプリント範囲.txt店舗From.Text = "5"
                                                  Press(gFrmプリント範囲, Keys.F12)
                                                  ' The ini is read straight after F12, while the
                                                  ' typed store code 5 should still be in it.
                                                  during = ReadIni().Xml店舗
                                              End Sub),
                [On](GetType(Frm売掛繰越), Sub() Press(gFrm売掛繰越, Keys.F1)),
                [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
        Finally
            Sql("DELETE FROM sname WHERE kaisya = 9")
        End Try
        Assert.Equal("5", during)
        ' After F1 on both screens, the ini's store code is back to 1.
        Assert.Equal("1", ReadIni().Xml店舗)
    End Sub

    <Fact>
    Public Sub StaffRangeWithoutStaff()
        ' Staff codes 50 to 60 match no staff, so the staff message shows and no grid appears.
        InquireNothing("50", "60", "1", "2024/02")
        Assert.Equal({"売掛対象 担当者はありませんでした。"}, Messages)
    End Sub

    <Fact>
    Public Sub NoCustomerWithTheClosingDay()
        ' Customers start at code 4, and none in that range has the closing day, so the customer
        ' message shows.
        InquireNothing("1", "9999999999999", "4", "2024/02")
        Assert.Equal({"売掛対象得意先はありませんでした。"}, Messages)
    End Sub

    <Fact>
    Public Sub NothingInTheMonthShowsMessage15()
        ' June 2023 holds no sample data, so the general no-data message shows.
        InquireNothing("1", "9999999999999", "1", "2023/06")
        Assert.Equal({"該当するデータはありませんでした。"}, Messages)
    End Sub
End Class
