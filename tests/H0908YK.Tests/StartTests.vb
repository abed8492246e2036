''' <summary>
''' The start (issue: build and start; common class): H0908YK.exe run as a user runs it, in a
''' process of its own.
''' </summary>
Public Class StartTests
    Private Function Start(ParamArray args() As String) As String
        Dim psi As New ProcessStartInfo("mono", "H0908YK.Tests.exe " & String.Join(" ", args)) With {
            .WorkingDirectory = AppPath, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Return out
        End Using
    End Function

    <Fact>
    Public Sub FirstStartWritesTheDefinitionAndShowsTheScreen()
        Reset()
        Dim out As String = Start()
        Assert.Contains("HEAD:担当者・顧客別　売掛問合せ|H0908YK|Ver ", out)
        Assert.Contains("|店舗番号:|1|端末番号:|1|担当者:|00001|", out)
        For Each k In {"KEY:1 F1 終了", "KEY:3 F3 中止", "KEY:12 F12 抽出", "KEY:13 F1 担当者", "KEY:17 F5 設定"}
            Assert.Contains(k, out)
        Next
        Assert.DoesNotContain("MSG:", out)
        Assert.True(System.IO.File.Exists(DefinitionFile))
    End Sub
End Class
