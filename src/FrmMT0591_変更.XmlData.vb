' Turns the comma-separated definition lines held in the XmlData value mXml画面定義 into the shared
' globals that the screen and report use. subXml_to_項目Data first takes the title, header text and
' two line flags directly from fixed fields of the 名称, タイトル, 種別 and ヘダー lines. It then passes each
' item line to sub各項目定義変換処理 with a fixed slot number in gudt項目Data, and the report-header line to
' sub帳票ヘッダー項目定義変換処理. Every line is read by position, so a line with fewer fields than the code
' indexes raises IndexOutOfRangeException and stops the load partway, with the earlier slots
' already filled.
Partial Public Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    'パブリック変数一覧
    ''' <summary>
    ''' Each member holds one comma-separated definition line from the XML settings file. Field 0 is
    ''' the line's own label and is never read, so values start at field 1.
    ''' </summary>
    Public Structure XmlData
        ''' <summary>
        ''' Only field 1 is read, trimmed, into gstrMT0591Title.
        ''' </summary>
        Public Xml名称 As String
        ''' <summary>
        ''' Read twice: field 1 becomes gHeaderTitle, and the whole line also fills item slot 0.
        ''' </summary>
        Public Xmlタイトル As String
        ''' <summary>
        ''' Field 1 is the type text and field 2 the line flag; this line is not passed to the item
        ''' parser.
        ''' </summary>
        Public Xml種別 As String
        ''' <summary>
        ''' Only field 2 is read, into gint2LineFlag.
        ''' </summary>
        Public Xmlヘダー As String
        Public Xml処理日付 As String
        Public Xml店舗 As String
        Public Xmlレジ As String
        Public Xml区分 As String
        Public Xml履歴 As String
        Public Xmlカード As String
        Public Xml伝票日付 As String
        Public Xml伝票番号 As String
        Public Xml行番号 As String
        Public Xml担当者 As String
        Public Xml仕入先 As String
        Public Xmlメーカー As String
        Public Xml部門 As String
        Public Xml部門客数 As String
        Public Xml商品 As String
        Public Xmlミックス As String
        Public Xml委託 As String
        Public Xml特売 As String
        Public Xml税区分 As String
        Public Xml数量 As String
        Public Xml原価 As String
        Public Xml原価S As String
        Public Xml売価 As String
        Public Xml売価S As String
        Public Xml売上売価 As String
        Public Xml売上売価S As String
        Public Xml原価合計 As String
        Public Xml原価合計S As String
        Public Xml売価合計 As String
        Public Xml売価合計S As String
        Public Xml売上売価合計 As String
        Public Xml売上売価合計S As String
        Public Xml値引区分 As String
        Public Xml値引 As String
        Public Xml値引S As String
        Public Xml小計按分 As String
        Public Xmlミックス按分 As String
        Public Xml税金按分 As String
        Public Xml客層 As String
        Public Xml客層1 As String
        Public Xml売上時刻 As String
        Public Xml在庫更新 As String
        Public Xml品番 As String
        Public Xmlカラー As String
        Public Xmlサイズ As String
        Public Xml季節 As String
        Public Xmlカラー名称 As String
        Public Xmlサイズ名称 As String
        ''' <summary>
        ''' Parsed into item slot 59.
        ''' </summary>
        Public XmlDummy As String
        Public Xml計1 As String
        Public Xml計2 As String
        Public Xml計3 As String
        Public Xml計4 As String
        Public Xml計5 As String
        Public Xml計6 As String
        Public Xml計7 As String
        Public Xml計8 As String
        Public Xml計9 As String
        Public Xml計10 As String
        ''' <summary>
        ''' This line and the next two fill item slots 201, 202 and 203.
        ''' </summary>
        Public Xml読込ファイル As String
        Public Xml正常ファイル As String
        Public Xmlエラーファイル As String
        ''' <summary>
        ''' Fields 1 to 30 become the 30 report-header names in element 0.
        ''' </summary>
        Public Xml帳票ヘッダーA As String
        ''' <summary>
        ''' Used whole, without splitting, as the printer name.
        ''' </summary>
        Public Xmlプリンター As String
    End Structure

    '------------------------------------------------------------------------------*
    '| 機能　 | ： ＸＭＬデータを変数に格納                                        |*
    '****************************************************************************
    Public Sub subXml_to_項目Data()
        'ＸＭＬ定義情報の読込
        Dim str As String()

        ' Slot 0 is filled again later from the タイトル line, whose field 3 replaces this width. This
        ' value is also never compared against gintMax_URTZMcolam.
        gudt項目Data(0).intColam = 14
        '中:画面表示名のセット
        '名称,ＭＴ0290－売上集計実績・データチェック明細版,印刷指示書＿帳票ＭＴ029
        str = Split(Me.mXml画面定義.Xml名称, ",")
        ' For the line 名称,ＭＴ0290－売上集計実績・データチェック明細版,印刷指示書＿帳票ＭＴ029, Split gives three fields, and
        ' field 1 (trimmed) becomes the title.
        gstrMT0591Title = str(1).Trim
        '抬:画面表示名のセット
        'タイトル,売上計上,伝票内容
        str = Split(Me.mXml画面定義.Xmlタイトル, ",")
        gHeaderTitle = str(1).Trim
        '中:行フラグ（０：１行　１：２行)
        str = Split(Me.mXml画面定義.Xml種別, ",")
        ' Both the line flag (field 2) and the type text (field 1) come from the same split of the
        ' 種別 line. Only the text is trimmed.
        gint1LineFlag = str(2)
        '中→テキスト
        gstr種別 = str(1).Trim

        '５行目にサマリー明細版か種別を表示
        'ヘダー,,0,11,1,0,0,0,1
        str = Split(mXml画面定義.Xmlヘダー, ",")
        ' For the sample ヘダー,,0,11,1,0,0,0,1, field 2 is "0". Field 1 is empty, and fields 3
        ' onward are not read here.
        gint2LineFlag = str(2)

        '処理項目01：タイトル()
        str = Split(mXml画面定義.Xmlタイトル, ",")
        ' The タイトル line is split again and parsed as item slot 0, so besides the title in field 1
        ' it must also carry item fields up to index 7.
        Call sub各項目定義変換処理(str, 0)

        '処理項目03：処理日付(C_intCNo_処理日付)
        str = Split(mXml画面定義.Xml処理日付, ",")
        ' Slot 1 is skipped between タイトル and 処理日付, and slots 6 and 12 are skipped further down.
        ' Those entries keep whatever values they already held.
        Call sub各項目定義変換処理(str, 2)

        '処理項目03：店舗
        str = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(str, 3)

        '処理項目04：レジ
        str = Split(mXml画面定義.Xmlレジ, ",")
        Call sub各項目定義変換処理(str, 4)

        '処理項目05：区分
        str = Split(mXml画面定義.Xml区分, ",")
        Call sub各項目定義変換処理(str, 5)

        '処理項目07：履歴
        str = Split(mXml画面定義.Xml履歴, ",")
        Call sub各項目定義変換処理(str, 7)

        '処理項目08：カード
        str = Split(mXml画面定義.Xmlカード, ",")
        Call sub各項目定義変換処理(str, 8)

        '処理項目09：伝票日付
        str = Split(mXml画面定義.Xml伝票日付, ",")
        Call sub各項目定義変換処理(str, 9)

        '処理項目10：伝票番号
        str = Split(mXml画面定義.Xml伝票番号, ",")
        Call sub各項目定義変換処理(str, 10)

        '処理項目11：行番号
        str = Split(mXml画面定義.Xml行番号, ",")
        Call sub各項目定義変換処理(str, 11)

        '処理項目13：担当者
        str = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(str, 13)

        '処理項目14：仕入先コード
        str = Split(mXml画面定義.Xml仕入先, ",")
        Call sub各項目定義変換処理(str, 14)

        '処理項目15：メーカー
        str = Split(mXml画面定義.Xmlメーカー, ",")
        Call sub各項目定義変換処理(str, 15)

        '処理項目16：部門
        str = Split(mXml画面定義.Xml部門, ",")
        Call sub各項目定義変換処理(str, 16)

        '処理項目17：部門客数
        str = Split(mXml画面定義.Xml部門客数, ",")
        Call sub各項目定義変換処理(str, 17)

        '処理項目18：商品
        str = Split(mXml画面定義.Xml商品, ",")
        Call sub各項目定義変換処理(str, 18)

        '処理項目19：ミックス
        str = Split(mXml画面定義.Xmlミックス, ",")
        Call sub各項目定義変換処理(str, 19)

        '処理項目20：委託
        str = Split(mXml画面定義.Xml委託, ",")
        Call sub各項目定義変換処理(str, 20)

        '処理項目21：特売
        str = Split(mXml画面定義.Xml特売, ",")
        Call sub各項目定義変換処理(str, 21)

        '処理項目22：税区分
        str = Split(mXml画面定義.Xml税区分, ",")
        Call sub各項目定義変換処理(str, 22)

        '処理項目23：数量
        str = Split(mXml画面定義.Xml数量, ",")
        Call sub各項目定義変換処理(str, 23)

        '処理項目24：原価
        str = Split(mXml画面定義.Xml原価, ",")
        Call sub各項目定義変換処理(str, 24)

        '処理項目25：原価S
        str = Split(mXml画面定義.Xml原価S, ",")
        Call sub各項目定義変換処理(str, 25)

        '処理項目26：売価
        str = Split(mXml画面定義.Xml売価, ",")
        Call sub各項目定義変換処理(str, 26)

        '処理項目27：売価S
        str = Split(mXml画面定義.Xml売価S, ",")
        Call sub各項目定義変換処理(str, 27)

        '処理項目28：売上売価
        str = Split(mXml画面定義.Xml売上売価, ",")
        Call sub各項目定義変換処理(str, 28)

        '処理項目29：売上売価S
        str = Split(mXml画面定義.Xml売上売価S, ",")
        Call sub各項目定義変換処理(str, 29)

        '処理項目30：原価合計
        str = Split(mXml画面定義.Xml原価合計, ",")
        Call sub各項目定義変換処理(str, 30)

        '処理項目31：原価合計S
        str = Split(mXml画面定義.Xml原価合計S, ",")
        Call sub各項目定義変換処理(str, 31)

        '処理項目32：売価合計
     
        str = Split(mXml画面定義.Xml売価合計, ",")
        Call sub各項目定義変換処理(str, 32)

        '処理項目33：売価合計S
        str = Split(mXml画面定義.Xml売価合計S, ",")
        Call sub各項目定義変換処理(str, 33)

        '処理項目34：売上売価合計
        str = Split(mXml画面定義.Xml売上売価合計, ",")
        Call sub各項目定義変換処理(str, 34)

        '処理項目35：売上売価合計S
        str = Split(mXml画面定義.Xml売上売価合計S, ",")
        Call sub各項目定義変換処理(str, 35)

        '処理項目36：値引区分
        str = Split(mXml画面定義.Xml値引区分, ",")
        Call sub各項目定義変換処理(str, 36)

        '処理項目37：値引
        str = Split(mXml画面定義.Xml値引, ",")
        Call sub各項目定義変換処理(str, 37)

        '処理項目38：値引S
        str = Split(mXml画面定義.Xml値引S, ",")
        Call sub各項目定義変換処理(str, 38)

        '処理項目39：小計按分
        str = Split(mXml画面定義.Xml小計按分, ",")
        Call sub各項目定義変換処理(str, 39)

        '処理項目40：ミックス按分
        str = Split(mXml画面定義.Xmlミックス按分, ",")
        Call sub各項目定義変換処理(str, 40)

        '処理項目41：税金按分
        str = Split(mXml画面定義.Xml税金按分, ",")
        Call sub各項目定義変換処理(str, 41)

        '処理項目42：客層
        str = Split(mXml画面定義.Xml客層, ",")
        Call sub各項目定義変換処理(str, 42)

        '処理項目43：客層1
        str = Split(mXml画面定義.Xml客層1, ",")
        Call sub各項目定義変換処理(str, 43)

        '処理項目44：売上時刻
        str = Split(mXml画面定義.Xml売上時刻, ",")
        Call sub各項目定義変換処理(str, 44)

        '処理項目44：在庫更新
        str = Split(mXml画面定義.Xml在庫更新, ",")
        ' 在庫更新 is stored in slot 45.
        Call sub各項目定義変換処理(str, 45)   'ACT0175
        '処理項目44：品番
        '2015/07/08
        str = Split(mXml画面定義.Xml品番, ",")
        ' Slots 46 to 52 are not filled. The 品番 group uses slots 53 to 59.
        Call sub各項目定義変換処理(str, 53)
        '処理項目44：品番-カラー
        str = Split(mXml画面定義.Xmlカラー, ",")
        Call sub各項目定義変換処理(str, 54)
        '処理項目44：品番-サイズ
        str = Split(mXml画面定義.Xmlサイズ, ",")
        Call sub各項目定義変換処理(str, 55)
        '処理項目44：季節
        str = Split(mXml画面定義.Xml季節, ",")
        Call sub各項目定義変換処理(str, 56)
        '処理項目44：カラー名称
        str = Split(mXml画面定義.Xmlカラー名称, ",")
        Call sub各項目定義変換処理(str, 57)
        '処理項目44：サイズ
        str = Split(mXml画面定義.Xmlサイズ名称, ",")
        Call sub各項目定義変換処理(str, 58)
        '処理項目44：Dummy
        str = Split(mXml画面定義.XmlDummy, ",")
        Call sub各項目定義変換処理(str, 59)


        '計01：計1
        str = Split(mXml画面定義.Xml計1, ",")
        ' Total items use 100 plus their number (101 to 110), and the file items use 201 to 203.
        ' gudt項目Data must therefore reach index 203.
        Call sub各項目定義変換処理(str, 101)

        '計02：計2
        str = Split(mXml画面定義.Xml計2, ",")
        Call sub各項目定義変換処理(str, 102)

        '計03：計3
        str = Split(mXml画面定義.Xml計3, ",")
        Call sub各項目定義変換処理(str, 103)

        '計04：計4
        str = Split(mXml画面定義.Xml計4, ",")
        Call sub各項目定義変換処理(str, 104)

        '計05：計5
        str = Split(mXml画面定義.Xml計5, ",")
        Call sub各項目定義変換処理(str, 105)

        '計06：計6
        str = Split(mXml画面定義.Xml計6, ",")
        Call sub各項目定義変換処理(str, 106)

        '計07：計7
        str = Split(mXml画面定義.Xml計7, ",")
        Call sub各項目定義変換処理(str, 107)

        '計08：計8
        str = Split(mXml画面定義.Xml計8, ",")
        Call sub各項目定義変換処理(str, 108)

        '計09：計9
        str = Split(mXml画面定義.Xml計9, ",")
        Call sub各項目定義変換処理(str, 109)

        '計10：計10
        str = Split(mXml画面定義.Xml計10, ",")
        Call sub各項目定義変換処理(str, 110)

        '付加項目01：読込ファイル
        str = Split(mXml画面定義.Xml読込ファイル, ",")
        Call sub各項目定義変換処理(str, 201)

        '付加項目02：正常ファイル
        str = Split(mXml画面定義.Xml正常ファイル, ",")
        Call sub各項目定義変換処理(str, 202)

        '付加項目03：エラーファイル
        str = Split(mXml画面定義.Xmlエラーファイル, ",")
        Call sub各項目定義変換処理(str, 203)

        '帳票ヘッダー
        str = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        ' Only element 0 of gudt帳票ヘッダー項目Data is filled, and its line needs at least 31 fields
        ' (indexes 0 to 30).
        Call sub帳票ヘッダー項目定義変換処理(str, 0)

        'プリンター
        gstrPrinterNm = mXml画面定義.Xmlプリンター

    End Sub
    '制御ファイルの定義項目１項目を分解しセットする
    '****************************************************************************
    '引数(strData())：ＸＭＬから切り出した配列
    '   (intI)：０からの項目数　ヘダーは０から。
    '****************************************************************************
    '      0         'データ項目 名称　"帳票項目_処理日付"
    '      1,        'データ項目 Flag　0:なし 1:見出しのみ 2:見出し+データ(初期値)
    '      14,       'データ項目 列幅　半角数
    '      1,        'データ項目 チェック区分　0:チェックなし　1:数字　2:ゼロ１桁目のみ可
    '      1,        'データ項目 数字区分　0:文字列　1:文字列(自動左寄せ)　2:文字列(自動右寄せ) 3数値（自動右寄せ）
    '      0,        'データ項目 ０区分　0:空白 1:０表示
    '      0)        'データ項目 バイト　0:なし 1:漢字 2:半角 3:バー　4:ハイフン
    '****************************************************************************
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)


        ' Only the name is trimmed; fields 2 to 7 are copied as they are. The line needs indexes 0
        ' to 7, otherwise IndexOutOfRangeException is raised after the earlier members of this
        ' slot have already been written.
        gudt項目Data(intI).strName = strData(1).Trim
        gudt項目Data(intI).intFlag = strData(2)
        gudt項目Data(intI).intColam = strData(3)
        gudt項目Data(intI).intCheck = strData(4)
        gudt項目Data(intI).intNumeric = strData(5)
        gudt項目Data(intI).intZero = strData(6)
        gudt項目Data(intI).intByte = strData(7)
        ' gintMax_URTZMcolam keeps the widest column among items whose flag is above 0, and it is
        ' never reset here. For example, widths 14, 20 and 8 with flag 2, plus width 30 with flag
        ' 0, leave it at 20 if it started lower.
        If gudt項目Data(intI).intFlag > 0 Then
            If gudt項目Data(intI).intColam > gintMax_URTZMcolam Then
                gintMax_URTZMcolam = gudt項目Data(intI).intColam
            End If
        End If
    End Sub
    '制御ファイルの定義項目　コマンドを分解しセットする
    '****************************************************************************
    '引数(strData())：ＸＭＬから切り出した配列
    '****************************************************************************
    'データなし
    '****************************************************************************

    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)

        'コマンド名の定義が必要な場合にはここで行う

    End Sub
    '帳票ヘッダー定義変換処理
    '****************************************************************************
    '引数(strData())：ＸＭＬから切り出した配列
    '   (intI)：０からの項目数　ヘダーは０から。
    '****************************************************************************
    '      1,帳票項目ヘッダーNo.1
    '               ：
    '      30帳票項目ヘッダーNo.
    '****************************************************************************
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)


        ' Names are copied without Trim, unlike item names, so surrounding spaces stay in the
        ' header text.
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

End Class
