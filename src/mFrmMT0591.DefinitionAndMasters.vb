' Fills shared item-definition arrays from comma-separated screen-definition strings, then loads
' master tables into keyed DataTables and checks codes against them. subXml_to_項目Data splits each
' definition string and gives the fields to sub各項目定義変換処理 with a fixed slot number; that helper
' also keeps running column maxima for slots below 100 and slots 100–199. Report header names and
' command values go through their own helpers. SubDataTable_set gives each master DataTable its
' primary key before the master object fills it, and the Fnc*_Check functions depend on those keys
' for Rows.Find, so the tables must be loaded before any check runs.
Partial Public Class mFrmMT0591
    Inherits Form

#Region "クラス変数"

#Region "Command Line変数"
#End Region

#Region "XMLデータ格納用変数"
#End Region

#End Region

#Region "XMLファイル変換処理"
    '************************************************************************************************
    '* 機能：XMLデータを変数へセット
    '************************************************************************************************
    Public Sub subXml_to_項目Data()

        ' Both arrays are reused for every definition string, and each Split replaces the previous
        ' contents.
        Dim strXmlNm(), strXmlTitle() As String

        gudt項目Data(0).intColam = 14

        ' Field 1 of the trimmed name string becomes the screen title. A string with fewer than
        ' two comma fields raises IndexOutOfRangeException here.
        strXmlNm = Split(mXml画面定義.Xml名称, ",")
        gstrMT0591Title = strXmlNm(1).Trim

        strXmlTitle = Split(mXml画面定義.Xmlタイトル, ",")
        gHeaderTitle = strXmlTitle(1).Trim

#Region "ヘダー"
        '種別
        strXmlTitle = Split(mXml画面定義.Xml種別, ",")
        ' Field 2 is text and is converted implicitly into the flag. Non-numeric text fails at
        ' this assignment.
        gint1LineFlag = strXmlTitle(2)
        gstr種別 = strXmlTitle(1).Trim

        'ヘダー
        strXmlTitle = Split(mXml画面定義.Xmlヘダー, ",")
        gint2LineFlag = strXmlTitle(2)

        'タイトル
        strXmlTitle = Split(mXml画面定義.Xmlタイトル, ",")
        ' The title string is split a second time so that all of its fields also fill slot 0.
        ' Field 1 serves both gHeaderTitle and slot 0's name.
        sub各項目定義変換処理(strXmlTitle, 0)
#End Region

        ' Resets the running maximum before any slot below 100 is parsed, so it reflects only this
        ' load. gintMax_URTZTcolam is not reset here, so its starting value comes from elsewhere.
        gintMax_URTZMcolam = 0
