' Handles the function-panel keys of the main form: closing, resetting the screen, opening the
' report print dialog in preview, printer or PDF mode, exporting error rows to CSV, choosing and
' loading an input CSV, opening the condition and settings dialogs, and picking a staff member
' from the master search dialog. CntFP_cntFkey_Down picks the action by key number, and most
' actions report to the user by setting CntFP.mcntFPstrMsg and calling cntsubFP_Disp(5). State is
' shared through module globals: gstrReadFile, the Fs_READ, Fs_OK and Fs_NG streams with their
' lock flags, the gint*_Co counters, the gudtURTZ rows, and the staff values that FormClosed
' writes back into gobjCommDB.Xml初期設定. F11 stores the chosen path in gstrReadFile, which the F10
' load reopens afterwards, and the counts from F10 decide which keys are enabled next.
Option Strict Off
Option Explicit On

Imports MT0591.ModMT0591_Main
Imports clsCommDB
Imports Microsoft.VisualBasic

Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

    '''--------------------------------------------------------------------------------
    ''' <Summary>
    '''     コントロールパネルのボタンが押された時
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''--------------------------------------------------------------------------------
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        'リターンパラメータ
        Dim intOpNo As Integer              'subPDFFile_Outの返り値

        '画面終了(F1)
        '================================================================================
        Select Case (e)
            ' Key numbers arrive as plain integers; a number with no Case here, such as 2 or 4,
            ' falls through and does nothing.
            Case 1

                ' Closing raises FormClosed, which saves the staff and CSV path settings and
                ' releases the shared objects.
                Me.Close()

                '初期処理(F3)
                '================================================================================
            Case 3

                ' F3 only resets the screen; the same reset also runs when a CSV search or load
                ' fails, or when the settings dialog reports a change.
                Call sub画面初期化()

                '============================================================================
                '帳票印刷処理(F5)
                '============================================================================
            Case 5

                'フォームをModalで開く
                Dim frmRptPrint As New mFrmRptPrint()
                ' gintPrintType is a shared global, so each print key sets its own value (1
                ' preview, 2 printer, 3 PDF) before opening the dialog, and code that reads it
                ' while the dialog is open sees this key's mode.
                Const conPrintTypePreview = 1
                'プレビュー
                gintPrintType = conPrintTypePreview
                ' ShowDialog blocks until the print form closes, so nothing below runs while
                ' printing is in progress.
                Call frmRptPrint.ShowDialog()
                frmRptPrint = Nothing

                '============================================================================
                '帳票印刷処理(F6)
                '============================================================================
            Case 6

                'フォームをModalで開く
                Dim frmRptPrint As New mFrmRptPrint()
                Const conPrintTypePrinter = 2
                'プリンター
                gintPrintType = conPrintTypePrinter

                ' A message is fetched before printing and a second one after it; the text is
                ' shown only when FncGET_MSG returns True.
                With gobjCommDB
                    If .FncGET_MSG(24, 24) = True Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                CntFP.cntsubFP_Disp(5)
                ' Refresh forces the panel to repaint now, because the modal dialog opened next
                ' would otherwise keep the message from appearing until printing ends.
                CntFP.Refresh()

                Call frmRptPrint.ShowDialog()
                frmRptPrint = Nothing

                ' Once the dialog closes, the before-print message is replaced by the after-print
                ' message.
                With gobjCommDB
                    If .FncGET_MSG(25, 25) = True Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                CntFP.cntsubFP_Disp(5)

                '============================================================================
                '帳票印刷処理(F7)
                '============================================================================
            Case 7

                'フォームをModalで開く
                Dim frmRptPrint As New mFrmRptPrint()
                ' The message is shown before subPDFFile_Out runs, so it stays visible while the
                ' PDF file is being prepared.
                With gobjCommDB
                    If .FncGET_MSG(28, 28) = True Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                CntFP.cntsubFP_Disp(5)

                'PDF作成
                intOpNo = subPDFFile_Out()
                ' Only a return of 0 sets PDF mode and opens the print dialog; any other value
                ' skips printing and leaves the earlier message on the panel.
                If intOpNo = 0 Then
                    Const conPrintTypePDF = 3
                    gintPrintType = conPrintTypePDF
                    Call frmRptPrint.ShowDialog()
                    frmRptPrint = Nothing
                End If

                '============================================================================
                'CSV書出処理(F8)
                '============================================================================
            Case 8

                ' The export sets its own progress and result messages; clearing the message
                ' straight afterwards leaves the panel blank once it returns.
                Call subＣＳＶ書出処理()
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                '============================================================================
                '画面条件表示(F9)
                '============================================================================
            Case 9
                'フォームをModalで開く
                Dim frmSet As FrmMT0591_変更 = New FrmMT0591_変更()
                ' The change form opened read-only shows the current conditions; unlike F21, no
                ' definitions are copied into it and gblnSetFlag is not checked.
                frmSet.gblnRead_only = True
                Call frmSet.ShowDialog()
                frmSet = Nothing
                CntFP.cntsubFP_Disp(1)

                '============================================================================
                'CSV検索処理(F11)
                '============================================================================
            Case 11
                ' A cancelled or failed file choice resets the whole screen; on success the name
                ' is both shown and kept in gstrReadFile for the F10 load.
                If FncCSV検索処理() = False Then
                    Call sub画面初期化()
                Else
                    txtRead_File.Text = gstrCSV_File_Name
                    gstrReadFile = gstrCSV_File_Name
                End If

                '============================================================================
                'CSV読込処理(F10)
                '============================================================================
            Case 10
                ' A failed load resets the screen; otherwise the counts are shown and the keys are
                ' re-enabled to match the result.
                If FncCSV読込処理() = False Then
                    Call sub画面初期化()
                Else

                    lblOK_Co.Text = Format$(gintOK_Co, "#0")
                    lblOKNG_Co.Text = Format$(gintOKNG_Co, "#0")
                    lblNG_CO.Text = Format$(gintNG_Co, "#0")

                    ' After a load, F1 stays on, while F3, F9, F10, F11, F13, F17 and F21 are
                    ' turned off, so the same file cannot be searched or loaded twice before a
                    ' reset.
                    Fkey(1) = True
                    Fkey(3) = False
                    ' Print and export keys need rows with errors: with OK=5, OKNG=0 and NG=0 the
                    ' sum is 0, so F5 to F8 are disabled; with NG=2 they are enabled.
                    If gintOKNG_Co + gintNG_Co = 0 Then
                        Fkey(5) = False
                        Fkey(6) = False
                        Fkey(7) = False
                        Fkey(8) = False
                    Else
                        Fkey(5) = True
                        Fkey(6) = True
                        Fkey(7) = True
                        Fkey(8) = True
                    End If
                    Fkey(10) = False
                    Fkey(9) = False
                    Fkey(11) = False
                    ' Running (F12) needs rows that can be processed: with OK=0, OKNG=0 and NG=2
                    ' the sum is 0 and F12 stays off; with OK=5 it is on.
                    If gintOK_Co + gintOKNG_Co = 0 Then
                        Fkey(12) = False
                    Else
                        Fkey(12) = True
                    End If

                    Fkey(13) = False
                    Fkey(21) = False
                    Fkey(17) = False
                    ' The Fkey array only records the new states; subFkey_Function is what applies
                    ' them to the panel.
                    Call subFkey_Function()

                    ' Focus moves to the F12 key, the next step after a load.
                    CntFP.cntsubFP_Focus(12)

                End If
                '============================================================================
                'F12ボタン押下時 実行処理へ
                '============================================================================
            Case 12

                Call Fnc実行処理()


                '============================================================================
                'F13ボタン押下時 Fkey押下処理へ
                '============================================================================
            Case 13

                ' The cancel flag is raised before the search opens, so a staff lookup triggered
                ' from it starts in the cancelled state until a selection clears the flag.
                mblnChk_Cancel = True
                Call subHome_Key_Down(0)


                '============================================================================
                'F17ボタン押下時 画面設定へ
                '============================================================================
            Case 17

                'フォームをModalで開く
                Dim frmSet As FrmMT0591_設定 = New FrmMT0591_設定()

                ' The settings form needs no data handed in; the panel is redrawn with mode 1 once
                ' it closes.
                Call frmSet.ShowDialog()
                frmSet = Nothing
                CntFP.cntsubFP_Disp(1)

                '============================================================================
                'F21ボタン押下時 メインファンクションへ　処理区分
                '============================================================================
            Case 21

                'フォームをModalで開く
                Dim frmSet As FrmMT0591_変更 = New FrmMT0591_変更()
                ' Every screen-definition item is copied one by one into the change form's own
                ' mXml画面定義, so edits there stay in that form's copy.
                frmSet.mXml画面定義.Xml名称 = mXml画面定義.Xml名称
                frmSet.mXml画面定義.Xmlタイトル = mXml画面定義.Xmlタイトル
                frmSet.mXml画面定義.Xml種別 = mXml画面定義.Xml種別
                frmSet.mXml画面定義.Xmlヘダー = mXml画面定義.Xmlヘダー
                frmSet.mXml画面定義.Xml処理日付 = mXml画面定義.Xml処理日付
                frmSet.mXml画面定義.Xml店舗 = mXml画面定義.Xml店舗
                frmSet.mXml画面定義.Xmlレジ = mXml画面定義.Xmlレジ
                frmSet.mXml画面定義.Xml区分 = mXml画面定義.Xml区分
                frmSet.mXml画面定義.Xml履歴 = mXml画面定義.Xml履歴
                frmSet.mXml画面定義.Xmlカード = mXml画面定義.Xmlカード
                frmSet.mXml画面定義.Xml伝票日付 = mXml画面定義.Xml伝票日付
                frmSet.mXml画面定義.Xml伝票番号 = mXml画面定義.Xml伝票番号
                frmSet.mXml画面定義.Xml行番号 = mXml画面定義.Xml行番号
                frmSet.mXml画面定義.Xml担当者 = mXml画面定義.Xml担当者
                frmSet.mXml画面定義.Xml仕入先 = mXml画面定義.Xml仕入先
                frmSet.mXml画面定義.Xmlメーカー = mXml画面定義.Xmlメーカー
                frmSet.mXml画面定義.Xml部門 = mXml画面定義.Xml部門
                frmSet.mXml画面定義.Xml部門客数 = mXml画面定義.Xml部門客数
                frmSet.mXml画面定義.Xml商品 = mXml画面定義.Xml商品
                frmSet.mXml画面定義.Xmlミックス = mXml画面定義.Xmlミックス
                frmSet.mXml画面定義.Xml委託 = mXml画面定義.Xml委託
                frmSet.mXml画面定義.Xml特売 = mXml画面定義.Xml特売
                frmSet.mXml画面定義.Xml税区分 = mXml画面定義.Xml税区分
                frmSet.mXml画面定義.Xml数量 = mXml画面定義.Xml数量
                frmSet.mXml画面定義.Xml原価 = mXml画面定義.Xml原価
                frmSet.mXml画面定義.Xml原価S = mXml画面定義.Xml原価S
                frmSet.mXml画面定義.Xml売価 = mXml画面定義.Xml売価
                frmSet.mXml画面定義.Xml売価S = mXml画面定義.Xml売価S
                frmSet.mXml画面定義.Xml売上売価 = mXml画面定義.Xml売上売価
                frmSet.mXml画面定義.Xml売上売価S = mXml画面定義.Xml売上売価S
                frmSet.mXml画面定義.Xml原価合計 = mXml画面定義.Xml原価合計
                frmSet.mXml画面定義.Xml原価合計S = mXml画面定義.Xml原価合計S
                frmSet.mXml画面定義.Xml売価合計 = mXml画面定義.Xml売価合計
                frmSet.mXml画面定義.Xml売価合計S = mXml画面定義.Xml売価合計S
                frmSet.mXml画面定義.Xml売上売価合計 = mXml画面定義.Xml売上売価合計
                frmSet.mXml画面定義.Xml売上売価合計S = mXml画面定義.Xml売上売価合計S
                frmSet.mXml画面定義.Xml値引区分 = mXml画面定義.Xml値引区分
                frmSet.mXml画面定義.Xml値引 = mXml画面定義.Xml値引
                frmSet.mXml画面定義.Xml値引S = mXml画面定義.Xml値引S
                frmSet.mXml画面定義.Xml小計按分 = mXml画面定義.Xml小計按分
                frmSet.mXml画面定義.Xmlミックス按分 = mXml画面定義.Xmlミックス按分
                frmSet.mXml画面定義.Xml税金按分 = mXml画面定義.Xml税金按分
                frmSet.mXml画面定義.Xml客層 = mXml画面定義.Xml客層
                frmSet.mXml画面定義.Xml客層1 = mXml画面定義.Xml客層1
                frmSet.mXml画面定義.Xml売上時刻 = mXml画面定義.Xml売上時刻
                frmSet.mXml画面定義.Xml在庫更新 = mXml画面定義.Xml在庫更新
                frmSet.mXml画面定義.Xml品番 = mXml画面定義.Xml品番
                frmSet.mXml画面定義.Xmlカラー = mXml画面定義.Xmlカラー
                frmSet.mXml画面定義.Xmlサイズ = mXml画面定義.Xmlサイズ
                frmSet.mXml画面定義.Xml季節 = mXml画面定義.Xml季節
                frmSet.mXml画面定義.Xmlカラー名称 = mXml画面定義.Xmlカラー名称
                frmSet.mXml画面定義.Xmlサイズ名称 = mXml画面定義.Xmlサイズ名称
                frmSet.mXml画面定義.XmlDummy = mXml画面定義.XmlDummy
                frmSet.mXml画面定義.Xml計1 = mXml画面定義.Xml計1
                frmSet.mXml画面定義.Xml計2 = mXml画面定義.Xml計2
                frmSet.mXml画面定義.Xml計3 = mXml画面定義.Xml計3
                frmSet.mXml画面定義.Xml計4 = mXml画面定義.Xml計4
                frmSet.mXml画面定義.Xml計5 = mXml画面定義.Xml計5
                frmSet.mXml画面定義.Xml計6 = mXml画面定義.Xml計6
                frmSet.mXml画面定義.Xml計7 = mXml画面定義.Xml計7
                frmSet.mXml画面定義.Xml計8 = mXml画面定義.Xml計8
                frmSet.mXml画面定義.Xml計9 = mXml画面定義.Xml計9
                frmSet.mXml画面定義.Xml計10 = mXml画面定義.Xml計10
                frmSet.mXml画面定義.Xml読込ファイル = mXml画面定義.Xml読込ファイル
                frmSet.mXml画面定義.Xml正常ファイル = mXml画面定義.Xml正常ファイル
                frmSet.mXml画面定義.Xmlエラーファイル = mXml画面定義.Xmlエラーファイル
                frmSet.mXml画面定義.Xml帳票ヘッダーA = mXml画面定義.Xml帳票ヘッダーA
                frmSet.mXml画面定義.Xmlプリンター = mXml画面定義.Xmlプリンター
                ' Unlike F9, the form opens editable here.
                frmSet.gblnRead_only = False
                Call frmSet.ShowDialog()
                ' Only when the change form reports a saved change is the screen rebuilt; a
                ' cancelled dialog leaves the current screen as it is.
                If frmSet.gblnSetFlag = True Then
                    Call sub画面初期化()
                End If
                frmSet = Nothing
                CntFP.cntsubFP_Disp(1)

        End Select

        e = 0

    End Sub

    Private Sub sub処理区分画面設定()

    End Sub

    '''--------------------------------------------------------------------------------
    ''' <Summary>
    '''     対象項目にフォーカスがあるときにHOMEキーが押された時
    ''' </Summary>
    ''' <param name="intTag">対象項目Index</param>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''--------------------------------------------------------------------------------
    Private Sub subHome_Key_Down(ByVal intTag As Integer)

        ' Opens the master search dialog for the item at index intTag of gudt項目Data, and applies
        ' the selection. For master 14 the chosen staff code is validated through subTANTO_Get,
        ' which may call back here when the code is rejected, so the two methods repeat until a
        ' valid code is chosen or the search is cancelled.
        Dim frmMaster As frmMASTER_GET.mfrmMASTER_GET  'マスター検索画面
        Dim intColamNo As Integer  'マスタテーブルカラムNo

        'マスタテーブルカラムNo変換
        intColamNo = gudt項目Data(intTag).intColam

        'マスターメンテナス呼出
        frmMaster = New frmMASTER_GET.mfrmMASTER_GET

        With frmMaster

            ' The search dialog is handed the common object and its open connection, so it queries
            ' through the same connection as this form.
            .mobjCmn = gobjCommDB
            .mcnnMate = gobjCommDB.mcnnMate

            ' Both optional range conditions are cleared, so each search opens without filters.
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            ' The master number comes from the item table, not from intTag itself; intTag only
            ' selects which entry to read.
            .mintInMaster = intColamNo
            .mintInKaisya = gintIni会社

            ' The flag is raised before the dialog so that subTANTO_Get skips its lookup unless a
            ' selection below lowers it.
            mblnChk_Cancel = True

            Select Case .mintInMaster

                Case Else
                    If .mblnInCond1_Flag = True Then
                        ' The dialog is taller when one condition is on and taller still when both
                        ' are.
                        .Height = 500

                        If .mblnInCond2_Flag = True Then
                            .Height = 525
                        End If
                    End If
            End Select


            Call .ShowDialog()

            ' mblnOutFlag marks a confirmed selection; master 14 is the only number that acts on
            ' it.
            If .mblnOutFlag = True Then
                Select Case .mintInMaster

                    Case 14     '担当者
                        ' The chosen code is written to the header field as four digits, e.g. 14
                        ' becomes "0014", and the flag is lowered so subTANTO_Get will check it.
                        CntHP.mcntHP_NAME(8) = Format$(.mlngOutCD, "0000")
                        mblnChk_Cancel = False
                        ' Passing True makes subTANTO_Get ask for the password when the staff
                        ' record has one.
                        Call subTANTO_Get(True)
                        ' After a valid choice, focus moves to the next control in tab order,
                        ' wrapping to the first at the end.
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                        Call subFkey_Function()

                    Case 25
                End Select
            Else
                ' On cancel, key states are refreshed only for the call with index 0, which is the
                ' one used by F13 and by the staff retry paths.
                If intTag = 0 Then
                    Call subFkey_Function()
                End If
            End If
        End With

        frmMaster = Nothing
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <Summary>
    '''     担当者名称取得
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''--------------------------------------------------------------------------------
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)

        ' Looks up the staff code in header field 8 and, on success, fills in the name and staff
        ' globals through subTANTO_OK. mblnERR_On is raised at the start and only subTANTO_OK
        ' lowers it, so any failure path leaves it raised.
        Dim blnFind As Boolean     'マスター読込（該当データ有？）
        Dim lngTANTO As Long       '担当

        mblnERR_On = True

        ' While the search is in cancelled state the lookup is skipped, but the header is still
        ' redrawn and the flag reset below.
        If mblnChk_Cancel = False Then
            ' With Option Strict Off the displayed text converts implicitly to Long, e.g. "0014"
            ' becomes 14.
            lngTANTO = CntHP.mcntHP_NAME(8)

            '会社・担当者マスター読込
            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO
            ' The company and code must be set on gobjTanto before fncTANTO_Check, since the check
            ' is called without arguments.
            blnFind = gobjTanto.fncTANTO_Check()

            If blnFind = True Then
                ' With blnCheck False the code is accepted without any password prompt.
                If blnCheck = False Then
                    '担当者Level設定
                    Call subTANTO_OK(lngTANTO)
                Else
                    ' A stored password of 0 means no prompt is needed.
                    If gobjTanto.mintPassWord = 0 Then
                        '担当者Level設定
                        Call subTANTO_OK(lngTANTO)
                    Else
                        'パスワード入力画面呼出し
                        Call gobjPassWord.ShowDialog()

                        ' The value typed in the password dialog is compared with the stored one;
                        ' a match accepts the staff member.
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            '担当者Level設定
                            Call subTANTO_OK(lngTANTO)
                        Else
                            MsgBox("パスワードが違います。担当者入力できません")
                            mblnERR_On = True
                            ' A wrong password reopens the staff search, so the user must choose
                            ' again.
                            Call subHome_Key_Down(0)
                        End If
                    End If
                End If
            Else
                ' An unknown code shows the not-registered text in the name field and reopens the
                ' search.
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call subHome_Key_Down(0)
            End If
        End If

        Call CntHP.mcntHP_Disp()
        ' The flag is lowered on every exit, including after a nested search has raised it again.
        mblnChk_Cancel = False
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <Summary>
    '''     担当者入力終了処理
    ''' </Summary>
    ''' <param name="lngTANTO">担当者コード</param>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''--------------------------------------------------------------------------------
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        ' The code is stored back in five digits, e.g. 14 becomes "00014", and the name comes from
        ' the record that fncTANTO_Check loaded.
        CntHP.mcntHP_NAME(8) = Format$(lngTANTO, "00000")
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        ' These globals are what FormClosed later saves as the default staff member and level.
        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel

        mblnERR_On = False
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <Summary>
    '''     フォーム終了時処理
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''--------------------------------------------------------------------------------
    Private Sub mFrmMT0591_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Staff code, level and last CSV paths are copied into the settings object before psb共通終了
        ' is called, so they are in place for that call.
        gobjCommDB.Xml初期設定.Xml担当者 = Format$(glngIni担当者, "00000")                                       '担当者
        gobjCommDB.Xml初期設定.Xml担当Level = Format$(gintIni担当Level, "0")                               '担当Level
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast                             'CSV書き出し PATH Last
        gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast = gstrIniCSV_READ_PATHLast                             'CSV読込 PATH Last

        Call gobjCommDB.psb共通終了()

        ' The connection is closed only when mblnDBOpen says it was opened.
        If mblnDBOpen = True Then
            gobjCommDB.mcnnMate.Close()
        End If

        ' After this, every global object listed here is Nothing, so no code may use them once the
        ' form has closed.
        gobjCommDB = Nothing
        gobjTenpo = Nothing
        gobjBumon = Nothing
        gobjTanto = Nothing
        gobjSiire = Nothing
        gobjSystm = Nothing
        gobjMaker = Nothing
        gobjClass = Nothing
        gobjHinban = Nothing
        gobjSname = Nothing
        gobjSyohn = Nothing
        gobjTaxMF = Nothing
        gobjRegMF = Nothing
        gobjKMF = Nothing
        gobjMIXMT = Nothing
        gobjPassWord = Nothing
        gobjJan = Nothing

        gFrm店舗選択 = Nothing
        gobjURTZ = Nothing

    End Sub

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ検索処理
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Function FncCSV検索処理() As Boolean

        ' Any status not handled below keeps this initial True.
        FncCSV検索処理 = True

        With gobjCommDB
            .mstrCSV_Read_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"


            ' A setting of 1 starts the file dialog in the folder used last time; any other value
            ' uses the configured folder.
            If gintIniCSV_READ_Last = 1 Then
                .mstrCSV_Read_Path = gstrIniCSV_READ_PATHLast
            Else
                .mstrCSV_Read_Path = gstrIniCSV_READ_PATH
            End If

            ' Only files with the .CSV extension are offered.
            .mstrCSV_Read_File_Name = "*.CSV"
            .mstrCSV_Raed_Name = "*.CSV"
            .mstrCSV_Read_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"


            'ファイル読込処理
            Call .pfcCSV_READ_Main()

            ' Status 0 keeps the chosen name in gstrCSV_File_Name, 1 and 2 show their messages and
            ' fail, and 3 fails without a message.
            Select Case .mintCSV_Read_Status
                Case 0
                    'OK

                    FncCSV検索処理 = True
                    gstrCSV_File_Name = .mstrCSV_Read_File_Name


                Case 1
                    If gobjCommDB.FncGET_MSG(21, 21) = True Then
                        CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                    FncCSV検索処理 = False

                Case 2
                    If gobjCommDB.FncGET_MSG(22, 22) = True Then
                        CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                    FncCSV検索処理 = False

                Case 3
                    FncCSV検索処理 = False

            End Select

        End With

    End Function

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ書出処理
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Sub subＣＳＶ書出処理()

        ' Asks for an output file, then writes a title line, a header line and one line per error
        ' row of gudtURTZ. The last-used write path is stored only when all three writes succeed;
        ' a failed write has already shown its own message box.
        Dim intAns As Integer


        If gobjCommDB.FncGET_MSG(26, 26) = True Then
            CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
        End If
        CntFP.cntsubFP_Disp(5)

        '初期設定
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"

        ' As with reading, a setting of 1 reuses the last write folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If

        ' Both full-width and half-width spaces are removed from the title, e.g. "売上 データ" with
        ' program id P1 gives "売上データ_P1.csv".
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        ' The filter limits the dialog to CSV files; the check value is passed separately as
        ' ".CSV".
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"

        '書出ファイル選択画面処理
        Call gobjCommDB.pfcCSV_Write_Main()

        intAns = gobjCommDB.mintCSV_Write_Status

        '処理状況チェック
        Select Case intAns
            Case 0        '正常終了
                'ヘッダー部の書き出し処理
                If fncCSV_Write_Head() = True Then
                    '項目部の書き出し処理
                    If fncCSV_Write_Item() = True Then

                        If gobjCommDB.FncGET_MSG(27, 27) = True Then
                            CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                        End If
                        CntFP.cntsubFP_Disp(5)
                        ' The last write path is stored only after a complete export, so a failed
                        ' one leaves the previous folder as the default.
                        gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path
                        '書き出し処理 END
                    End If
                End If
            ' Statuses 1, 2 and any other value each show a different message and stop without
            ' writing.
            Case 1      'FileExistsError

                If gobjCommDB.FncGET_MSG(21, 21) = True Then
                    CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                End If
                CntFP.cntsubFP_Disp(5)

                Exit Sub

            Case 2      'Create_Error

                If gobjCommDB.FncGET_MSG(22, 22) = True Then
                    CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                End If
                CntFP.cntsubFP_Disp(5)

                Exit Sub

            Case Else

                If gobjCommDB.FncGET_MSG(20, 20) = True Then
                    CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                End If
                CntFP.cntsubFP_Disp(5)

                Exit Sub
        End Select

    End Sub

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ書出確認処理
    ''' </Summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Function fncCSV_Write_Head() As Boolean

        ' Writes the title line made of the space-stripped header title with the program id in
        ' brackets, then the column header line. The first write passes False as its second
        ' argument and every later write in the export passes True; a failure shows a message box
        ' and returns False.
        Dim stROW_DATA As String

        '初期化
        stROW_DATA = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "(" & gstrPGMID & ")" & vbNewLine

        'ヘッダー部の書き出し処理
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, stROW_DATA) = True Then

            '題名部の書き出し処理
            If fncCSV_Write_Title() = True Then
                '書き出し処理
                fncCSV_Write_Head = True
            Else
                fncCSV_Write_Head = False
            End If
        Else
            ' Only the header write shows its own message here; a failure inside
            ' fncCSV_Write_Title has already shown its own.
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1, vbOKOnly)
                End If
            End With
            fncCSV_Write_Head = False
        End If

    End Function

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ書出題名処理
    ''' </Summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Function fncCSV_Write_Title() As Boolean

        ' Builds one line from the eight header names of entry 0 of gudt帳票ヘッダー項目Data.
        Dim stROW_DATA As String

        '行バッファクリア
        stROW_DATA = ""

        ' Each name is followed by a comma, so the line ends with one, e.g. "A,B,C,D,E,F,G,H,".
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm1 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm2 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm3 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm4 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm5 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm6 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm7 & ","
        stROW_DATA = stROW_DATA & gudt帳票ヘッダー項目Data(0).mstrHeaderNm8 & ","

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, stROW_DATA) = True Then
            '書き出し処理
            fncCSV_Write_Title = True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1, vbOKOnly)
                End If
            End With
            fncCSV_Write_Title = False
        End If

    End Function

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ書出項目処理
    ''' </Summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Function fncCSV_Write_Item() As Boolean

        ' Writes one line per row of gudtURTZ whose error code is not 0, updating the progress
        ' bar, and stops with False at the first failed write.
        Dim stROW_DATA As String

        Dim intROW_CNT As Integer

        intROW_CNT = 0
        '初期処理

        fncCSV_Write_Item = True

        ' The bar's maximum is the number of rows from index 1, since index 0 is not read by the
        ' loop.
        CntFP.mcntFPintPbar(0) = gudtURTZ.Length - 1
        CntFP.mcntFPintPbar(1) = 0
        CntFP.cntsubFP_Disp(6)


        ' With a one-element array the loop runs zero times and the function returns the True set
        ' above.
        For intROW_CNT = 1 To gudtURTZ.Length - 1

            With gudtURTZ(intROW_CNT)

                stROW_DATA = ""
                ' Rows without an error are skipped and do not advance the progress bar.
                If .mintERR <> 0 Then

                    ' The first column is the array index, so numbers match positions in gudtURTZ
                    ' even when rows are skipped.
                    stROW_DATA = stROW_DATA & Format$(intROW_CNT, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mintSDATE, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mintTENPO, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mintREGNO, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mintDENP, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mintGYO, "#0") & ","
                    stROW_DATA = stROW_DATA & Format$(.mlngJAN, "#0") & ","

                    ' Error code 9 is written as an unprocessed error, and any other non-zero code
                    ' as a processing error.
                    If .mintERR = 9 Then
                        stROW_DATA = stROW_DATA & "未処理エラー" & ","
                    Else
                        stROW_DATA = stROW_DATA & "処理エラー" & ","
                    End If


                    ' The error text is followed by a trailing comma like every other column.
                    stROW_DATA = stROW_DATA & .mstrErr & ","

                    ' The first failed write ends the export; rows already written stay in the
                    ' file.
                    If FncCSV_Write(stROW_DATA) = False Then
                        fncCSV_Write_Item = False
                        Exit Function
                    Else

                        CntFP.mcntFPintPbar(1) = intROW_CNT
                        CntFP.cntsubFP_Disp(6)

                    End If
                End If
            End With
        Next


    End Function

    ''' <summary>
    ''' Writes one data line in the same mode as the header line and shows the write-error message
    ''' on failure.
    ''' </summary>
    Private Function FncCSV_Write(ByVal strData As String) As Boolean

        FncCSV_Write = True

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strData) = True Then
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1, vbOKOnly)
                End If
            End With
            FncCSV_Write = False
        End If

    End Function

    '''------------------------------------------------------------------------------------------
    ''' <Summary>
    '''     ＣＳＶ読込処理
    ''' </Summary>
    ''' <remarks>
    ''' </remarks>
    ''' <History>
    ''' </History>
    '''------------------------------------------------------------------------------------------
    Private Function FncCSV読込処理() As Boolean

        ' Runs the CSV load and sets the result counters. On success the input file is reopened
        ' and held for the rest of the session; on failure every stream marked as held is closed.
        Dim blnGO As Boolean        '読込処理結果

        FncCSV読込処理 = True

        CntFP.mcntFPstrMsg = "ＣＳＶファイル読込処理中です。"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        gobjCommDB.psbログ出力("読込処理開始しました。")

        ' The radio button selects error type 9 when checked, and 1 otherwise.
        If rbnERROff.Checked = True Then
            gintERRType = 9
        Else
            gintERRType = 1
        End If

        If FncFile_Check() = True Then

            ' The stream is closed so FncCSV読込処理_GO can work on the file without it held open
            ' here.
            Fs_READ.Close()

            ' The counters shown and logged below come from this run.
            blnGO = FncCSV読込処理_GO()

            lblOK_Co.Text = Format$(gintOK_Co, "#0")
            lblOKNG_Co.Text = Format$(gintOKNG_Co, "#0")
            lblNG_CO.Text = Format$(gintNG_Co, "#0")

            ' Only the OK and NG counts are logged; the OKNG count is shown on screen but not
            ' logged.
            Call gobjCommDB.psbログ出力("読込処理正常件数 ," & Format$(gintOK_Co, "#0") & "件")
            Call gobjCommDB.psbログ出力("読込処理未処理エラー件数 ," & Format$(gintNG_Co, "#0") & "件")

            ' File.Open with this overload does not share the file, so other programs cannot open
            ' it while the lock flag is True.
            Fs_READ = IO.File.Open(gstrReadFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            gblnRead_File_Lock = True

        End If

        ' A failed check, or a load that stopped part way (blnGO False), fails as a whole.
        If blnGO = False Then

            ' Each stream is closed only when its lock flag is set, and the flag is lowered so a
            ' later cleanup does not close it twice.
            If gblnRead_File_Lock = True Then
                Fs_READ.Close()
                gblnRead_File_Lock = False
            End If

            If gblnOK_File_Lock = True Then
                Fs_OK.Close()
                gblnOK_File_Lock = False
            End If

            If gblnNG_File_Lock = True Then
                Fs_NG.Close()
                gblnNG_File_Lock = False
            End If

            FncCSV読込処理 = False
        End If

        ' The in-progress message is cleared on both success and failure.
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

    End Function

End Class
