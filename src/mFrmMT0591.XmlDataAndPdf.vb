' Builds a PDF file name and location from shared settings, hands them to the shared gobjCommDB
' writer, and reports the writer's outcome to the user. The shared state involved is gobjCommDB,
' gHeaderTitle, gstrIniPDF_PATH, gstrPGMID and the message display CntFP. The XmlData structure
' only groups string fields and takes no part in the PDF output.
Option Strict Off
Option Explicit On


Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

#Region "構造体宣言"

    ''' <summary>
    ''' Every member is a String, so any numeric or date value kept here is held as text and must be
    ''' converted by whoever reads it.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xmlタイトル As String
        Public Xml種別 As String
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
        Public Xml読込ファイル As String
        Public Xml正常ファイル As String
        Public Xmlエラーファイル As String
        Public Xml帳票ヘッダーA As String
        Public Xmlプリンター As String

    End Structure

#End Region

#Region "ＰＤＦファイル出力処理"
    ' ********************************************************************************
    '　機能：ＰＤＦファイル出力処理
    '
    '　引数：なし
    '
    '　戻値：０         := 正常終了
    '       ：上記以外   := 異常終了
    '
    '　備考：
    '
    ' ********************************************************************************
    Private Function subPDFFile_Out() As Integer

        ' Start from 0 so the function has a defined result; it is overwritten by the writer's
        ' status below.
        subPDFFile_Out = 0

        With gobjCommDB
            ' Both full-width and half-width spaces are removed from the header title, so a title
            ' such as "売上 一覧" gives "売上一覧ＰＤＦ書出し".
            .mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, _
                                                  "　", ""), _
                                                  " ", "") & "ＰＤＦ書出し"
            .mstrCSV_Write_Path = gstrIniPDF_PATH
            ' The file name joins the space-free title, an underscore and the program ID; for
            ' example "売上 一覧" with program ID "MT0591" gives "売上一覧_MT0591.PDF".
            .mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, _
                                                  "　", ""), _
                                                  " ", "") & "_" & gstrPGMID & ".PDF"
            ' The filter is written as a description, a bar, then a pattern; the check value
            ' limits accepted names to the .PDF extension.
            .mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
            .mstrCSV_Write_Filter_Chk = ".PDF"

            ' All five settings above must be assigned before this call, because the write routine
            ' works from them and leaves its result in the status field.
            .pfcCSV_Write_Main()

            ' The writer's status is returned unchanged, so callers receive the same codes that
            ' the Select Case below handles.
            subPDFFile_Out = .mintCSV_Write_Status

            ' Status 0 uses message 29, 1 uses 22, 2 uses 23 and any other value uses 20. The
            ' message text is replaced only when FncGET_MSG returns True, otherwise the earlier
            ' text is shown; each branch still calls the display with 5.
            Select Case subPDFFile_Out
                Case 0
                    With gobjCommDB
                        If .FncGET_MSG(29, 29) = True Then CntFP.mcntFPstrMsg = .mstrMsg_1
                    End With
                    CntFP.cntsubFP_Disp(5)

                Case 1
                    With gobjCommDB
                        If .FncGET_MSG(22, 22) = True Then CntFP.mcntFPstrMsg = .mstrMsg_1
                        CntFP.cntsubFP_Disp(5)
                    End With

                Case 2
                    With gobjCommDB
                        If .FncGET_MSG(23, 23) = True Then CntFP.mcntFPstrMsg = .mstrMsg_1
                        CntFP.cntsubFP_Disp(5)
                    End With

                Case Else
                    With gobjCommDB
                        If .FncGET_MSG(20, 20) = True Then CntFP.mcntFPstrMsg = .mstrMsg_1
                        CntFP.cntsubFP_Disp(5)
                    End With

            End Select
        End With

    End Function
#End Region
End Class
