Imports System.Drawing.Printing

''' <summary>
''' The result screen's keys: F5 preview, F6 print now, F7 PDF (the report form mFrmRptPrint), F1 back.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' The constructor deletes this file, so an F7 test only finds a PDF it wrote itself.
    ''' </summary>
    Private ReadOnly mFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "h0908yk_test.PDF")

    Public Sub New()
        Reset()
        SampleData()
        If IO.File.Exists(mFile) Then IO.File.Delete(mFile)
    End Sub

    ''' <summary>70 customers of staff 1 with a credit sale each: more rows than one page holds.</summary>
    Private Shared Sub SeventyRows()
        ' Replaces company 9's customers, sales and payments with 70 customers that close on day
        ' 99, like the month-end customers of SampleData. Each has one sale on 2024/02/10 by staff
        ' 1, of 1000 times its number. Staff rows from SampleData stay.
        Sql("DELETE FROM kmf WHERE kaisya = 9", "DELETE FROM uriage WHERE kaisya = 9", "DELETE FROM nyukin WHERE kaisya = 9",
            "INSERT INTO kmf SELECT 9, g, '顧客' || g, 99 FROM generate_series(1, 70) g",
            "INSERT INTO uriage SELECT 9, 20240210, g, 1, 3, 1000 * g, 0 FROM generate_series(1, 70) g")
    End Sub

    ''' <summary>F12 for 2024/02, then the action on the result screen, then F1 twice.</summary>
    Private Shared Sub OnResult(ParamArray steps() As KeyValuePair(Of Type, Action))
        ' Each step runs only once a screen of its type is on top. The order is F12 on the
        ' print-range screen, then the caller's steps, then F1 on the result screen and F1 on the
        ' print-range screen.
        Dim all As New List(Of KeyValuePair(Of Type, Action)) From {
            [On](GetType(Frmプリント範囲), Sub()
                                             Type(gFrmプリント範囲.txt年月From, "2024/02")
                                             Press(gFrmプリント範囲, Keys.F12)
                                         End Sub)}
        all.AddRange(steps)
        all.Add([On](GetType(Frm売掛繰越), Sub() Press(gFrm売掛繰越, Keys.F1)))
        all.Add([On](GetType(Frmプリント範囲), Sub() Press(gFrmプリント範囲, Keys.F1)))
        Run(all.ToArray())
    End Sub

    <Fact>
    Public Sub PreviewOfSeventyRowsHasTwoPagesFromTheFirstRow()
        SeventyRows()
        Dim pages As Integer
        Dim rowsAfterPage As New List(Of Integer)
        OnResult([On](GetType(Frm売掛繰越), Sub() Press(gFrm売掛繰越, Keys.F5)),
                 [On](GetType(mFrmRptPrint), Sub()
                                               ' TopForm returns the last visible open form, which
                                               ' here is the report form just opened by F5.
                                               Dim f As mFrmRptPrint = CType(TopForm(), mFrmRptPrint)
                                               ' mintRow is private, so it is read by reflection;
                                               ' the handler records its value as each page is
                                               ' printed.
                                               Dim row = GetType(mFrmRptPrint).GetField("mintRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                               AddHandler f.mprtDoc.PrintPage, Sub() rowsAfterPage.Add(CInt(row.GetValue(f)))
                                               ' PreviewPrintController renders the pages to images
                                               ' instead of a printer, so GetPreviewPageInfo gives
                                               ' the page count.
                                               Dim controller As New PreviewPrintController
                                               f.mppvPreview.Document.PrintController = controller
                                               f.mppvPreview.Document.Print()
                                               pages = controller.GetPreviewPageInfo().Length
                                               Press(f, Keys.F1)
                                           End Sub))
        Assert.Equal(2, pages)
        Assert.Equal({59, 70}, rowsAfterPage)                      'page 1: rows 1 to 59, page 2: 60 to 70
    End Sub

    <Fact>
    Public Sub PrintNowSendsOneJob()
        ' The test counts on the printed job showing up as a new file in the user's PDF folder.
        ' The count before F6 lets any earlier files be ignored.
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).Length, 0)
        Dim message As String = Nothing
        OnResult([On](GetType(Frm売掛繰越), Sub()
                                              Press(gFrm売掛繰越, Keys.F6)
                                              message = gFrm売掛繰越.CntFP.mcntFPstrMsg
                                          End Sub))
        Assert.Equal("印刷が終了しました。", message)
        ' The file can appear after F6 returns, so the folder is polled up to 60 times at 500 ms,
        ' about 30 seconds. Polling stops early once the count grows.
        For i As Integer = 1 To 60
            If IO.Directory.Exists(folder) AndAlso IO.Directory.GetFiles(folder).Length > before Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.Equal(before + 1, IO.Directory.GetFiles(folder).Length)
    End Sub

    <Fact>
    Public Sub F7WritesThePagesAsPdf()
        SeventyRows()
        ' Tick waits for the save dialog to finish listing its folder, types this name into its
        ' combo box and clicks Save.
        Answers.Enqueue(mFile)
        OnResult([On](GetType(Frm売掛繰越), Sub() Press(gFrm売掛繰越, Keys.F7)))
        ' Import mode is enough to read the page count. The 70 rows take two pages, as in the
        ' preview.
        Dim pdf = PdfSharp.Pdf.IO.PdfReader.Open(mFile, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Assert.Equal(2, pdf.PageCount)
    End Sub

    <Fact>
    Public Sub F7CancelledWritesNoPdf()
        Dim message As String = Nothing
        ' An empty answer makes Tick click Cancel on the save dialog.
        Answers.Enqueue("")
        OnResult([On](GetType(Frm売掛繰越), Sub()
                                              Press(gFrm売掛繰越, Keys.F7)
                                              ' The message is read from the print-range screen's
                                              ' CntFP, not from the result screen's.
                                              message = gFrmプリント範囲.CntFP.mcntFPstrMsg
                                          End Sub))
        Assert.False(IO.File.Exists(mFile))
        Assert.Equal("ファイルが選択されなかったため、書出しを取りやめました。", message)
    End Sub

    <Fact>
    Public Sub F1GoesBackAndASecondF12ShowsTheNewRange()
        Dim first, second As String() : first = Nothing : second = Nothing
        OnResult([On](GetType(Frm売掛繰越), Sub()
                                              first = InquiryTests.Rows()
                                              Press(gFrm売掛繰越, Keys.F1)
                                          End Sub),
                 [On](GetType(Frmプリント範囲), Sub()
                                                ' Only staff 2's customers are left. 顧客Ａ has a 1,100
                                                ' credit sale with 100 tax on 2024/02/18. 顧客Ｂ has a
                                                ' 3,000 payment on 2024/02/25, which gives -3,000.
                                                ' 顧客Ｃ's only sale has type 1, so it adds nothing.
                                                Type(gFrmプリント範囲.txt担当者From, "2")
                                                Press(gFrmプリント範囲, Keys.F12)
                                            End Sub),
                 [On](GetType(Frm売掛繰越), Sub() second = InquiryTests.Rows()))
        Assert.Equal(5, first.Length)
        Assert.Equal({"2 佐藤 1 顧客Ａ 0 0 1,100 100 1,100",
                      "2 佐藤 2 顧客Ｂ 0 3,000 0 0 -3,000",
                      "2 佐藤 3 顧客Ｃ 0 0 0 0 0"}, second)
    End Sub
End Class
