' Builds an ActiveReports error list from the global array gudtURTZ. It prints one detail row for
' each entry whose mintERR is nonzero and never prints index 0. The constructor records the array
' length, loads the embedded layout and binds sections and controls by position. DataInitialize
' declares the fields, fills the header labels and fixed values, and sets the progress-bar
' maximum. FetchData then walks the array with mintI, hiding the band for skipped entries, while
' the shared counter i drives alternating row shading in Detail_Format.
Option Explicit On

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class RptMT0591_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Index of the next gudtURTZ element to fetch; it starts at 0 and only grows, so one report
    ''' instance passes over the data once.
    ''' </summary>
    Private mintI As Integer = 0 'データレコード判別
    ''' <summary>
    ''' Counts printed rows for shading: DataInitialize sets it to 0, PageHeader_Format to 1, and
    ''' FetchData adds one per visible row.
    ''' </summary>
    Private i As Integer = 1 '（行の色分け用の）行カウンタ
    Private mintGyo As Integer
    ''' <summary>
    ''' Set once in the constructor from gudtURTZ.Length and used both as the fetch bound and as the
    ''' progress maximum.
    ''' </summary>
    Private mintDataMax As Integer

#Region "リスト内の変数宣言"
    Public WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing

    Private txtHead As DataDynamics.ActiveReports.TextBox
    Private lblDATE As DataDynamics.ActiveReports.Label
    Private Label1 As DataDynamics.ActiveReports.Label
    Private Label3 As DataDynamics.ActiveReports.Label
    Private Label4 As DataDynamics.ActiveReports.Label
    Private txtPGMID As DataDynamics.ActiveReports.TextBox
    Private txtVer As DataDynamics.ActiveReports.TextBox
    Private txtSEQ As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtTotalPage As DataDynamics.ActiveReports.TextBox
    Private Label5 As DataDynamics.ActiveReports.Label
    Private Label6 As DataDynamics.ActiveReports.Label
    Private Line1 As DataDynamics.ActiveReports.Line
    Private LineHead As DataDynamics.ActiveReports.Line
    Private lblH01 As DataDynamics.ActiveReports.Label
    Private lblH07 As DataDynamics.ActiveReports.Label
    Private lblH09 As DataDynamics.ActiveReports.Label
    Private lblH03 As DataDynamics.ActiveReports.Label
    Private lblH02 As DataDynamics.ActiveReports.Label
    Private lblH04 As DataDynamics.ActiveReports.Label
    Private lblH05 As DataDynamics.ActiveReports.Label
    Private lblH06 As DataDynamics.ActiveReports.Label
    Private lblH08 As DataDynamics.ActiveReports.Label
    Private lblLine As DataDynamics.ActiveReports.Label
    Private lblJAN As DataDynamics.ActiveReports.Label
    Private lblERR As DataDynamics.ActiveReports.Label
    Private lblTENPO As DataDynamics.ActiveReports.Label
    Private lblSDATE As DataDynamics.ActiveReports.Label
    Private lblREGNO As DataDynamics.ActiveReports.Label
    Private lblDENP As DataDynamics.ActiveReports.Label
    Private lblGYO As DataDynamics.ActiveReports.Label
    Private Label2 As DataDynamics.ActiveReports.Label
