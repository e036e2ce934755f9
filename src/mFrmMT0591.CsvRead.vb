' Reads a comma-separated input file into the gudtURTZ row array, checks each mapped column
' against the gudt項目Data item definitions, groups rows into slips and shows normal, partial and
' error counts on the form. The data-line count that FncFile_Check writes to lblRead_Co is used as
' the progress maximum while loading and as the row count when numbering slips, so it has to be
' set before the load. FncCSV読込処理_GO reads line by line, skips header lines according to
' gint1LineFlag and gint2LineFlag, and passes each data row to FncCSV_Data_処理. That method splits
' the row and runs each mapped column through the null, numeric, zero and size checks. After a
' complete read, SubITEM_SEQ_Set numbers the slips by five key values, extends any line error to
' the whole slip, marks slips whose keys repeat, and recounts the results.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when the first line's type field does not match gstr種別. Data rows are
    ''' numbered from 1 in intMCo, and that number is the gudtURTZ index each row is stored at.
    ''' </summary>
    Private Function FncCSV読込処理_GO() As Boolean
        FncCSV読込処理_GO = True
        Dim freader As StreamReader
        Dim strFileData As String
        Dim strRecData As String
        Dim strFileData_Bu() As String

        Dim intLineCo As Integer
        Dim intMCo As Integer
        Dim intLine As Integer = 0

        ' Encoding.Default is the system ANSI code page, so the file is expected in that encoding
        ' and not in UTF-8.
        freader = New StreamReader(gstrReadFile, System.Text.Encoding.Default)

        intLineCo = 0
        gintOK_Co = 0   '正常件数（編集用）
        gintOKNG_Co = 0   '正常件数（不可分）
        gintNG_Co = 0   'エラー件数
        intMCo = 0  'データの行カウント
        'UPGRADE_WARNING: 配列 gudtURTZ の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
        ReDim gudtURTZ(0)
        Dim dspCnt As Integer
        dspCnt = 0

        ' The maximum is the header-adjusted line count shown in lblRead_Co, so the bar reaches it
        ' when the last data row is read.
        Me.CntFP.mcntFPintPbar(0) = Me.lblRead_Co.Text.Trim       '処理件数（最大値）
        Me.CntFP.mcntFPintPbar(1) = 0       '処理スタート件数
        Me.CntFP.cntsubFP_Disp(6)

        Me.CntFP.Refresh()

        ' The reader is closed even when a line throws, so the file is not left held.
        Try
            'レコードの終わりになるまで繰り返し
            Do While freader.Peek() <> -1
                'データは自動的にPeek()の位置に専用ファイルポインタが進んでいきます
                strRecData = freader.ReadLine()
                strFileData_Bu = Split(strRecData, ",")
                intLineCo = intLineCo + 1
                If intLineCo = 1 Then
                    If gint1LineFlag > 0 And intLineCo = 1 And gstr種別 <> "" Then
                        If strFileData_Bu(0).Trim = gstr種別.Trim Then
                        Else
                            MsgBox("ファイルの種別が違います。")
                            FncCSV読込処理_GO = False
                            Exit Do
                        End If
                    End If
                    If gint1LineFlag > 0 Or gint2LineFlag > 0 Then
                    Else
                        intMCo = intMCo + 1
                        FncCSV_Data_処理(strRecData, intMCo)
                    End If
                End If
                If intLineCo = 2 Then
                    If gint1LineFlag > 0 And gint2LineFlag > 0 Then
                    Else
                        intMCo = intMCo + 1
                        FncCSV_Data_処理(strRecData, intMCo)
                    End If
                End If
                If intLineCo > 2 Then
                    intMCo = intMCo + 1
                    FncCSV_Data_処理(strRecData, intMCo)
                End If

                ' The labels refresh when the row number is a multiple of 100. This also happens
                ' on header lines, because intMCo is still 0 there.
                dspCnt = intMCo Mod 100
                If dspCnt = 0 Then
                    lblOK_Co.Text = Format(gintOK_Co, "#,##0") '正常件数（編集用）
                    lblOKNG_Co.Text = Format(gintOKNG_Co, "#,##0")   '正常件数（不可分）
                    lblNG_CO.Text = Format(gintNG_Co, "#,##0")
                    lblOK_Co.Refresh()
                    lblOKNG_Co.Refresh()
                    lblNG_CO.Refresh()
                End If

                Me.CntFP.mcntFPintPbar(1) = intMCo       '処理スタート件数
                Me.CntFP.cntsubFP_Disp(6)
            Loop
            ' A load stopped part way has no rows for the slip numbering.
            If FncCSV読込処理_GO = True Then
                SubITEM_SEQ_Set()
            End If
        Finally
            freader.Close()
        End Try

        ' After a full read these show the counts rebuilt by SubITEM_SEQ_Set. After a type
        ' mismatch they show zeros.
        lblOK_Co.Text = Format(gintOK_Co, "#,##0") '正常件数（編集用）
        lblOKNG_Co.Text = Format(gintOKNG_Co, "#,##0")   '正常件数（不可分）
        lblNG_CO.Text = Format(gintNG_Co, "#,##0")       '不正確数
        lblOK_Co.Refresh()
        lblOKNG_Co.Refresh()
        lblNG_CO.Refresh()

    End Function

    ''' <summary>
    ''' Assigns a slip number (mintSEQ) to each row, marks the last line of each slip with mintLine
    ''' 999, and records each slip's key in gudtURTZT. It then marks lines in errored or duplicated
    ''' slips with mintERR 9 and recounts. It expects rows 1 to the lblRead_Co count to be filled.
    ''' </summary>
    Private Sub SubITEM_SEQ_Set()
        Dim i_Line As Integer
        Dim Max_Line As Integer
        Dim intSEQ As Integer
        Dim j_Line As Integer

        ' CInt is applied to the formatted label text, which includes thousands separators.
        Max_Line = CInt(lblRead_Co.Text)
        intSEQ = 0    'データの行カウント
        j_Line = 1

        'UPGRADE_WARNING: 配列 gblnSEQ_ERR の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
        ReDim gblnSEQ_ERR(-1)

        'UPGRADE_WARNING: 配列 gblnSEQ_ERR の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
        ReDim Preserve gblnSEQ_ERR(1)
        'UPGRADE_WARNING: 配列 gudtURTZT の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。 
        ReDim Preserve gudtURTZT(1)

        For i_Line = 1 To Max_Line
            '明細の件数分
            gintGYO = gudtURTZ(i_Line).mintGYO

            gintData_SDATE = gudtURTZ(i_Line).mintSDATE
            gintData_REGNO = gudtURTZ(i_Line).mintREGNO
            gintData_TENPO = gudtURTZ(i_Line).mintTENPO
            gintData_KUBN = gudtURTZ(i_Line).mintKUBN
            gintData_DENP = gudtURTZ(i_Line).mintDENP

            ' A total line closes the current slip. Its own error joins that slip's flag, it takes
            ' the current number, and the number then advances with a fresh False flag for the
            ' next slip.
            If gudtURTZ(i_Line).mintGYO = 999 Then
                '合計行

                If gblnSEQ_ERR(intSEQ) = False Then
                    If gudtURTZ(i_Line).mintERR > 0 Then
                        gblnSEQ_ERR(intSEQ) = True
                    End If
                End If

                gudtURTZ(i_Line).mintLine = 999
                gudtURTZ(i_Line).mintSEQ = intSEQ
                intSEQ = intSEQ + 1
                j_Line = 1
                'UPGRADE_WARNING: 配列 gblnSEQ_ERR の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
                ReDim Preserve gblnSEQ_ERR(intSEQ)
                gblnSEQ_ERR(intSEQ) = False

            Else
                '明細行
                If gintData_SDATE <> gintBack_SDATE Or _
                 gintData_TENPO <> gintBack_TENPO Or _
                 gintData_REGNO <> gintBack_REGNO Or _
                 gintData_KUBN <> gintBack_KUBN Or _
                 gintData_DENP <> gintBack_DENP Then
                    ' Reached when any of the five key values differs from the last saved key. The
                    ' previous line becomes the end of its slip and this line opens the next slip
                    ' number; its error is counted for the new slip below.
                    gudtURTZ(i_Line - 1).mintLine = 999

                    intSEQ = intSEQ + 1

                    gudtURTZ(i_Line).mintSEQ = intSEQ
                    j_Line = 1

                    'UPGRADE_WARNING: 配列 gblnSEQ_ERR の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
                    ReDim Preserve gblnSEQ_ERR(intSEQ)
                    gblnSEQ_ERR(intSEQ) = False
                Else

                    ' The key matches the saved key, so the line continues the current slip. Any
                    ' error on it marks the whole slip.
                    If gblnSEQ_ERR(intSEQ) = False Then
                        If gudtURTZ(i_Line).mintERR > 0 Then
                            gblnSEQ_ERR(intSEQ) = True
                        End If
                    End If
                    j_Line = j_Line + 1
                    gudtURTZ(i_Line).mintSEQ = intSEQ
                    gintBack_SDATE = gintData_SDATE
                    gintBack_TENPO = gintData_TENPO
                    gintBack_REGNO = gintData_REGNO
                    gintBack_KUBN = gintData_KUBN
                    gintBack_DENP = gintData_DENP
                End If
                'エラーの一括処理（降格判定）
                If gblnSEQ_ERR(intSEQ) = False Then
                    If gudtURTZ(i_Line).mintERR > 0 Then
                        gblnSEQ_ERR(intSEQ) = True
                    End If
                    j_Line = j_Line + 1
                    gudtURTZ(i_Line).mintSEQ = intSEQ
                    gintBack_SDATE = gintData_SDATE
                    gintBack_TENPO = gintData_TENPO
                    gintBack_REGNO = gintData_REGNO
                    gintBack_KUBN = gintData_KUBN
                    gintBack_DENP = gintData_DENP
                End If
            End If
            ' The last row always ends a slip, even without a total line or key change after it.
            If i_Line = Max_Line Then
                gudtURTZ(i_Line).mintLine = 999
            End If
            'UPGRADE_WARNING: 配列 gudtURTZT の下限が 0 から 1 に変更されました。 のヘルプをクリックしてください。
            ReDim Preserve gudtURTZT(intSEQ)
            ' The key goes under the line's own slip: a total line has already moved intSEQ on.
            gudtURTZT(gudtURTZ(i_Line).mintSEQ).mintSDATE = gintData_SDATE
            gudtURTZT(gudtURTZ(i_Line).mintSEQ).mintTENPO = gintData_TENPO
            gudtURTZT(gudtURTZ(i_Line).mintSEQ).mintREGNO = gintData_REGNO
            gudtURTZT(gudtURTZ(i_Line).mintSEQ).mintKUBN = gintData_KUBN
            gudtURTZT(gudtURTZ(i_Line).mintSEQ).mintDENP = gintData_DENP

        Next

        ' The counts are rebuilt per line after the slip checks. mintERR 1 is not counted here,
        ' as gintOKNG_Co is not reset and keeps those lines from the read pass.
        gintOK_Co = 0   '正常件数
        gintNG_Co = 0   '不正確数

        ' The second pass needs every slip flag to be final, so it cannot be merged into the first
        ' loop.
        For i_Line = 1 To Max_Line
            '明細の件数分
            If gblnSEQ_ERR(gudtURTZ(i_Line).mintSEQ) = True Then
                ' Lines with their own error keep their code and message. Only clean lines in an
                ' errored slip get code 9.
                If gudtURTZ(i_Line).mintERR = 0 Then
                    gudtURTZ(i_Line).mstrErr = gudtURTZ(i_Line).mstrErr & ",(伝票内エラー)"
                    gudtURTZ(i_Line).mintERR = 9
                End If
            Else

                ' Checks the clean line's key against every other slip's key. Example: slips 2 and
                ' 5 both keyed with the same date, store, register, type and slip number. Every
                ' clean line in either slip then gets 伝票重複.
                For j_Line = 1 To UBound(gudtURTZT)

                    If gudtURTZ(i_Line).mintSEQ <> j_Line Then
                        If gudtURTZ(i_Line).mintSDATE = gudtURTZT(j_Line).mintSDATE And _
                         gudtURTZ(i_Line).mintTENPO = gudtURTZT(j_Line).mintTENPO And _
                         gudtURTZ(i_Line).mintREGNO = gudtURTZT(j_Line).mintREGNO And _
                         gudtURTZ(i_Line).mintKUBN = gudtURTZT(j_Line).mintKUBN And _
                         gudtURTZ(i_Line).mintDENP = gudtURTZT(j_Line).mintDENP Then
                            gudtURTZ(i_Line).mstrErr = gudtURTZ(i_Line).mstrErr & ",(伝票重複)"
                            gudtURTZ(i_Line).mintERR = 9
                        End If
                    End If

                Next
            End If
            If gudtURTZ(i_Line).mintERR = 0 Then
                gintOK_Co = gintOK_Co + 1   '正常件数
            ElseIf gudtURTZ(i_Line).mintERR <> 1 Then
                gintNG_Co = gintNG_Co + 1   '不正確分
            End If

        Next

    End Sub
    ''' <summary>
    ''' Returns False if the input is missing or any of the three files cannot be opened. On success
    ''' it leaves Fs_READ, and any existing OK and NG files, open with their lock flags set.
    ''' </summary>
    Private Function FncFile_Check() As Boolean
        FncFile_Check = True

        If File.Exists(gstrReadFile) = True Then
            Try
                ' Opening for read/write and closing again raises an exception if another process
                ' holds the file. That case reaches the 使用中 message.
                Fs_READ = File.Open(gstrReadFile, FileMode.Open, FileAccess.ReadWrite)
                Fs_READ.Close()
                Dim freader As StreamReader
                Dim strRecData As String
                Dim dspCnt As Integer
                ' Counts every line, including headers. Example: 102 lines with both flags set
                ' gives a data count of 100.
                freader = New StreamReader(gstrReadFile, System.Text.Encoding.Default)
                'レコードの終わりになるまで繰り返し
                dspCnt = 0
                Do While freader.Peek() <> -1
                    dspCnt = dspCnt + 1
                    'データは自動的にPeek()の位置に専用ファイルポインタが進んでいきます
                    strRecData = freader.ReadLine()
                Loop
                If gint1LineFlag > 0 Then
                    dspCnt = dspCnt - 1
                End If
                If gint2LineFlag > 0 Then
                    dspCnt = dspCnt - 1
                End If
                freader.Close()

                ' Reopened and held through Fs_READ after counting, so other processes cannot take
                ' the file during the run.
                Fs_READ = File.Open(gstrReadFile, FileMode.Open, FileAccess.ReadWrite)
                gblnRead_File_Lock = True
                lblRead_Co.Text = Format(dspCnt, "#,##0")
                lblRead_Co.Refresh()
            Catch ex As System.Exception
                ' In automatic runs no message box is shown and the failure is only logged.
                If gblnAutoRun = False Then
                    MsgBox("読込ファイルは使用中です。")
                    gobjCommDB.psbログ出力("読込ファイルは使用中です。")
                Else
                    gobjCommDB.psbログ出力("読込ファイルは使用中です。")
                End If
                FncFile_Check = False
            End Try
        Else
            If gblnAutoRun = False Then
                MsgBox("処理対象はありませんでした。")
                gobjCommDB.psbログ出力("処理対象はありませんでした。")
            Else
                gobjCommDB.psbログ出力("処理対象はありませんでした。")
            End If
            FncFile_Check = False
        End If
        '次にOKファイルオープン
        If FncFile_Check = True Then
            ' A missing OK file is not an error. Only one that exists and cannot be opened fails
            ' the check, and the NG file below works the same way.
            If File.Exists(gstrOKFile) = True Then
                Try
                    Fs_OK = File.Open(gstrOKFile, FileMode.Open, FileAccess.ReadWrite)
                    gblnOK_File_Lock = True
                Catch ex As System.Exception
                    If gblnAutoRun = False Then
                        MsgBox("正常読込ファイルは使用中です。")
                        gobjCommDB.psbログ出力("正常読込ファイルは使用中です。")
                    Else
                        gobjCommDB.psbログ出力("正常読込ファイルは使用中です。")
                    End If
                    FncFile_Check = False
                End Try
            End If
        End If
        'エラーファイル
        If FncFile_Check = True Then
            If File.Exists(gstrNGFile) = True Then
                Try
                    Fs_NG = File.Open(gstrNGFile, FileMode.Open, FileAccess.ReadWrite)
                    gblnNG_File_Lock = True
                Catch ex As System.Exception
                    If gblnAutoRun = False Then
                        MsgBox("エラーファイルは使用中です。")
                        gobjCommDB.psbログ出力ERR_LOG(gstrPGMID, "エラーファイルは使用中です。", Nothing)
                    Else
                        gobjCommDB.psbログ出力ERR_LOG(gstrPGMID, "エラーファイルは使用中です。", Nothing)
                    End If
                    FncFile_Check = False
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Stores row intLine in gudtURTZ and returns False on a short row or a check that returned
    ''' False. It also adds the row to one of the three read-pass counts according to its final
    ''' mintERR.
    ''' </summary>
    Private Function FncCSV_Data_処理(strData As String, intLine As Integer) As Boolean
        FncCSV_Data_処理 = True
        '大項目
        ReDim Preserve gudtURTZ(intLine)
        Dim voContent() As String   '各レコードをコンマ区切り
        Dim i As Integer
        Dim j As Integer
        voContent = Split(strData, ",")  '各レコードをコンマ区切り
        ' A row with fewer fields than gintMax_URTZMcolam records item 92 as "9" and a 全体長 message
        ' with the actual field count. Fields past that count are ignored.
        If voContent.Length < gintMax_URTZMcolam Then
            FncFncCSV_Data_Set(intLine, 92, "9")
            FncFncCSV_Data_Set(intLine, 91, "全体長(" & voContent.Length & ")")
            FncCSV_Data_処理 = False
        Else
            ' Column i (0-based) feeds each enabled item whose intColam is i + 1. For example, an
            ' item with intColam 3 reads voContent(2) with its double quotes removed.
            For i = 0 To gintMax_URTZMcolam - 1
                For j = 2 To 150
                    If gudt項目Data(j).intFlag = 1 Then
                        If gudt項目Data(j).intColam = i + 1 Then
                            If FncCSV_Data_Check_Main(intLine, j, Replace(voContent(i), """", "")) = True Then
                            Else
                                FncCSV_Data_処理 = False
                                Exit For
                            End If
                        End If
                    End If
                Next
                If FncCSV_Data_処理 = False Then
                    Exit For
                End If
            Next
        End If
        ' A row recorded with code 9 skips the slip check and the lookups below.
        If gudtURTZ(intLine).mintERR <> 9 Then
            Call subURTZT_DENP_Check(intLine)
        End If
        ' Only a row with no error gets the product, department and amount steps. Department data
        ' is fetched only when mintTAXKUBN is 9.
        If gudtURTZ(intLine).mintERR = 0 Then
            'ヘッダーエラーがない場合は明細処理
            Call subSyohn_Data_GET(intLine)
            If gudtURTZ(intLine).mintTAXKUBN = 9 Then
                Call subBUMON_Data_GET(intLine)
            End If
            Call subDKINUKIN_SYORI(intLine)
            gintOK_Co = gintOK_Co + 1
        ElseIf gudtURTZ(intLine).mintERR = 1 Then
            gintOKNG_Co = gintOKNG_Co + 1
        Else
            gintNG_Co = gintNG_Co + 1
        End If

    End Function
    ''' <summary>
    ''' Runs the null, numeric, zero and size checks in that order for item intXml. On the first
    ''' failure it records item 90 as "1" and item 91 as the item name with a tag: Nu, N, Z or B. A
    ''' value that passes every check is stored under intXml.
    ''' </summary>
    Private Function FncCSV_Data_Check_Main(intLine As Integer, intXml As Integer, strData As String) As Boolean
        FncCSV_Data_Check_Main = True
        '大項目
        Dim intByte As Integer
        Dim intNull As Integer
        Dim intNumeric As Integer
        Dim intZero As Integer
        Dim strName As String
        strName = gudt項目Data(intXml).strName.Trim()
        intNumeric = gudt項目Data(intXml).intNumeric
        intZero = gudt項目Data(intXml).intZero
        intByte = gudt項目Data(intXml).intByte
        intNull = gudt項目Data(intXml).intNull
        '数字
        '0サプレス(0)
        'ゼロ表示(1)
        'ゼロ非表示(2)
        'NULL
        '空白チェック
        If strData = Nothing Then
            ' An empty string compares equal to Nothing in Visual Basic, so empty fields take this
            ' branch. Only items with intNull 0 accept them.
            If intNull = 0 Then
                If intNumeric = 0 Then
                    strData = " "
                Else
                    strData = "0"
                End If
            Else
                FncFncCSV_Data_Set(intLine, 90, "1")
                FncFncCSV_Data_Set(intLine, 91, strName & "(Nu)")
            End If
        Else
            If FncNumeric_check(strData, intNumeric) = True Then
                If FncZero_check(strData, intZero, intNumeric) = True Then
                    If FncByte_check(strData, intByte, intNumeric) = True Then
                        FncFncCSV_Data_Set(intLine, intXml, strData)
                    Else
                        FncFncCSV_Data_Set(intLine, 90, "1")
                        FncFncCSV_Data_Set(intLine, 91, strName & "(B)")
                    End If
                Else
                    FncFncCSV_Data_Set(intLine, 90, "1")
                    FncFncCSV_Data_Set(intLine, 91, strName & "(Z)")
                End If
            Else
                FncFncCSV_Data_Set(intLine, 90, "1")
                FncFncCSV_Data_Set(intLine, 91, strName & "(N)")
            End If
        End If
    End Function
    ''' <summary>
    ''' Only items with intNumeric 1 are tested, and any text IsNumeric accepts passes.
    ''' </summary>
    Private Function FncNumeric_check(strData As String, intNumeric As Integer) As Boolean
        FncNumeric_check = True
        If intNumeric = 1 Then
            If IsNumeric(strData) = True Then
            Else
                FncNumeric_check = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Only numeric items with intZero 1 reject a zero value.
    ''' </summary>
    Private Function FncZero_check(strData As String, intZero As Integer, intNumeric As Integer) As Boolean
        FncZero_check = True
        If intNumeric = 1 Then
            If intZero = 1 Then
                ' Rounding goes to the nearest whole number with halves going to even, so 0.4 and
                ' 0.5 both count as zero. A Double holds values beyond the Long range.
                If Math.Round(CDbl(strData)) = 0 Then
                    FncZero_check = False
                Else
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Text items are limited by their Shift_JIS byte count. For example, three full-width
    ''' characters use 6 bytes and fail a limit of 5.
    ''' </summary>
    Private Function FncByte_check(strData As String, intByte As Integer, intnumeric As Integer) As Boolean
        Dim intCnt As Integer
        FncByte_check = True
        If intnumeric = 0 Then
            intCnt = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strData)
            If intCnt > intByte Then
                FncByte_check = False
            End If
        Else
            Dim lngMAX As Long
            ' A numeric item is limited to intByte digits. For example, intByte 5 gives 99999, so
            ' 99999.6 rounds to 100000 and fails. Only the upper bound is compared, so -123456
            ' passes.
            lngMAX = (10 ^ intByte) - 1
            If Math.Round(CDbl(strData)) > lngMAX Then
                FncByte_check = False
            End If
        End If
    End Function

End Class
