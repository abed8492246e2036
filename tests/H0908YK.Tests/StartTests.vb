''' <summary>
''' The start: H0908YK.exe run as a user runs it, in a process of its own (see Launcher).
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' Reset deletes the definition file, so the first Start in each test is a first start.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    ''' <summary>
    ''' Runs the test assembly under mono as a separate process and returns its standard output
    ''' lines (HEAD:, KEY:, LABEL:, CHECKED:, MSG:). Output is read to the end before waiting, so a
    ''' full pipe cannot stall the child. Error starts must also exit with code 0.
    ''' </summary>
    Friend Shared Function Start(ParamArray args() As String) As String
        Dim psi As New ProcessStartInfo("mono", "H0908YK.Tests.exe " & String.Join(" ", args)) With {
            .WorkingDirectory = AppPath, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
            Return out
        End Using
    End Function

    Private Shared Sub EditDefinition(ByVal oldText As String, ByVal newText As String)
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim content As String = IO.File.ReadAllText(DefinitionFile, sjis)
        ' The assert makes an edit whose old text is missing fail, instead of running the test on
        ' an unchanged file.
        Assert.Contains(oldText, content)
        IO.File.WriteAllText(DefinitionFile, content.Replace(oldText, newText), sjis)
    End Sub

    <Fact>
    Public Sub FirstStartWritesTheDefinitionAndShowsTheScreen()
        Dim out As String = Start()
        Assert.Contains("HEAD:担当者・顧客別　売掛問合せ|H0908YK|Ver ", out)
        Assert.Contains("|店舗番号:|1|端末番号:|1|担当者:|00001|", out)
        ' Shifted keys take the second row of numbers, 12 plus the key. Shift+F1 (担当者) is 13, and
        ' Shift+F5 (設定) is 17.
        For Each k In {"KEY:1 F1 終了", "KEY:3 F3 中止", "KEY:12 F12 抽出", "KEY:13 F1 担当者", "KEY:17 F5 設定"}
            Assert.Contains(k, out)
        Next
        For Each caption In {"基準年月*:", "締め日付*:", "担当者*:", "顧客*:", "対象締日 :"}
            Assert.Contains("LABEL:" & caption & vbLf, out)
        Next
        ' Once 店舗番号 is taken out of the header, no other text with 店舗 may appear.
        Assert.DoesNotContain("店舗", out.Replace("店舗番号", ""))
        Assert.Contains("CHECKED:rbn1_1", out)
        Assert.DoesNotContain("MSG:", out)
        Assert.True(IO.File.Exists(DefinitionFile))
    End Sub

    <Fact>
    Public Sub LaterStartReadsTheDefinition()
        Start()
        ' The second start shows the edited caption, so the screen comes from the file rather than
        ' from rebuilt defaults.
        EditDefinition("基準年月*:", "対象年月*:")
        Dim out As String = Start()
        Assert.Contains("LABEL:対象年月*:", out)
        Assert.DoesNotContain("基準年月", out)
    End Sub

    <Fact>
    Public Sub BrokenDefinitionShowsMessage90AndEnds()
        ' Unfinished XML cannot be read; the output must be that single message and nothing else.
        IO.File.WriteAllText(DefinitionFile, "<XmlData><Xml名称>")
        Dim out As String = Start()
        Assert.Equal("MSG:画面定義ファイルが読み込めません。", out.Trim())
    End Sub

    <Fact>
    Public Sub NoSettingsFileEndsTheStart()
        Dim ini As String = AppPath & "/INI/初期設定.xml"
        ' Finally moves the settings file back even when the assert fails, so later tests still
        ' find it.
        IO.File.Move(ini, ini & ".bak")
        Try
            Assert.Equal("MSG:プログラム開始できませんでした。強制終了いたします。", Start().Trim())
        Finally
            IO.File.Move(ini & ".bak", ini)
        End Try
    End Sub

    <Fact>
    Public Sub ArgumentChoosesTheButtonOfRadioGroup2()
        Start()
        ' Changes the value before 対象カレンダー from 0 to 1. Then argument "3" checks the third button
        ' of group 2, while group 1 keeps its default first button.
        EditDefinition(",0,対象カレンダー", ",1,対象カレンダー")
        Dim out As String = Start("3")
        Assert.Contains("CHECKED:rbn2_3", out)
        Assert.Contains("CHECKED:rbn1_1", out)
    End Sub
End Class
