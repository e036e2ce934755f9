''******************************************************************************
''機能：商品マスタ一括修正画面
''******************************************************************************
Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

#Region "定数定義 "
#End Region

#Region "コントロール定義"
#End Region

#Region "変数定義"
#End Region

#Region "Form初期処理 "
    '**********************************************************************************
    '処理名：Form Loadイベント処理
    '
    '引数  ：Nothing
    '
    '戻り値：Nothing
    '
    '機能説明：処理を実行する
    '**********************************************************************************
    Private Sub mFrmMT0591_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gstrVER = "Ver " & Me.ProductVersion
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath

        'ｵﾌﾞｼﾞｪｸﾄへﾊﾟｽの設定
        gobjCommDB.mstrPATH = gstrAPL_PATH

        '共通処理開始
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        'DBOpen
        If mcnnMate.State = ConnectionState.Closed Then
            '未接続時のみ
            If gobjCommDB.pfcDBOpen() = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If

            ' When this form opened the connection itself, it adopts the connection held by
            ' gobjCommDB and sets mblnDBOpen to True to record that; the Else branch reuses the
            ' connection the form already had and marks mblnDBOpen False.
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            ' The already open connection is pushed into gobjCommDB, so the helper objects below
            ' receive it rather than a new one.
            gobjCommDB.mcnnMate = mcnnMate

            mblnDBOpen = False
        End If

        'データベース接続を設定
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        ' Each helper object gets the same connection that gobjCommDB holds. This must run after
        ' the open/reuse branch above, so that all of them share the connection chosen there.
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mcnnMate = gobjCommDB.mcnnMate
        gobjHinban.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjTaxMF.mcnnMate = gobjCommDB.mcnnMate
        gobjRegMF.mcnnMate = gobjCommDB.mcnnMate
        gobjKMF.mcnnMate = gobjCommDB.mcnnMate
        gobjMIXMT.mcnnMate = gobjCommDB.mcnnMate
        gFrm店舗選択.mcnnMate = gobjCommDB.mcnnMate
        gobjURTZ.mcnnMate = gobjCommDB.mcnnMate

        ' Each helper also keeps a reference to gobjCommDB itself. On the store selection form
        ' this member is named gobjcommDB rather than mobjcommDB.
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB
        gobjMaker.mobjcommDB = gobjCommDB
        gobjClass.mobjcommDB = gobjCommDB
        gobjHinban.mobjcommDB = gobjCommDB
        gobjSname.mobjcommDB = gobjCommDB
        gobjSyohn.mobjcommDB = gobjCommDB
        gobjTaxMF.mobjcommDB = gobjCommDB
        gobjRegMF.mobjcommDB = gobjCommDB
        gobjKMF.mobjcommDB = gobjCommDB
        gobjMIXMT.mobjcommDB = gobjCommDB
        gFrm店舗選択.gobjcommDB = gobjCommDB
        gobjURTZ.mobjcommDB = gobjCommDB
        '開始日時格納
        gobjCommDB.pfcGetSysdate()
        ' These two values are read from fields that the pfcGetSysdate call just filled, so that
        ' call has to come first.
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        '初期ファイルの会社、店舗、端末、担当
        gintIni会社 = CInt(gobjCommDB.Xml初期設定.Xml会社)
        ' The initial settings are converted with CInt, CLng and CBool, so a setting that cannot
        ' be converted raises an InvalidCastException and Load stops at that line.
        gintIni店舗 = CInt(gobjCommDB.Xml初期設定.Xml店舗)
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = CInt(gobjCommDB.Xml初期設定.Xml端末)
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
        gintIni複数起動 = CInt(gobjCommDB.Xml初期設定.Xml複数起動)
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_READ_Last)
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last)
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = CInt(gobjCommDB.Xml初期設定.Xml端末Level)
        gintIni担当Level = CInt(gobjCommDB.Xml初期設定.Xml担当Level)
        gintIniメンテMode = CInt(gobjCommDB.Xml初期設定.XmlメンテMode)
        gblnIni実行chk = CBool(gobjCommDB.Xml初期設定.Xml実行チェック)
        gintIniSuperPassWord = CInt(gobjCommDB.Xml初期設定.XmlSuperPassWord)
        gintIniPrintNo = CInt(gobjCommDB.Xml初期設定.XmlPrintNo)

        gintIni検索 = CInt(gobjCommDB.Xml初期設定.Xml検索)
        gintIni処理店舗 = CInt(gobjCommDB.Xml初期設定.Xml処理店舗)
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni週開始曜日 = CInt(gobjCommDB.Xml初期設定.Xml週開始曜日)
        gintIni下代表示 = CInt(gobjCommDB.Xml初期設定.Xml下代表示)
        gintIniTotalPage = CInt(gobjCommDB.Xml初期設定.XmlTotalPage)

        ' mintHasu is zeroed first so that it stays 0 when the system record cannot be read.
        mintHasu = 0
        With gobjSystm
            .subシステム_Clear_All()
            ' All system rows are cleared and the company key is set before fncシステム_get is called,
            ' so no values from an earlier read remain.
            .mudtSYSTM(0).mintKAISYA = gintIni会社

            If .fncシステム_get = True Then
                mintHasu = .mudtSYSTM(0).mintHASU
                gintURDENGYO = .mudtSYSTM(0).mintURDENGYO

                ' gintURDENGYO becomes 98 when the stored value is 0 and is otherwise reduced by
                ' 2; for example 5 gives 3 and 1 gives -1.
                If gintURDENGYO = 0 Then
                    gintURDENGYO = 98
                Else
                    gintURDENGYO = gintURDENGYO - 2
                End If
            End If
        End With

    End Sub

    '**********************************************************************************
    '処理名：Form Shownイベント処理
    '
    '引数  ：Nothing
    '
    '戻り値：Nothing
    '
    '機能説明：処理を実行する
    '**********************************************************************************
    Private Sub FrmMT0591_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim intCnt As Integer
        '画面起動時の処理

        For intCnt = 0 To 80
            ' Indexes 0 through 80 are included, so 81 flags are cleared before the screen
            ' definition is read.
            gobjSyohn.mbln有効(intCnt) = False
        Next

        ' The process command line is kept in mstrCommand.
        Me.mstrCommand = Command()

        ' subXml_画面定義_Read is what fills gudt項目Data, and the file paths below read entries 201 to
        ' 203 from it, so this call must come first.
        subXml_画面定義_Read()

        ' Each path is joined as strDummy, a backslash, then strName. The read file gets no
        ' extension added, the OK file gets an underscore, today's date as yyyyMMdd and ".csv",
        ' and the NG file gets ".csv" with no date.
        gstrReadFile = gudt項目Data(201).strDummy & "\" & gudt項目Data(201).strName
        gstrOKFile = gudt項目Data(202).strDummy & "\" & gudt項目Data(202).strName & "_" & Format(Now, "yyyyMMdd") & ".csv"
        gstrNGFile = gudt項目Data(203).strDummy & "\" & gudt項目Data(203).strName & ".csv"

        ' Both panels are initialised before their names, flags and colours are assigned below.
        Call CntHP.mcntHP_Init()   'ヘッダーパネル
        Call CntFP.mcntFP_Init()   'ファンクションパネル初期処理

        Me.Text = gstrPGMID & "(" & gHeaderTitle & ")"
        CntHP.mcntHP_NAME(0) = gHeaderTitle
        CntHP.mcntHP_NAME(1) = gstrName
        CntHP.mcntHP_NAME(2) = gstrVER
        CntHP.mcntHP_NAME(3) = "店舗番号:"
        ' The "####0" format prints at least one digit and no leading zeros, so 7 shows as "7" and
        ' 0 shows as "0".
        CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
        CntHP.mcntHP_NAME(5) = "端末番号:"
        CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
        CntHP.mcntHP_NAME(7) = "担当者:"
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
        CntHP.mcntHP_Disp()
        CntFP.mcntFPintF_FUNC(0) = True

        ' Each function slot is set up with the same five steps: enabled flag, key label, caption,
        ' back colour and fore colour.
        CntFP.mcntFPintF_FUNC(1) = True
        CntFP.mcntFPstrL_NAME(1) = "F1"
        CntFP.mcntFPstrB_NAME(1) = "終了"
        CntFP.mcntFPcolBColor(1) = Color.LightCoral
        CntFP.mcntFPcolFColor(1) = Color.Black

        CntFP.mcntFPintF_FUNC(3) = True
        CntFP.mcntFPstrL_NAME(3) = "F3"
        CntFP.mcntFPstrB_NAME(3) = "中止"
        CntFP.mcntFPcolBColor(3) = Color.LightPink
        CntFP.mcntFPcolFColor(3) = Color.Red

        CntFP.mcntFPintF_FUNC(5) = True
        CntFP.mcntFPstrL_NAME(5) = "F5"
        CntFP.mcntFPstrB_NAME(5) = "ｴﾗｰ表示"
        CntFP.mcntFPcolBColor(5) = gcolBフリー
        CntFP.mcntFPcolFColor(5) = gcolFフリー

        CntFP.mcntFPintF_FUNC(6) = True
        CntFP.mcntFPstrL_NAME(6) = "F6"
        CntFP.mcntFPstrB_NAME(6) = "ｴﾗｰ印字"
        CntFP.mcntFPcolBColor(6) = gcolB新規
        CntFP.mcntFPcolFColor(6) = gcolF新規

        CntFP.mcntFPintF_FUNC(7) = True
        CntFP.mcntFPstrL_NAME(7) = "F7"
        CntFP.mcntFPstrB_NAME(7) = "ｴﾗｰＰＤＦ"
        CntFP.mcntFPcolBColor(7) = gcolB変更
        CntFP.mcntFPcolFColor(7) = gcolF変更

        CntFP.mcntFPintF_FUNC(8) = True
        CntFP.mcntFPstrL_NAME(8) = "F8"
        CntFP.mcntFPstrB_NAME(8) = "ｴﾗｰＣＳＶ"
        CntFP.mcntFPcolBColor(8) = gcolB削除
        CntFP.mcntFPcolFColor(8) = gcolF削除

        CntFP.mcntFPintF_FUNC(9) = True
        CntFP.mcntFPstrL_NAME(9) = "F9"
        CntFP.mcntFPstrB_NAME(9) = "定義確認"
        CntFP.mcntFPcolBColor(9) = gcolB印字
        CntFP.mcntFPcolFColor(9) = gcolF印字

        CntFP.mcntFPintF_FUNC(10) = True
        CntFP.mcntFPstrL_NAME(10) = "F10"
        CntFP.mcntFPstrB_NAME(10) = "読込"
        CntFP.mcntFPcolBColor(10) = Color.LightGray
        CntFP.mcntFPcolFColor(10) = Color.Black

        ' Slot 11 is given a label and colours but is left disabled.
        CntFP.mcntFPintF_FUNC(11) = False
        CntFP.mcntFPstrL_NAME(11) = "F11"
        CntFP.mcntFPstrB_NAME(11) = "検索"
        CntFP.mcntFPcolBColor(11) = Color.LightGray
        CntFP.mcntFPcolFColor(11) = Color.Black

        CntFP.mcntFPintF_FUNC(12) = True
        CntFP.mcntFPstrL_NAME(12) = "F12"
        CntFP.mcntFPstrB_NAME(12) = "実行"
        CntFP.mcntFPcolBColor(12) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(12) = Color.DarkGreen

        ' Slots 13, 17 and 21 carry the labels "F1 ", "F5 " and "F9 " with a trailing space, so
        ' slot n+12 holds key Fn's label. KeyDown switches the panel to display 2 while Shift is
        ' held.
        CntFP.mcntFPintF_FUNC(13) = True
        CntFP.mcntFPstrL_NAME(13) = "F1 "
        CntFP.mcntFPstrB_NAME(13) = "担当者"
        CntFP.mcntFPcolBColor(13) = Color.LightGray
        CntFP.mcntFPcolFColor(13) = Color.Black

        CntFP.mcntFPintF_FUNC(21) = True
        CntFP.mcntFPstrL_NAME(21) = "F9 "
        CntFP.mcntFPstrB_NAME(21) = "定義変更"
        CntFP.mcntFPcolBColor(21) = Color.LightPink
        CntFP.mcntFPcolFColor(21) = Color.Red

        CntFP.mcntFPintF_FUNC(17) = True
        CntFP.mcntFPstrL_NAME(17) = "F5 "
        CntFP.mcntFPstrB_NAME(17) = "設定"
        CntFP.mcntFPcolBColor(17) = Color.LightGray
        CntFP.mcntFPcolFColor(17) = Color.Black

        ' The enabled flags for slots 1 to 24 are copied into Fkey so that subFkey_Function can
        ' restore them later.
        For intCnt = 1 To 24
            Fkey(intCnt) = CntFP.mcntFPintF_FUNC(intCnt)
        Next

        '----------------------------------
        '初期処理
        CntFP.cntsubFP_Disp(1)
        ' The screen is initialised, the OK file is deleted and the cancel flag is cleared, in
        ' that order, before the staff member is asked for.
        Call sub画面初期化()
        SubOK_FIle_Delete()
        mblnChk_Cancel = False

        ' The loop keeps calling subTANTO_Get until header slot 8 parses to a value above zero.
        ' CLng throws if that slot holds text that is not a number.
        Call subTANTO_Get(False)
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        Loop
        CntHP.mcntHP_Disp()

        ' The data table is set up before the auto-run branch, because that branch reads and
        ' executes straight away.
        Call SubDataTable_set()

        ' In auto-run mode, Fnc実行処理 runs only if FncCSV読込処理 succeeds. Either failure is written to
        ' the error log, and the form closes in every case.
        If gblnAutoRun = True Then
            gobjCommDB.psbログ出力("自動実行開始しました。")
            If FncCSV読込処理() = True Then
                If Fnc実行処理() = False Then
                    gobjCommDB.psbログ出力ERR_LOG(gstrPGMID, "実行処理失敗しました。", Nothing)
                End If
            Else
                gobjCommDB.psbログ出力ERR_LOG(gstrPGMID, "読込処理失敗しました。", Nothing)
            End If
            gobjCommDB.psbログ出力("自動実行終了しました。")
            Me.Close()
        End If

    End Sub

