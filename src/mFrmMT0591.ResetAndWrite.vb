Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

#Region " 画面初期化 "

    '*******************************************************************************
    '処理名：画面初期化処理（ファイル名・件数・ファンクションキーを開始時の状態へ）
    '*******************************************************************************
    Private Sub sub画面初期化()

        ' The three file boxes show whatever gstrReadFile, gstrOKFile and gstrNGFile hold at call
        ' time, so those globals must be filled before this runs.
        txtRead_File.Text = gstrReadFile
        txtOK_File.Text = gstrOKFile
        txtNG_File.Text = gstrNGFile

        ' Every count label is reset to the text "0 ", trailing space included, so a new run
        ' starts from zero on screen.
        lblRead_Co.Text = "0 "
        lblOK_Co.Text = "0 "
        lblOKNG_Co.Text = "0 "
        lblNG_CO.Text = "0 "
        lblSyori_Co.Text = "0 "
        lblTouroku_Co.Text = "0 "

        ' IIf evaluates both branches and returns Object, which Option Strict Off converts to
        ' String. A flag above 0 shows the type line with gstr種別 appended; 0 or below shows the
        ' "none" text.
        lbl種別.Text = IIf(gint1LineFlag > 0, "種別行 : " & gstr種別, "種別行なし")
        lblヘッド.Text = IIf(gint2LineFlag > 0, "ヘッダー行あり", "ヘッダー行なし")

        rbnERROff.Checked = True

        Call subFkey_Function()

    End Sub

    '*******************************************************************************
    '処理名：バックアップ（正常）ファイル削除処理
    '機能説明：正常ファイル定義（202）のFlag欄の日数より古いバックアップを削除する
    '*******************************************************************************
    Private Sub SubOK_FIle_Delete()
        ' Entry 202 supplies three settings at once: intFlag is the age limit in days, strDummy
        ' the backup folder and strName the file prefix.
        Dim intDays As Integer = gudt項目Data(202).intFlag
        Dim strDir As String = gudt項目Data(202).strDummy
        ' The underscore is part of the prefix, so the date is read from the characters after it.
        Dim strHead As String = gudt項目Data(202).strName & "_"
        Dim dtmFile As Date

        ' A day count of 0 keeps every backup.
        If intDays <= 0 OrElse Not Directory.Exists(strDir) Then Exit Sub

        For Each strFile As String In Directory.GetFiles(strDir, strHead & "*.csv")
            ' The date is the yyyyMMdd after the name, as gstrOKFile is built.
            If Date.TryParseExact(Path.GetFileNameWithoutExtension(strFile).Substring(strHead.Length), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, dtmFile) Then
                ' The cutoff is strict. With intDays 30, a file dated 31 days before today is
                ' deleted, while one dated exactly 30 days before is kept. Names whose remainder
                ' does not parse as yyyyMMdd are never deleted.
                If dtmFile < Today.AddDays(-intDays) Then
                    File.Delete(strFile)
                End If
            End If
        Next
    End Sub

#End Region

