' Form-side logic for a run that imports rows already loaded into gudtURTZ and writes them out as
' slips through gobjURTZ. Fnc実行処理 chooses the target stores and then calls Fnc実行処理_Main, which
' sends each row without error 9 to FncWrite_Item_main. That method builds up detail rows and
' writes one slip whenever a row carries line marker 999. Fnc実行後処理 then closes the open streams,
' re-reads the source file, sorts each line into the OK or NG CSV by its error code, and deletes
' the source file. The lookup and tax helpers share the global objects gobjBumon, gobjSyohn,
' gobjTaxMF and gobj共通TAX, so each call overwrites what the previous caller left in them.
Imports System.Data.OracleClient
Imports System.IO
Partial Public Class mFrmMT0591
	Inherits System.Windows.Forms.Form

#Region " メンバー "

	'機能キーの使用を宣言

#End Region

#Region " 確認チェック処理 "

	Private Function FncRegMF_Check(ByVal intTenpo As Integer, ByVal intRegNo As Integer) As Boolean

		Dim blnFlag As Boolean = True

		Dim objDataRow As DataRow

		' Rows.Find with a two-value array needs gdtbRegMF to have a two-column primary key of
		' store and register number, in that order; without a primary key Find throws.
		objDataRow = gdtbRegMF.Rows.Find(New Object() {intTenpo, intRegNo})

		If objDataRow Is Nothing Then
			blnFlag = False
		End If

		Return blnFlag

	End Function
	Private Function FncMixMT_Check(ByVal intTenpo As Integer, ByVal intCD As Integer) As Boolean

		Dim blnFlag As Boolean = True
		Dim objDataRow As DataRow

		' Same rule as the register check: gdtbMixMT must be keyed on store and code, in that
		' order.
		objDataRow = gdtbMixMT.Rows.Find(New Object() {intTenpo, intCD})

		If objDataRow Is Nothing Then
			blnFlag = False
		End If

		Return blnFlag
	End Function

	Private Function FncKMF_Check(ByVal lngKYAKU As Long) As Boolean
		Dim blnRtn As Boolean = True

		' Both customer checks reuse the shared gobjKMF and differ only in the check method they
		' call, so the code set here stays in the object after the call.
		With gobjKMF
			.mintKaisya = gintIni会社
			.mlngCd = lngKYAKU
			blnRtn = .fncKmf_Check()
		End With

		Return blnRtn
	End Function

	Private Function FncCCD_Check(ByVal lngCCD As Long) As Boolean
		Dim blnRtn As Boolean = True

		With gobjKMF
			.mintKaisya = gintIni会社
			.mlngCd = lngCCD
			blnRtn = .fncKmf_Check2()
		End With

		Return blnRtn
	End Function

	Private Sub subBUMON_Data_GET(ByVal intline As Integer)
		Dim objBM As clsBUMON.mclsBUMON
		Dim intCD As Integer

		intCD = gudtURTZ(intline).mintBUMON

		objBM = gobjBumon
		With objBM
			.sub部門_Clear_All()
			.mudtBUMON(0).mintKAISYA = gintIni会社
			.mudtBUMON(0).mintCD = intCD
			' When the department is found, the row's tax class is replaced by the department's
			' SIRTAX value in either branch; when it is not found, the row keeps its current tax
			' class.
			If .fnc部門_get = True Then
				If gudtURTZ(intline).mintTAXKUBN = 9 Then
					gudtURTZ(intline).mintTAXKUBN = .mudtBUMON(0).mintSIRTAX
				Else
					gudtURTZ(intline).mintTAXKUBN = .mudtBUMON(0).mintSIRTAX
				End If
			End If
		End With
	End Sub

	Private Sub subSyohn_Data_GET(ByVal intLine As Integer)
		Dim intTenpo As Integer
		Dim lngJAN As Long

		intTenpo = gudtURTZ(intLine).mintTENPO
		lngJAN = gudtURTZ(intLine).mlngJAN

		With gobjSyohn
			.sub商品_Clear_All()
			.mudtSYOHN(0).mintKAISYA = gintIni会社
			.mudtSYOHN(0).mintTENPO = intTenpo
			.mudtSYOHN(0).mlngCD = lngJAN

			' Looks for the product under the row's store first, then retries with store 0; if
			' neither lookup succeeds the row is left unchanged.
			If .fnc商品_get = False Then
				.mudtSYOHN(0).mintTENPO = 0
				If .fnc商品_get = False Then
					Exit Sub
				Else
					subSyohn_Data_Set(intLine)
				End If
			Else
				subSyohn_Data_Set(intLine)
			End If
		End With
	End Sub

	Private Sub subSyohn_Data_Set(ByVal intline As Integer)
		' Each product field is copied only when its gudt項目Data flag is 0; a field with any other
		' flag keeps the value already in the row.
		If gudt項目Data(13).intFlag = 0 Then
			gudtURTZ(intline).mlngTANTO = gobjSyohn.mudtSYOHN(0).mlngTANTO
		End If
		If gudt項目Data(14).intFlag = 0 Then '仕入先
			gudtURTZ(intline).mintSIIRE = gobjSyohn.mudtSYOHN(0).mintSIIRE
		End If
		If gudt項目Data(15).intFlag = 0 Then 'メーカー
			gudtURTZ(intline).mintMAKER = gobjSyohn.mudtSYOHN(0).mintMAKER
		End If
		If gudt項目Data(16).intFlag = 0 Then '部門
			gudtURTZ(intline).mintBUMON = gobjSyohn.mudtSYOHN(0).mintBUMON
		End If
		If gudt項目Data(20).intFlag = 0 Then
			gudtURTZ(intline).mintITAK = gobjSyohn.mudtSYOHN(0).mintITAK
		End If
		If gudt項目Data(53).intFlag = 0 Then 'メーカー品番
			gudtURTZ(intline).mstrHINBAN = gobjSyohn.mudtSYOHN(0).mstrHINBAN
		End If
		If gudt項目Data(54).intFlag = 0 Then '色コード
			gudtURTZ(intline).mintCOLONO = gobjSyohn.mudtSYOHN(0).mintCOLONO
		End If
		If gudt項目Data(55).intFlag = 0 Then 'サイズNo
			gudtURTZ(intline).mintSIZENO = gobjSyohn.mudtSYOHN(0).mintSIZENO
		End If
		If gudt項目Data(56).intFlag = 0 Then '季節
			gudtURTZ(intline).mintKISETU = gobjSyohn.mudtSYOHN(0).mintKISETU
		End If
		If gudt項目Data(57).intFlag = 0 Then '色名
			gudtURTZ(intline).mstrCOLOR = gobjSyohn.mudtSYOHN(0).mstrCOLOR
		End If
		If gudt項目Data(58).intFlag = 0 Then 'サイズ名
			gudtURTZ(intline).mstrSSIZE = gobjSyohn.mudtSYOHN(0).mstrSSIZE
		End If

		If gudt項目Data(22).intFlag = 0 Then   '税区分
			gudtURTZ(intline).mintTAXKUBN = gobjSyohn.mudtSYOHN(0).mintURITAX
		End If
	End Sub

	Private Function FncDate_Check(ByVal intdate As Integer) As Boolean
		Dim blnRtn As Boolean = True
		' A zero date counts as valid. Any other value is formatted as yyyy/mm/dd, so an
		' eight-digit value with month 13 becomes "..../13/.." and IsDate rejects it.
		If intdate = 0 Then
			Return blnRtn
		End If
		If IsDate(Format(intdate, "0000/00/00")) = False Then
			blnRtn = False
			Return blnRtn
		End If

		Return blnRtn

	End Function

	Private Function FncTAX_Comp(ByVal decSou As Decimal, ByVal blnTAX As Boolean, ByVal intBUMON As Integer, ByVal inttaxkubn As Integer, ByVal intDATE As Integer) As Decimal
		Dim decRtn As Decimal = 0
		Dim intTaxNo As Integer

		Dim objBM As clsBUMON.mclsBUMON
		' Sets the digit setting on the shared tax object before any conversion, because
		' FncTaxSyori reuses gobj共通TAX without resetting it.
		gobj共通TAX.mintInKeta = 2
		objBM = gobjBumon
		With objBM
			.sub部門_Clear_All()
			.mudtBUMON(0).mintKAISYA = gintIni会社
			.mudtBUMON(0).mintCD = intBUMON
			If .fnc部門_get = True Then
				intTaxNo = .mudtBUMON(0).mintTAXNO
				' Tax class 9 is resolved to the department's SIRTAX. If the department is
				' missing, tax table 1 and tax class 0 are used instead.
				If inttaxkubn = 9 Then
					inttaxkubn = .mudtBUMON(0).mintSIRTAX
				End If
			Else
				intTaxNo = 1
				inttaxkubn = 0
			End If
		End With
		If blnTAX = True Then
			decRtn = FncTaxSyori(intDATE, intTaxNo, inttaxkubn, mintHasu, True, decSou)
		Else
			decRtn = FncTaxSyori(intDATE, intTaxNo, inttaxkubn, mintHasu, False, decSou)
		End If
		Return decRtn
	End Function


	Private Function FncTaxSyori(ByVal intDate As Integer, ByVal intTaxNo As Integer, ByVal intTaxKubn As Integer, _
		ByVal intHasu As Integer, ByVal blnIN As Boolean, ByVal decSouData As Decimal) As Decimal
		Dim decTax As Decimal
		Dim decTmp As Decimal

		decTmp = decSouData

		' Tax class 2 returns the amount unchanged, and so does a tax table that is not found.
		If intTaxKubn <> 2 Then
			With gobjTaxMF
				.mintKAISYA = gintIni会社
				.mintCD = intTaxNo
				If .fncTAXMF_Check = True Then
					' ZDATE works as a switchover date: RITU1 applies while ZDATE is 0 or later
					' than intDate, and RITU2 applies from ZDATE onward.
					If (.mintZDATE = 0) Or (.mintZDATE > intDate) Then
						decTax = .mdecRITU1
					Else
						decTax = .mdecRITU2
					End If
					' blnIN True feeds the amount in as the out-value and reads back the in-value
					' after subTAXIN; False does the reverse through subTAXOut.
					If blnIN = True Then
						With gobj共通TAX
							.mdecTAXOutData = decSouData
							.mintInType = intHasu
							.mintTAX = decTax
							.subTAXIN()
						End With
						decTmp = gobj共通TAX.mdecTAXInData
					Else
						With gobj共通TAX
							.mdecTAXInData = decSouData
							.mintInType = intHasu
							.mintTAX = decTax
							.subTAXOut()
						End With
						decTmp = gobj共通TAX.mdecTAXOutData
					End If
				End If
			End With
		End If
		Return decTmp
	End Function

