''' <summary>
''' Lets the user choose the printer for this report and saves the choice into the screen-definition
''' XML file. Load lists a blank entry first and then the installed printers, and selects the
''' current gstrPrinterNm. OK reads the whole definition file, replaces only its printer field,
''' writes it back in Shift_JIS, and shows the name in header slot 11 of the range form.
''' </summary>
Public Class FrmH0908YK_設定
    '********************************************************************************
    '*  [処理概要]  設定：帳票のプリンター（画面定義のXmlプリンター）
    '********************************************************************************
    Private Sub FrmH0908YK_設定_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        lstプリンター.Items.Add("")                                '通常使うプリンター
        For Each wstr As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            lstプリンター.Items.Add(wstr)
        Next
        lstプリンター.SelectedItem = gstrPrinterNm
        ' A saved name that is not installed matches no item, so the index stays -1 and the blank
        ' first entry is selected.
        If lstプリンター.SelectedIndex < 0 Then lstプリンター.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Dim wstrFile As String = gstrAPL_PATH & gFrmプリント範囲.mstr画面定義_File
        Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(mFrmH0908YK.XmlData))
        Dim wXml画面定義 As mFrmH0908YK.XmlData

        ' The blank entry is stored as an empty string, and the print form sets PrinterName only
        ' when the length is greater than 0.
        gstrPrinterNm = CStr(lstプリンター.SelectedItem)

        ' Nothing catches an error from reading or writing the file here, so it propagates out of
        ' the click handler.
        Using sr As New System.IO.StreamReader(wstrFile, Shift_JIS)
            wXml画面定義 = CType(serializer.Deserialize(sr), mFrmH0908YK.XmlData)
        End Using
        wXml画面定義.Xmlプリンター = gstrPrinterNm
        Using sw As New System.IO.StreamWriter(wstrFile, False, Shift_JIS)
            serializer.Serialize(sw, wXml画面定義)
        End Using

        gFrmプリント範囲.CntHP.mcntHP_NAME(11) = gstrPrinterNm
        gFrmプリント範囲.CntHP.mcntHP_Disp()
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