#Region "URTZM固定項目"
        '処理日付
        strXmlTitle = Split(mXml画面定義.Xml処理日付, ",")
        ' Slot numbers are fixed positions in gudt項目Data. Slots 1, 6 and 12 are not filled by this
        ' method.
        sub各項目定義変換処理(strXmlTitle, 2)

        '店舗
        strXmlTitle = Split(mXml画面定義.Xml店舗, ",")
        sub各項目定義変換処理(strXmlTitle, 3)

        'レジ
        strXmlTitle = Split(mXml画面定義.Xmlレジ, ",")
        sub各項目定義変換処理(strXmlTitle, 4)

        '区分
        strXmlTitle = Split(mXml画面定義.Xml区分, ",")
        sub各項目定義変換処理(strXmlTitle, 5)

        '履歴番号
        strXmlTitle = Split(mXml画面定義.Xml履歴, ",")
        sub各項目定義変換処理(strXmlTitle, 7)

        'カード取引区分
        strXmlTitle = Split(mXml画面定義.Xmlカード, ",")
        sub各項目定義変換処理(strXmlTitle, 8)

        '伝票日付
        strXmlTitle = Split(mXml画面定義.Xml伝票日付, ",")
        sub各項目定義変換処理(strXmlTitle, 9)

        '伝票番号
        strXmlTitle = Split(mXml画面定義.Xml伝票番号, ",")
        sub各項目定義変換処理(strXmlTitle, 10)

        '行番号
        strXmlTitle = Split(mXml画面定義.Xml行番号, ",")
        sub各項目定義変換処理(strXmlTitle, 11)

        '担当者
        strXmlTitle = Split(mXml画面定義.Xml担当者, ",")
        sub各項目定義変換処理(strXmlTitle, 13)

        '仕入先
        strXmlTitle = Split(mXml画面定義.Xml仕入先, ",")
        sub各項目定義変換処理(strXmlTitle, 14)

        'メーカー
        strXmlTitle = Split(mXml画面定義.Xmlメーカー, ",")
        sub各項目定義変換処理(strXmlTitle, 15)

        '部門
        strXmlTitle = Split(mXml画面定義.Xml部門, ",")
        sub各項目定義変換処理(strXmlTitle, 16)

        '部門客数
        strXmlTitle = Split(mXml画面定義.Xml部門客数, ",")
        sub各項目定義変換処理(strXmlTitle, 17)

        '商品
        strXmlTitle = Split(mXml画面定義.Xml商品, ",")
        sub各項目定義変換処理(strXmlTitle, 18)

        'ミックスグループ
        strXmlTitle = Split(mXml画面定義.Xmlミックス, ",")
        sub各項目定義変換処理(strXmlTitle, 19)

        '委託
        strXmlTitle = Split(mXml画面定義.Xml委託, ",")
        sub各項目定義変換処理(strXmlTitle, 20)

        '特売
        strXmlTitle = Split(mXml画面定義.Xml特売, ",")
        sub各項目定義変換処理(strXmlTitle, 21)

        '税区分
        strXmlTitle = Split(mXml画面定義.Xml税区分, ",")
        sub各項目定義変換処理(strXmlTitle, 22)

        '数量
        strXmlTitle = Split(mXml画面定義.Xml数量, ",")
        sub各項目定義変換処理(strXmlTitle, 23)

        '原価
        strXmlTitle = Split(mXml画面定義.Xml原価, ",")
        sub各項目定義変換処理(strXmlTitle, 24)

        '原価S
        strXmlTitle = Split(mXml画面定義.Xml原価S, ",")
        sub各項目定義変換処理(strXmlTitle, 25)

        '売価
        strXmlTitle = Split(mXml画面定義.Xml売価, ",")
        sub各項目定義変換処理(strXmlTitle, 26)

        '売価S
        strXmlTitle = Split(mXml画面定義.Xml売価S, ",")
        sub各項目定義変換処理(strXmlTitle, 27)

        '売上売価
        strXmlTitle = Split(mXml画面定義.Xml売上売価, ",")
        sub各項目定義変換処理(strXmlTitle, 28)

        '売上売価S
        strXmlTitle = Split(mXml画面定義.Xml売上売価S, ",")
        sub各項目定義変換処理(strXmlTitle, 29)

        '原価合計
        strXmlTitle = Split(mXml画面定義.Xml原価合計, ",")
        sub各項目定義変換処理(strXmlTitle, 30)

        '原価合計S
        strXmlTitle = Split(mXml画面定義.Xml原価合計S, ",")
        sub各項目定義変換処理(strXmlTitle, 31)


        '売価合計
        strXmlTitle = Split(mXml画面定義.Xml売価合計, ",")
        sub各項目定義変換処理(strXmlTitle, 32)


        '売価合計S
        strXmlTitle = Split(mXml画面定義.Xml売価合計S, ",")
        sub各項目定義変換処理(strXmlTitle, 33)

        '売上売価合計
        strXmlTitle = Split(mXml画面定義.Xml売上売価合計, ",")
        sub各項目定義変換処理(strXmlTitle, 34)

        '売上売価合計S
        strXmlTitle = Split(mXml画面定義.Xml売上売価合計S, ",")
        sub各項目定義変換処理(strXmlTitle, 35)

        '値引区分
        strXmlTitle = Split(mXml画面定義.Xml値引区分, ",")
        sub各項目定義変換処理(strXmlTitle, 36)

        '値引
        strXmlTitle = Split(mXml画面定義.Xml値引, ",")
        sub各項目定義変換処理(strXmlTitle, 37)

        '値引S
        strXmlTitle = Split(mXml画面定義.Xml値引S, ",")
        sub各項目定義変換処理(strXmlTitle, 38)

        '小計按分
        strXmlTitle = Split(mXml画面定義.Xml小計按分, ",")
        sub各項目定義変換処理(strXmlTitle, 39)

        'ミックス按分
        strXmlTitle = Split(mXml画面定義.Xmlミックス按分, ",")
        sub各項目定義変換処理(strXmlTitle, 40)

        '税金按分
        strXmlTitle = Split(mXml画面定義.Xml税金按分, ",")
        sub各項目定義変換処理(strXmlTitle, 41)

        '客層
        strXmlTitle = Split(mXml画面定義.Xml客層, ",")
        sub各項目定義変換処理(strXmlTitle, 42)

        '客層1
        strXmlTitle = Split(mXml画面定義.Xml客層1, ",")
        sub各項目定義変換処理(strXmlTitle, 43)

        '売上時刻
        strXmlTitle = Split(mXml画面定義.Xml売上時刻, ",")
        sub各項目定義変換処理(strXmlTitle, 44)

        '在庫更新
        strXmlTitle = Split(mXml画面定義.Xml在庫更新, ",")
        sub各項目定義変換処理(strXmlTitle, 45)

        '品番
        strXmlTitle = Split(mXml画面定義.Xml品番, ",")
        ' Numbering jumps from 45 to 53, so slots 46–52 stay as they were before this call.
        sub各項目定義変換処理(strXmlTitle, 53)

        'カラー
        strXmlTitle = Split(mXml画面定義.Xmlカラー, ",")
        sub各項目定義変換処理(strXmlTitle, 54)

        'サイズ
        strXmlTitle = Split(mXml画面定義.Xmlサイズ, ",")
        sub各項目定義変換処理(strXmlTitle, 55)

        '季節
        strXmlTitle = Split(mXml画面定義.Xml季節, ",")
        sub各項目定義変換処理(strXmlTitle, 56)

        'カラー名称
        strXmlTitle = Split(mXml画面定義.Xmlカラー名称, ",")
        sub各項目定義変換処理(strXmlTitle, 57)

        'サイズ名称
        strXmlTitle = Split(mXml画面定義.Xmlサイズ名称, ",")
        sub各項目定義変換処理(strXmlTitle, 58)

        'DUMMY
        strXmlTitle = Split(mXml画面定義.XmlDummy, ",")
        sub各項目定義変換処理(strXmlTitle, 59)