#End Region

#Region " テキストボックス全選択処理 "

	''' <summary>
	''' Selects the whole text of whichever TextBox raised the click; it does nothing for any other
	''' sender type.
	''' </summary>
	Private Sub subTextBox_MouseClick(ByVal sender As Object, _
		ByVal e As System.Windows.Forms.MouseEventArgs)

		'Select Except Single Click
		CType(sender, System.Windows.Forms.TextBox).SelectAll()

	End Sub

#End Region

#Region " 実行後処理（正常・異常再セット処理） "

	Private Function Fnc実行後処理() As Boolean
		Dim blnRtn As Boolean = True

		'オープンファイルクローズ
		If gblnRead_File_Lock = True Then
			' Streams are closed according to their lock flags, and each flag is cleared so a
			' second call does not close a stream twice. The source file must be released here
			' before Fnc実行後処理_Go reopens it.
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

		'ステータス処理＆正常データ再請求ファイルＣＳＶ出力
		If Fnc実行後処理_Go() = True Then
			'メニュー処理済の場合のファイル削除
			Dim finfo As New FileInfo(gstrReadFile)
			' Fnc実行後処理_Go only ever returns True, so the source file is deleted whenever that pass
			' finishes without an exception.
			finfo.Delete()
		Else
			blnRtn = False
		End If

		Return blnRtn
	End Function

