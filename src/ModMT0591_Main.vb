''******************************************************************************
''機能：売上ＣＳＶ取込　共通変数・構造体定義
''******************************************************************************
Imports System.IO

Public Module ModMT0591_Main

#Region " 定数 "
    Public Const gstrPGMID As String = "MT0591"
    Public Const gstrName As String = "売上CSV取込"
    ''' <summary>
    ''' The definition lines from the XML settings are split on a literal comma in the form code,
    ''' not on this constant, so changing it does not change how those lines are read.
    ''' </summary>
    Public Const cFld As String = ","          '項目区切り
#End Region

#Region " 構造体 "
    '項目定義
    Public Structure udt項目Data
        ''' <summary>
        ''' One display or report item, filled from fields 1 to 7 of its definition line; strDummy
        ''' and intNull are not among the fields that conversion sets. The Integer members take the
        ''' split text through implicit conversion, so a non-numeric field in a definition line
        ''' fails at load time.
        ''' </summary>
        Public strDummy As String
        Public strName As String
        ''' <summary>
        ''' Per the definition layout, 0 hides the item, 1 shows the heading only and 2 shows
        ''' heading and data. Only values above 0 count toward gintMax_URTZMcolam.
        ''' </summary>
        Public intFlag As Integer
        ''' <summary>
        ''' Column width in half-width characters.
        ''' </summary>
        Public intColam As Integer
        Public intCheck As Integer
        Public intNumeric As Integer
        Public intZero As Integer
        Public intByte As Integer
        Public intNull As Integer
    End Structure

    'ＣＳＶ１行
    Public Structure udtURTZ
        Public mintERR As Integer
        Public mstrErr As String
        Public mintSEQ As Integer
        Public mintLine As Integer
        Public mintSyoriDate As Integer
        Public mintSyoriTime As Integer
        Public mintSDATE As Integer
        Public mintTENPO As Integer
        Public mintREGNO As Integer
        Public mintKUBN As Integer
        Public mlngKYAKU As Long
        Public mlngCCD As Long
        Public mintDDATE As Integer
        Public mintDENP As Integer
        Public mintGYO As Integer
        Public mlngTANTO As Long
        Public mintSIIRE As Integer
        Public mintMAKER As Integer
        Public mintBUMON As Integer
        Public mlngJAN As Long
        Public mintMIX As Integer
        Public mintITAK As Integer
        Public mintTOKUBAI As Integer
        Public mintTAXKUBN As Integer
        Public mdecKOSU As Decimal
        Public mdecDKIN As Decimal
        Public mdecDKINS As Decimal
        Public mdecUKIN As Decimal
        Public mdecUKINS As Decimal
        Public mdecURKIN As Decimal
        Public mdecURKINS As Decimal
        Public mdecDKEI As Decimal
        Public mdecDKEIS As Decimal
        Public mdecUKEI As Decimal
        Public mdecUKEIS As Decimal
        Public mdecURKEI As Decimal
        Public mdecURKEIS As Decimal
        Public mintNKUBN As Integer
        Public mdecNEBK As Decimal
        Public mdecNEBKS As Decimal
        Public mdecSKEIANBN As Decimal
        Public mdecMIXANBN As Decimal
        Public mdecTAXANBN As Decimal
        Public mintKYKSO As Integer
        Public mintKYKSO1 As Integer
        Public mintUTIME As Integer
        Public mstrHINBAN As String
        Public mintCOLONO As Integer
        Public mintSIZENO As Integer
        Public mintKISETU As Integer
        Public mstrCOLOR As String
        Public mstrSSIZE As String
        Public mdecKEI1 As Decimal
        Public mdecKEI2 As Decimal
        Public mdecKEI3 As Decimal
        Public mdecKEI4 As Decimal
        Public mdecKEI5 As Decimal
        Public mdecKEI6 As Decimal
        Public mdecKEI7 As Decimal
        Public mdecKEI8 As Decimal
        Public mdecKEI9 As Decimal
        Public mdecKEI10 As Decimal
    End Structure

    '伝票キー
    Public Structure udtURTZT
        ''' <summary>
        ''' Carries the same five fields that udtURTZ holds under the same names.
        ''' </summary>
        Public mintSDATE As Integer
        Public mintTENPO As Integer
        Public mintREGNO As Integer
        Public mintKUBN As Integer
        Public mintDENP As Integer
    End Structure

    '帳票ヘッダー
    Public Structure udt帳票ヘッダー項目Data
        ''' <summary>
        ''' Names 1 to 30 map to fields 1 to 30 of the header line, taken untrimmed; field 0, the
        ''' label, has no member.
        ''' </summary>
        Public mstrHeaderNm1, mstrHeaderNm2, mstrHeaderNm3, mstrHeaderNm4, mstrHeaderNm5 As String
        Public mstrHeaderNm6, mstrHeaderNm7, mstrHeaderNm8, mstrHeaderNm9, mstrHeaderNm10 As String
        Public mstrHeaderNm11, mstrHeaderNm12, mstrHeaderNm13, mstrHeaderNm14, mstrHeaderNm15 As String
        Public mstrHeaderNm16, mstrHeaderNm17, mstrHeaderNm18, mstrHeaderNm19, mstrHeaderNm20 As String
        Public mstrHeaderNm21, mstrHeaderNm22, mstrHeaderNm23, mstrHeaderNm24, mstrHeaderNm25 As String
        Public mstrHeaderNm26, mstrHeaderNm27, mstrHeaderNm28, mstrHeaderNm29, mstrHeaderNm30 As String
    End Structure

    'コマンドデータ
    Public Structure udtCommandData
        Public mstrConnand As String
    End Structure