#Region " 売上書込 "

    '*******************************************************************************
    '処理名：売上明細セット（伝票の明細行を gudtM に積み、伝票キーと合計を集計）
    '*******************************************************************************
    Private Sub subURTZM_Set(ByVal intLine As Integer)
        Dim i As Integer

        ' The slip key and header globals are overwritten from every line, total lines included,
        ' so they always reflect the last line passed in.
        With gudtURTZ(intLine)
            gudtKEY.intS_DATE = .mintSDATE
            gudtKEY.intTENPO = .mintTENPO
            gudtKEY.intREGNO = .mintREGNO
            gudtKEY.intKUBN = .mintKUBN
            gudtKEY.intDENP = .mintDENP
            gudtKEY.lngKYAKU = .mlngKYAKU
            gudtKEY.lngCCD = .mlngCCD
            gudtKEY.intDDATE = .mintDDATE
            glngKYAKU = .mlngKYAKU
            glngCCD = .mlngCCD
            gintDDATE = .mintDDATE
            glngTANTO = .mlngTANTO
            gintKYKSO = .mintKYKSO
            gintKYKSO1 = .mintKYKSO1
            gintUTIME = .mintUTIME

            ' A total line (行番号 999) carries only the slip totals, no goods.
            If .mintGYO = 999 Then Exit Sub

            ' gudtM must already be an array, possibly empty; on Nothing, Length throws. Each call
            ' grows it by one element, copying the existing ones.
            i = gudtM.Length
            ReDim Preserve gudtM(i)
            gudtM(i).intGYO = .mintGYO
            gudtM(i).lngJAN = .mlngJAN
            gudtM(i).lngTANTO = .mlngTANTO
            gudtM(i).intSIIRE = .mintSIIRE
            gudtM(i).intMAKER = .mintMAKER
            gudtM(i).intBUMON = .mintBUMON
            gudtM(i).intMIX = .mintMIX
            gudtM(i).intITAK = .mintITAK
            gudtM(i).intTOKUBAI = .mintTOKUBAI
            gudtM(i).intTAXKUBN = .mintTAXKUBN
            gudtM(i).decKOSU = .mdecKOSU
            gudtM(i).decDKIN = .mdecDKIN
            gudtM(i).decDKINS = .mdecDKINS
            gudtM(i).decUKIN = .mdecUKIN
            gudtM(i).decUKINS = .mdecUKINS
            gudtM(i).decURKIN = .mdecURKIN
            gudtM(i).decURKINS = .mdecURKINS
            gudtM(i).decDKEI = .mdecDKEI
            gudtM(i).decDKEIS = .mdecDKEIS
            gudtM(i).decUKEI = .mdecUKEI
            gudtM(i).decUKEIS = .mdecUKEIS
            gudtM(i).decURKEI = .mdecURKEI
            gudtM(i).decURKEIS = .mdecURKEIS
            gudtM(i).intNKUBN = .mintNKUBN
            gudtM(i).decNEBK = .mdecNEBK
            gudtM(i).decNEBKS = .mdecNEBKS
            gudtM(i).decSKEIANBN = .mdecSKEIANBN
            gudtM(i).decMIXANBN = .mdecMIXANBN
            gudtM(i).decTAXANBN = .mdecTAXANBN
            gudtM(i).strHINBAN = .mstrHINBAN
            gudtM(i).intCOLONO = .mintCOLONO
            gudtM(i).intSIZENO = .mintSIZENO
            gudtM(i).intKISETU = .mintKISETU
            gudtM(i).strCOLOR = .mstrCOLOR
            gudtM(i).strSSIZE = .mstrSSIZE

            ' These sums are only added to here, so they keep accumulating across calls until they
            ' are reset elsewhere for the next slip.
            gdecKOSU = gdecKOSU + .mdecKOSU
            gdecURKEIS = gdecURKEIS + .mdecURKEIS
            gdecNEBK = gdecNEBK + .mdecNEBK
            ' 税区分 0:外税 1:内税 2:非課税 の対象額と税額
            Select Case .mintTAXKUBN
                ' For 外税 the taxable base is the pre-tax total and the tax is the difference. For
                ' example, URKEIS 1100 and URKEI 1000 add 1000 to gdecSTAX_ALL and 100 to
                ' gdecSTAX.
                Case 0
                    gdecSTAX_ALL = gdecSTAX_ALL + .mdecURKEI
                    gdecSTAX = gdecSTAX + .mdecURKEIS - .mdecURKEI
                ' For 内税 the base is the S total, with the same difference taken as tax.
                Case 1
                    gdecUTAX_ALL = gdecUTAX_ALL + .mdecURKEIS
                    gdecUTAX = gdecUTAX + .mdecURKEIS - .mdecURKEI
                ' Any other class adds only to the non-taxable base, and no tax is accumulated.
                Case Else
                    gdecHTAX_ALL = gdecHTAX_ALL + .mdecURKEIS
            End Select
        End With

    End Sub

    '*******************************************************************************
    '処理名：売上合計セット（伝票の最終行で合計行 gudtT を作成）
    '*******************************************************************************
    Private Sub subURTZT_Set(ByVal intLine As Integer)

        ' Re-dimensioning drops any previous total, so gudtT always holds exactly one record for
        ' the current slip.
        ReDim gudtT(0)
        With gudtT(0)
            .udtKEY = gudtKEY
            .lngTANTO = glngTANTO
            .intKYKSO = gintKYKSO
            .intKYKSO1 = gintKYKSO1
            .intUTIME = gintUTIME
            ' The line count is the number of goods lines collected. Lines numbered 999 never
            ' enter gudtM, so they are not counted.
            .intGYOSU = gudtM.Length
            .decKOSU = gdecKOSU
            .decURKEIS = gdecURKEIS
            .decNEBK = gdecNEBK
            .decSTAX_ALL = gdecSTAX_ALL
            .decUTAX_ALL = gdecUTAX_ALL
            .decHTAX_ALL = gdecHTAX_ALL
            .decSTAX = gdecSTAX
            .decUTAX = gdecUTAX
            ' The ten KEI values are taken from intLine itself, so this must be called with the
            ' slip's total line. They land in decKEI at indexes 0 to 9.
            .decKEI = New Decimal() {gudtURTZ(intLine).mdecKEI1, gudtURTZ(intLine).mdecKEI2, gudtURTZ(intLine).mdecKEI3, _
                                     gudtURTZ(intLine).mdecKEI4, gudtURTZ(intLine).mdecKEI5, gudtURTZ(intLine).mdecKEI6, _
                                     gudtURTZ(intLine).mdecKEI7, gudtURTZ(intLine).mdecKEI8, gudtURTZ(intLine).mdecKEI9, _
                                     gudtURTZ(intLine).mdecKEI10}
        End With

    End Sub

    '*******************************************************************************
    '処理名：売上書込（１伝票を売上テーブルへ登録）
    '*******************************************************************************
    Private Function FncURTZ_Write() As Boolean

        ' gudtT(0) must have been built by subURTZT_Set before this call. When the insert returns
        ' False, the count is left unchanged.
        If gobjURTZ.FncURTZ_Insert(gudtM, gudtT(0)) = False Then
            Return False
        End If

        ' The count advances once per slip written, not once per detail line.
        gintTouroku_Co = gintTouroku_Co + 1
        Return True

    End Function

#End Region

End Class
