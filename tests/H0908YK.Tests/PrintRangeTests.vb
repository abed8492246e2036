''' <summary>
''' The print-range screen: its boxes and their checks, F12's range check, F3, the operator change.
''' </summary>
Public Class PrintRangeTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh settings file,
    ''' new globals and the sample staff, customers, sales and payments of company 9.
    ''' </summary>
    Public Sub New()
        Reset()
        SampleData()
    End Sub

    ''' <summary>
    ''' Two steps on the same screen: the test's action, then F1. The F1 step waits until the action
    ''' has returned, because Tick skips a form that is still listed in mRunning.
    ''' </summary>
    Private Shared Sub OnScreen(ByVal action As Action)
        Run([On](GetType(Frmプリント範囲), action),
            [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
    End Sub

    <Fact>
    Public Sub YearMonthSetsTheClosingDate()
        Dim dates As New List(Of String)
        ' Type leaves the box with Tab, so the year-month's leave check fills the closing date.
        ' 2024 is a leap year, so 2024/02 gives 2024/02/29, while 2023/02 gives 2023/02/28.
        OnScreen(Sub()
                     Type(gFrmプリント範囲.txt年月From, "2024/02")
                     dates.Add(gFrmプリント範囲.txt日付To.Text)
                     Type(gFrmプリント範囲.txt年月From, "2023/02")
                     dates.Add(gFrmプリント範囲.txt日付To.Text)
                 End Sub)
        Assert.Equal({"2024/02/29", "2023/02/28"}, dates)
    End Sub

    <Fact>
    Public Sub WrongYearMonthShowsItsMessageAndKeepsTheDate()
        Dim dates As New List(Of String)
        Dim kept As New List(Of Boolean)
        OnScreen(Sub()
                     With gFrmプリント範囲
                         Type(.txt年月From, "2024/02")
                         ' A month of 13 and an empty box both fail with the same message. The
                         ' closing date keeps 2024/02/29 from the last valid entry, and focus
                         ' stays in the year-month box.
                         For Each wrong In {"2024/13", ""}
                             Type(.txt年月From, wrong)
                             dates.Add(.txt日付To.Text)
                             kept.Add(.ActiveControl Is .txt年月From)
                         Next
                         ' A valid value last, so the box holds an accepted year-month when the F1
                         ' step runs.
                         Type(.txt年月From, "2024/03")
                     End With
                 End Sub)
        Assert.Equal({"年月を設定してください。", "年月を設定してください。"}, Messages)
        Assert.Equal({"2024/02/29", "2024/02/29"}, dates)
        Assert.Equal({True, True}, kept)
    End Sub

    <Fact>
    Public Sub F12WithStaffFromAboveToOpensNoResult()
        Dim errorOn As Boolean
        Dim names As String = Nothing
        OnScreen(Sub()
                     With gFrmプリント範囲
                         ' Staff To is 1 and From is 2, so the range runs from above to. Customer
                         ' 77 is not in kmf, so its name label stays blank.
                         Type(.txt担当者To, "1")
                         Type(.txt担当者From, "2")
                         Type(.txt得意先To, "77")
                         names = .lbl担当者NmFrom.Text & "," & .lbl担当者NmTo.Text & "," & .lbl得意先NmTo.Text
                         ' F12 checks the ranges: staff 2 > 1 gives one message and sets
                         ' mblnERR_On.
                         Press(gFrmプリント範囲, Keys.F12)
                         errorOn = .mblnERR_On
                     End With
                 End Sub)
        Assert.Equal("佐藤,山田,", names)                          'names from the masters, blank when none
        Assert.Equal({"担当者の範囲指定が正しくありません。（開始＞終了）"}, Messages)
        Assert.True(errorOn)
    End Sub

    <Fact>
    Public Sub F3PutsTheScreenBack()
        Dim after As String = Nothing
        OnScreen(Sub()
                     With gFrmプリント範囲
                         Type(.txt年月From, "2023/02")
                         ' The boxes are changed by hand and without Tab. F3 sets the report box
                         ' back to 99 and disables it. It refills the closing date from the
                         ' year-month 2023/02 as 2023/02/28.
                         .txtレポートFrom.Text = "15"
                         .txt日付To.Text = ""
                         Press(gFrmプリント範囲, Keys.F3)
                         after = .txtレポートFrom.Text & " " & .txt日付To.Text & " " & .txtレポートFrom.Enabled
                     End With
                 End Sub)
        Assert.Equal("99 2023/02/28 False", after)
    End Sub

    <Fact>
    Public Sub ShiftF1ChangesTheOperatorToAKnownStaffCode()
        Dim headers As New List(Of String)
        ' Each Shift+F1 input box takes the next answer. "2" is a registered staff code and
        ' becomes the operator. "77" has no tanto row, so it gives the message and the header
        ' keeps 00002.
        Answers.Enqueue("2")
        Answers.Enqueue("77")
        OnScreen(Sub()
                     Press(gFrmプリント範囲, Keys.F1 Or Keys.Shift)
                     ' Header slot 8 holds the operator code, padded to five digits.
                     headers.Add(gFrmプリント範囲.CntHP.mcntHP_NAME(8))
                     Press(gFrmプリント範囲, Keys.F1 Or Keys.Shift)
                     headers.Add(gFrmプリント範囲.CntHP.mcntHP_NAME(8))
                 End Sub)
        Assert.Equal({"00002", "00002"}, headers)
        Assert.Equal({"担当者コードが登録されていません。"}, Messages)
        Assert.Equal("00002", ReadIni().Xml担当者)                 'F1 stores the operator
    End Sub
End Class
