''' <summary>
''' Shows the rows of gdtbDisp in a grid next to the selection values copied from gFrmプリント範囲, and
''' offers function keys for return, preview, direct print, PDF and CSV export. On Shown the form
''' styles itself, fills the header and function-key parts, copies the range fields and sets the
''' grid headers according to gintRbn1_type. F1 to F12 presses go to CntFP, whose cntFkey_Down event
''' comes back here with the key number. The three print keys set gintPrintType and open a modal
''' mFrmRptPrint. F8 runs ExportCsv, which writes a title line, a column-name line and one line per
''' display row through gobjCommDB, and reports its progress and messages on gFrmプリント範囲's
''' function-key bar.
''' </summary>
Public Class Frm売掛繰越

#Region "画面イベント"
    '********************************************************************************
    '*  [処理概要]  Frm売掛実行画面
    '*  [作 成 日]  2019/08/29
    '********************************************************************************
    '--------------------------------------------
    'ｺﾝﾄﾛｰﾙﾎﾞｯｸｽ・ｻｲｽﾞ可変 ･･･
    '　最大化（×）・最小化（－）ボタン無効
    '　表示位置　画面中央表示
    '　ﾀｲﾄﾙ　この関数が呼ばれる前に設定すること
    '
    '--------------------------------------------
    Private Sub Frm売掛繰越_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' The settings below go through the global gFrm売掛繰越 rather than Me, so they reach this
        ' window only when that global refers to the instance being shown.
        Dim wkＦ As Frm売掛繰越 = gFrm売掛繰越

        ''○ｺﾝﾄﾛｰﾙﾎﾞｯｸｽ・ｻｲｽﾞ可変
        wkＦ.ControlBox = False                             'ｺﾝﾄﾛｰﾙﾎﾞｯｸｽの表示有無(×ボタン・タイトルバーの表示)
        ' A single space leaves the caption blank; together with ControlBox False and a Fixed3D
        ' border, the window has no system buttons and cannot be resized by dragging.
        wkＦ.Text = Space(1)                                'ﾀｲﾄﾙ                           ※ｺﾝﾄﾛｰﾙﾎﾞｯｸｽがTrueならば表示
        wkＦ.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
        wkＦ.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D   'ﾌｫｰﾑのボーダー・パターン

        '○ｺﾝﾄﾛｰﾙﾎﾞｯｸｽ・ｻｲｽﾞ可変   画面タイトル表示
        wkＦ.CntHP.mcntHP_Init()
        ' The header caption is the trimmed Memo1 field of the first entry of gudt項目Data.
        wkＦ.CntHP.mcntHP_NAME(0) = Trim(gudt項目Data(0).mstrMemo1)
        wkＦ.CntHP.mcntHP_Disp()

        '○FｷｰParts初期化
        wkＦ.CntFP.mcntFP_Init()

        '初期化(実行・戻る)
        wkＦ.CntFP.mcntFPintF_FUNC(0) = True
        ' Keys 1 and 5 to 8 are enabled and labelled, each with its own back and fore colour;
        ' index 0 is set True along with them.
        wkＦ.CntFP.mcntFPintF_FUNC(1) = True
        wkＦ.CntFP.mcntFPstrL_NAME(1) = "F1"
        wkＦ.CntFP.mcntFPstrB_NAME(1) = "戻る"
        wkＦ.CntFP.mcntFPcolBColor(1) = Color.LightCoral
        wkＦ.CntFP.mcntFPcolFColor(1) = Color.Black
        wkＦ.CntFP.mcntFPintF_FUNC(5) = True
        wkＦ.CntFP.mcntFPstrL_NAME(5) = "F5"
        wkＦ.CntFP.mcntFPstrB_NAME(5) = "表示"
        wkＦ.CntFP.mcntFPcolBColor(5) = gcolB表示
        wkＦ.CntFP.mcntFPcolFColor(5) = gcolF表示
        wkＦ.CntFP.mcntFPintF_FUNC(6) = True
        wkＦ.CntFP.mcntFPstrL_NAME(6) = "F6"
        wkＦ.CntFP.mcntFPstrB_NAME(6) = "即印字"
        wkＦ.CntFP.mcntFPcolBColor(6) = gcolB即印字
        wkＦ.CntFP.mcntFPcolFColor(6) = gcolF即印字
        wkＦ.CntFP.mcntFPintF_FUNC(7) = True
        wkＦ.CntFP.mcntFPstrL_NAME(7) = "F7"
        wkＦ.CntFP.mcntFPstrB_NAME(7) = "ＰＤＦ"
        wkＦ.CntFP.mcntFPcolBColor(7) = gcolBＰＤＦ
        wkＦ.CntFP.mcntFPcolFColor(7) = gcolFＰＤＦ
        wkＦ.CntFP.mcntFPintF_FUNC(8) = True
        wkＦ.CntFP.mcntFPstrL_NAME(8) = "F8"
        wkＦ.CntFP.mcntFPstrB_NAME(8) = "ＣＳＶ"
        wkＦ.CntFP.mcntFPcolBColor(8) = gcolBＣＳＶ
        wkＦ.CntFP.mcntFPcolFColor(8) = gcolFＣＳＶ
        ' F12 is labelled 実行 but left disabled, and cntFkey_Down has no case for 12, so this form
        ' has no execute action.
        wkＦ.CntFP.mcntFPintF_FUNC(12) = False
        wkＦ.CntFP.mcntFPstrL_NAME(12) = "F12"
        wkＦ.CntFP.mcntFPstrB_NAME(12) = "実行"
        wkＦ.CntFP.mcntFPcolBColor(12) = Color.White
        wkＦ.CntFP.mcntFPcolFColor(12) = Color.Black

        ' Draws the bar once every slot is filled; this call passes 1, while the message redraws
        ' below pass 5 and the progress redraw passes 6.
        wkＦ.CntFP.cntsubFP_Disp(1)

        wkＦ = Nothing

        '各項目の設定
        With gFrmプリント範囲
            ' Each caption and value is copied from the matching control on gFrmプリント範囲, so that
            ' form must already hold the values the rows were selected with.
            lbl締日.Text = .lblレポート.Text
            txt締日.Text = .txtレポートFrom.Text
            ' Asterisks in the copied captions become spaces, e.g. "*担当者" is shown as " 担当者",
            ' which keeps the caption the same length.
            lbl基準日.Text = Replace(.lbl日付.Text, "*", " ")
            txt基準日.Text = .txt日付To.Text
            lbl担当者.Text = Replace(.lbl担当者.Text, "*", " ")
            txt担当者From.Text = .txt担当者From.Text
            lbl担当者From.Text = .lbl担当者NmFrom.Text
            txt担当者To.Text = .txt担当者To.Text
            lbl担当者To.Text = .lbl担当者NmTo.Text
            lbl顧客.Text = Replace(.lbl得意先.Text, "*", " ")
            txt顧客From.Text = .txt得意先From.Text
            lbl顧客from.Text = .lbl得意先NmFrom.Text
            txt顧客To.Text = .txt得意先To.Text
            lbl顧客to.Text = .lbl得意先NmTo.Text
        End With

        'ソート順によるコードの表示
        Select Case gintRbn1_type
            ' For order 1 the first two grid columns take entry 2's names and the next two take
            ' entry 1's; order 2 swaps them. Only header text changes, since the columns stay
            ' bound to TANTO/T_NAME and KYAKU/K_NAME, and any other value keeps the designer
            ' headers. fncCSV_Write_Title follows the same rule.
            Case 1  '対象年月順
                dgvUrikake.Columns("TANTO").HeaderText = gudt帳票ヘッダー項目Data(2).mstrHeaderNm1
                dgvUrikake.Columns("T_NAME").HeaderText = gudt帳票ヘッダー項目Data(2).mstrHeaderNm2
                dgvUrikake.Columns("KYAKU").HeaderText = gudt帳票ヘッダー項目Data(1).mstrHeaderNm1
                dgvUrikake.Columns("K_NAME").HeaderText = gudt帳票ヘッダー項目Data(1).mstrHeaderNm2

            Case 2  '顧客順
                dgvUrikake.Columns("TANTO").HeaderText = gudt帳票ヘッダー項目Data(1).mstrHeaderNm1
                dgvUrikake.Columns("T_NAME").HeaderText = gudt帳票ヘッダー項目Data(1).mstrHeaderNm2
                dgvUrikake.Columns("KYAKU").HeaderText = gudt帳票ヘッダー項目Data(2).mstrHeaderNm1
                dgvUrikake.Columns("K_NAME").HeaderText = gudt帳票ヘッダー項目Data(2).mstrHeaderNm2

        End Select

        '○.ＤａｔａＧｒｉｄＶｉｅｗﾃﾞｰﾀﾊﾞｲﾝﾄﾞとDataSouce接続
        dgvUrikake.DataSource = gdtbDisp

        ' The width depends on gdtbMain's row count, not on the bound gdtbDisp: under 20 rows the
        ' grid is 985 pixels wide, and from 20 rows on it is 1003, 18 pixels wider.
        If gdtbMain.Rows.Count < 20 Then
            dgvUrikake.Width = 985
        Else
            dgvUrikake.Width = 1003
        End If

        dgvUrikake.Focus()

    End Sub

    '********************************************************************************
    '*  [処理概要]  キー制御(KeyDown)
    '********************************************************************************
    Private Sub Frm売掛繰越_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'F1～F12が押された時はCntFPの該当ファンクションを呼び出す
        If e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F12 Then
            ' Keys.F1 is 112 and Keys.F12 is 123, so subtracting 111 gives a function number from
            ' 1 to 12; e.g. F5 (116) becomes 5. That number goes to CntFP, whose cntFkey_Down
            ' event is handled below.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        End If
    End Sub
    ''' <summary>
    ''' Acts only on numbers 1 and 5 to 8, the keys enabled in Shown; any other number does nothing.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Dim wk印刷プレビューF As mFrmRptPrint
        Select Case e
            Case 1      '戻る
                Me.Close()

            Case 5      '表示
                ' gintPrintType is set before the modal mFrmRptPrint is created: 1 for 表示, 2 for
                ' 即印字 and 3 for PDF. ShowDialog blocks, so the lines after it run only once that
                ' window has closed.
                gintPrintType = 1
                wk印刷プレビューF = New mFrmRptPrint
                wk印刷プレビューF.ShowDialog()
                wk印刷プレビューF = Nothing

            Case 6      '即印字
                gintPrintType = 2
                wk印刷プレビューF = New mFrmRptPrint
                wk印刷プレビューF.ShowDialog()
                wk印刷プレビューF = Nothing

                'ファンクションキーのテキストを戻す
                With gobjCommDB
                    ' After direct printing, message 25 is shown on this form's bar; if FncGET_MSG
                    ' returns False, the previous text stays.
                    If .FncGET_MSG(25, 25) = True Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                ' Refresh repaints the bar at once instead of waiting for the next paint cycle.
                CntFP.cntsubFP_Disp(5)
                CntFP.Refresh()

            Case 7      'PDF
                gintPrintType = 3
                wk印刷プレビューF = New mFrmRptPrint
                wk印刷プレビューF.ShowDialog()
                wk印刷プレビューF = Nothing

                ' PDF and CSV both end by clearing this form's bar message, although ExportCsv
                ' writes its own messages to gFrmプリント範囲's bar.
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

            Case 8      'ＣＳＶ
                ExportCsv()
                'ファンクションキーのテキストを戻す
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
        End Select

    End Sub