#End Region

#Region "メッソドモジュール"

    '*******************************************************************************
    '処理名：ファンクションキー状態復元処理
    '
    '作成日: 20091105
    '*******************************************************************************
    Private Sub subFkey_Function()
        Dim intCnt As Integer

        For intCnt = 1 To 24
            ' The flag snapshot taken in Shown is written back and the panel is redrawn with
            ' display 1.
            CntFP.mcntFPintF_FUNC(intCnt) = Fkey(intCnt)
        Next

        CntFP.cntsubFP_Disp(1)
    End Sub
    Private Sub subTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' When a text box loses focus, Me.ActiveControl is stored in mconCONTROL.
        mconCONTROL = Me.ActiveControl
    End Sub

#End Region

#Region "KeyPressイベント "

    '**********************************************************************************
    '処理名：KeyDownイベント処理
    '
    '引数  ：e - {キーコード}
    '
    '戻り値：Nothing
    '
    '機能説明：キー処理
    '**********************************************************************************
    Private Sub FrmMT0591_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Holding Shift switches the panel to display 2, and KeyUp returns it to display 1.
        ' Because Keys.F1 through Keys.F24 are consecutive, e.KeyCode - Keys.F1 + 1 maps F1 to
        ' slot 1, F5 to slot 5 and F12 to slot 12.
        If e.KeyCode = Keys.ShiftKey Then
            Call CntFP.cntsubFP_Disp(2)

        ElseIf e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            '*******************************************************************************
            'Functionキー入力処理
            '*******************************************************************************
            Call CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)

        ElseIf e.KeyCode = Keys.Home Then
        End If
    End Sub

    Private Sub subForcus実行(ByVal intTabIndex As Integer)

    End Sub

    '**********************************************************************************
    '処理名：KeyUpイベント処理
    '
    '引数  ：e - {キーコード}
    '
    '戻り値：Nothing
    '
    '機能説明：キーアップ処理
    '**********************************************************************************
    Private Sub FrmMT0591_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.ShiftKey Then
            Call CntFP.cntsubFP_Disp(1)
        End If

        ' Handled is set for every key that is released, not only Shift.
        e.Handled = True
    End Sub
#End Region

#Region "イベントモジュール"
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse
    End Sub

#End Region

End Class