#End Region

#Region " 実行後処理 (ステータス処理＆ＣＳＶファイル作成セット処理) "

	Private Function Fnc実行後処理_Go() As Boolean
		Dim sReadStream As StreamReader
		Dim blnRtn As Boolean
		Dim strInLine As String
		Dim intLine As Integer
		Dim strWork_Line() As String

		blnRtn = True
		intLine = 0

		sReadStream = New StreamReader(gstrReadFile, System.Text.Encoding.Default)

		'Display
		CntFP.mcntFPstrMsg = "後処理中です。"
		CntFP.cntsubFP_Disp(5)
		CntFP.Refresh()
		CntFP.mcntFPintPbar(0) = lblRead_Co.Text.Trim
		CntFP.mcntFPintPbar(1) = 0
		CntFP.cntsubFP_Disp(6)
		CntFP.Refresh()

		' A negative starting count makes the first lines of the file get read but not output.
		' With both flags set, two lines are skipped (-2, -1, 0) and the third line maps to
		' gudtURTZ(1); with one flag set, one line is skipped.
		If gint1LineFlag > 0 And gint2LineFlag > 0 Then
			'１行の場合（旧データが２行の場合）
			intLine = -2
			GoTo L_500_Read_Stream
		ElseIf gint1LineFlag > 0 Or gint2LineFlag > 0 Then
			'１行と２行の混在データの場合
			intLine = -1
		End If
		GoTo L_500_Read_Stream