#End Region

#Region "URTZT 固定項目"

        strXmlTitle = Split(mXml画面定義.Xml計1, ",")
        ' Slots 101–110 fall in the 100–199 range, so an enabled slot here can raise
        ' gintMax_URTZTcolam.
        sub各項目定義変換処理(strXmlTitle, 101)

        strXmlTitle = Split(mXml画面定義.Xml計2, ",")
        sub各項目定義変換処理(strXmlTitle, 102)

        strXmlTitle = Split(mXml画面定義.Xml計3, ",")
        sub各項目定義変換処理(strXmlTitle, 103)

        strXmlTitle = Split(mXml画面定義.Xml計4, ",")
        sub各項目定義変換処理(strXmlTitle, 104)

        strXmlTitle = Split(mXml画面定義.Xml計5, ",")
        sub各項目定義変換処理(strXmlTitle, 105)

        strXmlTitle = Split(mXml画面定義.Xml計6, ",")
        sub各項目定義変換処理(strXmlTitle, 106)

        strXmlTitle = Split(mXml画面定義.Xml計7, ",")
        sub各項目定義変換処理(strXmlTitle, 107)

        strXmlTitle = Split(mXml画面定義.Xml計8, ",")
        sub各項目定義変換処理(strXmlTitle, 108)

        strXmlTitle = Split(mXml画面定義.Xml計9, ",")
        sub各項目定義変換処理(strXmlTitle, 109)

        strXmlTitle = Split(mXml画面定義.Xml計10, ",")
        sub各項目定義変換処理(strXmlTitle, 110)
