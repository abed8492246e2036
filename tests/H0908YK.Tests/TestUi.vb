Imports System.Reflection

''' <summary>
''' Runs the program in this process as its start does (the host form mFrmH0908YK), answers its
''' dialogs and runs each step once the screen that it names is on top.
''' </summary>
Friend Module TestUi
    Public Const Company As Integer = 9                     'the tests' own company code
    Public Messages As New List(Of String)                  'texts of the message boxes, in order
    Public Answers As New Queue(Of String)                  'file dialog: a full name, "" cancels; input box: the text

    Private mSteps As New Queue(Of KeyValuePair(Of Type, Action))
    Private mRunning As New List(Of Form)
    Private mSeen As New List(Of Form)                      'disposed after the run, before a finalizer does it
    Private mIni As clsCommDB.XmlData初期設定
    Private mError As Exception

    Public ReadOnly Property AppPath As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Globals as a new start has them, the settings file with the tests' company.</summary>
    Public Sub Reset(Optional ByVal writeIni As Boolean = True)
        gobjCommDB = New clsCommDB : gobjTenpo = New clsTenpo : gobjKMF = New clsKMF : gobjKMF配列 = New clsKMF
        gobjSname = New clsSname : gobjTanto = New clsTanto : gobjURTZ = New clsURTZ : gobjURTZ配列 = New clsURTZ
        gobjTANFURI = New clsTANFURI : gobjSystm = New clsSystm : gFrmMs_Get = New FrmMs_Get
        gFrm買掛売掛明細 = New Frm買掛売掛明細 : gFrmプリント範囲 = New Frmプリント範囲 : gFrm売掛繰越 = New Frm売掛繰越
        mcnnMate = New Npgsql.NpgsqlConnection
        gdtbMain = New DataTable : gdtbDisp = New DataTable : gdtbTantoS = New DataTable : gdtbKyakuS = New DataTable
        ReDim gudt項目Data(15) : ReDim gudtチェックボックス項目Data(2) : ReDim gudtラジオボックス項目Data(3)
        ReDim gudt帳票ヘッダー項目Data(4) : ReDim gudtCommandData(5)
        gstrIniCSV_WRITE_PATHLast = ""
        Messages.Clear() : Answers.Clear() : mSteps.Clear() : mRunning.Clear() : mError = Nothing
        If System.IO.File.Exists(DefinitionFile) Then System.IO.File.Delete(DefinitionFile)
        If writeIni Then
            Dim w As clsCommDB.XmlData初期設定 = ShippedIni()
            w.Xml会社 = CStr(Company)
            SaveIni(w)
        End If
    End Sub

    Public ReadOnly Property DefinitionFile As String
        Get
            Return AppPath & "/INI/H0908YK_売掛問合せ.xml"
        End Get
    End Property

    Public Function ShippedIni() As clsCommDB.XmlData初期設定
        If mIni.Xmlオラクル Is Nothing Then
            Dim c As New clsCommDB With {.mstrPATH = AppPath & "/shipped"}
            Assert.True(c.pfc共通開始())
            mIni = c.Xml初期設定
        End If
        Return mIni
    End Function

    Public Function ReadIni() As clsCommDB.XmlData初期設定
        Dim c As New clsCommDB With {.mstrPATH = AppPath}
        Assert.True(c.pfc共通開始())
        Return c.Xml初期設定
    End Function

    Public Sub SaveIni(ByVal ini As clsCommDB.XmlData初期設定)
        Dim c As New clsCommDB With {.mstrPATH = AppPath, .Xml初期設定 = ini}
        c.subXML初期設定_WRITE()
    End Sub

    ''' <summary>
    ''' Staff 1 and 2; customers 1 to 3 closing at month end and 4 on the 15th; credit sales with
    ''' their tax lines, a cash sale and payments before, in and after 2024/02.
    ''' </summary>
    Public Sub SampleData()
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

    ''' <summary>Runs SQL statements on the program's database.</summary>
    Public Sub Sql(ParamArray statements() As String)
        Using cnn As New Npgsql.NpgsqlConnection(ShippedIni().Xmlオラクル)
            cnn.Open()
            For Each s As String In statements
                Using cmd As New Npgsql.NpgsqlCommand(s, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Function [On](ByVal screen As Type, ByVal action As Action) As KeyValuePair(Of Type, Action)
        Return New KeyValuePair(Of Type, Action)(screen, action)
    End Function

    ''' <summary>Starts the host form and runs the steps; fails when they are not all done in time.</summary>
    Public Sub Run(ParamArray steps() As KeyValuePair(Of Type, Action))
        For Each s In steps
            mSteps.Enqueue(s)
        Next
        Dim deadline As Date = Now.AddSeconds(60)
        Dim host As New mFrmH0908YK
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub() Tick(deadline)
        timer.Start()
        AddHandler host.FormClosing, Sub(sender, e) e.Cancel = gFrmプリント範囲 IsNot Nothing AndAlso gFrmプリント範囲.Modal   'as the start does
        Application.Run(host)
        timer.Stop()
        For Each f As Form In mSeen
            f.Dispose()
        Next
        mSeen.Clear()
        If mError IsNot Nothing Then Throw New Exception("step failed", mError)
        Assert.True(mSteps.Count = 0, "steps left: " & mSteps.Count)
    End Sub

    Public Function TopForm() As Form
        TopForm = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible Then TopForm = f
        Next
    End Function

    Private Sub Tick(ByVal deadline As Date)
        Dim top As Form = TopForm()
        If top Is Nothing Then Exit Sub
        If Not mSeen.Contains(top) Then mSeen.Add(top)
        If Now > deadline Then
            mSteps.Clear()
            top.Close()
            Exit Sub
        End If
        Select Case top.GetType.Name
            Case "MessageBoxForm"
                Messages.Add(CStr(top.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(top)))
                top.Close()
                Exit Sub
            Case "DialogForm"                                   'SaveFileDialog, once Mono has listed its folder
                For Each c As Control In top.Controls
                    If c.GetType.Name = "MWFFileView" Then
                        Dim vfs As Object = c.GetType.GetField("vfs", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c)
                        Dim worker = CType(vfs.GetType.GetField("worker", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(vfs), Threading.Thread)
                        If worker IsNot Nothing AndAlso worker.IsAlive Then Exit Sub
                    End If
                Next
                Dim name As String = Answers.Dequeue()
                For Each c As Control In top.Controls
                    If c.GetType Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = name
                Next
                Click(top, If(name = "", "Cancel", "Save"))
                Exit Sub
            Case "Form"                                         'InputBox
                For Each c As Control In top.Controls
                    If TypeOf c Is TextBox Then c.Text = Answers.Dequeue()
                Next
                Click(top, "OK")
                Exit Sub
        End Select
        If mSteps.Count = 0 OrElse mRunning.Contains(top) OrElse Not mSteps.Peek.Key.IsInstanceOfType(top) Then Exit Sub

        Dim stepNow = mSteps.Dequeue()
        mRunning.Add(top)
        top.BeginInvoke(Sub()                                   'run as a message, as a key press runs
                            Try
                                stepNow.Value.Invoke()
                            Catch ex As Exception
                                If mError Is Nothing Then mError = ex
                                mSteps.Clear()
                            Finally
                                mRunning.Remove(top)
                            End Try
                        End Sub)
    End Sub

    Private Sub Click(ByVal f As Form, ByVal text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then CType(c, Button).PerformClick()
        Next
    End Sub

    ''' <summary>Presses a key on a form, through its KeyDown (KeyPreview) as a key press does.</summary>
    Public Sub Press(ByVal f As Form, ByVal key As Keys)
        f.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Types text into a box and leaves it (Tab).</summary>
    Public Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Focus()
        box.Text = text
        box.FindForm().SelectNextControl(box, True, True, True, True)
    End Sub
End Module
