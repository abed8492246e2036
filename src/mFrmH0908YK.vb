''' <summary>
''' Runs an accounts-receivable inquiry by driving the shared print-range form gFrmプリント範囲. Load
''' opens or borrows the database connection, hands it to the shared data objects, reads the screen
''' definition XML into the item, check box and radio tables, and builds the empty gdtbMain,
''' gdtbTantoS and gdtbKyakuS tables. Shown copies those definition tables into the print-range
''' form, hooks its events to the handlers here, sets its header and function keys, and then blocks
''' in ShowDialog. On the execute key, gFrmプリント範囲_Out reads the ranges into globals, loads the staff
''' and customer lists, creates a row for each staff and customer pair, and adds opening balances,
''' receipts and credit sales into those rows. Rows that no fetched amount reached are dropped, the
''' rest are sorted into gdtbDisp, and gFrm売掛繰越 is shown; mblnFrmChg_Cancel is held True while this
''' code itself changes the print-range form, so the change handlers ignore those changes.
''' </summary>
Public Class mFrmH0908YK
    ''' <summary>
    ''' True only when Load opened the connection itself. FormClosed closes the connection only in
    ''' that case, so a connection that was already open when this form loaded is left open for
    ''' whoever opened it.
    ''' </summary>
    Private mblnDBOpen As Boolean

    ''' <summary>
    ''' Relative path of the screen definition XML. subXml_画面定義_Read puts either the shared system
    ''' folder or the application folder in front of it, and Shown passes the relative form on to
    ''' the print-range form.
    ''' </summary>
    Private mstr画面定義_File As String = "\INI\H0908YK_売掛問合せ.xml"
    ''' <summary>
    ''' Full path chosen by subXml_画面定義_Read. subXML_NoFile writes the default definition to this
    ''' same path, so it must already be set when that sub runs.
    ''' </summary>
    Private mstrXml画面定義_File As String
    ''' <summary>
    ''' The definition file is read and written with this encoding. A file edited by hand must
    ''' therefore be saved as Shift_JIS for its Japanese labels to deserialize intact.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Holds the definition as read from the file, or as built by subXML_NoFile. Each field is one
    ''' comma-separated record that subXml_to_項目Data splits into the shared item tables.
    ''' </summary>
    Public mXml画面定義 As XmlData = New XmlData             'Class文の定義
    ''' <summary>
    ''' Created once for XmlData and used both to Deserialize and to Serialize. XmlSerializer maps
    ''' public fields by name, so renaming a field of XmlData stops existing files from filling it.
    ''' </summary>
    Private serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

    ''' <summary>
    ''' Row count of gdtbMain after an inquiry. gFrmプリント範囲_Out opens the result form only when this
    ''' count is above zero.
    ''' </summary>
    Dim mdecRec_Cnt As Decimal = 0
    Private mdecRec_Cnt_M As Decimal = 0
    Private mdecRec_Cnt_T As Decimal = 0

    Private mTxtBox As NnsTextBox.NnsTextBox

    ''' <summary>
    ''' One string per screen element, each a comma-separated record whose field order is fixed by
    ''' the parser that reads it. The XML element names in the file must match these field names.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xmlタイトル As String

        Public Xml店舗 As String                         '1
        Public Xml年月 As String                         '2
        Public Xml日付 As String                         '3
        Public Xml大分類 As String                       '4
        Public Xml分類 As String                         '5
        Public Xml部門 As String                         '6
        Public Xml得意先 As String                       '7
        Public Xmlメーカー As String                     '8
        Public Xml商品 As String                         '9
        Public Xml仕入先 As String                        '11
        Public Xml担当者 As String                       '11
        Public Xmlクラス As String                       '12
        Public Xml委託 As String                         '13
        Public Xmlレポート As String                     '14
        Public Xmlレジ As String                         '15

        ''' <summary>
        ''' Check box groups, parsed by subチェックボックス定義変換処理 into gudtチェックボックス項目Data slots 1 and 2.
        ''' </summary>
        Public Xmlチェック1 As String                    '
        Public Xmlチェック2 As String                    '

        ''' <summary>
        ''' Radio groups, parsed by subラジオボックス定義変換処理 into gudtラジオボックス項目Data slots 1 to 3. In each
        ''' group only the first option whose flag field is 2 starts selected.
        ''' </summary>
        Public Xmlラジオ1 As String                      '
        Public Xmlラジオ2 As String                      '
        Public Xmlラジオ3 As String                      '

        ''' <summary>
        ''' Report header records. Field 0 is skipped, and fields 1 to 30 become header names 1 to
        ''' 30 of gudt帳票ヘッダー項目Data slots 1 to 4.
        ''' </summary>
        Public Xml帳票ヘッダーA As String
        Public Xml帳票ヘッダーB As String
        Public Xml帳票ヘッダーC As String
        Public Xml帳票ヘッダーD As String


        ''' <summary>
        ''' Default printer name. subXml_to_項目Data copies it to gstrPrinterNm, and Shown shows it in
        ''' header slot 11 only when it is not blank.
        ''' </summary>
        Public Xmlプリンター As String                   '
    End Structure

    Dim mintTag As Integer
    ''' <summary>
    ''' Command-line argument string, captured in Load before the definition is read, because
    ''' subXml_to_項目Data splits it by commas into gudtCommandData slots 1 to 5.
    ''' </summary>
    Private mstrCommand As String

    Private mintStepCo As Integer
    Private mintZan_S As Integer
    Private mintKYAKU As Integer
    Private mintHenpin As Integer
    Private mintTax As Integer
    Private mintSonota As Integer
    Private mintHarai As Integer
    Private mintZan_E As Integer

    '----------------------------
    '各種ｺﾝﾄﾛｰﾙﾌｧﾝｸｼｮﾝｷｰ設定
    '----------------------------
    Private Const C_F終了 As Integer = 1
    Private Const C_F中止 As Integer = 3
    Private Const C_F印刷 As Integer = 5            '未使用
    Private Const C_F即印刷 As Integer = 6          '未使用
    Private Const C_FＰＤＦ As Integer = 7
    Private Const C_FＣＳＶ As Integer = 8
    ''' <summary>
    ''' These numbers are the key codes that gFrmプリント範囲_Out receives and the Fkey indexes that Shown
    ''' sets. Shown labels entries 13 and 17 with 'F1 ' and 'F5 ' although their codes are 13 and
    ''' 17.
    ''' </summary>
    Private Const C_F実行 As Integer = 12
    Private Const C_F担当 As Integer = 13
    ''' <summary>
    ''' Key 17 opens the settings dialog FrmH0908YK_設定 in gFrmプリント範囲_Out.
    ''' </summary>
    Private Const C_F設定 As Integer = 17
    '----------------------------
    '出力順序 　(油障用)
    '----------------------------
    Private Const C_RBN1_1 As Integer = 31
    Private Const C_RBN1_2 As Integer = 32
    Private Const C_RBN1_3 As Integer = 33
    Private Const C_RBN1_4 As Integer = 34
    Private Const C_RBN1_5 As Integer = 35
    Private Const C_RBN1_6 As Integer = 36


    Private Const C_RBN2_1 As Integer = 41
    Private Const C_RBN2_2 As Integer = 42
    Private Const C_RBN2_3 As Integer = 43
    Private Const C_RBN2_4 As Integer = 44
    Private Const C_RBN2_5 As Integer = 45
    Private Const C_RBN2_6 As Integer = 46

    Private Const C_RBN3_1 As Integer = 51
    Private Const C_RBN3_2 As Integer = 52
    Private Const C_RBN3_3 As Integer = 53
    Private Const C_RBN3_4 As Integer = 54
    Private Const C_RBN3_5 As Integer = 55
    Private Const C_RBN3_6 As Integer = 56
    '----------------------------
    '画面入力項目ＴＩＮＤＥＸ
    '----------------------------
    Private Const C_店舗 As Integer = 1
    Private Const C_年月 As Integer = 2
    ''' <summary>
    ''' gFrmプリント範囲_TxtChg compares its event code both with this item index (3) and with the
    ''' From-field code C_レポートF (27) defined below.
    ''' </summary>
    Private Const C_日付 As Integer = 3
    Private Const C_大分 As Integer = 4
    Private Const C_分類 As Integer = 5
    Private Const C_部門 As Integer = 6
    Private Const C_仕入先 As Integer = 7
    Private Const C_メーカー As Integer = 8
    Private Const C_商品 As Integer = 9
    ''' <summary>
    ''' Slot 10 of gudt項目Data receives the customer record in subXml_to_項目Data; the customer From
    ''' and To boxes are read later as range codes.
    ''' </summary>
    Private Const C_得意先 As Integer = 10
    Private Const C_担当者 As Integer = 11
    Private Const C_担当者変更 As Integer = 91
    Private Const C_クラス As Integer = 12
    Private Const C_委託 As Integer = 13
    Private Const C_レポート As Integer = 14
    Private Const C_レジ As Integer = 15
    Private Const C_締日 As Integer = 16
    '----------------------------
    '対象分類コードFrom 02/06
    '----------------------------
    Private Const C_店舗F As Integer = 1
    ''' <summary>
    ''' For every item index n from 1 to 15 the From code is 2n-1 and the To code is 2n. For
    ''' example, C_レポート 14 gives C_レポートF 27 and C_レポートT 28, and C_店舗 1 gives 1 and 2.
    ''' </summary>
    Private Const C_年月F As Integer = 3
    Private Const C_日付F As Integer = 5
    Private Const C_大分F As Integer = 7
    Private Const C_分類F As Integer = 9
    Private Const C_部門F As Integer = 11
    Private Const C_仕入先F As Integer = 13
    Private Const C_メーカーF As Integer = 15
    Private Const C_商品F As Integer = 17
    Private Const C_得意先F As Integer = 19
    Private Const C_担当者F As Integer = 21
    Private Const C_クラスF As Integer = 23
    Private Const C_委託F As Integer = 25
    Private Const C_レポートF As Integer = 27
    Private Const C_レジF As Integer = 29
    '----------------------------
    '対象分類コードTo 02/06
    '----------------------------
    Private Const C_店舗T As Integer = 2
    Private Const C_年月T As Integer = 4
    Private Const C_日付T As Integer = 6
    Private Const C_大分T As Integer = 8
    Private Const C_分類T As Integer = 10
    Private Const C_部門T As Integer = 12
    Private Const C_仕入先T As Integer = 14
    Private Const C_メーカーT As Integer = 16
    Private Const C_商品T As Integer = 18
    Private Const C_得意先T As Integer = 20
    Private Const C_担当者T As Integer = 22
    Private Const C_クラスT As Integer = 24
    Private Const C_委託T As Integer = 26
    Private Const C_レポートT As Integer = 28
    Private Const C_レジT As Integer = 30

    '----------------------------
    '印字位置　チェックボックス
    '----------------------------
    Private Const C_チェック1 As Integer = 1
    Private Const C_チェック2 As Integer = 2

    '----------------------------
    '印字位置　ラジオボックス
    '----------------------------
    Private Const C_ラジオ1 As Integer = 1
    Private Const C_ラジオ2 As Integer = 2
    Private Const C_ラジオ3 As Integer = 3
    '-----------------------------------
    '帳票ヘッダー項目
    '-----------------------------------
    Private Const C_ヘッダー1 As Integer = 1
    Private Const C_ヘッダー2 As Integer = 2
    Private Const C_ヘッダー3 As Integer = 3
    Private Const C_ヘッダー4 As Integer = 4

    '==========================================
    '対象分類(合計or前年比)
    '==========================================
    Private Const C_基本 As Integer = 0
    Private Const C_バラ As Integer = 1

    '----------------------------
    '印字ヘッダー項目
    '----------------------------
    Private Const C_P部門売上 As Integer = 1
    Private Const C_P商品売上 As Integer = 1
    Private Const C_Pメーカー売上 As Integer = 1


    ''' <summary>
    ''' Runs once, before Shown. If the common layer cannot start or the database cannot be opened,
    ''' it shows a message and ends the process with End, so none of the later steps runs on a
    ''' half-built setup.
    ''' </summary>
    Private Sub mFrmH0908YK_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set first because the header built in Shown reads gstrVER, and both definition file
        ' paths are built on gstrAPL_PATH.
        gstrVER = "Ver " & ProductVersion
        gstrAPL_PATH = Application.StartupPath


        '----------------------------
        '共通クラス設定
        '----------------------------
        gobjCommDB.mstrPATH = gstrAPL_PATH
        ' pfc共通開始 must succeed before the connection is opened and before Xml初期設定 is read below.
        ' End terminates the process at once.
        If gobjCommDB.pfc共通開始() = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        ' If mcnnMate is already open, this screen borrows it, hands it to gobjCommDB and leaves
        ' mblnDBOpen False. Otherwise it opens a new connection through gobjCommDB and takes
        ' ownership, which FormClosed honours.
        If mcnnMate.State = ConnectionState.Closed Then         '１３

            If gobjCommDB.pfcDBOpen() = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If
        ' Every shared data object is pointed at the one connection chosen above, so all their
        ' queries run on it. A shared object added later that queries the database needs the same
        ' assignment here.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate        '
        gobjKMF.mcnnMate = gobjCommDB.mcnnMate          '科目Ｆ
        gobjSname.mcnnMate = gobjCommDB.mcnnMate        '消費税率Ｆ
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate        '科目Ｆ                1/30
        gobjURTZ.mcnnMate = gobjCommDB.mcnnMate         '売上累積Ｆ 02/04
        gobjTANFURI.mcnnMate = gobjCommDB.mcnnMate       '
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate        '
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrm買掛売掛明細.gcnnMate = gobjCommDB.mcnnMate
        gFrmプリント範囲.mcnnMate = gobjCommDB.mcnnMate 'プリント範囲

        gobjURTZ配列.mcnnMate = gobjCommDB.mcnnMate          '
        gobjKMF配列.mcnnMate = gobjCommDB.mcnnMate          '

        ' These objects also get the common layer object. gFrmMs_Get and gFrm買掛売掛明細 receive only
        ' the connection above, not gobjCommDB.
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjKMF.mobjcommDB = gobjCommDB                     '科目Ｆ
        gobjSystm.mobjcommDB = gobjCommDB                   '
        gobjSname.mobjcommDB = gobjCommDB                   '
        gobjTanto.mobjcommDB = gobjCommDB                   '
        gobjURTZ.mobjcommDB = gobjCommDB                    '
        gobjTANFURI.mobjcommDB = gobjCommDB                  '
        gFrmプリント範囲.gobjCommDB = gobjCommDB             'プリント範囲

        gobjURTZ配列.mobjcommDB = gobjCommDB                 '
        gobjKMF配列.mobjcommDB = gobjCommDB                 '

        '----------------------------
        '開始処理日付取得
        '----------------------------
        gobjCommDB.pfcGetSysdate()
        ' pfcGetSysdate, called just before, fills mintSYSDATE and mintSYSDATE_Time, so it must
        ' run before these two reads.
        gintSTART_Date = gobjCommDB.mintSYSDATE             '開始日
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time        '開始時間

        '----------------------------
        'INIファイル初期設定
        '----------------------------
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社                   '会社コード
        ' The values below copy the common settings into globals for this session. FormClosed
        ' later copies the staff code, staff level and last CSV write path back into Xml初期設定
        ' before psb共通終了.
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗                   '店舗コード
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称                   '管理者名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末                   '端末番号
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称           '端末番号名称
        '20170705　ｿｰｽ改善
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者               '担当者コード
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動           '複数起動チェック
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル           'オラクルデータベース名称
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last

        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH

        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH           'ログファイルパス
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG                     'ログファイルパス

        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level           '端末Level        '未使用
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level           '担当者Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode          'メンテモード

        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック         '実行前チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord   'スーパーパスワード
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo               'Xmlプリントナンバー
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索                   '検索モード
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日

        '********** 定数定義 **********
        gintini店舗_Back = gintIni店舗

        ' gintSyoiTenpo starts at 0 and takes mdecVALUE1 of the entry keyed by company, 999 and
        ' 251 only when fncその他名_get succeeds. The value 3 is the one that makes execute save the
        ' entered store code and makes FormClosed restore the load-time store.
        gintSyoiTenpo = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 251                '買掛利用区分のみチェック

            If .fncその他名_get() = True Then
                gintSyoiTenpo = .mudtSNAME(0).mdecVALUE1
            End If
        End With
        ' Command() returns the argument string of the process. It must be stored before
        ' subXml_画面定義_Read, because the definition parsing splits this string as its last step.
        mstrCommand = Command()

        ' Fills gudt項目Data, the check box and radio tables, gudt帳票ヘッダー項目Data and gudtCommandData.
        ' Shown later hands all of them to the print-range form.
        subXml_画面定義_Read()

        ' The company code is set on mudtSYSTM(0) after subシステム_Clear_All and before fncシステム_get.
        ' The fiscal start and closing values are then taken from that same slot.
        gobjSystm.subシステム_Clear_All()                            '担当設定  02/25
        gobjSystm.mudtSYSTM(0).mintKAISYA = gintIni会社
        gobjSystm.fncシステム_get()
        gint期首 = gobjSystm.mudtSYSTM(0).mintHAJIME                 '経理期首
        gint締日 = gobjSystm.mudtSYSTM(0).mintSIME                   '経理締日

        '------------------------
        '月次決算テーブル
        '------------------------
        subMain_DataTable_Set()
        ' These builders, and subMain_DataTable_Set just before them, add columns and keys to
        ' empty tables. They run once per load, because adding a column name that already exists
        ' would throw; the inquiry later clears only rows.
        subTantoS_DataTable_Set()
        subKyakuS_DataTable_Set()

    End Sub

    ''' <summary>
    ''' If the store was overwritable it restores and saves the store setting, then copies session
    ''' values back into Xml初期設定, ends the common layer, closes the connection only when this form
    ''' opened it, and releases the shared objects.
    ''' </summary>
    Private Sub mFrmH0908YK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '----------------------
        '店舗初期設定を元に戻す
        '----------------------
        If gintSyoiTenpo = 3 Then
            ' Only when gintSyoiTenpo is 3 can execute have overwritten the saved store. The value
            ' kept in gintini店舗_Back at load is written back here and saved.
            gobjCommDB.Xml初期設定.Xml店舗 = Format(gintini店舗_Back, "0")      '店舗コード
            gobjCommDB.subXML初期設定_WRITE()
        End If

        ' Formatted to five digits, so staff code 42 is stored as 00042.
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")    '担当Level
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        '----------------------------
        '終了処理
        '----------------------------
        gobjCommDB.psb共通終了()                                '共通終了処理

        '----------------------------
        'DB CLOSE
        '----------------------------
        If mblnDBOpen Then
            gobjCommDB.mcnnMate.Close()
        End If
        ' gobjCommDB is released only after psb共通終了 and the connection close above have used it.
        gobjCommDB = Nothing
        gobjTenpo = Nothing
        gobjKMF = Nothing                           '科目Ｆ
        gobjSystm = Nothing                           '
        gobjSname = Nothing                         '消費税率Ｆ
        gobjTanto = Nothing                         '科目Ｆ                1/30
        gobjTANFURI = Nothing
        gFrmMs_Get = Nothing
        gFrm買掛売掛明細 = Nothing
        gFrmプリント範囲 = Nothing                  'プリント範囲
        gobjURTZ配列 = Nothing                       '
        gobjKMF配列 = Nothing                       '

    End Sub

    ''' <summary>
    ''' Hooks the print-range form, copies the definition tables into it, sets its header and
    ''' function keys, and then shows it modally. This form closes itself as soon as that dialog
    ''' returns.
    ''' </summary>
    Private Sub mFrmH0908YK_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Dim wkI As Integer

        ' Raised before any print-range property is touched, so that change events fired while its
        ' controls are being set up are ignored by the handlers. It is lowered just before
        ' ShowDialog.
        mblnFrmChg_Cancel = True

        With gFrmプリント範囲
            '----------------------------
            '画面「X」クリックイベント登録
            '----------------------------
            AddHandler .Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out                                      'ファンクション 1:終了　1:印刷をクリック
            AddHandler .Frmプリント範囲_TxtIn, AddressOf gFrmプリント範囲_TxtIn                                  'テキスト　Foucus In
            AddHandler .Frmプリント範囲_Txtchg, AddressOf gFrmプリント範囲_TxtChg                                'テキストボックスデータ変更時イベント
            AddHandler .Frmプリント範囲_Rbn1Chg, AddressOf gFrmプリント範囲_Rbn1Chg
            AddHandler .Frmプリント範囲_Rbn2Chg, AddressOf gFrmプリント範囲_Rbn2Chg
            AddHandler .Frmプリント範囲_Rbn3Chg, AddressOf gFrmプリント範囲_Rbn3Chg
            AddHandler .Frmプリント範囲_Chk1Chg, AddressOf gFrmプリント範囲_Chk1Chg
            AddHandler .Frmプリント範囲_Chk2chg, AddressOf gFrmプリント範囲_Chk2Chg
            AddHandler .Frmプリント範囲_ShownGo, AddressOf gFrmプリント範囲_ShownGo

            '----------------------------------
            '画面定義体を渡す。
            '----------------------------------
            .mstr画面定義_File = mstr画面定義_File
            ' After the assignment the print-range form holds the same array object as
            ' gudtCommandData, not a copy. Values written from either side are therefore seen by
            ' both, which the radio and item arrays below rely on too.
            ReDim .gudtCommandData(UBound(gudtCommandData) + 1)        'プリント範囲でのコマンドデータの数を設定
            .gudtCommandData = gudtCommandData
            ReDim .gudtチェックボックス項目Data(UBound(gudtチェックボックス項目Data) + 1)
            .gudtチェックボックス項目Data = gudtチェックボックス項目Data
            ReDim .gudtラジオボックス項目Data(UBound(gudtラジオボックス項目Data) + 1)
            .gudtラジオボックス項目Data = gudtラジオボックス項目Data
            ' subCommand_処理 edits radio group 2 through the print-range form's array, so it must
            ' run after that array has been assigned above.
            subCommand_処理()
            ReDim .gudt項目Data(UBound(gudt項目Data) + 1)
            .gudt項目Data = gudt項目Data

            '----------------------------
            '画面ヘッダー設定処理
            '----------------------------
            gHeaderTitle = RTrim(gudt項目Data(0).mstrMemo1)              'タイトル取得
            ' gHeaderTitle comes from Memo1 of item 0, the title record of the definition.
            ' subPDFFile_Out also uses it for the PDF dialog title and the file name.
            .CntHP.mcntHP_Init()
            .CntHP.mcntHP_NAME(0) = gHeaderTitle
            .CntHP.mcntHP_NAME(1) = gstrPGMID
            .CntHP.mcntHP_NAME(2) = gstrVER
            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            ' The format ####0 prints the number without leading zeros, so store 7 shows as 7.
            ' Slot 8 is first shown this way and is later overwritten with five digits before
            ' ShowDialog.
            .CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")     '店舗初期設定
            .CntHP.mcntHP_NAME(5) = "端末番号:"
            .CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")     '端末名称設定
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")     '担当者設定

            ' A blank or all-space printer name leaves slot 11 as mcntHP_Init left it.
            If Len(Trim(mXml画面定義.Xmlプリンター)) > 0 Then
                .CntHP.mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If

            .CntHP.mcntHP_Disp()

            '----------------------------
            'ボタン制御文字
            '----------------------------
            .CntFP.mcntFP_Init()

            ' The entries below only define the buttons. The loop that follows copies their
            ' enabled flags into Fkey, and several are then overridden.
            .CntFP.mcntFPintF_FUNC(0) = True
            .CntFP.mcntFPintF_FUNC(1) = True

            .CntFP.mcntFPstrL_NAME(1) = "F1"
            .CntFP.mcntFPstrB_NAME(1) = "終了"
            .CntFP.mcntFPcolBColor(1) = Color.LightCoral
            .CntFP.mcntFPcolFColor(1) = Color.Black

            .CntFP.mcntFPintF_FUNC(3) = False            '中止
            .CntFP.mcntFPstrL_NAME(3) = "F3"
            .CntFP.mcntFPstrB_NAME(3) = "中止"
            .CntFP.mcntFPcolBColor(3) = Color.LightPink
            .CntFP.mcntFPcolFColor(3) = Color.Red

            .CntFP.mcntFPintF_FUNC(5) = False           '表示　未使用
            .CntFP.mcntFPstrL_NAME(5) = "F5"
            .CntFP.mcntFPstrB_NAME(5) = "表示"
            .CntFP.mcntFPcolBColor(5) = gcolB表示
            .CntFP.mcntFPcolFColor(5) = gcolF表示


            .CntFP.mcntFPintF_FUNC(6) = False            '☆即印刷　未使用
            .CntFP.mcntFPstrL_NAME(6) = "F6"
            .CntFP.mcntFPstrB_NAME(6) = "即印字"
            .CntFP.mcntFPcolBColor(6) = gcolB即印字
            .CntFP.mcntFPcolFColor(6) = gcolF即印字

            .CntFP.mcntFPintF_FUNC(7) = False            '☆PDF
            .CntFP.mcntFPstrL_NAME(7) = "F7"
            .CntFP.mcntFPstrB_NAME(7) = "ＰＤＦ"
            .CntFP.mcntFPcolBColor(7) = gcolBＰＤＦ
            .CntFP.mcntFPcolFColor(7) = gcolFＰＤＦ

            .CntFP.mcntFPintF_FUNC(8) = False            '☆CSV
            .CntFP.mcntFPstrL_NAME(8) = "F8"
            .CntFP.mcntFPstrB_NAME(8) = "ＣＳＶ"
            .CntFP.mcntFPcolBColor(8) = gcolBＣＳＶ
            .CntFP.mcntFPcolFColor(8) = gcolFＣＳＶ

            .CntFP.mcntFPintF_FUNC(12) = True            '☆F12 実行
            .CntFP.mcntFPstrL_NAME(12) = "F12"
            .CntFP.mcntFPstrB_NAME(12) = "抽出"
            .CntFP.mcntFPcolBColor(12) = Color.White
            .CntFP.mcntFPcolFColor(12) = Color.Black

            .CntFP.mcntFPintF_FUNC(13) = False           '担当者変更
            .CntFP.mcntFPstrL_NAME(13) = "F1 "
            .CntFP.mcntFPstrB_NAME(13) = "担当者"
            .CntFP.mcntFPcolBColor(13) = Color.LightGray
            .CntFP.mcntFPcolFColor(13) = Color.Black

            .CntFP.mcntFPintF_FUNC(17) = False           '設定 未使用
            .CntFP.mcntFPstrL_NAME(17) = "F5 "
            .CntFP.mcntFPstrB_NAME(17) = "設定"
            .CntFP.mcntFPcolBColor(17) = Color.LightGray
            .CntFP.mcntFPcolFColor(17) = Color.Black

            ' Copies flags 1 to 24 into Fkey, so a key not set above keeps the value it had after
            ' mcntFP_Init.
            For wkI = 1 To 24
                .Fkey(wkI) = .CntFP.mcntFPintF_FUNC(wkI)
            Next

            .CntFP.cntsubFP_Disp(1)

            .mblnChk_Cancel = False
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
            .CntHP.mcntHP_Disp()      '表示
            ' These override the copied flags. Stop, Execute, Staff and Settings become enabled
            ' although their button entries were set False above, while print, immediate print,
            ' PDF and CSV stay disabled.
            .Fkey(C_F終了) = True
            .Fkey(C_F中止) = True
            .Fkey(C_F印刷) = False
            .Fkey(C_F即印刷) = False
            .Fkey(C_FＰＤＦ) = False
            .Fkey(C_FＣＳＶ) = False
            .Fkey(C_F実行) = True
            .Fkey(C_F担当) = True
            .Fkey(C_F設定) = True

            .subFkey_Function()                 '処理、中止Dispをする。

            mblnFrmChg_Cancel = False

            ' ShowDialog blocks here while all the work happens in the event handlers below.
            ' Me.Close then runs however the dialog ended.
            .ShowDialog()

            Me.Close()
        End With
    End Sub

    ''' <summary>
    ''' When radio group 2 is in use (mintFlag 1), this preselects one of its options from the first
    ''' command-line argument. Values 1 to 5 pick options 1 to 5, and an empty, non-numeric, zero or
    ''' any other value picks option 6. For example, an argument string '3,x' sets mblnchkNm3_Chk,
    ''' 'abc' sets mblnchkNm6_Chk, and '2.5' is numeric and CInt rounds it to 2.
    ''' </summary>
    Private Sub subCommand_処理()
        With gFrmプリント範囲.gudtラジオボックス項目Data(2)
            If .mintFlag = 1 Then                'パラメータ
                ' In VB a string compared with Nothing by = is also equal when it is empty, so an
                ' empty first argument takes this branch.
                If gudtCommandData(1).mstrConnand = Nothing Then
                    .mblnchkNm6_Chk = True
                Else
                    If IsNumeric(gudtCommandData(1).mstrConnand) = False Then
                        .mblnchkNm6_Chk = True
                    ElseIf CInt(gudtCommandData(1).mstrConnand) = 0 Then
                        .mblnchkNm6_Chk = True
                    Else
                        Select Case CInt(gudtCommandData(1).mstrConnand)
                            Case 1
                                .mblnchkNm1_Chk = True
                            Case 2
                                .mblnchkNm2_Chk = True
                            Case 3
                                .mblnchkNm3_Chk = True
                            Case 4
                                .mblnchkNm4_Chk = True
                            Case 5
                                .mblnchkNm5_Chk = True
                            Case 6
                                .mblnchkNm6_Chk = True
                            Case Else
                                .mblnchkNm6_Chk = True
                        End Select
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Forces the store item's flag to 1 only for the name lookup, then restores the flag it had
    ''' before. The print-range form keeps its setting after the call.
    ''' </summary>
    Public Function FncTenpo_Nm_Get(ByVal intCd As Integer) As String
        Dim wstrNM As String
        Dim wintFlag As Integer
        wstrNM = ""

        With gFrmプリント範囲              '       'プリント範囲

            '店舗強制表示型
            '-----------------
            wintFlag = .gudt項目Data(1).mintFlag
            .gudt項目Data(1).mintFlag = 1
            wstrNM = .fncTenpo_Nm_Get(intCd)
            .gudt項目Data(1).mintFlag = wintFlag

        End With


        Return wstrNM

    End Function

    ''' <summary>
    ''' Looks for the screen definition in the shared system folder first and falls back to the
    ''' application folder. A missing file gets a default written in its place. A file that can't be
    ''' read shows a message and ends the program, as a failed start does.
    ''' </summary>
    Private Sub subXml_画面定義_Read()
        '------------------------------------------------------------------
        'Xml 画面定義　ＦＩＬＥ名称設定
        'INDEXＦ、前処理Ｆ、Xml画面定義Ｆ
        '------------------------------------------------------------------

        With gobjCommDB
            ' With any gintSYS_TYPE other than 1, the shared system folder is never looked at.
            If .gintSYS_TYPE = 1 Then
                'マルチシステムだよ！！
                mstrXml画面定義_File = .mstrSYSTEM_DIR & mstr画面定義_File        '共通場所から取得

                If System.IO.File.Exists(mstrXml画面定義_File) = False Then      'ファイルが無い！！
                    ' If neither location has the file, this application-folder path is where
                    ' subXML_NoFile writes the default. A new default therefore lands under the
                    ' application folder even in the shared-folder setup.
                    mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File        'iniフォルダから取得
                End If
            Else
                mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File            'iniフォルダから取得
            End If
        End With

        Dim sr As System.IO.StreamReader
        If System.IO.File.Exists(mstrXml画面定義_File) Then          'ファイルは存在する。
            sr = New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)

            Try
                ' A field absent from the file comes back as Nothing. VB's Split then returns a
                ' single empty field, and the parser fails on its second field, which lands in the
                ' Catch below.
                mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
                ' Closed before parsing, so an exception in subXml_to_項目Data reaches the Catch
                ' with sr already closed. Calling Close again there does nothing further.
                sr.Close()

                '-------------------------------
                '項目定義Table作成
                '-------------------------------
                subXml_to_項目Data()

            Catch ex As Exception

                With gobjCommDB
                    ' The message text comes from the common message table. If it cannot be
                    ' fetched, no message is shown, but the program still ends.
                    If .FncGET_MSG(90, 90) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With

                sr.Close()
                End
            End Try
        Else                 'ファイルは存在しない。
            '-------------------------------
            '項目定義のファイルを作成する
            '-------------------------------
            subXML_NoFile()

            '-------------------------------
            '項目定義Table作成
            '-------------------------------
            subXml_to_項目Data()
        End If

    End Sub
    ''' <summary>
    ''' Builds the default definition in mXml画面定義 and serializes it to mstrXml画面定義_File; it is
    ''' called only when that file is absent. The caller then parses these same in-memory strings,
    ''' so the first run sees the same definition a later run reads from the file.
    ''' </summary>
    Private Sub subXML_NoFile()
        '-----------------------------------------------
        '画面定義をするためのＸｍｌファイルが無い時に
        '初期値ＭＡＸの定義でファイルを作成する
        '-----------------------------------------------
        Dim sw As System.IO.StreamWriter

        'Dummy項目　前画面でのパラメータを取得する為にある項目
        '項目名称,Use/Note/NotUse,入力タイプ(0~9) ,0:制御Key無 9:制御Key有,Ｘ座標,Ｙ座標,移動順,TabStop,Home,Order,Note,NoteContents,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,
        mXml画面定義.Xml名称 = _
        "Dummy,Name              ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"

        ' The title record is parsed into item 0. Its Memo1 field, index 17, becomes the screen
        ' title that Shown puts in the header.
        mXml画面定義.Xmlタイトル = _
        "Use   ,             ,0001,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,担当者・顧客別　売掛問合せ                             ,                  ,"

        '項目名称,Use/Note/NotUse,入力タイプ(0~9) ,0:制御Key無 9:制御Key有,Ｘ座標,Ｙ座標,移動順,TabStop,Home,Order,Note,NoteContents,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,
        mXml画面定義.Xml店舗 = _
        "Use   　　,店舗コード*: ,0000,001,0220,0124,0000,0000,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　0-99999                          ,                  ,"

        ' Item fields by index: 0 use marker, 1 label, 2 Flag, 3 Key, 4 and 5 X and Y, 6 move
        ' order, 7 TabStop, 8 Home, 9 Order, 10 Note, 11 note text, 12 ToTxtFlag, 13 and 14
        ' InitFrom and InitTo, 15 max bytes, 16 CopyFlag, and 17 and 18 memos. Numeric fields must
        ' stay numeric, because sub各項目定義変換処理 assigns them to number members.
        mXml画面定義.Xml年月 = _
        "Use       ,基準年月*:   ,0001,002,0220,0160,0002,0001,0900,00000,0002,年月                  ,000000000,0000000000000,0000000999999,0000000008,00000000,年月を設定してください。                                   ,                  ,"

        mXml画面定義.Xml日付 = _
        "Use       ,締め日付*:   ,0001,003,0220,0185,0004,0001,0900,00000,0002,日付                  ,000000001,0000000000099,0000099999999,0000000008,00000001,日付を設定してください。                                   ,                  ,"

        mXml画面定義.Xml大分類 = _
        "Notuse  ,大分類*:     ,0000,004,0220,0232,0000,0000,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                   ,                  ,"

        mXml画面定義.Xml分類 = _
        "Notuse    ,分類*:       ,0000,005,0220,0232,0000,0000,0006,00000,0000,分類                  ,000000001,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                     ,                  ,"

        mXml画面定義.Xml部門 = _
        "Notuse    ,部門*:       ,0000,006,0220,0282,0000,0000,0005,00001,0000,部門                  ,000000000,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                     ,                  ,"

        mXml画面定義.Xmlメーカー = _
        "Notuse,メーカー*:   ,0000,008,0220,0382,0000,0001,0009,00001,0000,メーカー              ,000000000,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９       ,                  ,"

        mXml画面定義.Xml商品 = _
        "Notuse    ,商品*:       ,0000,009,0220,0332,0000,0001,0101,00001,0000,商品　　              ,000000000,0000000000000,9999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９           ,                  ,"

        ' The customer bounds 1 and 9999999999999 are the exact pair that
        ' SubTanfuri_Tanto_Kyaku_Set treats as all customers. The limit of 13 bytes fits the
        ' 13-digit upper bound.
        mXml画面定義.Xml得意先 = _
        "Use     ,顧客*: 　    ,0001,010,0220,0310,0005,0001,0022,00001,0000,得意先　              ,000000001,0000000000001,9999999999999,0000000013,00000001,得意先を設定してください。　0-999999999999                 ,                  ,"

        ' The staff record uses the same 1 to 9999999999999 bounds, which
        ' SubTanfuri_Tanto_Kyaku_Set treats as all staff.
        mXml画面定義.Xml担当者 = _
        "Notuse  ,担当者*:   　,0001,011,0220,0110,0001,0001,0014,00001,0000,担当者　　            ,000000001,0000000000001,9999999999999,0000000013,00000001,担当者を設定してください。　0-999999999999                 ,                  ,"

        mXml画面定義.Xmlクラス = _
        "Notuse  ,クラス*:   　,0000,012,0220,0432,0000,0001,0023,00001,0000,クラス　　            ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                   ,                  ,"

        mXml画面定義.Xml委託 = _
        "Notuse    ,委託   :     ,0000,013,0220,0554,0000,0001,0999,00001,0000,委託　　　            ,000000001,0000000000000,0000000000009,0000000001,00000001,委託を設定してください。　０－９  　　               　　　,                  ,"

        ' The closing-day record. ShownGo fills its From box with 99 and disables it, and TxtChg
        ' applies its own 1 to 28 or 99 rule to that box.
        mXml画面定義.Xmlレポート = _
        "Use　 ,対象締日 :   ,0001,015,0220,0210,0003,0001,0999,00001,0000,00-基準日付 ??-締日基準 ,000000000,0000000000099,0000000009999,0000000002,00000001,締日を設定してください。　１～２８＝締日　９９＝月末,                  ,"

        mXml画面定義.Xmlレジ = _
        "NotUse    ,レジ番号 :   ,0000,015,0220,0480,0000,0001,0999,00001,0000,レジ番号　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レジ番号を設定してください。　０－９９９９  　　      　　 ,                  ,"

        ' Check box record: index 1 is the group flag, 2 the caption, 3 to 6 position and size,
        ' then six blocks of flag, X, Y and caption from index 7. With the group flag 0, as in
        ' this default, SubRBox_CBox_Set leaves every gblnChk1 flag False.
        mXml画面定義.Xmlチェック1 = _
        "Use     ,0,得意先指定　  ,220,300,590,062,1,152,024,指定する  ,0,388,024,店舗合計  ,0,588,024,NotUse    ,0,788,024,NotUse    ,0,588,024,NotUse    ,0,588,024,box6    ,,,"

        mXml画面定義.Xmlチェック2 = _
        "NotUse  ,0,明細プリント  ,220,500,590,062,1,152,024,明細行プリントする,0,388,024,店舗合計  ,0,588,024,NotUse    ,0,788,024,NotUse    ,0,588,024,NotUse    ,0,588,024,box6    ,,,"

        ' Group flag 1 makes SubRBox_CBox_Set read this group. Option 1 has flag 2 and option 2
        ' has flag 1, so the parser preselects option 1, which SubRBox_CBox_Set reads as mode 1.
        mXml画面定義.Xmlラジオ1 = _
        "　使用禁止,1,出力順　  　  ,220,450,590,062,2,152,024,担当者・顧客,1,388,024,顧客・担当者,0,040,120,メーカー別,0,040,150,クラス別  ,0,588,024,NotUse    ,0,588,024,NotUse  ,,,"

        ' With this default group flag 0, subCommand_処理 skips the command-line preset, and
        ' SubRBox_CBox_Set leaves gintRbn2_type at 0.
        mXml画面定義.Xmlラジオ2 = _
        "　使用禁止,0,対象カレンダー,020,114,190,220,1,040,040,部　門    ,1,040,080,商　品    ,1,040,120,メーカー  ,0,040,160,４半期    ,0,040,200,年　次    ,1,040,240,期間指定,,,"

        ' Group flag 0 here too, so gintRbn3_type stays 0 with this default.
        mXml画面定義.Xmlラジオ3 = _
        "　使用禁止,0,月範囲は      ,220,480,590,062,1,152,024,カレンダー,1,338,024,締日単位  ,0,040,110,NotUse    ,0,040,150,NotUse    ,0,040,190,NotUse    ,0,060,240,NotUse  ,,,"

        ' Field 0 'Dummy' is skipped. Fields 1 to 7 name the customer report columns, and the
        ' remaining fields are empty names.
        mXml画面定義.Xml帳票ヘッダーA = _
        "Dummy,顧客,顧客名称,前残,入金金額,売掛金額,（内消費税）,残高,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        mXml画面定義.Xml帳票ヘッダーB = _
        "Dummy,担当者,担当者名称,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        mXml画面定義.Xml帳票ヘッダーC = _
        "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        mXml画面定義.Xml帳票ヘッダーD = _
        "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        ' An empty printer name leaves header slot 11 unset in Shown.
        mXml画面定義.Xmlプリンター = ""


        ' Opened in overwrite mode, with the same Shift_JIS encoding that the reader uses.
        sw = New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        serializer.Serialize(sw, mXml画面定義)
        sw.Close()

    End Sub
    ''' <summary>
    ''' Splits each definition record on commas and hands the fields to the parser for its slot,
    ''' then splits the command-line string last. Because a plain Split is used, a comma inside a
    ''' label or message shifts every later field of that record.
    ''' </summary>
    Private Sub subXml_to_項目Data()
        '--------------------------------------------------------------------------
        'Xml 例　USE(使用区分),項目名称,Flag,Key,PosX,PosY,Index,TabStop,Home(項目機能）,Ｏder,
        '        NoteFlag(0:Controp,1:注意事項),NoteContents,ToTxtFlag,InitFrom,InitTo,
        '        NnsMaxByte(入力制限Byte),CopyFlag(KeyF4使用）
        '--------------------------------------------------------------------------
        Dim strData() As String

        'Dummy項目取得　前画面の項目を引き継ぐため必要
        gudt項目Data(0).mintHome = 14

        strData = Split(mXml画面定義.Xmlタイトル, ",")           'タイトル
        sub各項目定義変換処理(strData, 0)

        strData = Split(mXml画面定義.Xml店舗, ",")               '店舗　　
        sub各項目定義変換処理(strData, C_店舗)

        strData = Split(mXml画面定義.Xml年月, ",")               '年月　　
        sub各項目定義変換処理(strData, C_年月)

        strData = Split(mXml画面定義.Xml日付, ",")               '日付　　
        sub各項目定義変換処理(strData, C_日付)

        strData = Split(mXml画面定義.Xml大分類, ",")             '大分類　
        sub各項目定義変換処理(strData, C_大分)

        strData = Split(mXml画面定義.Xml分類, ",")               '分類　　
        sub各項目定義変換処理(strData, C_分類)

        strData = Split(mXml画面定義.Xml部門, ",")               '部門　　
        sub各項目定義変換処理(strData, C_部門)

        strData = Split(mXml画面定義.Xml得意先, ",")              '得意先　　
        sub各項目定義変換処理(strData, C_得意先)

        strData = Split(mXml画面定義.Xmlメーカー, ",")          'メーカー
        sub各項目定義変換処理(strData, C_メーカー)

        strData = Split(mXml画面定義.Xml商品, ",")              '商品
        sub各項目定義変換処理(strData, C_商品)

        strData = Split(mXml画面定義.Xml得意先, ",")              '得意先　　COPY
        sub各項目定義変換処理(strData, C_得意先)

        strData = Split(mXml画面定義.Xml担当者, ",")            '担当者
        sub各項目定義変換処理(strData, C_担当者)

        strData = Split(mXml画面定義.Xmlクラス, ",")            'クラス
        sub各項目定義変換処理(strData, C_クラス)

        strData = Split(mXml画面定義.Xml委託, ",")              '委託
        sub各項目定義変換処理(strData, C_委託)

        strData = Split(mXml画面定義.Xmlレポート, ",")          'レポート
        sub各項目定義変換処理(strData, C_レポート)

        strData = Split(mXml画面定義.Xmlレジ, ",")              'レジ
        sub各項目定義変換処理(strData, C_レジ)

        strData = Split(mXml画面定義.Xmlチェック1, ",")         'チェック1
        subチェックボックス定義変換処理(strData, C_チェック1)

        strData = Split(mXml画面定義.Xmlチェック2, ",")         'チェック2
        subチェックボックス定義変換処理(strData, C_チェック2)

        strData = Split(mXml画面定義.Xmlラジオ1, ",")              'ラジオ1
        subラジオボックス定義変換処理(strData, C_ラジオ1)

        strData = Split(mXml画面定義.Xmlラジオ2, ",")               'ラジオ2
        subラジオボックス定義変換処理(strData, C_ラジオ2)

        strData = Split(mXml画面定義.Xmlラジオ3, ",")               'ラジオ3
        subラジオボックス定義変換処理(strData, C_ラジオ3)

        strData = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー1)

        strData = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー2)

        strData = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー3)

        strData = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー4)

        ' The raw value is copied; Shown shows it only when it is not blank.
        gstrPrinterNm = mXml画面定義.Xmlプリンター                 'デフォルトプリンター名称

        ' Split of an empty command line returns one empty string, so slot 1 becomes empty and
        ' slots 2 to 5 keep their earlier values.
        strData = Split(mstrCommand, ",")
        subＣｏｍｍａｎｄ項目定義変換処理(strData)

    End Sub
    ''' <summary>
    ''' Copies at most the first five comma-separated arguments into gudtCommandData slots 1 to 5.
    ''' Extra arguments are ignored, and a missing one leaves its slot untouched. For example, 'a,b'
    ''' sets slot 1 to 'a' and slot 2 to 'b'.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)
        Dim i As Integer
        For i = 0 To strData.GetUpperBound(0)
            Select Case i
                Case 0
                    gudtCommandData(1).mstrConnand = strData(0)            'コマンド実行指定

                Case 1
                    gudtCommandData(2).mstrConnand = strData(1)            'コマンド実行指定
                Case 2
                    gudtCommandData(3).mstrConnand = strData(2)            'コマンド実行指定
                Case 3
                    gudtCommandData(4).mstrConnand = strData(3)            'コマンド実行指定
                Case 4
                    gudtCommandData(5).mstrConnand = strData(4)            'コマンド実行指定
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Fills one report header slot from a comma-split line. A line with fewer than 31 fields raises
    ''' an exception.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        '----------------------------------
        '帳票ヘッダー項目を定義する
        '----------------------------------
        With gudt帳票ヘッダー項目Data(intI)

            ' Index 0 holds the 'Dummy' marker and is never read.
            .mstrHeaderNm1 = strData(1) 'ヘッダー名称1
            .mstrHeaderNm2 = strData(2) 'ヘッダー名称2
            .mstrHeaderNm3 = strData(3) 'ヘッダー名称3
            .mstrHeaderNm4 = strData(4) 'ヘッダー名称4
            .mstrHeaderNm5 = strData(5) 'ヘッダー名称5
            .mstrHeaderNm6 = strData(6) 'ヘッダー名称6
            .mstrHeaderNm7 = strData(7) 'ヘッダー名称7
            .mstrHeaderNm8 = strData(8) 'ヘッダー名称8
            .mstrHeaderNm9 = strData(9) 'ヘッダー名称9
            .mstrHeaderNm10 = strData(10) 'ヘッダー名称10
            .mstrHeaderNm11 = strData(11) 'ヘッダー名称11
            .mstrHeaderNm12 = strData(12) 'ヘッダー名称12
            .mstrHeaderNm13 = strData(13) 'ヘッダー名称13
            .mstrHeaderNm14 = strData(14) 'ヘッダー名称14
            .mstrHeaderNm15 = strData(15) 'ヘッダー名称15
            .mstrHeaderNm16 = strData(16) 'ヘッダー名称16
            .mstrHeaderNm17 = strData(17) 'ヘッダー名称17
            .mstrHeaderNm18 = strData(18) 'ヘッダー名称18
            .mstrHeaderNm19 = strData(19) 'ヘッダー名称19
            .mstrHeaderNm20 = strData(20) 'ヘッダー名称20
            .mstrHeaderNm21 = strData(21) 'ヘッダー名称21
            .mstrHeaderNm22 = strData(22) 'ヘッダー名称22
            .mstrHeaderNm23 = strData(23) 'ヘッダー名称23
            .mstrHeaderNm24 = strData(24) 'ヘッダー名称24
            .mstrHeaderNm25 = strData(25) 'ヘッダー名称25
            .mstrHeaderNm26 = strData(26) 'ヘッダー名称26
            .mstrHeaderNm27 = strData(27) 'ヘッダー名称27
            .mstrHeaderNm28 = strData(28) 'ヘッダー名称28
            .mstrHeaderNm29 = strData(29) 'ヘッダー名称29
            .mstrHeaderNm30 = strData(30) 'ヘッダー名称30

        End With

    End Sub
    ''' <summary>
    ''' Fills one check box group from a comma-split line laid out as flag, name, position, size,
    ''' then six blocks of flag, X, Y and name. Each box whose flag field is 2 starts checked,
    ''' independently of the others.
    ''' </summary>
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        'Xml 例　フラグ,ラジオボックス名称,新規変更フラグ,ボックス座標Ｘ,y,ボックス　長さWidth,Height,Flag1,Flag1_X,Flag1_Y 
        '        チェック１名称、　　　　Flag2,Flag2_X,Flag2_Y,チェック2名称,Flag3,Flag3_X,Flag3_Y，チェック3名称
        '        Flag4,Flag4_X,Flag4_Y,チェック4名称,Flag5,Flag5_X,Flag5_Y，チェック5名称
        '        Flag6,Flag6_X,Flag6_Y,チェック6名称

        With gudtチェックボックス項目Data(intI)

            ' Number members are assigned from strings by implicit conversion, so a blank or
            ' non-numeric field throws. When the file was read, that lands in the Catch of
            ' subXml_画面定義_Read and ends the program.
            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)

            ' The per-box Flag fields go into Boolean members, so '0' becomes False and '1' or '2'
            ' become True. The checks below then treat only 2 as initially checked.
            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10)

            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14)

            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18)

            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22)

            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26)

            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30)

            If CInt(strData(7)) = 2 Then
                .mblnchkNm1_Chk = True
            End If
            If CInt(strData(11)) = 2 Then
                .mblnchkNm2_Chk = True
            End If
            If CInt(strData(15)) = 2 Then
                .mblnchkNm3_Chk = True
            End If
            If CInt(strData(19)) = 2 Then
                .mblnchkNm4_Chk = True
            End If
            If CInt(strData(23)) = 2 Then
                .mblnchkNm5_Chk = True
            End If
            If CInt(strData(27)) = 2 Then
                .mblnchkNm6_Chk = True
            End If

        End With
    End Sub
    ''' <summary>
    ''' Uses the same record layout as the check box parser. The difference is the ElseIf chain at
    ''' the end, which preselects at most one option, the first whose flag field is 2.
    ''' </summary>
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        'Xml 例　フラグ,ラジオボックス名称,新規変更フラグ,ボックス座標Ｘ,y,ボックス　長さWidth,Height,Flag1,Flag1_X,Flag1_Y 
        '        チェック１名称、　　　　Flag2,Flag2_X,Flag2_Y,チェック2名称,Flag3,Flag3_X,Flag3_Y，チェック3名称
        '        Flag4,Flag4_X,Flag4_Y,チェック4名称,Flag5,Flag5_X,Flag5_Y，チェック5名称
        '        Flag6,Flag6_X,Flag6_Y,チェック6名称
        With gudtラジオボックス項目Data(intI)

            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)

            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10)

            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14)

            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18)

            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22)

            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26)

            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30)

            ' For example, option flags 1, 2 and 2 for options 1 to 3 set only mblnchkNm2_Chk.
            If CInt(strData(7)) = 2 Then
                .mblnchkNm1_Chk = True
            ElseIf CInt(strData(11)) = 2 Then
                .mblnchkNm2_Chk = True
            ElseIf CInt(strData(15)) = 2 Then
                .mblnchkNm3_Chk = True
            ElseIf CInt(strData(19)) = 2 Then
                .mblnchkNm4_Chk = True
            ElseIf CInt(strData(23)) = 2 Then
                .mblnchkNm5_Chk = True
            ElseIf CInt(strData(27)) = 2 Then
                .mblnchkNm6_Chk = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Maps fields 1 to 18 of an item record onto gudt項目Data(intI); field 0, the use marker, is not
    ''' stored. A record with fewer than 19 fields throws at the first missing index. Fields 13 and
    ''' 14 go to Long members, so '9999999999999' fits there but would overflow an Integer. Strings
    ''' such as '0001' and '0220' convert to 1 and 220.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        '--------------------------------------------------------------------------
        'Xml 例　　項目名称,Flag,Key,PosX,PosY,Index,TabStop,Home(項目機能）,Ｏder,
        '        　　NoteFlag(0:Controp,1:注意事項),NoteContents,ToTxtFlag,InitFrom,InitTo,
        '        　　NnsMaxByte(入力制限Byte),CopyFlag(KeyF4使用）
        '--------------------------------------------------------------------------
        With gudt項目Data(intI)
            .mstrName = strData(1)

            .mintFlag = strData(2)
            .mintKey = strData(3)
            .mintPosX = strData(4)
            .mintPosY = strData(5)
            .mintIndex = strData(6)
            .mintTabStop = strData(7)
            .mintHome = strData(8)
            .mintOrder = strData(9)
            .mintNoteFlag = strData(10)
            .mstrNoteContents = strData(11)
            .mintToTxtFlag = strData(12)
            .mlngInitFrom = strData(13)
            .mlngInitTo = strData(14)
            .mintNnsMaxByte = strData(15)
            .mintCopyFlag = strData(16)
            .mstrMemo1 = strData(17)         'Memo
            .mstrMemo2 = strData(18)         'Memo
        End With
    End Sub

    ''' <summary>
    ''' Fetches opening balances through gobjTANFURI, with gintSdateS set to gintEndDate and the
    ''' current staff and customer filters, and adds them into gdtbMain. Returns False only when
    ''' FncYK_前残_Get reports failure; an empty result still returns True.
    ''' </summary>
    Private Function Fnc前残高収録() As Boolean
        Fnc前残高収録 = True

        Dim dtbTable As New System.Data.DataTable

        With gobjTANFURI
            .gintKAISYA = gintIni会社
            .gintSdateS = gintEndDate                       'FROM年月

            ' Re-applies the staff and customer filters before each of the three fetches. It reads
            ' the same globals each time, so all three queries use one range.
            SubTanfuri_Tanto_Kyaku_Set()                    '得意先・担当者のFrom,Toを設定


            dtbTable.Clear()
            If .FncYK_前残_Get(dtbTable) = True Then

                ' Type 1 routes each fetched row to subgdtbMain_前残.
                SubData_To_gdtbMain(1, dtbTable)


            Else
                Fnc前残高収録 = False

            End If

        End With
    End Function
    ''' <summary>
    ''' Same pattern as the opening-balance fetch, using FncYK_入金_Get and type 2, whose handler
    ''' subtracts receipts from the balance.
    ''' </summary>
    Private Function Fnc入金取得() As Boolean
        Fnc入金取得 = True

        Dim dtbTable As New System.Data.DataTable

        With gobjTANFURI
            .gintKAISYA = gintIni会社
            .gintSdateS = gintEndDate                       'FROM年月

            SubTanfuri_Tanto_Kyaku_Set()                    '得意先・担当者のFrom,Toを設定

            dtbTable.Clear()
            If .FncYK_入金_Get(dtbTable) = True Then

                SubData_To_gdtbMain(2, dtbTable)

            Else
                Fnc入金取得 = False

            End If

        End With
    End Function
    ''' <summary>
    ''' Same pattern again, using FncYK_掛売上税_Get and type 3. Each returned row is handled as tax or
    ''' as credit sales according to its DKUBN.
    ''' </summary>
    Private Function Fnc掛売上消費税取得() As Boolean
        Fnc掛売上消費税取得 = True

        Dim dtbTable As New System.Data.DataTable

        With gobjTANFURI
            .gintKAISYA = gintIni会社
            .gintSdateS = gintEndDate                       'FROM年月

            SubTanfuri_Tanto_Kyaku_Set()                    '得意先・担当者のFrom,Toを設定

            dtbTable.Clear()
            If .FncYK_掛売上税_Get(dtbTable) = True Then

                SubData_To_gdtbMain(3, dtbTable)

            Else
                Fnc掛売上消費税取得 = False

            End If

        End With
    End Function
    ''' <summary>
    ''' Turns the entered ranges into filter switches on gobjTANFURI. Exactly 1 to 9999999999999
    ''' means all and switches the filter off; any other pair switches it on with those bounds. For
    ''' example, customers 1 to 9999999999999 give gblnKyaku False, while the 0 to 9999999999999
    ''' that Chk1Chg writes gives True with those bounds.
    ''' </summary>
    Private Sub SubTanfuri_Tanto_Kyaku_Set()

        With gobjTANFURI
            If glngTanto_S = 1 And glngTanto_E = 9999999999999 Then             '全件
                .gblnTanto = False
            Else
                .gblnTanto = True
                .glngTantoS = glngTanto_S                                       '担当者From
                .glngTantoE = glngTanto_E                                       '担当者To
            End If

            If glngKyaku_S = 1 And glngKyaku_E = 9999999999999 Then             '全件
                .gblnKyaku = False
            Else
                .gblnKyaku = True
                .glngKyakuS = glngKyaku_S                                       '得意先コード
                .glngKyakuE = glngKyaku_E                                       '得意先コード
            End If

        End With
    End Sub

    ''' <summary>
    ''' Defines gdtbMain: a two-column primary key, name columns, and Decimal amount columns that
    ''' default to 0, with FLAG marking rows that received data. gdtbDisp is cloned from it, so it
    ''' gets the same columns and key but no rows.
    ''' </summary>
    Private Sub subMain_DataTable_Set()
        '==========================================
        '月次決算テーブルの設定
        '==========================================
        gdtbMain.Clear()

        ' The key column order matters. Rows.Find matches its first value against KYAKU and its
        ' second against TANTO, whatever the callers name their key variables.
        Dim Keys(1) As DataColumn

        '客
        Keys(0) = gdtbMain.Columns.Add("KYAKU", GetType(Long))
        gdtbMain.Columns("KYAKU").DefaultValue = 0                          '客CD

        '担当者
        Keys(1) = gdtbMain.Columns.Add("TANTO", GetType(Long))
        gdtbMain.Columns("TANTO").DefaultValue = 0                          '担当者CD

        ' With this key, adding a second row with the same KYAKU and TANTO pair throws, which is
        ' why subgdtbMain_Set calls Find before it adds a row.
        gdtbMain.PrimaryKey = Keys

        gdtbMain.Columns.Add("T_NAME", GetType(String)).DefaultValue = ""      '担当者NM
        gdtbMain.Columns.Add("K_NAME", GetType(String)).DefaultValue = ""      '客NM


        ' Amounts default to 0, so the fetch handlers can add with CDec without testing for nulls.
        gdtbMain.Columns.Add("ZENZAN", GetType(Decimal)).DefaultValue = 0      '前残高
        gdtbMain.Columns.Add("NYUKIN", GetType(Decimal)).DefaultValue = 0      '入金
        gdtbMain.Columns.Add("URI", GetType(Decimal)).DefaultValue = 0         '売上（掛）
        gdtbMain.Columns.Add("TAX", GetType(Decimal)).DefaultValue = 0         '売上（掛）消費税
        gdtbMain.Columns.Add("ZAN", GetType(Decimal)).DefaultValue = 0         '売上（掛）残高
        ' FLAG stays 0 until a fetch handler updates the row. Fnc問合せ実行処理 removes rows still at 0.
        gdtbMain.Columns.Add("FLAG", GetType(Decimal)).DefaultValue = 0        '

        gdtbDisp = gdtbMain.Clone                                           '表示用テーブル
    End Sub
    ''' <summary>
    ''' Defines gdtbTantoS, with a Long CD key and an NM name column. fncSQL_DataTable_Index_Get
    ''' receives this table, and FncTanto_Kyaku_Get and subgdtbMain_Set read CD and NM from its
    ''' rows.
    ''' </summary>
    Private Sub subTantoS_DataTable_Set()
        '==========================================
        '売上　担当者
        '==========================================
        gdtbTantoS.Clear()


        Dim Keys(0) As DataColumn

        'KEY
        Keys(0) = gdtbTantoS.Columns.Add("CD", GetType(Long))
        gdtbTantoS.Columns("CD").DefaultValue = 0                          'CD

        gdtbTantoS.PrimaryKey = Keys

        gdtbTantoS.Columns.Add("NM", GetType(String)).DefaultValue = ""      'NN

    End Sub
    ''' <summary>
    ''' Same shape for customers. Fnc顧客売掛範囲取得_H0907YK receives this table, and subgdtbMain_Set reads
    ''' CD and NM from its rows.
    ''' </summary>
    Private Sub subKyakuS_DataTable_Set()
        '==========================================
        '売上　得意先
        '==========================================
        gdtbKyakuS.Clear()


        Dim Keys(0) As DataColumn

        Keys(0) = gdtbKyakuS.Columns.Add("CD", GetType(Long))
        gdtbKyakuS.Columns("CD").DefaultValue = 0                          'CD
        gdtbKyakuS.PrimaryKey = Keys
        gdtbKyakuS.Columns.Add("NM", GetType(String)).DefaultValue = ""      'NM

    End Sub
    ''' <summary>
    ''' Sends each fetched row to the handler for intType 1, 2 or 3, then empties dtbTable. An empty
    ''' table changes nothing, and an unknown intType only clears dtbTable.
    ''' </summary>
    Private Sub SubData_To_gdtbMain(ByVal intType As Integer, ByVal dtbTable As DataTable)

        If dtbTable.Rows.Count > 0 Then

            Dim dr As DataRow
            Dim intI As Integer


            Select Case intType
                Case 1 '前残高収録
                    For intI = 0 To dtbTable.Rows.Count - 1
                        dr = dtbTable.Rows(intI)
                        subgdtbMain_前残(dr)
                    Next intI
                Case 2 '入金取得
                    For intI = 0 To dtbTable.Rows.Count - 1
                        dr = dtbTable.Rows(intI)
                        subgdtbMain_入金(dr)
                    Next intI
                Case 3 '掛売上税情報収録
                    For intI = 0 To dtbTable.Rows.Count - 1
                        dr = dtbTable.Rows(intI)
                        subgdtbMain_掛売上税(dr)
                    Next intI

            End Select

            dtbTable.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Adds one opening-balance row into gdtbMain. A zero KINGAKU is skipped; otherwise the amount
    ''' is added to both ZENZAN and ZAN and FLAG is set. A pair with no row in gdtbMain is not
    ''' added. Example: ZENZAN 0, ZAN 0 and KINGAKU 1500 give ZENZAN 1500 and ZAN 1500.
    ''' </summary>
    Private Sub subgdtbMain_前残(ByVal drow As DataRow)

        Dim wlngTanto As Long
        Dim wlngKyaku As Long
        Dim wdecKingaku As Decimal

        ' The item values are converted implicitly to Long and Decimal, so a DBNull in TANTO,
        ' KYAKU or KINGAKU throws.
        wlngTanto = drow.Item("TANTO")                          '担当者コード
        wlngKyaku = drow.Item("KYAKU")                          '客コード
        wdecKingaku = drow.Item("KINGAKU")           '２桁

        Dim Keys(1) As Object

        If wdecKingaku = 0 Then
            Exit Sub
        End If

        ' The key order follows the mode read in SubRBox_CBox_Set and must mirror how
        ' subgdtbMain_Set stored the row. Mode 1 looks up (customer, staff) and mode 2 (staff,
        ' customer) against the KYAKU, TANTO key.
        Select Case gintRbn1_type
            Case 1
                Keys(0) = wlngKyaku
                Keys(1) = wlngTanto
            Case 2
                Keys(0) = wlngTanto
                Keys(1) = wlngKyaku

        End Select


        Dim drwFind As DataRow

        drwFind = gdtbMain.Rows.Find(Keys)
        If drwFind Is Nothing Then

        Else
            drwFind.Item("ZENZAN") = CDec(drwFind.Item("ZENZAN")) + wdecKingaku
            drwFind.Item("ZAN") = CDec(drwFind.Item("ZAN")) + wdecKingaku
            drwFind.Item("FLAG") = 1

        End If

    End Sub
    ''' <summary>
    ''' Adds one receipt: the amount goes into NYUKIN and is subtracted from ZAN. Unlike the balance
    ''' and sales handlers, a zero amount is not skipped, so it still sets FLAG and keeps the row in
    ''' the result. Example: ZAN 1500 and DATA1 500 give NYUKIN 500 and ZAN 1000.
    ''' </summary>
    Private Sub subgdtbMain_入金(ByVal drow As DataRow)
        Dim wlngTanto As Long
        Dim wlngKyaku As Long
        Dim wdecKingaku As Decimal

        wlngTanto = drow.Item("TANTO")                          '担当者コード
        wlngKyaku = drow.Item("KYAKU")                          '客コード
        wdecKingaku = drow.Item("DATA1")           '２桁

        Dim Keys(1) As Object

        Select Case gintRbn1_type
            Case 1
                Keys(0) = wlngKyaku
                Keys(1) = wlngTanto
            Case 2
                Keys(0) = wlngTanto
                Keys(1) = wlngKyaku

        End Select

        Dim drwFind As DataRow

        drwFind = gdtbMain.Rows.Find(Keys)
        If drwFind Is Nothing Then

        Else
            drwFind.Item("NYUKIN") = CDec(drwFind.Item("NYUKIN")) + wdecKingaku
            drwFind.Item("ZAN") = CDec(drwFind.Item("ZAN")) - wdecKingaku
            drwFind.Item("FLAG") = 1

        End If

    End Sub
    ''' <summary>
    ''' Handles one credit-sales row. A row with zero KINGAKU is skipped, DKUBN 0 adds TAX into the
    ''' TAX column, DKUBN 3 adds KINGAKU into URI and ZAN, and any other DKUBN changes no amount.
    ''' FLAG is set for every matched row. The zero test uses KINGAKU for both kinds of row.
    ''' </summary>
    Private Sub subgdtbMain_掛売上税(ByVal drow As DataRow)
        Dim wlngTanto As Long
        Dim wlngKyaku As Long
        Dim wint売掛区分 As Integer
        Dim wdecKingaku As Decimal
        Dim wdecTax As Decimal

        wlngTanto = drow.Item("TANTO")                          '担当者コード
        wlngKyaku = drow.Item("KYAKU")                          '客コード
        wint売掛区分 = drow.Item("DKUBN")                          '売掛区分
        wdecKingaku = drow.Item("KINGAKU")           '２桁
        wdecTax = drow.Item("TAX")           '２桁

        Dim Keys(1) As Object

        If wdecKingaku = 0 Then
            Exit Sub
        End If


        Select Case gintRbn1_type
            Case 1
                Keys(0) = wlngKyaku
                Keys(1) = wlngTanto
            Case 2
                Keys(0) = wlngTanto
                Keys(1) = wlngKyaku

        End Select

        Dim drwFind As DataRow

        drwFind = gdtbMain.Rows.Find(Keys)
        If drwFind Is Nothing Then

        Else
            Select Case wint売掛区分
                '=============
                '消費税
                '=============
                Case 0
                    ' Tax does not move ZAN; only the DKUBN 3 branch changes the balance. Example:
                    ' ZAN 1000, a DKUBN 3 row of 2000 and a DKUBN 0 row with TAX 200 give URI
                    ' 2000, TAX 200 and ZAN 3000.
                    drwFind.Item("TAX") = CDec(drwFind.Item("TAX")) + wdecTax
                    drwFind.Item("FLAG") = 1
                    '=============
                    '掛売上(消費税抜き)
                    '=============
                Case 3
                    drwFind.Item("URI") = CDec(drwFind.Item("URI")) + wdecKingaku
                    drwFind.Item("ZAN") = CDec(drwFind.Item("ZAN")) + wdecKingaku

            End Select
            drwFind.Item("FLAG") = 1

        End If

    End Sub

    ''' <summary>
    ''' Runs the whole inquiry. It returns True only when every step succeeded and at least one row
    ''' remains. It reads the range boxes into globals, clears the four tables, builds rows from the
    ''' staff and customer lists, and then adds balances, receipts and sales in that order, skipping
    ''' every step after the first failure. The progress bar moves through 7 steps.
    ''' </summary>
    Private Function Fnc問合せ実行処理() As Boolean
        Fnc問合せ実行処理 = True

        Dim wInt As Integer
        Dim wdr As DataRow
        Dim sortString As String
        Dim wTable As DataTable
        Dim DefaultView As DataView
        Dim rowView As DataRowView

        ' Sorts on TANTO, then KYAKU. In mode 2 these columns hold the customer and then the staff
        ' code, so the same string gives customer-first order.
        sortString = " TANTO , KYAKU  "                     '担当者、客
        With gFrmプリント範囲
            '----------------------------------
            '画面Dataを取得 ----> Form_Dataに変換
            '----------------------------------

            glngKyaku_S = .txt得意先From.Text                'FROM得意先コード
            glngKyaku_E = .txt得意先To.Text                  'TO得意先コード

            glngTanto_S = .txt担当者From.Text                'FROM担当者コード
            glngTanto_E = .txt担当者To.Text                  'TO担当者コード
            gintSime = .txtレポートFrom.Text              '締日

            ' Slashes are removed, so text of the form yyyy/mm/dd becomes the eight-digit number
            ' yyyymmdd.
            gintEndDate = Replace(.txt日付To.Text, "/", "")    'To年月

            ' The mode and check flags must be read before the fetches, because subgdtbMain_Set
            ' and the three row handlers branch on gintRbn1_type.
            Call SubRBox_CBox_Set()

            With gobjCommDB
                If .FncGET_MSG(37, 37) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1   '担当者設定作成中
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)               'プログレス　DISP
            End With

            ' Element 0 holds the total number of steps (7) and element 1 the current step. The
            ' bar is reset to 0 at the end, whether or not the inquiry succeeded.
            .CntFP.mcntFPintPbar(0) = 7
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

            ' Only the rows are cleared; the columns and keys from Load remain.
            gdtbMain.Clear()                              '月次決算テーブル
            gdtbDisp.Clear()                              '表示用テーブル
            gdtbTantoS.Clear()
            gdtbKyakuS.Clear()

            ' The result is still True from the first line here. Each step below runs only when
            ' every earlier step returned True.
            If Fnc問合せ実行処理 Then
                .CntFP.mcntFPintPbar(1) = 1
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

                Fnc問合せ実行処理 = FncTanto_Kyaku_Get()          '客・担当者マスター取得
            End If

            If Fnc問合せ実行処理 Then
                .CntFP.mcntFPintPbar(1) = 2
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

                Fnc問合せ実行処理 = Fnc前残高収録()          '前残収録
            End If
            If Fnc問合せ実行処理 Then
                .CntFP.mcntFPintPbar(1) = 3
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

                Fnc問合せ実行処理 = Fnc入金取得()          '掛入金取得（預り金、預り金入金のみ取得）
            End If
            If Fnc問合せ実行処理 Then
                .CntFP.mcntFPintPbar(1) = 4
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

                Fnc問合せ実行処理 = Fnc掛売上消費税取得()          '掛売上、消費税取得
            End If

            If Fnc問合せ実行処理 Then
                .CntFP.mcntFPintPbar(1) = 5
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP
                '-----------------------------------------------
                '出力用以外のレコードを削除し、出力用Tableを作る
                '-----------------------------------------------
                For wInt = gdtbMain.Rows.Count - 1 To 0 Step -1
                    wdr = gdtbMain.Rows(wInt)
                    If CInt(wdr.Item("FLAG")) = 0 Then
                        gdtbMain.Rows.Remove(wdr)        'データテーブルの行を削除
                    Else
                        gdtbDisp.ImportRow(wdr)              '○インポート先にない行を追加
                    End If
                Next

            End If
            ' This step and the sort below also run after a failed step, acting on whatever rows
            ' gdtbDisp holds.
            .CntFP.mcntFPintPbar(1) = 6
            .CntFP.cntsubFP_Disp(6)               'プログレス　DISP
            .CntFP.Refresh()


            ' The view sorts gdtbDisp's rows. Importing them in view order into an empty clone
            ' gives a table whose stored order is the sorted order, and that table then replaces
            ' gdtbDisp. Example in mode 1: rows (TANTO 2, KYAKU 10) and (TANTO 1, KYAKU 20) come
            ' out with TANTO 1 first.
            DefaultView = gdtbDisp.DefaultView                          'データテーブルよりビュー取得
            wTable = gdtbDisp.Clone                                     '表示用クローンテーブル

            DefaultView.Sort = sortString                               'ビューのソート設定


            For Each rowView In DefaultView                             'ビューの行を取り出し、クローンテーブルに設定
                wTable.ImportRow(rowView.Row)                           'インポート先にない行を追加
            Next
            gdtbDisp.Clear()
            gdtbDisp = wTable

            If Fnc問合せ実行処理 = True Then

                .CntFP.mcntFPintPbar(1) = 7
                .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

                ' Counted on gdtbMain, which after the removal loop holds the same rows as
                ' gdtbDisp.
                mdecRec_Cnt = gdtbMain.Rows.Count   '総レコード数取得

                ' With zero rows the no-data message is shown and the result becomes False, so no
                ' result form is opened.
                If mdecRec_Cnt = 0 Then

                    With gobjCommDB
                        If .FncGET_MSG(15, 15) = True Then
                            MsgBox(.mstrMsg_1)
                        End If
                    End With

                    Fnc問合せ実行処理 = False
                End If

            End If
            .CntFP.mcntFPintPbar(0) = 0
            .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)               'プログレス　DISP
            .CntFP.Refresh()

        End With
    End Function
    ''' <summary>
    ''' Loads the staff list and keeps only codes from glngTanto_S to glngTanto_E, then loads
    ''' customers for the customer range and closing day, and finally fills gdtbMain with one row
    ''' per staff and customer pair. Returns False with a message when either list ends up empty,
    ''' and without a message when a list read reports failure.
    ''' </summary>
    Private Function FncTanto_Kyaku_Get() As Boolean
        '個別指定を抜き出す
        '基本　or 一連
        '****************************************************
        FncTanto_Kyaku_Get = True


        Dim wInt As Integer
        Dim wdr As DataRow

        '-----------------------------------------------
        '担当者マスター情報取得
        '-----------------------------------------------
        With gobjTanto                                         '278
            .mintKAISYA = gintIni会社
            If .fncSQL_DataTable_Index_Get(gdtbTantoS) = True Then
                ' Filtering happens after the read and runs backwards, so removals do not skip
                ' rows. Both bounds are inclusive: the range 1 to 5 keeps codes 1 and 5 and
                ' removes 0 and 6.
                For wInt = gdtbTantoS.Rows.Count - 1 To 0 Step -1
                    wdr = gdtbTantoS.Rows(wInt)
                    If CLng(wdr.Item("CD")) < glngTanto_S Or CLng(wdr.Item("CD")) > glngTanto_E Then
                        gdtbTantoS.Rows.Remove(wdr)        '担当者削除
                    End If
                Next
                If gdtbTantoS.Rows.Count = 0 Then
                    MsgBox("売掛対象 担当者はありませんでした。")
                    FncTanto_Kyaku_Get = False      '対象担当者は0
                End If

            Else
                FncTanto_Kyaku_Get = False
            End If
        End With

        '-----------------------------------------------
        '客マスター情報取得　(詳細設定の内容を取得する）
        '-----------------------------------------------
        If FncTanto_Kyaku_Get = True Then
            With gobjKMF
                .mintKaisya = gintIni会社                         '250

                ' The called function filters customers itself, given the range and gintSime. Only
                ' the customer step passes the closing day.
                If .Fnc顧客売掛範囲取得_H0907YK(gdtbKyakuS, glngKyaku_S, glngKyaku_E, gintSime) = True Then

                    If gdtbKyakuS.Rows.Count = 0 Then
                        MsgBox("売掛対象得意先はありませんでした。")
                        FncTanto_Kyaku_Get = False      '対象客は0

                    Else
                        ' Rows are built only when both lists are non-empty, so gdtbMain holds at
                        ' most staff count times customer count rows; for example, 3 staff and 4
                        ' customers give 12 rows.
                        subgdtbMain_Set()
                    End If
                Else
                    FncTanto_Kyaku_Get = False      '対象客は0
                End If
            End With
        End If


    End Function

    ''' <summary>
    ''' Creates an empty row for each customer and staff pair not already in gdtbMain, with names
    ''' from the two lists and all amounts at their 0 defaults. Mode 1 stores codes and names in the
    ''' columns of the same name. Mode 2 stores the staff code and name in KYAKU and K_NAME and the
    ''' customer's in TANTO and T_NAME; this matches the mode-2 key order of the fetch handlers and
    ''' makes the TANTO, KYAKU sort put customers first. Any other mode adds no rows.
    ''' </summary>
    Private Sub subgdtbMain_Set()
        Dim wIndex_G As Integer
        Dim wIndex_K As Integer

        Dim wdrKyaku As DataRow
        Dim wdrMain As DataRow
        Dim wdrTanto As DataRow

        Dim wKeys(1) As Object

        '得意先　DataTAble
        'Main     Datatable
        '担当者 DataTable

        Select Case gintRbn1_type

            Case 1
                For wIndex_K = 0 To gdtbKyakuS.Rows.Count - 1
                    wdrKyaku = gdtbKyakuS.Rows(wIndex_K)

                    For wIndex_G = 0 To gdtbTantoS.Rows.Count - 1
                        wdrTanto = gdtbTantoS.Rows(wIndex_G)

                        wKeys(0) = CLng(wdrKyaku.Item("CD"))
                        wKeys(1) = CLng(wdrTanto.Item("CD"))
                        wdrMain = gdtbMain.Rows.Find(wKeys)
                        If wdrMain Is Nothing Then
                            wdrMain = gdtbMain.NewRow
                            wdrMain.Item("TANTO") = CLng(wdrTanto.Item("CD"))
                            '共通
                            wdrMain.Item("KYAKU") = CLng(wdrKyaku.Item("CD"))
                            wdrMain.Item("K_NAME") = CStr(wdrKyaku.Item("NM"))
                            wdrMain.Item("T_NAME") = CStr(wdrTanto.Item("NM"))

                            gdtbMain.Rows.Add(wdrMain)
                        End If
                    Next wIndex_G
                Next wIndex_K
            Case 2

                For wIndex_G = 0 To gdtbTantoS.Rows.Count - 1
                    wdrTanto = gdtbTantoS.Rows(wIndex_G)

                    For wIndex_K = 0 To gdtbKyakuS.Rows.Count - 1
                        wdrKyaku = gdtbKyakuS.Rows(wIndex_K)

                        wKeys(0) = CLng(wdrTanto.Item("CD"))
                        wKeys(1) = CLng(wdrKyaku.Item("CD"))
                        wdrMain = gdtbMain.Rows.Find(wKeys)
                        If wdrMain Is Nothing Then
                            wdrMain = gdtbMain.NewRow
                            ' Example in mode 2: staff 5 named A and customer 1001 named B give
                            ' KYAKU 5, K_NAME A, TANTO 1001 and T_NAME B. The fetch handlers later
                            ' find this row with the keys (5, 1001).
                            wdrMain.Item("TANTO") = CLng(wdrKyaku.Item("CD"))
                            '共通
                            wdrMain.Item("KYAKU") = CLng(wdrTanto.Item("CD"))
                            wdrMain.Item("K_NAME") = CStr(wdrTanto.Item("NM"))
                            wdrMain.Item("T_NAME") = CStr(wdrKyaku.Item("NM"))

                            gdtbMain.Rows.Add(wdrMain)
                        End If
                    Next wIndex_K

                Next wIndex_G

        End Select

    End Sub
    ''' <summary>
    ''' Reads the on-screen selections into globals. Every mode and check flag is first reset, and
    ''' each group is then read only when its definition flag is 1. A group with any other flag
    ''' leaves its mode at 0 or its check flags False, and within a radio group the first checked
    ''' option in the chain wins.
    ''' </summary>
    Private Sub SubRBox_CBox_Set()
        '-----------------------------------
        '３つのラジオボックスの設定及び、
        '２つのチェックボックスの設定
        'を行う
        '-----------------------------------
        gintRbn1_type = 0
        gintRbn2_type = 0
        gintRbn3_type = 0

        '-----------------------------------
        'チェックボックスの値を初期化にする
        '-----------------------------------
        gblnChk1_Flag1 = False
        gblnChk1_Flag2 = False
        gblnChk1_Flag3 = False
        gblnChk1_Flag4 = False
        gblnChk1_Flag5 = False
        gblnChk1_Flag6 = False
        gblnChk1_Flag7 = False
        gblnChk1_Flag8 = False

        gblnChk2_Flag1 = False
        gblnChk2_Flag2 = False
        gblnChk2_Flag3 = False
        gblnChk2_Flag4 = False
        gblnChk2_Flag5 = False
        gblnChk2_Flag6 = False
        gblnChk2_Flag7 = False
        gblnChk2_Flag8 = False

        gblnChk3_Flag1 = False
        gblnChk3_Flag2 = False
        gblnChk3_Flag3 = False
        gblnChk3_Flag4 = False
        gblnChk3_Flag5 = False
        gblnChk3_Flag6 = False
        gblnChk3_Flag7 = False
        gblnChk3_Flag8 = False

        '集計方法
        '################################################
        With gFrmプリント範囲           'プリント範囲
            '==========================
            '出力順
            '==========================
            If .gudtラジオボックス項目Data(1).mintFlag = 1 Then
                ' Only modes 1 and 2 are acted on by subgdtbMain_Set and the row handlers. Options
                ' 3 to 8 still record their number.
                If .rbn1_1.Checked = True Then
                    gintRbn1_type = 1         '担当者・顧客
                ElseIf .rbn1_2.Checked = True Then
                    gintRbn1_type = 2         '顧客・担当者
                ElseIf .rbn1_3.Checked = True Then
                    gintRbn1_type = 3
                ElseIf .rbn1_4.Checked = True Then
                    gintRbn1_type = 4
                ElseIf .rbn1_5.Checked = True Then
                    gintRbn1_type = 5
                ElseIf .rbn1_6.Checked = True Then
                    gintRbn1_type = 6
                ElseIf .rbn1_7.Checked = True Then
                    gintRbn1_type = 7
                ElseIf .rbn1_8.Checked = True Then
                    gintRbn1_type = 8
                End If
            End If
            '==========================
            '対象カレンダー
            '==========================
            If .gudtラジオボックス項目Data(2).mintFlag = 1 Then
                If .rbn2_1.Checked = True Then
                    gintRbn2_type = 1
                ElseIf .rbn2_2.Checked = True Then
                    gintRbn2_type = 2
                ElseIf .rbn2_3.Checked = True Then
                    gintRbn2_type = 3
                ElseIf .rbn2_4.Checked = True Then
                    gintRbn2_type = 4
                ElseIf .rbn2_5.Checked = True Then
                    gintRbn2_type = 5
                ElseIf .rbn2_6.Checked = True Then
                    gintRbn2_type = 6
                ElseIf .rbn2_7.Checked = True Then
                    gintRbn2_type = 7
                ElseIf .rbn2_8.Checked = True Then
                    gintRbn2_type = 8
                End If
            End If
            '==========================
            '月範囲
            '==========================
            If .gudtラジオボックス項目Data(3).mintFlag = 1 Then
                If .rbn3_1.Checked = True Then                  'カレンダー
                    gintRbn3_type = 1
                ElseIf .rbn3_2.Checked = True Then              '締日単位
                    gintRbn3_type = 2
                ElseIf .rbn3_3.Checked = True Then
                    gintRbn3_type = 3
                ElseIf .rbn3_4.Checked = True Then
                    gintRbn3_type = 4
                ElseIf .rbn3_5.Checked = True Then
                    gintRbn3_type = 5
                ElseIf .rbn3_6.Checked = True Then
                    gintRbn3_type = 6
                ElseIf .rbn3_7.Checked = True Then
                    gintRbn3_type = 7
                ElseIf .rbn3_8.Checked = True Then
                    gintRbn3_type = 8
                End If
            End If
            '==========================
            'チェックボックス　　　
            '==========================
            If .gudtチェックボックス項目Data(1).mintFlag = 1 Then                       'チェックボックス項目
                ' Each box is read on its own, so several flags can be True at once.
                If .chk1_1.Checked = True Then                  '、得意先指定
                    gblnChk1_Flag1 = True
                End If
                If .chk1_2.Checked = True Then
                    gblnChk1_Flag2 = True
                End If
                If .chk1_3.Checked = True Then
                    gblnChk1_Flag3 = True
                End If
                If .chk1_4.Checked = True Then
                    gblnChk1_Flag4 = True
                End If
                If .chk1_5.Checked = True Then
                    gblnChk1_Flag5 = True
                End If
                If .chk1_6.Checked = True Then
                    gblnChk1_Flag6 = True
                End If
                If .chk1_7.Checked = True Then
                    gblnChk1_Flag7 = True
                End If
                If .chk1_8.Checked = True Then
                    gblnChk1_Flag8 = True
                End If

            End If
            If .gudtチェックボックス項目Data(2).mintFlag = 1 Then                       'チェックボックス項目
                If .chk2_1.Checked = True Then
                    gblnChk2_Flag1 = True
                End If
                If .chk2_2.Checked = True Then
                    gblnChk2_Flag2 = True
                End If
                If .chk2_3.Checked = True Then
                    gblnChk2_Flag3 = True
                End If
                If .chk2_4.Checked = True Then
                    gblnChk2_Flag4 = True
                End If
                If .chk2_5.Checked = True Then
                    gblnChk2_Flag5 = True
                End If
                If .chk2_6.Checked = True Then
                    gblnChk2_Flag6 = True
                End If
                If .chk2_7.Checked = True Then
                    gblnChk2_Flag7 = True
                End If
                If .chk2_8.Checked = True Then
                    gblnChk2_Flag8 = True
                End If

            End If

        End With

    End Sub
    '=========================================================
    'Frmプリント範囲側のでの処理
    '=========================================================
    Public Sub gFrmプリント範囲_TxtIn(ByVal e As Integer)
        '-------------------------------------
        'テキストボックスにフォーカスがあった所
        '-------------------------------------
        Select Case e

        End Select

    End Sub

    ''' <summary>
    ''' Reacts to edits on the print-range form while mblnFrmChg_Cancel is False. A change of the
    ''' date item moves focus to the closing day and recomputes the date boxes; a change of the
    ''' closing day is validated before the date boxes are recomputed.
    ''' </summary>
    Public Sub gFrmプリント範囲_TxtChg(ByVal e As Integer)
        '-------------------------------------
        'テキストボックスデータ変更時イベント
        '-------------------------------------
        Dim wintToDD As Integer
        With gFrmプリント範囲
            If mblnFrmChg_Cancel Then Exit Sub      'Frm変更処理中　

            Select Case e

                Case C_日付
                    ' Focus moves first; Sub日付設定処理 then reads txtレポートFrom and writes both date
                    ' boxes.
                    gFrmプリント範囲.txtレポートFrom.Focus()

                    Call Sub日付設定処理()

                    '------------------------
                    '締切日　範囲チェック
                    '------------------------
                Case C_レポートF
                    ' Implicit conversion: a blank or non-numeric closing day throws before the
                    ' range test below.
                    wintToDD = .txtレポートFrom.Text                '締日
                    ' This accepts closing days 1 to 28 and 99 for month end. Any other value,
                    ' including 0, shows the message and moves focus back.
                    If (wintToDD > 0 And wintToDD < 29) Or wintToDD = 99 Then

                        ' Recomputes both date boxes from the accepted day before focus moves to
                        ' the To date.
                        Call Sub日付設定処理()

                        ' Unchecks the customer box; see gFrmプリント範囲_Chk1Chg for what unchecking it
                        ' does to the customer range.
                        .chk1_1.Checked = False
                        .txt日付To.Focus()
                    Else
                        MsgBox("締日は、１－２８＆９９(月末)で指定してください。")
                        .txtレポートFrom.Focus()
                        Exit Sub
                    End If

            End Select
        End With
    End Sub
    ''' <summary>
    ''' Reads the closing day from txtレポートFrom and lets subTxT日付to_Set fill both date boxes for the
    ''' month in txt年月From. Called from ShownGo and from both cases of TxtChg.
    ''' </summary>
    Private Sub Sub日付設定処理()
        Dim wintDD As Integer

        With gFrmプリント範囲             'プリント範囲

            '締切日　設定
            wintDD = .txtレポートFrom.Text

            Call subTxT日付to_Set(wintDD)

        End With

    End Sub
    ''' <summary>
    ''' Builds the first day of the entered year-month to learn its length, then writes the same
    ''' date into both the From and To boxes. Day 99 gives the last day of the month, and any other
    ''' day is used as given. For example, day 99 in a 30-day month uses day 30, and day 15 uses 15
    ''' in any month.
    ''' </summary>
    Private Sub subTxT日付to_Set(ByVal intDD As Integer)

        Dim wint年月 As Integer
        Dim wst年月日 As DateTime
        Dim wint日数 As Integer

        ' Once the slashes are removed the text must be the six digits yyyymm. Multiplying by 100
        ' and adding 1 gives yyyymm01, which the format turns into yyyy/mm/01, and that string
        ' converts to a DateTime only for a real month.
        wint年月 = Replace(gFrmプリント範囲.txt年月From.Text, "/", "")

        wst年月日 = Format(wint年月 * 100 + 1, "0000/00/00")
        wint日数 = System.DateTime.DaysInMonth(wst年月日.Year, wst年月日.Month)
        With gFrmプリント範囲         'プリント範囲

            If intDD = 99 Then
                .txt日付From.Text = Format(wint年月 * 100 + wint日数, "0000/00/00")
                .txt日付To.Text = Format(wint年月 * 100 + wint日数, "0000/00/00")
            Else
                ' Days 1 to 28 exist in every month, so any day that TxtChg accepts gives a real
                ' date here.
                .txt日付From.Text = Format(wint年月 * 100 + intDD, "0000/00/00")
                .txt日付To.Text = Format(wint年月 * 100 + intDD, "0000/00/00")
            End If
            .txt日付To.SelectAll()
        End With
    End Sub
    Public Sub gFrmプリント範囲_Rbn1Chg(ByVal e As Integer)
        '-------------------------------------
        'Rbn1ラジオボックスクリック処理時
        '-------------------------------------

        If mblnFrmChg_Cancel Then Exit Sub          'Frm変更処理中　

        Select Case e
            Case 1

            Case 2

            Case 3

            Case 4

            Case 5

        End Select

    End Sub
    Public Sub gFrmプリント範囲_Rbn2Chg(ByVal e As Integer)
        '-------------------------------------
        'Rbn2ラジオボックスクリック処理時
        '-------------------------------------

        If mblnFrmChg_Cancel Then Exit Sub      'Frm変更処理中　

        Select Case e
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
        End Select

    End Sub
    Public Sub gFrmプリント範囲_Rbn3Chg(ByVal e As Integer)
        '-------------------------------------
        'Rbn3ラジオボックスクリック処理時
        '-------------------------------------

        If mblnFrmChg_Cancel Then Exit Sub      'Frm変更処理中　

        Select Case e
            Case 1

            Case 2

            Case 3

            Case 4

            Case 5
        End Select

    End Sub
    ''' <summary>
    ''' Unchecking the customer box writes the full range 0 to 9999999999999 and locks both boxes;
    ''' checking it unlocks them and moves focus to the From box. Because the From value is 0,
    ''' SubTanfuri_Tanto_Kyaku_Set still applies the customer filter, with these bounds.
    ''' </summary>
    Public Sub gFrmプリント範囲_Chk1Chg(ByVal e As Integer)
        '-------------------------------------
        'Chk1チェックボックスクリック処理時
        '-------------------------------------

        If mblnFrmChg_Cancel Then Exit Sub      'Frm変更処理中　

        Select Case e
            Case 1
                '================================
                '得意先指定は、指定される
                '================================
                With gFrmプリント範囲
                    If .chk1_1.Checked = False Then
                        .txt得意先From.Text = "0"
                        .txt得意先From.Enabled = False
                        .txt得意先To.Text = "9999999999999"
                        .txt得意先To.Enabled = False
                    Else
                        .txt得意先From.Enabled = True
                        .txt得意先To.Enabled = True
                        .txt得意先From.Focus()
                    End If
                End With
            Case 2
            Case 3
            Case 4
            Case 5
        End Select

    End Sub
    Public Sub gFrmプリント範囲_Chk2Chg(ByVal e As Integer)
        '-------------------------------------
        'Chk2チェックボックスクリック処理時
        '-------------------------------------

        If mblnFrmChg_Cancel Then Exit Sub      'Frm変更処理中　

        Select Case e
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
        End Select

    End Sub
    ''' <summary>
    ''' Puts the print-range form in its starting state. The From date box and both combo boxes are
    ''' hidden, the To date box is disabled, the closing day is fixed at 99, and the dates are
    ''' recomputed so both boxes hold the last day of the entered month. Focus lands in the staff
    ''' From box, and the Stop key reuses this sub to reset the form.
    ''' </summary>
    Public Sub gFrmプリント範囲_ShownGo()
        '-------------------------------------
        'プリント範囲画面表示時
        '-------------------------------------

        With gFrmプリント範囲
            .txt日付From.Visible = False
            .cbo日付From.Visible = False
            .txt日付To.Enabled = False
            .cbo日付To.Visible = False

            ' With 99 set here, Sub日付設定処理 below always picks the last day of the month.
            .txtレポートFrom.Text = "99"
            .txtレポートFrom.Enabled = False

            .rbn1_1.Width = 200
            .rbn1_2.Width = 200

            Sub日付設定処理()

            .txt担当者From.Focus()
            .txt担当者From.SelectAll()

        End With
    End Sub

    '=========================================================
    '終了処理
    '=========================================================
    Public Sub gFrmプリント範囲_Out(ByVal e As Integer)
        ' Raised for the whole key handling, so that changes this code makes to the print-range
        ' form trigger no handler work. For every key, the progress bar and message are cleared
        ' first and both cancel flags are lowered at the end.
        mblnFrmChg_Cancel = True

        '-------------------------------------
        '印刷処理準備
        '-------------------------------------
        With gFrmプリント範囲     'プリント範囲
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)               'プログレス　DISP

            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)               'プログレス　DISP

            Select Case e                   'ファンクション　変更不可
                Case C_F設定
                    ' The settings dialog runs modally, and the function-key bar is redrawn after
                    ' it closes.
                    Dim wFrmD As H0908YK.FrmH0908YK_設定
                    wFrmD = New H0908YK.FrmH0908YK_設定
                    wFrmD.ShowDialog()
                    wFrmD = Nothing
                    .CntFP.cntsubFP_Disp(1)

                Case C_F終了        '終了処理
                    '-------------------------------
                    '担当者コード取得
                    '-------------------------------
                    glngIni担当者 = .glngIni担当者              'プリント範囲からコピー

                    ' The staff code, which may have changed on the print-range form, is copied
                    ' first, so that FormClosed writes it back to Xml初期設定.
                    .Close()
                    Me.Close()              'Form 閉じる

                Case C_F実行        '処理開始
                    '----------------------------------------
                    'ＦＲＯＭ－ＳＴＡＲＴ　店舗コード取得
                    '----------------------------------------
                    If gintSyoiTenpo = 3 Then
                        ' When gintSyoiTenpo is 3, the entered store code becomes the session
                        ' store and is saved at once, before the inquiry runs. FormClosed later
                        ' writes back the store from load time.
                        gintIni店舗 = gFrmプリント範囲.txt店舗From.Text
                        'XMLに書き込み
                        gobjCommDB.Xml初期設定.Xml店舗 = Format(gintIni店舗, "0")     'プリント範囲
                        '----------
                        'Xmlに書込
                        '----------
                        gobjCommDB.subXML初期設定_WRITE()
                    End If


                    '----------------------
                    'パラメータ入力チェック
                    '----------------------
                    If Fnc実行条件チェック() Then
                        '----------------------
                        '新規処理実行         
                        '----------------------
                        If Fnc問合せ実行処理() = True Then
                            ' gFrm売掛繰越 is shown modally, so this key returns only after that form
                            ' closes.
                            If mdecRec_Cnt > 0 Then

                                gFrm売掛繰越.ShowDialog()

                            Else                                    'データがない
                                With gobjCommDB
                                    If .FncGET_MSG(15, 15) = True Then
                                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                                    End If
                                End With
                                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)               'プログレス　DISP
                            End If
                        End If
                    End If

                Case C_F中止                   '中止 初期化
                    ' Stop re-runs the ShownGo setup to reset the range fields.
                    Call gFrmプリント範囲_ShownGo()


            End Select

            .mblnChk_Cancel = False
            mblnFrmChg_Cancel = False
        End With

    End Sub
    ''' <summary>
    ''' Clears the staff and customer lists, and reports False when the print-range form's
    ''' mblnERR_On is set, which stops the execute key before any query.
    ''' </summary>
    Private Function Fnc実行条件チェック() As Boolean
        Fnc実行条件チェック = True

        '-----------------------------------------------
        '問合せ開始処理
        '-----------------------------------------------
        gdtbTantoS.Clear()
        gdtbKyakuS.Clear()

        If gFrmプリント範囲.mblnERR_On Then
            '------------------
            '共通エラーチェック
            '------------------
            '呼び元に制御を戻します。
            Fnc実行条件チェック = False
        End If
    End Function


    ''' <summary>
    ''' Sets the common layer's file-save settings for a PDF, lets pfcCSV_Write_Main pick the file,
    ''' and turns mintCSV_Write_Status into a message on the print-range form. Status 0 is success,
    ''' 1 cancellation and 2 a wrong extension; any other status gets a general message. The status
    ''' is also returned to the caller.
    ''' </summary>
    Friend Shared Function subPDFFile_Out() As Integer
        Dim wintRtn_G As Integer

        ' Full-width and half-width spaces are removed from the title, so a title 'A B' with
        ' program id X gives the file name AB_X.PDF.
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF"
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"

        '################################################################
        '書込ファイル選択処理
        '################################################################
        gobjCommDB.pfcCSV_Write_Main()


        wintRtn_G = gobjCommDB.mintCSV_Write_Status

        '----------------------------------
        'ファイル選択キャンセル時は終了
        '----------------------------------
        Select Case wintRtn_G

            Case 0                      '正常終了
                With gobjCommDB
                    If .FncGET_MSG(29, 29) = True Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)'プログレス　DISP

            Case 1                      'ファイル選択キャンセル
                With gobjCommDB
                    If .FncGET_MSG(21, 21) = True Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmプリント範囲.CntFP.cntsubFP_Disp(5)'プログレス　DISP
                End With
            Case 2                      '条件コード不適合 （拡張子違い）
                With gobjCommDB
                    If .FncGET_MSG(22, 22) = True Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmプリント範囲.CntFP.cntsubFP_Disp(5)'プログレス　DISP
                End With
            Case Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmプリント範囲.CntFP.cntsubFP_Disp(5)'プログレス　DISP
                End With
        End Select

        Return wintRtn_G
    End Function

End Class