L_200_Read_Stream:

		strInLine = sReadStream.ReadLine()
		intLine += 1
		'正常データの場合/処理データの場合の再請求ファイルＣＳＶ出力
		'                (未処理データは再請求ファイルに既に書き込み済)
		If intLine > 0 Then
			' Error 0 goes to the OK file with the line number, then the processing date and time
			' padded to eight digits (time 93005 becomes "00093005"), then the raw line.
			If gudtURTZ(intLine).mintERR = 0 Then
				gobjCommDB.mstrCSV_Write_File_Name = gstrOKFile
				ReDim strWork_Line(7)
				strWork_Line(0) = "正常,"
				strWork_Line(1) = Format(intLine, "#0")
				strWork_Line(2) = ","
				strWork_Line(3) = Format(gudtURTZ(intLine).mintSyoriDate, "00000000")
				strWork_Line(4) = ","
				strWork_Line(5) = Format(gudtURTZ(intLine).mintSyoriTime, "00000000")
				strWork_Line(6) = ","
				strWork_Line(7) = strInLine
				strInLine = String.Concat(strWork_Line)
				gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strInLine)
			Else
				gobjCommDB.mstrCSV_Write_File_Name = gstrNGFile
				If gudtURTZ(intLine).mintERR = 9 Then
					'未処理分はエラーの文字を削除するのみ
					ReDim strWork_Line(5)
					strWork_Line(0) = "未処理エラー,"
					strWork_Line(1) = Format(intLine, "#0")
					strWork_Line(2) = ","
					' Commas are removed from the error text so it stays a single CSV field ahead
					' of the raw line.
					strWork_Line(3) = Replace(gudtURTZ(intLine).mstrErr, ",", "")
					strWork_Line(4) = ","
					strWork_Line(5) = strInLine
					strInLine = String.Concat(strWork_Line)
				Else
					ReDim strWork_Line(5)
					strWork_Line(0) = "処理エラー,"
					strWork_Line(1) = Format(intLine, "#0")
					strWork_Line(2) = ","
					strWork_Line(3) = Replace(gudtURTZ(intLine).mstrErr, ",", "")
					strWork_Line(4) = ","
					strWork_Line(5) = strInLine
					strInLine = String.Concat(strWork_Line)
				End If
				gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strInLine)
			End If
			'Display
			CntFP.mcntFPintPbar(1) = intLine
			CntFP.cntsubFP_Disp(6)
		End If