#End Region

#Region " 共通オブジェクト "
    ''' <summary>
    ''' Created with no connection string, so one has to be assigned before the connection can be
    ''' opened.
    ''' </summary>
    Public mcnnMate As New Npgsql.NpgsqlConnection()
    Public gobjCommDB As New clsCommDB.mclsCommDB
    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjBumon As New clsBUMON.mclsBUMON
    Public gobjTanto As New clsTANTO.mclsTANTO
    Public gobjSiire As New clsSIIRE.mclsSIIRE
    Public gobjSystm As New clsSYSTM.mclsSYSTM
    Public gobjMaker As New clsMAKER.mclsMAKER
    Public gobjClass As New clsCLASS.mclsCLASS
    Public gobjHinban As New clsHINBAN.mclsHINBAN
    Public gobjSname As New clsSNAME.mclsSNAME
    Public gobjSyohn As New clsSYOHN.mclsSYOHN
    Public gobjTaxMF As New clsTAXMF.mclsTAXMF
    Public gobjRegMF As New clsREGMF.mclsREGMF
    Public gobjKMF As New clsKMF.mclsKMF
    Public gobjMIXMT As New clsMIXMT.mclsMIXMT
    Public gobjURTZ As New clsURTZ.mclsURTZ
    Public gobjJan As New clsJAN.mclsJAN
    Public gobj共通TAX As New cls共通TAX.mcls共通TAX
    Public gobjPassWord As New frmPassWord.mfrmPassWord
    Public gFrm店舗選択 As New frm店舗選択.mfrm店舗選択
    ''' <summary>
    ''' Declared without New, so these stay Nothing until an instance is assigned.
    ''' </summary>
    Public gobjReadFD As OpenFileDialog
    Public gobjWriteFD As SaveFileDialog
    Public gcntFP As cntFkeyPanel.cntFkeyPanel
#End Region

#Region " 初期設定ファイル "
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    Public gintIni下代表示 As Integer
    Public gintIniTotalPage As Integer
    Public gintURDENGYO As Integer
#End Region

#Region " 画面定義 "
    ''' <summary>
    ''' Bound 203 gives slots 0 to 203, and 203 is the highest slot the loader writes. The loader
    ''' fills 0, 2 to 5, 7 to 11, 13 to 45, 53 to 59, 101 to 110 and 201 to 203. Slots it skips keep
    ''' default values: Nothing for strings and 0 for integers, which hides those items under the
    ''' Flag rule.
    ''' </summary>
    Public gudt項目Data(203) As udt項目Data
    ''' <summary>
    ''' Two elements, but the loader fills only element 0.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data(1) As udt帳票ヘッダー項目Data
    Public gudtCommandData(5) As udtCommandData
    Public gstrMT0591Title As String
    Public gHeaderTitle As String
    Public gstr種別 As String
    ''' <summary>
    ''' Taken from field 2 of the type line, where 0 means one row and 1 means two rows.
    ''' </summary>
    Public gint1LineFlag As Integer
    ''' <summary>
    ''' Field 2 of the header definition line.
    ''' </summary>
    Public gint2LineFlag As Integer
    ''' <summary>
    ''' Starts at 0 as a module field and only ever rises while items load. Example: items with Flag
    ''' 2 and width 14, Flag 1 and width 20, and Flag 0 and width 30 leave it at 20.
    ''' </summary>
    Public gintMax_URTZMcolam As Integer
    Public gintMax_URTZTcolam As Integer
    ''' <summary>
    ''' Receives the printer definition line as a whole, without splitting it on commas.
    ''' </summary>
    Public gstrPrinterNm As String
    Public gblnAutoRun As Boolean

    '定義画面のコントロール配列
    Public glblM(80) As Label
    Public gChkT(80) As CheckBox
    Public gtxtC(80) As NnsTextBox.NnsTextBox
    Public gchkM(80) As CheckBox

    '色
    Public gcolBフリー As Color = Color.LightYellow
    Public gcolFフリー As Color = Color.Black
    Public gcolB新規 As Color = Color.LightSkyBlue
    Public gcolF新規 As Color = Color.Black
    Public gcolB変更 As Color = Color.LightGreen
    Public gcolF変更 As Color = Color.Black
    Public gcolB削除 As Color = Color.Khaki
    Public gcolF削除 As Color = Color.Black
    Public gcolB印字 As Color = Color.PaleTurquoise
    Public gcolF印字 As Color = Color.Black
