''' <summary>
''' Shift+F5 (設定) on the print-range screen: the report printer dialog H0908YK.FrmH0908YK_設定.
''' </summary>
Public Class SettingsTests
    Public Sub New()
        Reset()
    End Sub

    ''' <summary>
    ''' Reads the printer back from the definition file, which is XML in Shift_JIS that
    ''' mFrmH0908YK.XmlData deserializes.
    ''' </summary>
    Private Shared Function FilePrinter() As String
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(mFrmH0908YK.XmlData))
        Using sr As New IO.StreamReader(DefinitionFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Return CType(serializer.Deserialize(sr), mFrmH0908YK.XmlData).Xmlプリンター
        End Using
    End Function

    ''' <summary>Shift+F5, the last printer of the list chosen, then the button; the header's printer.</summary>
    Private Shared Function Choose(ByVal button As String, ByRef chosen As String) As String
        Dim header As String = Nothing
        Dim name As String = Nothing
        ' Press blocks while the settings dialog is shown, and the dialog step runs inside that
        ' loop. The header is therefore read after OK or Cancel.
        Run([On](GetType(Frmプリント範囲), Sub()
                                              Press(gFrmプリント範囲, Keys.F5 Or Keys.Shift)
                                              header = gFrmプリント範囲.CntHP.mcntHP_NAME(11)
                                              Press(gFrmプリント範囲, Keys.F1)
                                          End Sub),
            [On](GetType(FrmH0908YK_設定), Sub()
                                            Dim f As FrmH0908YK_設定 = CType(TopForm(), FrmH0908YK_設定)
                                            ' The last item is chosen so that the selection is
                                            ' never empty; the OK test checks this.
                                            f.lstプリンター.SelectedIndex = f.lstプリンター.Items.Count - 1
                                            name = CStr(f.lstプリンター.SelectedItem)
                                            If button = "OK" Then f.btnOK.PerformClick() Else f.btnCancel.PerformClick()
                                        End Sub))
        ' The ByRef result is set only after Run has returned, since the lambdas cannot capture a
        ' ByRef parameter.
        chosen = name
        Return header
    End Function

    <Fact>
    Public Sub OkKeepsThePrinterForThisAndTheNextStart()
        Dim chosen As String = Nothing
        Dim header As String = Choose("OK", chosen)
        Assert.NotEqual("", chosen)
        Assert.Equal(chosen, header)
        Assert.Equal(chosen, gstrPrinterNm)
        Assert.Equal(chosen, FilePrinter())
        ' A new process reads the definition file; its header output line ends with the printer
        ' name.
        Assert.Contains("|" & chosen & vbLf, StartTests.Start())
    End Sub

    <Fact>
    Public Sub CancelChangesNothing()
        Dim chosen As String = Nothing
        Dim header As String = Choose("Cancel", chosen)
        ' After Cancel, the header, the global and the file all keep the printer of a first start.
        ' Reset removed the definition file, and the start wrote a new one.
        Assert.Equal("", header)
        Assert.Equal("", gstrPrinterNm)
        Assert.Equal("", FilePrinter())
    End Sub
End Class