L_500_Read_Stream:
		' Loops until Peek reports end of stream, so every line in the file is read.
		If sReadStream.Peek <> -1 Then
			GoTo L_200_Read_Stream
		End If

		sReadStream.Close()

		CntFP.mcntFPstrMsg = ""
		CntFP.cntsubFP_Disp(5)

		CntFP.Refresh()

		Return blnRtn
	End Function

#End Region

#Region " 実行処理 "

	Private Function Fnc実行処理() As Boolean

		Dim blnRtn As Boolean = True

		If gudt項目Data(3).intFlag = 1 Then
			'店舗が申請店舗の場合（ファイル格納時、店舗指定）
			blnRtn = Fnc実行処理_Main()
		ElseIf gFrm店舗選択.mintTenpo_Max = 0 Then
			' With no stores configured the run is skipped, yet the function still returns True.
			MsgBox("対象店舗が設定されていません。")
		Else
			Dim intLoop As Integer

			With gFrm店舗選択
				gintTenpo_max = 0

				' Selected store codes are stored from index 1 upward, leaving index 0 unused. For
				' example, if entries 0 and 2 are selected, gintTenpo(1) and gintTenpo(2) are
				' filled and gintTenpo_max is 2.
				For intLoop = 0 To .mintTenpo_Max - 1
					If .mudtTENPO_SET(intLoop).blnTSEL = True Then
						gintTenpo_max = gintTenpo_max + 1
						ReDim Preserve gintTenpo(gintTenpo_max)
						gintTenpo(gintTenpo_max) = .mudtTENPO_SET(intLoop).intCd
					End If
				Next
			End With

			blnRtn = Fnc実行処理_Main()
		End If

		Return blnRtn

	End Function

	Private Function Fnc実行処理_Main() As Boolean
		Dim intRead_Co As Integer
		Dim intLine As Integer
		Dim blnRtn As Boolean

		blnRtn = True
		intRead_Co = lblRead_Co.Text

		gintWrite_Co = 0
		gintTouroku_Co = 0

		gobjCommDB.psbログ出力("実行処理開始しました。")

		'Display
		CntFP.mcntFPstrMsg = "実行処理中です。"
		CntFP.cntsubFP_Disp(5)
		CntFP.Refresh()
		CntFP.mcntFPintPbar(0) = intRead_Co
		CntFP.mcntFPintPbar(1) = 0
		CntFP.cntsubFP_Disp(6)

		SubData_New()
		gobjURTZ.mintKaisya = gintIni会社
		' Header values are set between the two resets; SubData_New does not touch gobjURTZ, so
		' these values persist for the whole run.
		gobjURTZ.mlngTANTO = CntHP.mcntHP_NAME(8)
		gobjURTZ.mstrPGMID = gstrPGMID
		gobjURTZ.mintTNMTNO = gintIni端末

		SubData_New()

		For intLine = 1 To intRead_Co
			' Rows with error 9 are not written; post-processing reports them as 未処理エラー. The first
			' failed write stops the loop, and post-processing is then skipped, so the source file
			' remains.
			If gudtURTZ(intLine).mintERR < 9 Then
				gintWrite_Co = gintWrite_Co + 1

				If FncWrite_Item_main(intLine) = True Then
					' The date and time strings are converted implicitly into the integer fields;
					' the CSV output later pads them back to eight digits.
					gudtURTZ(intLine).mintSyoriDate = Format(Now, "yyyyMMdd")
					gudtURTZ(intLine).mintSyoriTime = Format(Now, "HHmmss")
				Else
					blnRtn = False
					Exit For
				End If
			End If

			If (gintWrite_Co Mod 100) = 0 Then
				lblSyori_Co.Text = Format(gintWrite_Co, "#,##0")
				lblSyori_Co.Refresh()
			End If

			If (gintTouroku_Co Mod 100) = 0 Then
				lblTouroku_Co.Text = Format(gintTouroku_Co, "#,##0")
				lblTouroku_Co.Refresh()
			End If

			'Display
			CntFP.mcntFPintPbar(1) = intLine
			CntFP.cntsubFP_Disp(6)
		Next

		'Display
		lblSyori_Co.Text = Format(gintWrite_Co, "#,##0")
		lblTouroku_Co.Text = Format(gintTouroku_Co, "#,##0")

		CntFP.mcntFPstrMsg = ""
		CntFP.cntsubFP_Disp(5)

		CntFP.Refresh()

		'実行後処理（ステータス処理＆ＣＳＶファイル作成セット処理）
		If blnRtn = True Then
			blnRtn = Fnc実行後処理()
		End If

		If blnRtn = True Then
			If gblnAutoRun = False Then
				MsgBox("実行処理を終了しました。")
				gobjCommDB.psbログ出力("実行処理を終了しました。")
			Else
				gobjCommDB.psbログ出力("実行処理を終了しました。")
				Me.Close()
			End If
		Else
			If gblnAutoRun = False Then
				MsgBox("実行中にエラーが発生しました。")
				gobjCommDB.psbログ出力("実行中にエラーが発生しました。")
			Else
				gobjCommDB.psbログ出力("実行中にエラーが発生しました。")
				Me.Close()
			End If
		End If

		' This step runs on both success and failure, and also after Me.Close in auto-run mode.
		Fkey(12) = False
		subFkey_Function()
		Return blnRtn

	End Function

	Private Function FncWrite_Item_main(ByVal intLine As Integer) As Boolean
		Dim blnResult As Boolean = True
		' 旧データ(１行)または新データ(２行)の場合の処理

		If gudtURTZ(intLine).mintLine = 999 Then
			' L行の場合の処理
			gintWriteLine = gintWriteLine + 1
			subURTZM_Set(intLine)
			subURTZT_Set(intLine)
			blnResult = FncURTZ_Write()
			'クリア処理
			SubData_New()
		Else
			'M行の場合
			SubURTZM_Syori(intLine)

		End If

		Return blnResult

	End Function

	Private Sub SubURTZM_Syori(ByVal intLine As Integer)

		' gintWriteLine counts the detail rows in the current slip; SubData_New resets it to 0.
		gintWriteLine = gintWriteLine + 1
		subURTZM_Set(intLine)

	End Sub


	Private Sub SubData_New()
		gintWriteLine = 0
		' ReDim to -1 leaves empty arrays, so the next slip starts with no detail or total rows.
		' The key is reset except for the company.
		ReDim gudtM(-1)
		ReDim gudtT(-1)
		With gudtKEY
			.intKAISYA = gintIni会社
			.intS_DATE = 0
			.intTENPO = 0
			.intREGNO = 0
			.intKUBN = 0
			.lngKYAKU = 0
			.lngCCD = 0
			.intDDATE = 0
			.intDENP = 0
		End With
		gdecKOSU = 0
		gdecURKEIS = 0
		gdecNEBK = 0
		gdecSTAX_ALL = 0
		gdecUTAX_ALL = 0
		gdecHTAX_ALL = 0
		gdecSTAX = 0
		gdecUTAX = 0

		glngKYAKU = 0
		glngCCD = 0
		gintDDATE = 0
		glngTANTO = 0
		gintKYKSO = 0
		gintKYKSO1 = 0
		gintUTIME = 0
	End Sub

#End Region

End Class