#End Region

#Region " ファイル "
    Public gstrReadFile As String
    Public gstrOKFile As String
    Public gstrNGFile As String
    Public gstrCSV_File_Name As String
    ''' <summary>
    ''' Each stream starts as Nothing and has a lock flag of the same suffix below.
    ''' </summary>
    Public Fs_READ As FileStream
    Public Fs_OK As FileStream
    Public Fs_NG As FileStream
    Public gblnRead_File_Lock As Boolean
    Public gblnOK_File_Lock As Boolean
    Public gblnNG_File_Lock As Boolean
#End Region

#Region " 読込・実行 "
    ''' <summary>
    ''' These arrays are declared without bounds and stay Nothing until they are sized with ReDim.
    ''' </summary>
    Public gudtURTZ() As udtURTZ
    Public gudtURTZT() As udtURTZT
    Public gblnSEQ_ERR() As Boolean
    Public gintERRType As Integer
    Public gintOK_Co As Integer
    Public gintOKNG_Co As Integer
    Public gintNG_Co As Integer
    Public gintWrite_Co As Integer
    Public gintTouroku_Co As Integer
    Public gintWriteLine As Integer
    Public gintPrintType As Integer
    Public gintTenpo() As Integer
    Public gintTenpo_max As Integer

    Public gintGYO As Integer
    ''' <summary>
    ''' Both groups hold the same five key fields as udtURTZT, one set under the Data prefix and one
    ''' under the Back prefix.
    ''' </summary>
    Public gintData_SDATE, gintData_TENPO, gintData_REGNO, gintData_KUBN, gintData_DENP As Integer
    Public gintBack_SDATE, gintBack_TENPO, gintBack_REGNO, gintBack_KUBN, gintBack_DENP As Integer

    '伝票書込用
    Public gudtKEY As clsURTZ.udtURTZ_KEY
    Public gudtM() As clsURTZ.udtURTZM
    Public gudtT() As clsURTZ.udtURTZT
    Public gdecKOSU, gdecURKEIS, gdecNEBK As Decimal
    Public gdecSTAX_ALL, gdecUTAX_ALL, gdecHTAX_ALL, gdecSTAX, gdecUTAX As Decimal
    Public glngKYAKU, glngCCD, glngTANTO As Long
    Public gintDDATE, gintKYKSO, gintKYKSO1, gintUTIME As Integer
#End Region

#Region " マスタ "
    ''' <summary>
    ''' Each table is created empty here, with no columns until it is filled.
    ''' </summary>
    Public gdtbTenpo As New DataTable
    Public gdtbBumon As New DataTable
    Public gdtbMaker As New DataTable
    Public gdtbClass As New DataTable
    Public gdtbSiire As New DataTable
    Public gdtbHinban As New DataTable
    Public gdtbTanto As New DataTable
    Public gdtbSname As New DataTable
    Public gdtbRegMF As New DataTable
    Public gdtbMixMT As New DataTable
#End Region

End Module
