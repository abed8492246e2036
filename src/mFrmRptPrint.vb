''' <summary>
''' 帳票：担当者・顧客別　売掛問合せ
''' gintPrintType 1:表示（プレビュー） 2:即印字 3:ＰＤＦ
''' </summary>
Public Class mFrmRptPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same document serves preview, direct printing and the page images, so its PrintPage
    ''' handler is the only drawing path used by preview and printing.
    ''' </summary>
    Friend WithEvents mprtDoc As New System.Drawing.Printing.PrintDocument
    Friend WithEvents mppvPreview As New PrintPreviewControl

    ''' <summary>
    ''' Persists across pages. BeginPrint and subPDF_Write reset it, so each run starts at the first
    ''' row.
    ''' </summary>
    Private mintRow As Integer                              '次に印字する行
    Private mintPage As Integer
    ''' <summary>
    ''' One heading per column 0–8, filled by subHeader_Set.
    ''' </summary>
    Private mstrHeader(8) As String
    Private mfntTitle As New Font("MS UI Gothic", 14, FontStyle.Bold)
    Private mfnt As New Font("MS UI Gothic", 8)

    ''' <summary>
    ''' Detail rows start at 170 and continue while the row's bottom stays within 1120. (1120 − 170)
    ''' / 16 = 59.4, so each page holds 59 rows.
    ''' </summary>
    Private Const C_行高 As Integer = 16
    Private Const C_明細開始 As Integer = 170
    Private Const C_明細終了 As Integer = 1120
    '列の位置（1/100インチ、A4縦）と右寄せ
    Private mintColX() As Integer = {25, 100, 245, 320, 465, 535, 605, 675, 745}
    ''' <summary>
    ''' These arrays share the column index 0–8 with mintColX. Column 8 ends at 745 + 68 = 813,
    ''' inside the line drawn to 815.
    ''' </summary>
    Private mintColW() As Integer = {70, 140, 70, 140, 68, 68, 68, 68, 68}
    Private mblnColR() As Boolean = {True, False, True, False, True, True, True, True, True}

    Public Sub New()
        Me.ClientSize = New Size(1012, 694)
        Me.KeyPreview = True
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = gHeaderTitle
        mppvPreview.Dock = DockStyle.Fill
        ' The preview fills the form's client area at 80% zoom.
        mppvPreview.Zoom = 0.8
        Me.Controls.Add(mppvPreview)
        mprtDoc.DocumentName = gstrPGMID
    End Sub

    Private Sub mFrmRptPrint_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        subHeader_Set()
        ' Only type 1 attaches the document to the preview control, and that starts its BeginPrint
        ' and PrintPage run.
        If gintPrintType = 1 Then mppvPreview.Document = mprtDoc         '表示
    End Sub

    Private Sub mFrmRptPrint_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Select Case gintPrintType
            Case 2      '即印字
                ' An empty printer name leaves the system default printer in place.
                If Len(gstrPrinterNm) > 0 Then mprtDoc.PrinterSettings.PrinterName = gstrPrinterNm
                ' StandardPrintController prints without the page-progress dialog.
                mprtDoc.PrintController = New System.Drawing.Printing.StandardPrintController
                mprtDoc.Print()
                Me.Close()
            Case 3      'ＰＤＦ
                ' The PDF is written only when subPDFFile_Out returns 0, to the name stored in
                ' gobjCommDB. The form closes in either case.
                If mFrmH0908YK.subPDFFile_Out() = 0 Then
                    subPDF_Write(gobjCommDB.mstrCSV_Write_File_Name)
                End If
                Me.Close()
        End Select
    End Sub

    Private Sub mFrmRptPrint_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 closes the form, including the preview.
        If e.KeyCode = Keys.F1 Then Me.Close()
    End Sub

    '列見出し：画面（Frm売掛繰越）・ＣＳＶと同じ見出しの組
    Private Sub subHeader_Set()
        ' By default, header entry 2 feeds columns 0–1 and entry 1 feeds columns 2–3.
        ' gintRbn1_type 2 swaps them. Columns 4–8 always come from entry 1.
        Dim wintA As Integer = 2
        Dim wintB As Integer = 1
        If gintRbn1_type = 2 Then
            wintA = 1
            wintB = 2
        End If
        mstrHeader(0) = gudt帳票ヘッダー項目Data(wintA).mstrHeaderNm1
        mstrHeader(1) = gudt帳票ヘッダー項目Data(wintA).mstrHeaderNm2
        mstrHeader(2) = gudt帳票ヘッダー項目Data(wintB).mstrHeaderNm1
        mstrHeader(3) = gudt帳票ヘッダー項目Data(wintB).mstrHeaderNm2
        mstrHeader(4) = gudt帳票ヘッダー項目Data(1).mstrHeaderNm3
        mstrHeader(5) = gudt帳票ヘッダー項目Data(1).mstrHeaderNm4
        mstrHeader(6) = gudt帳票ヘッダー項目Data(1).mstrHeaderNm5
        mstrHeader(7) = gudt帳票ヘッダー項目Data(1).mstrHeaderNm6
        mstrHeader(8) = gudt帳票ヘッダー項目Data(1).mstrHeaderNm7
    End Sub

    Private Sub mprtDoc_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles mprtDoc.BeginPrint
        mintRow = 0
        mintPage = 0
    End Sub

    Private Sub mprtDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles mprtDoc.PrintPage
        Dim wbmp As Bitmap = Nothing
        ' fncPage_Bitmap must run first: it creates the bitmap, advances mintRow, and reports
        ' whether rows remain. The image is drawn at 827 × 1169 hundredths of an inch.
        e.HasMorePages = fncPage_Bitmap(wbmp)
        e.Graphics.DrawImage(wbmp, 0, 0, 827, 1169)
        wbmp.Dispose()
    End Sub

    ''' <summary>
    ''' １ページをA4縦（8.27×11.69インチ）200dpiの画像に描く。プレビュー・印刷・ＰＤＦとも同じ画像。
    ''' </summary>
    Private Function fncPage_Bitmap(ByRef bmp As Bitmap) As Boolean
        ' 1654 × 2338 pixels is 8.27 × 11.69 inches at 200 pixels per inch.
        bmp = New Bitmap(1654, 2338)
        bmp.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' With 100 dpi set and a scale of 2, each 1/100-inch drawing unit covers two pixels,
            ' so 827 units span 1654 pixels.
            g.ScaleTransform(2, 2)
            Return fncPage_Draw(g)
        End Using
    End Function

    ''' <summary>
    ''' １ページを描く（単位1/100インチ）。続きのページがある時True。
    ''' </summary>
    Private Function fncPage_Draw(ByVal g As Graphics) As Boolean
        Dim wintY As Integer
        Dim wI As Integer
        Dim wdr As DataRow

        ' Counts calls, so a second preview rendering depends on BeginPrint resetting it.
        mintPage += 1
        ' The condition text is read from gFrm売掛繰越's controls each time a page is drawn.
        With gFrm売掛繰越
            g.DrawString(gHeaderTitle, mfntTitle, Brushes.Black, 250, 30)
            g.DrawString(gstrPGMID, mfnt, Brushes.Black, 25, 30)
            g.DrawString("Page " & mintPage, mfnt, Brushes.Black, 745, 30)
            g.DrawString(.lbl締日.Text & " " & .txt締日.Text & "　　" & .lbl基準日.Text & " " & .txt基準日.Text, mfnt, Brushes.Black, 25, 80)
            g.DrawString(.lbl担当者.Text & " " & .txt担当者From.Text & " " & .lbl担当者From.Text & " ～ " & .txt担当者To.Text & " " & .lbl担当者To.Text, mfnt, Brushes.Black, 25, 98)
            g.DrawString(.lbl顧客.Text & " " & .txt顧客From.Text & " " & .lbl顧客from.Text & " ～ " & .txt顧客To.Text & " " & .lbl顧客to.Text, mfnt, Brushes.Black, 25, 116)
        End With

        ' The heading row sits one row plus 6 units above the details: 170 − 16 − 6 = 148.
        wintY = C_明細開始 - C_行高 - 6
        For wI = 0 To 8
            subCell_Draw(g, wI, mstrHeader(wI), wintY)
        Next
        g.DrawLine(Pens.Black, 25, C_明細開始 - 4, 815, C_明細開始 - 4)

        wintY = C_明細開始
        ' Stops when the data runs out or the next row would pass C_明細終了. mintRow is left at the
        ' first row not yet drawn.
        Do While mintRow < gdtbDisp.Rows.Count And wintY + C_行高 <= C_明細終了
            wdr = gdtbDisp.Rows(mintRow)
            subCell_Draw(g, 0, Format(wdr.Item("TANTO"), "0"), wintY)
            subCell_Draw(g, 1, CStr(wdr.Item("T_NAME")), wintY)
            subCell_Draw(g, 2, Format(wdr.Item("KYAKU"), "0"), wintY)
            subCell_Draw(g, 3, CStr(wdr.Item("K_NAME")), wintY)
            ' This format adds thousands separators and keeps at least one digit. For example, 0
            ' gives "0" and 1234567 gives "1,234,567".
            subCell_Draw(g, 4, Format(wdr.Item("ZENZAN"), "###,###,###,##0"), wintY)
            subCell_Draw(g, 5, Format(wdr.Item("NYUKIN"), "###,###,###,##0"), wintY)
            subCell_Draw(g, 6, Format(wdr.Item("URI"), "###,###,###,##0"), wintY)
            subCell_Draw(g, 7, Format(wdr.Item("TAX"), "###,###,###,##0"), wintY)
            subCell_Draw(g, 8, Format(wdr.Item("ZAN"), "###,###,###,##0"), wintY)
            mintRow += 1
            wintY += C_行高
        Loop

        ' True only while rows remain. With no rows, one page with headings only is drawn and the
        ' result is False.
        Return mintRow < gdtbDisp.Rows.Count
    End Function

    Private Sub subCell_Draw(ByVal g As Graphics, ByVal intCol As Integer, ByVal strText As String, ByVal intY As Integer)
        Using wsf As New StringFormat(StringFormatFlags.NoWrap)
            If mblnColR(intCol) Then wsf.Alignment = StringAlignment.Far
            ' The cell is two rows high and NoWrap is set. Right-aligned columns end their text at
            ' X + W.
            g.DrawString(strText, mfnt, Brushes.Black, New RectangleF(mintColX(intCol), intY, mintColW(intCol), C_行高 * 2), wsf)
        End Using
    End Sub

    ''' <summary>
    ''' 帳票の各ページの画像をPDFsharpでＰＤＦに書き出す。
    ''' </summary>
    Private Sub subPDF_Write(ByVal strFile As String)
        Dim wpdf As New PdfSharp.Pdf.PdfDocument
        Dim wblnMore As Boolean = True

        ' Reset here because a preview or print may already have advanced the counters.
        mintRow = 0
        mintPage = 0
        ' The loop body runs at least once, so an empty table still gives a one-page PDF.
        Do While wblnMore
            Dim wbmp As Bitmap = Nothing
            wblnMore = fncPage_Bitmap(wbmp)
            Dim wpage As PdfSharp.Pdf.PdfPage = wpdf.AddPage()
            wpage.Width = PdfSharp.Drawing.XUnit.FromInch(8.27)
            wpage.Height = PdfSharp.Drawing.XUnit.FromInch(11.69)
            Using wms As New System.IO.MemoryStream
                ' The page is encoded as PNG in memory and the bitmap is freed. The stream is
                ' rewound so XImage reads it from the start.
                wbmp.Save(wms, System.Drawing.Imaging.ImageFormat.Png)
                wbmp.Dispose()
                wms.Position = 0
                Using gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(wpage)
                    gfx.DrawImage(PdfSharp.Drawing.XImage.FromStream(wms), 0, 0, wpage.Width.Point, wpage.Height.Point)
                End Using
            End Using
        Loop
        ' Save is not inside a Try, so a write failure propagates to the Shown handler.
        wpdf.Save(strFile)
    End Sub
End Class