#End Region

    '-- レポート開始（データ準備）処理
    Private Sub RptMT0591_Out_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        'ページ数の取得
        If gintIniTotalPage = 1 Then
            ' When gintIniTotalPage is 1, txtTotalPage keeps a running summary over the whole
            ' report, the page-number box and its label are hidden, and Label6 is moved to a fixed
            ' position.
            Me.Label6.Left = 9.66
            Me.txtTotalPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
            Me.txtPage.Visible = False
            Me.Label5.Visible = False

        End If

        'フィールド定義
        Fields.Add("PGMID")
        ' TITLE, PGMID, VER, SEQ and HDATE are set once below and keep those values for every
        ' record, while LINE through ERR are rewritten in FetchData only for printed entries.
        Fields.Add("VER")
        Fields.Add("SEQ")
        Fields.Add("HDATE")
        Fields.Add("TITLE")
        Fields.Add("LINE")
        Fields.Add("SDATE")
        Fields.Add("TENPO")
        Fields.Add("REGNO")
        Fields.Add("DENP")
        Fields.Add("GYO")
        Fields.Add("JAN")
        Fields.Add("ERRTYPE")
        Fields.Add("ERR")

        ''-- 外部データによる固定値の設定
        i = 0
        ' Reset here so a run starts its row parity from a known value.
        mintGyo = 0

        ' Relies on the lblH labels already being bound, which the constructor ensures by calling
        ' InitializeReport first.
        Call SubHead_set()

        Fields("TITLE").Value = gHeaderTitle & "エラーリスト"
        Fields("PGMID").Value = gstrPGMID
        Fields("VER").Value = gstrVER
        ' With "#######0" only the last digit is required, so 42 prints as "42" and 0 prints as
        ' "0".
        Fields("SEQ").Value = Format(gobjCommDB.mintPrintSEQ_999, "#######0")
        Fields("HDATE").Value = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")

        ' The maximum counts every element, including index 0 and skipped entries, matching the
        ' number of FetchData calls before EOF.
        gcntFP.mcntFPintPbar(0) = mintDataMax

    End Sub
    '－－ データ取得処理（レコード毎の処理） --
    Private Sub RptMT0591_Out_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        'データの終端チェック
        If mintI > mintDataMax - 1 Then
            ' mintI runs from 0 to mintDataMax - 1; with 5 elements, fetching ends when mintI
            ' reaches 5, and an empty array ends at once with no rows.
            eArgs.EOF = True
            Exit Sub
        End If

        'データフィールドの設定
        If mintI = 0 Or gudtURTZ(mintI).mintERR = 0 Then
            ' Index 0 and entries with mintERR 0 still use a fetch but their band is hidden, and i
            ' is not incremented, so shading alternates over visible rows only.
            Detail.Visible = False
        Else
            i = i + 1
            Detail.Visible = True
            ' LINE shows the array index, not a printed-row count, so the numbers have gaps where
            ' entries were skipped.
            Fields("LINE").Value = Format(mintI, "#0")
            ' The "0000/00/00" pattern inserts slashes among the integer's digits, so 12345678
            ' becomes "1234/56/78".
            Fields("SDATE").Value = Format(gudtURTZ(mintI).mintSDATE, "0000/00/00")
            Fields("TENPO").Value = Format(gudtURTZ(mintI).mintTENPO, "#0")
            Fields("REGNO").Value = Format(gudtURTZ(mintI).mintREGNO, "#0")
            Fields("DENP").Value = Format(gudtURTZ(mintI).mintDENP, "#0")
            Fields("GYO").Value = Format(gudtURTZ(mintI).mintGYO, "#0")
            Fields("JAN").Value = Format(gudtURTZ(mintI).mlngJAN, "#0")
            ' An mintERR of 9 is labelled an unprocessed error; any other nonzero value is
            ' labelled a processing error.
            If gudtURTZ(mintI).mintERR = 9 Then
                Fields("ERRTYPE").Value = "未処理エラー"
            Else
                Fields("ERRTYPE").Value = "処理エラー"
            End If
            Fields("ERR").Value = gudtURTZ(mintI).mstrErr
        End If

        ' Advances for hidden and printed entries alike, so a skipped entry cannot stall the fetch
        ' loop.
        mintI = mintI + 1

        'プログレスバーの表示 1999.11.05
        gcntFP.mcntFPintPbar(1) = mintI
        ' The current progress value is mintI after the increment, so it reaches mintDataMax on
        ' the last element.
        gcntFP.cntsubFP_Disp(6)

        '-- レコードが有る場合（通常）
        eArgs.EOF = False
    End Sub
    '-- 明細のバンドフォーマット処理
    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' The backslashes split the bookmark into nested levels (date, store, register, slip) in
        ' the document map, built from the detail labels' Text at format time.
        Me.Detail.AddBookmark("処理日付 : " & lblSDATE.Text & "\店舗 : " & lblTENPO.Text & "\レジ番号 : " & lblREGNO.Text & "\伝票 : " & lblDENP.Text)
        ' An odd i gives White and an even i gives WhiteSmoke, so consecutive printed rows
        ' alternate because FetchData adds one to i per visible row.
        If i Mod 2 = 0 Then
            Me.Detail.BackColor = Color.WhiteSmoke
        Else
            Me.Detail.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Copies the nine header names from element 0 of gudt帳票ヘッダー項目Data; the local i shadows the
    ''' class field, so the row counter is left untouched.
    ''' </summary>
    Private Sub SubHead_set()
        Dim i As Integer = 0
        lblH01.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm1
        lblH02.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm2
        lblH03.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm3
        lblH04.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm4
        lblH05.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm5
        lblH06.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm6
        lblH07.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm7
        lblH08.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm8
        lblH09.Text = gudt帳票ヘッダー項目Data(i).mstrHeaderNm9
    End Sub


    '-- ページヘッダーのフォーマット処理
    Private Sub PageHeader_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader.Format
        ' Restarts the shading count on each page so the alternation pattern begins afresh per
        ' page.
        i = 1
    End Sub


    '-- Reportイベント：デザイン時は無効

    Public Sub New()
        MyBase.New()
        ' Read before the layout is loaded, so gudtURTZ must already be filled when the report is
        ' constructed, and entries added later are never fetched.
        mintDataMax = gudtURTZ.Length
        'レポートの初期化
        InitializeReport()
    End Sub

    '-- Reportオブジェクトの設定
    Public Sub InitializeReport()
        ' The layout comes from the embedded resource named here and must be loaded before any
        ' section or control lookup below.
        Me.LoadLayout(Me.GetType, "MT0591.RptMT0591_Out.rpx")
        
        PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        ' Controls are bound by their position in the layout's collection, so reordering controls
        ' in the layout breaks these casts or swaps labels; for example, lblH07 is at index 15.
        txtHead = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        lblDATE = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.Label)
        Label1 = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.Label)
        Label3 = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.Label)
        Label4 = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.Label)
        txtPGMID = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        txtVer = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        txtSEQ = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        txtPage = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        txtTotalPage = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Label5 = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.Label)
        Label6 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.Label)
        Line1 = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.Line)
        LineHead = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.Line)
        lblH01 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.Label)
        lblH07 = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.Label)
        lblH09 = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.Label)
        lblH03 = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.Label)
        lblH02 = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.Label)
        lblH04 = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.Label)
        lblH05 = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.Label)
        lblH06 = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.Label)
        lblH08 = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.Label)

        ' Detail labels are bound the same way, and Detail_Format reads lblSDATE, lblTENPO,
        ' lblREGNO and lblDENP through these positions.
        lblLine = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.Label)
        lblJAN = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.Label)
        lblERR = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.Label)
        lblTENPO = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Label)
        lblSDATE = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Label)
        lblREGNO = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Label)
        lblDENP = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Label)
        lblGYO = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Label)
        Label2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Label)
    End Sub

End Class
