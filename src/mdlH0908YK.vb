''' <summary>
''' H0908YK の共通変数と共通構造体
''' </summary>
Public Module mdlH0908YK
    '----------------------------
    '共通オブジェクト
    '----------------------------
    Public gobjCommDB As New clsCommDB
    ''' <summary>
    ''' Each of these objects and forms is created once, when the module is first used, and then
    ''' shared by the whole program; the tests reach the print-range and result screens only through
    ''' gFrmプリント範囲 and gFrm売掛繰越, so both screens stay the same instance on every visit.
    ''' </summary>
    Public gobjTenpo As New clsTenpo
    Public gobjKMF As New clsKMF
    ''' <summary>
    ''' A second, separate clsKMF instance; it shares no state with gobjKMF. The same holds for
    ''' gobjURTZ配列 and gobjURTZ.
    ''' </summary>
    Public gobjKMF配列 As New clsKMF
    Public gobjSname As New clsSname
    Public gobjTanto As New clsTanto
    Public gobjURTZ As New clsURTZ
    Public gobjURTZ配列 As New clsURTZ
    Public gobjTANFURI As New clsTANFURI
    Public gobjSystm As New clsSystm
    Public gFrmMs_Get As New FrmMs_Get
    Public gFrm買掛売掛明細 As New Frm買掛売掛明細
    Public gFrmプリント範囲 As New Frmプリント範囲
    Public gFrm売掛繰越 As New Frm売掛繰越
    ''' <summary>
    ''' Created with no connection string and not opened, so ConnectionString must be set and Open
    ''' called before any command runs on it.
    ''' </summary>
    Public mcnnMate As New Npgsql.NpgsqlConnection

    ''' <summary>
    ''' These tables start with no columns and no rows; whatever fills them must also define their
    ''' columns.
    ''' </summary>
    Public gdtbMain As New DataTable
    Public gdtbDisp As New DataTable
    Public gdtbTantoS As New DataTable
    Public gdtbKyakuS As New DataTable

    ''' <summary>
    ''' The only string here given a value at declaration; the CSV test expects this same id in the
    ''' heading line of the file it writes. Every other string below stays Nothing until it is set.
    ''' </summary>
    Public gstrPGMID As String = "H0908YK"
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gHeaderTitle As String
    Public gstrPrinterNm As String
    Public gstrIni名称 As String
    Public gstrIni端末名称 As String
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gstrIniプリンター As String

    ''' <summary>
    ''' Integers start at 0, so 0 is what any reader of these fields sees before setup assigns them.
    ''' </summary>
    Public gintPrintType As Integer
    Public gintRbn1_type As Integer
    Public gintRbn2_type As Integer
    Public gintRbn3_type As Integer
    Public gintSime As Integer
    Public gintEndDate As Integer
    Public gintSyoiTenpo As Integer
    Public gintini店舗_Back As Integer
    Public gint期首 As Integer
    Public gint締日 As Integer
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gintIni端末 As Integer
    Public gintInt複数起動 As Integer
    Public gintIniCSV_READ_Last As Integer
    Public gintIniCSV_WRITE_Last As Integer
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gintIni週開始曜日 As Integer

    ''' <summary>
    ''' Long is needed for codes as long as the 9999999999999 the tests type as an upper bound,
    ''' which is far past Integer's limit of 2,147,483,647.
    ''' </summary>
    Public glngKyaku_S As Long
    Public glngKyaku_E As Long
    Public glngTanto_S As Long
    Public glngTanto_E As Long
    Public glngIni担当者 As Long

    ''' <summary>
    ''' In VB.NET every name in the list takes the trailing As Boolean, so all eight flags on each
    ''' of these three lines are Boolean and start False.
    ''' </summary>
    Public gblnChk1_Flag1, gblnChk1_Flag2, gblnChk1_Flag3, gblnChk1_Flag4, gblnChk1_Flag5, gblnChk1_Flag6, gblnChk1_Flag7, gblnChk1_Flag8 As Boolean
    Public gblnChk2_Flag1, gblnChk2_Flag2, gblnChk2_Flag3, gblnChk2_Flag4, gblnChk2_Flag5, gblnChk2_Flag6, gblnChk2_Flag7, gblnChk2_Flag8 As Boolean
    Public gblnChk3_Flag1, gblnChk3_Flag2, gblnChk3_Flag3, gblnChk3_Flag4, gblnChk3_Flag5, gblnChk3_Flag6, gblnChk3_Flag7, gblnChk3_Flag8 As Boolean
    Public gblnIni実行chk As Boolean
    Public mblnFrmChg_Cancel As Boolean

    '----------------------------
    'ファンクションキーの色
    '----------------------------
    Public gcolB表示 As Color = Color.LightSkyBlue
    ''' <summary>
    ''' These are fixed at load; each of the four modes (表示, 即印字, ＰＤＦ, ＣＳＶ) gets one light colour
    ''' under B and Black under F.
    ''' </summary>
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Khaki
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.Plum
    Public gcolFＣＳＶ As Color = Color.Black

    '----------------------------
    '画面項目定義
    '----------------------------
    Public Structure udt項目Data
        ''' <summary>
        ''' A Structure is a value type, so copying gudt項目Data(i) into a local and changing the copy
        ''' leaves the array unchanged; write the changes back through the element.
        ''' </summary>
        Public mstrName As String
        Public mintFlag As Integer
        Public mintKey As Integer
        Public mintPosX As Integer
        Public mintPosY As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        Public mintToTxtFlag As Integer
        ''' <summary>
        ''' These are Long, like the glng range fields, so a 13-digit default bound fits.
        ''' </summary>
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure

    'チェックボックス・ラジオボックスの定義
    Public Structure udtグループ項目Data
        ''' <summary>
        ''' There are exactly six fixed checkbox slots, each with a flag, an X, a Y, a caption and a
        ''' checked state; a seventh needs new fields here.
        ''' </summary>
        Public mintFlag As Integer
        Public mstrGbxNm As String
        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
        Public mblnchkNm1Flag As Boolean
        Public mintchkNm1_X As Integer
        Public mintchkNm1_Y As Integer
        Public mstrchkNm1 As String
        Public mblnchkNm1_Chk As Boolean
        Public mblnchkNm2Flag As Boolean
        Public mintchkNm2_X As Integer
        Public mintchkNm2_Y As Integer
        Public mstrchkNm2 As String
        Public mblnchkNm2_Chk As Boolean
        Public mblnchkNm3Flag As Boolean
        Public mintchkNm3_X As Integer
        Public mintchkNm3_Y As Integer
        Public mstrchkNm3 As String
        Public mblnchkNm3_Chk As Boolean
        Public mblnchkNm4Flag As Boolean
        Public mintchkNm4_X As Integer
        Public mintchkNm4_Y As Integer
        Public mstrchkNm4 As String
        Public mblnchkNm4_Chk As Boolean
        Public mblnchkNm5Flag As Boolean
        Public mintchkNm5_X As Integer
        Public mintchkNm5_Y As Integer
        Public mstrchkNm5 As String
        Public mblnchkNm5_Chk As Boolean
        Public mblnchkNm6Flag As Boolean
        Public mintchkNm6_X As Integer
        Public mintchkNm6_Y As Integer
        Public mstrchkNm6 As String
        Public mblnchkNm6_Chk As Boolean
    End Structure

    ''' <summary>
    ''' The thirty header names are separate fields rather than an array, so code that walks them
    ''' must name each one.
    ''' </summary>
    Public Structure udt帳票ヘッダー項目Data
        Public mstrHeaderNm1 As String
        Public mstrHeaderNm2 As String
        Public mstrHeaderNm3 As String
        Public mstrHeaderNm4 As String
        Public mstrHeaderNm5 As String
        Public mstrHeaderNm6 As String
        Public mstrHeaderNm7 As String
        Public mstrHeaderNm8 As String
        Public mstrHeaderNm9 As String
        Public mstrHeaderNm10 As String
        Public mstrHeaderNm11 As String
        Public mstrHeaderNm12 As String
        Public mstrHeaderNm13 As String
        Public mstrHeaderNm14 As String
        Public mstrHeaderNm15 As String
        Public mstrHeaderNm16 As String
        Public mstrHeaderNm17 As String
        Public mstrHeaderNm18 As String
        Public mstrHeaderNm19 As String
        Public mstrHeaderNm20 As String
        Public mstrHeaderNm21 As String
        Public mstrHeaderNm22 As String
        Public mstrHeaderNm23 As String
        Public mstrHeaderNm24 As String
        Public mstrHeaderNm25 As String
        Public mstrHeaderNm26 As String
        Public mstrHeaderNm27 As String
        Public mstrHeaderNm28 As String
        Public mstrHeaderNm29 As String
        Public mstrHeaderNm30 As String
    End Structure

    Public Structure udtCommandData
        ''' <summary>
        ''' The field is spelled mstrConnand; any code that uses it must keep that spelling.
        ''' </summary>
        Public mstrConnand As String
    End Structure

    ''' <summary>
    ''' VB bounds are inclusive, so (15) gives 16 elements, 0 to 15; likewise (2) gives 3, (3) gives
    ''' 4, (4) gives 5 and (5) gives 6. Every element starts as a default structure, with Nothing
    ''' strings, 0 numbers and False flags.
    ''' </summary>
    Public gudt項目Data(15) As udt項目Data
    Public gudtチェックボックス項目Data(2) As udtグループ項目Data
    Public gudtラジオボックス項目Data(3) As udtグループ項目Data
    Public gudt帳票ヘッダー項目Data(4) As udt帳票ヘッダー項目Data
    Public gudtCommandData(5) As udtCommandData
End Module
