''' <summary>
''' The common class's file choice and CSV writing, through F8 on the result screen.
''' </summary>
Public Class CsvTests
    ''' <summary>
    ''' One fixed file in the temp folder is used by all three tests. xUnit builds a new instance
    ''' for each test, so the constructor deletes the file before every test.
    ''' </summary>
    Private ReadOnly mFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "h0908yk_test.csv")

    Public Sub New()
        Reset()
        SampleData()
        If IO.File.Exists(mFile) Then IO.File.Delete(mFile)
    End Sub

    ''' <summary>
    ''' A VB lambda cannot use a ByRef parameter, so the message is caught in the local got and
    ''' copied to message at the end.
    ''' </summary>
    Private Shared Sub F8(ByRef message As String)
        Dim got As String = Nothing
        Run([On](GetType(Frmプリント範囲), Sub()
                                              Type(gFrmプリント範囲.txt年月From, "2024/02")
                                              Press(gFrmプリント範囲, Keys.F12)
                                          End Sub),
            [On](GetType(Frm売掛繰越), Sub()
                                         Press(gFrm売掛繰越, Keys.F8)
                                         ' The message is read from the print-range screen's key
                                         ' panel while the result screen is still on top.
                                         got = gFrmプリント範囲.CntFP.mcntFPstrMsg
                                         Press(gFrm売掛繰越, Keys.F1)
                                     End Sub),
            [On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
        message = got
    End Sub

    <Fact>
    Public Sub F8WritesTheResultAndF1KeepsItsFolder()
        Dim message As String = Nothing
        Answers.Enqueue(mFile)
        F8(message)
        Assert.Equal("ＣＳＶファイルの作成が終了しました。", message)
        ' 前残 6000 + 売掛 22000 − 入金 10000 = 18000, and for 佐藤/顧客Ｂ, 0 + 0 − 3000 = −3000; each line
        ' ends with a comma, and the file is read as Shift_JIS.
        Assert.Equal("担当者・顧客別売掛問合せ(H0908YK)" & vbCrLf &
                     "担当者,担当者名称,顧客,顧客名称,前残,入金金額,売掛金額,（内消費税）,残高," & vbCrLf &
                     "1,山田,1,顧客Ａ,6000,10000,22000,2000,18000," & vbCrLf &
                     "1,山田,2,顧客Ｂ,0,0,5500,500,5500," & vbCrLf &
                     "2,佐藤,1,顧客Ａ,0,0,1100,100,1100," & vbCrLf &
                     "2,佐藤,2,顧客Ｂ,0,3000,0,0,-3000," & vbCrLf &
                     "2,佐藤,3,顧客Ｃ,0,0,0,0,0," & vbCrLf,
                     IO.File.ReadAllText(mFile, System.Text.Encoding.GetEncoding("Shift_JIS")))
        ' After a write, the folder of the chosen file is stored in the ini as the last CSV write
        ' path.
        Assert.Equal(IO.Path.GetDirectoryName(mFile), ReadIni().XmlCSV_WRITE_PATHLast)
    End Sub

    <Fact>
    Public Sub OtherExtensionWritesNoFile()
        Dim message As String = Nothing
        Dim other As String = IO.Path.ChangeExtension(mFile, ".txt")
        Answers.Enqueue(other)
        F8(message)
        Assert.Equal("ファイルの種類が違うため、書出しを中止しました。", message)
        Assert.False(IO.File.Exists(other))
    End Sub

    <Fact>
    Public Sub CancelWritesNoFile()
        Dim message As String = Nothing
        ' An empty answer stands for a file choice that was cancelled.
        Answers.Enqueue("")
        F8(message)
        Assert.Equal("ファイルが選択されなかったため、書出しを取りやめました。", message)
        Assert.False(IO.File.Exists(mFile))
    End Sub
End Class