#End Region

        'ファイル情報
        strXmlTitle = Split(mXml画面定義.Xml読込ファイル, ",")
        ' Slots 201–203 are above both ranges tested in sub各項目定義変換処理, so they skip the URTZT
        ' update.
        sub各項目定義変換処理(strXmlTitle, 201)

        strXmlTitle = Split(mXml画面定義.Xml正常ファイル, ",")
        sub各項目定義変換処理(strXmlTitle, 202)

        strXmlTitle = Split(mXml画面定義.Xmlエラーファイル, ",")
        sub各項目定義変換処理(strXmlTitle, 203)

        '帳票ヘッダー 
        strXmlTitle = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        ' Header fields 1–30 go into header slot 0 and field 0 is ignored. The string needs at
        ' least 31 comma fields.
        sub帳票ヘッダー項目定義変換処理(strXmlTitle, 0)
        '帳票プリンター
        gstrPrinterNm = mXml画面定義.Xmlプリンター

        'Command Data
        strXmlTitle = Split(mstrCommand, ",")
        ' The command string is split the same way. Its values are stored one slot higher, in
        ' gudtCommandData(1) to (5).
        subＣｏｍｍａｎｄ項目定義変換処理(strXmlTitle)

        ' Only an exact "1" in the first command value turns on auto-run. Any other value leaves
        ' gblnAutoRun as it already was, because nothing sets it to False here.
        If gudtCommandData(1).mstrConnand = "1" Then
            gblnAutoRun = True
        End If
    End Sub


    ''' <summary>
    ''' Copies comma fields 0–8 into slot intI, so every definition string needs at least nine
    ''' fields. The numeric fields are converted implicitly from text. Afterwards the slot's column
    ''' can raise a running maximum, but only when its flag is above zero. Example: slot 3 with flag
    ''' 1 and column 5 while gintMax_URTZMcolam is 3 sets the maximum to 5. The same slot with flag
    ''' 0 and column 9 leaves it at 3.
    ''' </summary>
    Private Sub sub各項目定義変換処理(strData() As String, intI As Integer)
        gudt項目Data(intI).strDummy = strData(0)
        gudt項目Data(intI).strName = strData(1)
        gudt項目Data(intI).intFlag = strData(2)
        gudt項目Data(intI).intColam = strData(3)
        gudt項目Data(intI).intCheck = strData(4)
        gudt項目Data(intI).intNumeric = strData(5)
        gudt項目Data(intI).intZero = strData(6)
        gudt項目Data(intI).intByte = strData(7)
        gudt項目Data(intI).intNull = strData(8)

        ' Slots below 100 count toward the URTZM maximum and slots 100–199 count toward the URTZT
        ' maximum. Slots from 200 up match neither branch.
        If intI < 100 Then
            If gudt項目Data(intI).intFlag > 0 AndAlso gudt項目Data(intI).intColam > gintMax_URTZMcolam Then
                gintMax_URTZMcolam = gudt項目Data(intI).intColam

            End If
        ElseIf intI < 200 Then
            If gudt項目Data(intI).intFlag > 0 AndAlso gudt項目Data(intI).intColam > gintMax_URTZTcolam Then
                gintMax_URTZTcolam = gudt項目Data(intI).intColam

            End If
        End If

        If gudt項目Data(intI).intFlag > 0 AndAlso gudt項目Data(intI).intColam > gintMax_URTZMcolam Then
            gintMax_URTZMcolam = gudt項目Data(intI).intColam

        End If


    End Sub

    ''' <summary>
    ''' Maps each split command value to the gudtCommandData entry one index higher.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(strData() As String)

        ' Loops only over the fields present. Fields past index 4 have no Case and are ignored.
        ' With fewer than five fields, the later entries keep their earlier values.
        For intC As Integer = 0 To strData.GetUpperBound(0)
            Select Case intC
                Case 0
                    gudtCommandData(1).mstrConnand = strData(0)
                Case 1
                    gudtCommandData(2).mstrConnand = strData(1)
                Case 2
                    gudtCommandData(3).mstrConnand = strData(2)
                Case 3
                    gudtCommandData(4).mstrConnand = strData(3)
                Case 4
                    gudtCommandData(5).mstrConnand = strData(4)

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Copies header names from fields 1–30 into header slot intI. Field 0 is not read.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(strData() As String, intI As Integer)


        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm1 = strData(1)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm2 = strData(2)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm3 = strData(3)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm4 = strData(4)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm5 = strData(5)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm6 = strData(6)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm7 = strData(7)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm8 = strData(8)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm9 = strData(9)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm10 = strData(10)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm11 = strData(11)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm12 = strData(12)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm13 = strData(13)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm14 = strData(14)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm15 = strData(15)

        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm16 = strData(16)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm17 = strData(17)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm18 = strData(18)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm19 = strData(19)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm20 = strData(20)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm21 = strData(21)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm22 = strData(22)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm23 = strData(23)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm24 = strData(24)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm25 = strData(25)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm26 = strData(26)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm27 = strData(27)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm28 = strData(28)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm29 = strData(29)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm30 = strData(30)
    End Sub
#End Region

#Region "マスターデータセット＆データ存在チェック"


    ''' <summary>
    ''' Each loader adds its key columns and then fills its table once. A second call would add a
    ''' column name that already exists, which DataColumnCollection rejects. Every check function
    ''' below needs its table loaded first.
    ''' </summary>
    Private Sub SubDataTable_set()
        SubDataTable_Tenpo()        '店舗
        SubDataTable_bumon()        '部門
        SubDataTable_maker()        'メーカー
        SubDataTable_Class()        '分類
        SubDataTable_Siire()        '仕入先
        SubDataTable_Hinban()       '品番
        SubDataTable_Tanto()        '担当者
        SubDataTable_Sname()        '科目警告
        SubDataTable_RegMF()        '付属KEY
        SubDataTable_MixMT()        'ミックス
    End Sub