#End Region

#Region "メソッド"
    '********************************************************************************
    '*  [処理概要]  CSV出力処理
    '*  [作 成 日]  2019/08/29
    '********************************************************************************
    Public Sub ExportCsv()

        ' Message 26 goes to gFrmプリント範囲's bar before the file dialog opens; every status message
        ' of the export goes to that bar.
        With gobjCommDB
            If .FncGET_MSG(26, 26) = True Then
                gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
        End With
        gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"
        ' When gintIniCSV_WRITE_Last is 1, the dialog starts in the folder of the last completed
        ' export; otherwise it starts in the configured default folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"
        ' Runs with the title, folder, name and filter set above and leaves its outcome in
        ' mintCSV_Write_Status, which is read next.
        Call gobjCommDB.pfcCSV_Write_Main()
        Dim wSTIN As Integer
        wSTIN = gobjCommDB.mintCSV_Write_Status
        ' Only status 0 writes the file. Statuses 1, 2 and any other value show messages 21, 23
        ' and 20 and return. The header is written before the rows, and a failure in either
        ' returns at once, with no message 27.
        If wSTIN = 0 Then
            If fncCSV_Write_Head() = False Then
                Exit Sub
            End If
            If fncCSV_Write_Item() = False Then Exit Sub
            With gobjCommDB
                If .FncGET_MSG(27, 27) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            ' The folder is stored in gstrIniCSV_WRITE_PATHLast only after the completion message,
            ' so a cancelled or failed export never changes where the next dialog opens.
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

            '↓↓出力完了のメッセージを表示した後にパスを記憶する。2014.07.08
            gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path

        ElseIf wSTIN = 1 Then   'ファイル無し
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            Exit Sub
        ElseIf wSTIN = 2 Then   'キャンセルボタン押下
            With gobjCommDB
                If .FncGET_MSG(23, 23) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            Exit Sub
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            Exit Sub
        End If

    End Sub

    '********************************************************************************
    '*  [処理概要]  ＣＳＶヘッダー書出処理
    '*  [作 成 日]  2019/08/29
    '********************************************************************************
    Private Function fncCSV_Write_Head() As Boolean
        Dim strWKCSVHead1 As String
        ' The first line is the cleaned title with the program ID in brackets, e.g. "売掛一覧表(P01)",
        ' and carries its own vbCrLf.
        strWKCSVHead1 = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "(" & gstrPGMID & ")" & vbCrLf

        ' This is the only write that passes False as the second argument; the column-name line
        ' and every data row pass True.
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strWKCSVHead1) = True Then
            ' If the title line is written but fncCSV_Write_Title fails, nothing is assigned, so
            ' the function returns the Boolean default False and ExportCsv stops.
            If fncCSV_Write_Title() = True Then
                fncCSV_Write_Head = True
                Exit Function
            End If
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Head = False
            Exit Function
        End If

    End Function

    '********************************************************************************
    '*  [処理概要]  ＣＳＶ項目名書出処理
    '*  [作 成 日]  2019/08/29
    '********************************************************************************
    Private Function fncCSV_Write_Title() As Boolean
        Dim strWKCSVHead2 As String
        strWKCSVHead2 = ""

        ' Uses the same order swap as the grid headers in Shown: order 1 starts with entry 2's
        ' first two names, order 2 with entry 1's, and any other value writes none of these four.
        Select Case gintRbn1_type
            Case 1  '対象年月順
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(2).mstrHeaderNm1 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(2).mstrHeaderNm2 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm1 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm2 & ","

            Case 2  '顧客順
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm1 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm2 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(2).mstrHeaderNm1 & ","
                strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(2).mstrHeaderNm2 & ","

        End Select

        ' Names 3 to 7 of entry 1 follow in every order, so orders 1 and 2 give nine names for the
        ' nine values of each row; each name, including the last, ends in a comma.
        strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm3 & ","
        strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm4 & ","
        strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm5 & ","
        strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm6 & ","
        strWKCSVHead2 = strWKCSVHead2 & gudt帳票ヘッダー項目Data(1).mstrHeaderNm7 & ","

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strWKCSVHead2) = True Then
            fncCSV_Write_Title = True
            Exit Function
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Title = False
            Exit Function
        End If

    End Function
    '********************************************************************************
    '*  [処理概要]  ＣＳＶ書出処理
    '*  [作 成 日]  2015/08/29
    '********************************************************************************
    Private Function fncCSV_Write_Item() As Boolean
        Dim wrowData As System.Data.DataRow
        Dim strWKCSVItem As String
        Dim i_row As Integer
        Dim i_column As Integer
        'ProBarの値の宣言
        i_column = 0        '列
        'ProBarの状態
        gFrmプリント範囲.CntFP.mcntFPintPbar(0) = gdtbMain.Rows.Count
        ' The bar's maximum is gdtbMain's row count while the loop walks gdtbDisp; the current
        ' value starts at 0.
        gFrmプリント範囲.CntFP.mcntFPintPbar(1) = i_column
        ' Starting at True means an empty gdtbDisp writes no rows and still counts as success, so
        ' only the two header lines are written.
        fncCSV_Write_Item = True

        For i_row = 0 To gdtbDisp.Rows.Count - 1
            wrowData = gdtbDisp.Rows(i_row)
            ' The bar is set to the 1-based row number and redrawn before each row is built; e.g.
            ' the third row shows 3.
            gFrmプリント範囲.CntFP.mcntFPintPbar(1) = i_row + 1
            gFrmプリント範囲.CntFP.cntsubFP_Disp(6)
            strWKCSVItem = ""

            ' Numeric columns are converted to Long and formatted with "0", so fractions are
            ' rounded, no separators appear and these fields need no quoting. A DBNull in any of
            ' them makes CType throw. Rows always use the TANTO, T_NAME, KYAKU, K_NAME order,
            ' whatever header text those columns carry.
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("TANTO"), Long), "0") & ","
            ' A name with a comma, a quote or a line break is written in quotes, so that it stays
            ' one field.
            strWKCSVItem = strWKCSVItem & fncCSV_Quote(CType(wrowData.Item("T_NAME"), String)) & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("KYAKU"), Long), "0") & ","
            strWKCSVItem = strWKCSVItem & fncCSV_Quote(CType(wrowData.Item("K_NAME"), String)) & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("ZENZAN"), Long), "0") & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("NYUKIN"), Long), "0") & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("URI"), Long), "0") & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("TAX"), Long), "0") & ","
            strWKCSVItem = strWKCSVItem & Format(CType(wrowData.Item("ZAN"), Long), "0") & ","

            ' At the first failed write the message is shown in a box and the function returns
            ' False, so no later row is written.
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strWKCSVItem) = False Then
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                fncCSV_Write_Item = False
                Exit Function
            End If

        Next

    End Function

    '********************************************************************************
    '*  [処理概要]  ＣＳＶ項目の囲み（カンマ・引用符・改行を含む項目を""で囲む）
    '********************************************************************************
    Private Function fncCSV_Quote(ByVal strItem As String) As String
        ' An item that holds no comma, double quote, CR or LF is returned unchanged; e.g. 山田商店
        ' stays as it is.
        If strItem.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return strItem
        ' Otherwise each double quote is doubled and the whole item is wrapped in quotes; e.g.
        ' A,"B" becomes "A,""B""".
        Return """" & Replace(strItem, """", """""") & """"
    End Function

#End Region


End Class
