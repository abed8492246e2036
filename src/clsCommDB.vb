''' <summary>
''' 共通クラス：初期設定ファイル、データベース接続、システム日付、メッセージ、ファイル選択、ＣＳＶ書込
''' </summary>
Public Class clsCommDB
    ''' <summary>
    ''' Prefix for the settings file path, so it must be set before pfc共通開始 or subXML初期設定_WRITE
    ''' runs.
    ''' </summary>
    Public mstrPATH As String                               'プログラムフォルダ
    ''' <summary>
    ''' Created and opened by pfcDBOpen. pfcGetSysdate and FncGET_MSG need it open.
    ''' </summary>
    Public mcnnMate As Npgsql.NpgsqlConnection

    Public gintSYS_TYPE As Integer = 0                      '1:マルチシステム
    Public mstrSYSTEM_DIR As String = ""                    'マルチシステムの共通フォルダ

    Public mintSYSDATE As Integer                           'yyyymmdd
    Public mintSYSDATE_Time As Integer                      'hhmmss
    Public mstrMsg_1 As String

    Public mstrCSV_Write_Title As String
    Public mstrCSV_Write_Path As String
    Public mstrCSV_Write_Name As String
    Public mstrCSV_Write_Filter As String
    Public mstrCSV_Write_Filter_Chk As String
    Public mstrCSV_Write_File_Name As String
    Public mintCSV_Write_Status As Integer                  '0:正常 1:キャンセル 2:拡張子違い 9:エラー

    ''' <summary>
    ''' Relative to mstrPATH, for example mstrPATH &amp; "\INI\初期設定.xml".
    ''' </summary>
    Private mstr初期設定_File As String = "\INI\初期設定.xml"
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' One serializer per instance, shared by the read and the write. Both use Shift_JIS, so the
    ''' file round-trips in that encoding.
    ''' </summary>
    Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData初期設定))

    ''' <summary>
    ''' Filled by pfc共通開始 and written back whole by subXML初期設定_WRITE. pfcDBOpen uses its Xmlオラクル
    ''' field as the connection string.
    ''' </summary>
    Public Xml初期設定 As XmlData初期設定

    Public Structure XmlData初期設定
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
        Public Xml処理店舗 As String
        Public Xmlプリンター As String
        Public Xml週開始曜日 As String
    End Structure

    '----------------------------
    '共通開始：初期設定ファイル読込
    '----------------------------
    Public Function pfc共通開始() As Boolean
        ' A missing file or malformed XML returns False and leaves Xml初期設定 unchanged.
        Try
            Using sr As New System.IO.StreamReader(mstrPATH & mstr初期設定_File, Shift_JIS)
                Xml初期設定 = CType(serializer.Deserialize(sr), XmlData初期設定)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub subXML初期設定_WRITE()
        ' Append is False, so the file is replaced with the current Xml初期設定. Exceptions are not
        ' caught here.
        Using sw As New System.IO.StreamWriter(mstrPATH & mstr初期設定_File, False, Shift_JIS)
            serializer.Serialize(sw, Xml初期設定)
        End Using
    End Sub

    '----------------------------
    '共通終了：初期設定ファイル書込
    '----------------------------
    Public Sub psb共通終了()
        subXML初期設定_WRITE()
    End Sub

    Public Function pfcDBOpen() As Boolean
        Try
            ' The connection is assigned before Open. If Open throws, the method returns False but
            ' mcnnMate still refers to the new, unopened connection.
            mcnnMate = New Npgsql.NpgsqlConnection(Xml初期設定.Xmlオラクル)
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub pfcGetSysdate()
        ' The time is taken from the database server. Both values come back as text in one row,
        ' and nothing catches an error from this query.
        Using cmd As New Npgsql.NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')", mcnnMate)
            Using rdr = cmd.ExecuteReader()
                rdr.Read()
                mintSYSDATE = CInt(rdr.GetString(0))
                ' CInt drops a leading zero. For example, '093005' becomes 93005, so times before
                ' 10:00 have five digits.
                mintSYSDATE_Time = CInt(rdr.GetString(1))
            End Using
        End Using
    End Sub

    '----------------------------
    'メッセージ取得（From～To、最初のメッセージをmstrMsg_1へ）
    '----------------------------
    Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
        ' Cleared first, so a caller sees an empty message whenever the result is False.
        mstrMsg_1 = ""
        Try
            ' Both bounds are inclusive. Only the lowest-numbered message in the range is kept.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT msg FROM msg WHERE no BETWEEN @f AND @t ORDER BY no", mcnnMate)
                cmd.Parameters.AddWithValue("f", intFrom)
                cmd.Parameters.AddWithValue("t", intTo)
                Using rdr = cmd.ExecuteReader()
                    If rdr.Read() Then
                        mstrMsg_1 = rdr.GetString(0)
                        Return True
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        ' Reached when no row exists or on any error, both of which give False with mstrMsg_1
        ' empty.
        Return False
    End Function

    '----------------------------
    '書込ファイル選択
    '----------------------------
    Public Sub pfcCSV_Write_Main()
        ' Cleared so a cancelled or rejected choice leaves no file name for pfcCSV_Write_Item.
        mstrCSV_Write_File_Name = ""
        Try
            Using dlg As New SaveFileDialog
                dlg.Title = mstrCSV_Write_Title
                dlg.InitialDirectory = mstrCSV_Write_Path
                dlg.FileName = mstrCSV_Write_Name
                dlg.Filter = mstrCSV_Write_Filter
                dlg.OverwritePrompt = False
                If dlg.ShowDialog() <> DialogResult.OK Then
                    mintCSV_Write_Status = 1
                ElseIf dlg.FileName.EndsWith(mstrCSV_Write_Filter_Chk, StringComparison.OrdinalIgnoreCase) Then
                    mstrCSV_Write_File_Name = dlg.FileName
                    mstrCSV_Write_Path = System.IO.Path.GetDirectoryName(dlg.FileName)
                    mintCSV_Write_Status = 0
                Else
                    mintCSV_Write_Status = 2
                End If
            End Using
        Catch ex As Exception
            ' Any exception while showing the dialog gives status 9.
            mintCSV_Write_Status = 9
        End Try
    End Sub

    '----------------------------
    'ＣＳＶ書込（blnAppend False：新規に書込、True：１行追加）
    '----------------------------
    Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strText As String) As Boolean
        Try
            ' False creates or truncates mstrCSV_Write_File_Name, and True appends to it.
            Using sw As New System.IO.StreamWriter(mstrCSV_Write_File_Name, blnAppend, Shift_JIS)
                ' CRLF is added only in append mode. A text written in new mode must end with its
                ' own line break, or the next appended line joins it.
                If blnAppend Then
                    sw.Write(strText & vbCrLf)
                Else
                    sw.Write(strText)
                End If
            End Using
            Return True
        Catch ex As Exception
            ' Any write error returns False without a message.
            Return False
        End Try
    End Function
End Class