#Region "マスター読込"

    ''' <summary>
    ''' A single Int32 "CD" primary key lets FncTenpo_Check look up a store with Rows.Find. The
    ''' master object fills the table for the company code taken from gintIni会社.
    ''' </summary>
    Private Sub SubDataTable_Tenpo()
        Dim column(0) As DataColumn

        column(0) = gdtbTenpo.Columns.Add("CD", GetType(System.Int32))

        ' The key must be set before the fill so that rows are indexed by CD as they arrive.
        gdtbTenpo.PrimaryKey = column

        With gobjTenpo
            .mintKAISYA = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbTenpo)
        End With
    End Sub

    Private Sub SubDataTable_bumon()
        Dim column(0) As DataColumn

        column(0) = gdtbBumon.Columns.Add("CD", GetType(System.Int32))

        gdtbBumon.PrimaryKey = column

        With gobjBumon
            .mintKaisya = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbBumon)
        End With
    End Sub

    Private Sub SubDataTable_maker()
        Dim column(0) As DataColumn

        column(0) = gdtbMaker.Columns.Add("CD", GetType(System.Int32))

        gdtbMaker.PrimaryKey = column

        With gobjMaker
            .mintKaisya = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbMaker)
        End With
    End Sub

    Private Sub SubDataTable_Class()
        Dim column(0) As DataColumn

        column(0) = gdtbClass.Columns.Add("CD", GetType(System.Int32))

        gdtbClass.PrimaryKey = column

        With gobjClass
            .mintKaisya = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbClass)
        End With
    End Sub

    Private Sub SubDataTable_Siire()
        Dim column(0) As DataColumn

        column(0) = gdtbSiire.Columns.Add("CD", GetType(System.Int32))

        gdtbSiire.PrimaryKey = column

        With gobjSiire
            .mintKAISYA = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbSiire)
        End With
    End Sub

    ''' <summary>
    ''' Item numbers are keyed by maker and item-number string together, so the same item number can
    ''' exist under different makers.
    ''' </summary>
    Private Sub SubDataTable_Hinban()
        Dim column(1) As DataColumn

        column(0) = gdtbHinban.Columns.Add("MAKER", GetType(System.Int32))
        column(1) = gdtbHinban.Columns.Add("HINBAN", GetType(System.String))

        gdtbHinban.PrimaryKey = column

        With gobjHinban
            .mintKAISYA = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbHinban)
        End With
    End Sub

    Private Sub SubDataTable_Tanto()
        Dim column(0) As DataColumn

        ' This key is Int64 rather than Int32, which matches the Long parameter of FncTanto_Check.
        column(0) = gdtbTanto.Columns.Add("CD", GetType(System.Int64))

        gdtbTanto.PrimaryKey = column

        With gobjTanto
            .mintKAISYA = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbTanto)
        End With
    End Sub

    ''' <summary>
    ''' Two-part key of main and sub code, used by FncSName_Check.
    ''' </summary>
    Private Sub SubDataTable_Sname()
        Dim column(1) As DataColumn

        column(0) = gdtbSname.Columns.Add("Main", GetType(System.Int32))
        column(1) = gdtbSname.Columns.Add("Sub", GetType(System.Int32))

        gdtbSname.PrimaryKey = column

        With gobjSname
            .mintKaisya = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbSname)
        End With
    End Sub

    Private Sub SubDataTable_RegMF()
        Dim column(1) As DataColumn

        column(0) = gdtbRegMF.Columns.Add("TENPO", GetType(System.Int32))
        column(1) = gdtbRegMF.Columns.Add("REGNO", GetType(System.Int32))

        gdtbRegMF.PrimaryKey = column

        With gobjRegMF
            .mintKaisya = gintIni会社
            ' Register data is loaded through a different fill method, FncREGMF_DataTable_Get_2,
            ' into a TENPO plus REGNO key.
            Call .FncREGMF_DataTable_Get_2(gdtbRegMF)
        End With
    End Sub

    Private Sub SubDataTable_MixMT()
        Dim column(1) As DataColumn

        ' Mix groups are keyed per store, so the same CD can appear under several stores.
        column(0) = gdtbMixMT.Columns.Add("TENPO", GetType(System.Int32))
        column(1) = gdtbMixMT.Columns.Add("CD", GetType(System.Int32))

        gdtbMixMT.PrimaryKey = column

        With gobjMIXMT
            .mintKAISYA = gintIni会社
            Call .fncSQL_DataTable_Index_Get(gdtbMixMT)
        End With
    End Sub
#End Region

#Region "データチェック"

    ''' <summary>
    ''' Returns True when the store code is found, or when it is 0. A zero code is treated as not
    ''' entered and skips the lookup. A code missing from the table returns False.
    ''' </summary>
    Private Function FncTenpo_Check(ByVal intCD As Integer) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If intCD = 0 Then : Return blnRC : End If

        objKey(0) = intCD
        ' Rows.Find uses the primary key set in SubDataTable_Tenpo. It returns Nothing when no row
        ' matches.
        dr = gdtbTenpo.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Same rule as the store check: 0 passes, otherwise the code must exist in gdtbBumon.
    ''' </summary>
    Private Function FncBumon_Check(ByVal intCD As Integer) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If intCD = 0 Then : Return blnRC : End If

        objKey(0) = intCD
        dr = gdtbBumon.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Same rule: 0 passes, otherwise the code must exist in gdtbMaker.
    ''' </summary>
    Private Function FncMaker_Check(ByVal intCD As Integer) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If intCD = 0 Then : Return blnRC : End If

        objKey(0) = intCD
        dr = gdtbMaker.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Same rule: 0 passes, otherwise the code must exist in gdtbClass.
    ''' </summary>
    Private Function FncClass_Check(ByVal intCD As Integer) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If intCD = 0 Then : Return blnRC : End If

        objKey(0) = intCD
        dr = gdtbClass.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Same rule: 0 passes, otherwise the code must exist in gdtbSiire.
    ''' </summary>
    Private Function FncSiire_Check(ByVal intCD As Integer) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If intCD = 0 Then : Return blnRC : End If

        objKey(0) = intCD
        dr = gdtbSiire.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Checks a maker and item-number pair against the two-column key. The maker is only tested
    ''' together with a non-blank item number.
    ''' </summary>
    Private Function FncHinban_Check(ByVal intMaker As Integer, ByVal strHinban As String) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(1) As Object
        Dim dr As DataRow

        ' A blank or all-space item number passes. The Trim call raises NullReferenceException if
        ' strHinban is Nothing.
        If strHinban.Trim = "" Then : Return blnRC : End If

        objKey(0) = intMaker
        ' Surrounding spaces are trimmed before lookup, so " A100 " finds the row keyed "A100".
        objKey(1) = strHinban.Trim
        dr = gdtbHinban.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' 0 passes. Otherwise the Long code is looked up against the Int64 key of gdtbTanto.
    ''' </summary>
    Private Function FncTanto_Check(ByVal lngCD As Long) As Boolean

        Dim blnRC As Boolean = True
        Dim objKey(0) As Object
        Dim dr As DataRow

        If lngCD = 0 Then : Return blnRC : End If

        objKey(0) = lngCD
        dr = gdtbTanto.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC

    End Function

    ''' <summary>
    ''' Only a zero sub code skips the lookup. A zero main code with a non-zero sub code is still
    ''' looked up and must exist as a pair.
    ''' </summary>
    Private Function FncSName_Check(ByVal intMain As Integer, ByVal intSub As Integer) As Boolean
        Dim blnRC As Boolean = True
        Dim objKey(1) As Object
        Dim dr As DataRow

        If intSub = 0 Then : Return blnRC : End If


        objKey(0) = intMain
        objKey(1) = intSub
        dr = gdtbSname.Rows.Find(objKey)
        If dr Is Nothing Then
            blnRC = False
        End If

        Return blnRC
    End Function

#End Region

#End Region

End Class
