' Parses one CSV field of one imported row and stores it in the matching member of gudtURTZ,
' picking the member by field position. For positions below 90, the field master gudt項目Data gives
' a display name and a check flag, and a flag of 1 turns on master lookups or arithmetic checks
' for that value. A failed check does not stop the import: it sets the row's mintERR and appends
' ",name(detail)" to mstrErr, so one row can collect several messages. Calls for the same row
' build on each other, because later positions read values stored by earlier ones.
Option Strict Off
Option Explicit On

Partial Public Class mFrmMT0591
    ''' <summary>
    ''' blnRetCd is never changed after it is set, so every call that ends normally returns True;
    ''' failures show only in mintERR and mstrErr. The CInt, CLng and CDec conversions on the
    ''' trimmed text are not guarded, so a blank or non-numeric field throws out of this method
    ''' instead of being logged.
    ''' </summary>
    Private Function FncFncCSV_Data_Set(ByVal intLine As Integer, ByVal intXml As Integer, _
                                    ByVal strData As String) As Boolean
        '----------------------------------------------------------------------------
        '処理概要：行数、項目位置、値をセット。CK関数を呼び出し
        '処理説明：
        '戻り値　：True:正常　False:異常
        '----------------------------------------------------------------------------

        Dim blnRetCd As Boolean = True

        ' Positions 90 and above keep these defaults, so they get no message name and no
        ' flag-driven checks.
        Dim strName As String = ""
        Dim intFlg As Integer = 0

        '項目Mst設定
        If intXml < 90 Then
            ' intCheck equal to 1 enables every "If intFlg = 1" check below; strName labels the
            ' messages.
            strName = gudt項目Data(intXml).strName.Trim
            intFlg = gudt項目Data(intXml).intCheck
        End If

        ' Several checks read fields set by earlier calls. Register (4), barcode (18) and mix (19)
        ' use the store from 3. The totals (30-35) use the quantity and prices from 23-29. Fields
        ' 37-40 use 36. Fields must arrive in that order, or the checks compare
        ' against stale or zero values.
        With gudtURTZ(intLine)
            ' Positions with no case (1, 6, 12, 17, 45-52, 59-89, 93-100 and above 110) are
            ' ignored. mintERR is overwritten, not accumulated, so the last failing field sets the
            ' row's final error value.
            Select Case intXml
                ' CInt must accept the whole text, so a date such as 20150202 has to arrive as
                ' digits only.
                Case 2 : .mintSDATE = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncDate_Check(.mintSDATE) = False Then
                            .mintERR = 9
                            .mstrErr = .mstrErr & "," & strName & "(DATE)"
                        End If
                    End If

                    '20150202 売上日設定
                    If .mintERR = 0 Then
                        ' The sales date is copied to mintDDATE only if the row has no error yet
                        ' and field 9's master flag is 0. An error from any earlier field also
                        ' blocks the copy.
                        If gudt項目Data(9).intFlag = 0 Then
                            .mintDDATE = .mintSDATE
                        End If
                    End If

                ' The stored store code is later paired with the register (4), the product lookup
                ' (18) and the mix check (19).
                Case 3 : .mintTENPO = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncTenpo_Check(.mintTENPO) = False Then
                            .mintERR = 9
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintTENPO & ")"
                        End If
                    End If
                Case 4 : .mintREGNO = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncRegMF_Check(.mintTENPO, .mintREGNO) = False Then
                            .mintERR = 9
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintREGNO & ")"
                        End If
                    End If
                Case 5 : .mintKUBN = CInt(strData.Trim)
                    ' This check runs whatever the master flag says: only 1 or 2 pass, so 0 or 3
                    ' sets error 9 with "(C)".
                    If .mintKUBN = 1 Or .mintKUBN = 2 Then
                    Else
                        .mintERR = 9
                        .mstrErr = .mstrErr & "," & strName & "(C)"
                    End If
                ' The value is parsed with CInt, so the text must fit the Integer range even
                ' though the member is a Long.
                Case 7 : .mlngKYAKU = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncKMF_Check(.mlngKYAKU) = False Then
                            ' The error value comes from gintERRType here, not the fixed 9 used by
                            ' the date (2), store, register, class, mix and 92 cases.
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mlngKYAKU & ")"
                        End If
                    End If


                Case 8 : .mlngCCD = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncCCD_Check(.mlngCCD) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mlngCCD & ")"
                        End If
                    End If
                    '20150202 CCD⇒得意先CD
                    If .mintERR = 0 Then
                        ' When there is no error so far and field 7's master flag is 0, the shared
                        ' gobjKMF is given the company and searched by CCD. On success, the first
                        ' match's code replaces mlngKYAKU. A failed search leaves mlngKYAKU
                        ' unchanged. The inner With reaches the row through its full index.
                        If gudt項目Data(7).intFlag = 0 Then
                            With gobjKMF
                                .mintKaisya = gintIni会社
                                If .fncGetByCCD(gudtURTZ(intLine).mlngCCD) = True Then
                                    gudtURTZ(intLine).mlngKYAKU = .mudtKMF(0).mlngCD
                                End If
                            End With
                        End If
                    End If

                ' Parsing field 9 overwrites any date that field 2 copied into mintDDATE.
                Case 9 : .mintDDATE = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncDate_Check(.mintDDATE) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(DATE)"
                        End If
                    End If
                ' Slip and line numbers are stored without checks.
                Case 10 : .mintDENP = CInt(strData.Trim)
                Case 11 : .mintGYO = CInt(strData.Trim)
                Case 13 : .mlngTANTO = CLng(strData.Trim)
                    If intFlg = 1 Then
                        If FncTanto_Check(.mlngTANTO) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mlngTANTO & ")"
                        End If
                    End If
                Case 14 : .mintSIIRE = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncSiire_Check(.mintSIIRE) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintSIIRE & ")"
                        End If
                    End If
                Case 15 : .mintMAKER = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncMaker_Check(.mintMAKER) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintMAKER & ")"
                        End If
                    End If
                Case 16 : .mintBUMON = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncBumon_Check(.mintBUMON) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintBUMON & ")"
                        End If
                    End If

                Case 18 : .mlngJAN = CLng(strData.Trim)
                    ' A JAN of 0 or below skips every check. Any other value goes through
                    ' gobjJan's check whatever the flag says. Only if that passes and the flag is
                    ' 1 is the product looked up by company, store from field 3, and code.
                    If .mlngJAN > 0 Then
                        gobjJan.mlngInJAN = .mlngJAN

                        If gobjJan.fncＪＡＮ_Chk() = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mlngJAN & ")"
                        Else
                            If intFlg = 1 Then
                                gobjSyohn.mintKaisya = gintIni会社
                                gobjSyohn.mintTenpo = .mintTENPO
                                gobjSyohn.mlngCd = .mlngJAN
                                If gobjSyohn.fncSyohn_Check() = False Then
                                    .mintERR = gintERRType
                                    .mstrErr = .mstrErr & "," & strName & "(" & .mlngJAN & ")"
                                End If
                            End If
                        End If
                    End If

                Case 19 : .mintMIX = CInt(strData.Trim)
                    If intFlg = 1 Then
                        ' The mix code is checked together with the store. The message shows the
                        ' store value, not the mix value.
                        If FncMixMT_Check(.mintTENPO, .mintMIX) = False Then
                            .mintERR = 9
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintTENPO & ")"
                        End If
                    End If
                Case 20 : .mintITAK = CInt(strData.Trim)
                    ' Only 0 or 1 pass, whatever the master flag says.
                    If .mintITAK = 0 Or .mintITAK = 1 Then
                    Else
                        .mintERR = gintERRType
                        .mstrErr = .mstrErr & "," & strName & "(C)"
                    End If
                Case 21 : .mintTOKUBAI = CInt(strData.Trim)
                Case 22 : .mintTAXKUBN = CInt(strData.Trim)
                    ' Only 0, 1, 2 or 9 pass, whatever the master flag says.
                    If .mintTAXKUBN = 0 Or .mintTAXKUBN = 1 Or .mintTAXKUBN = 2 Or .mintTAXKUBN = 9 Then
                    Else
                        .mintERR = gintERRType
                        .mstrErr = .mstrErr & "," & strName & "(C)"
                    End If
                ' Quantity and unit amounts are stored without checks. Fields 30-35 compare their
                ' totals against them.
                Case 23 : .mdecKOSU = CDec(strData.Trim)
                Case 24 : .mdecDKIN = CDec(strData.Trim)
                Case 25 : .mdecDKINS = CDec(strData.Trim)
                Case 26 : .mdecUKIN = CDec(strData.Trim)
                Case 27 : .mdecUKINS = CDec(strData.Trim)
                Case 28 : .mdecURKIN = CDec(strData.Trim)
                Case 29 : .mdecURKINS = CDec(strData.Trim)
                Case 30 : .mdecDKEI = CDec(strData.Trim)
                    If intFlg = 1 Then
                        ' The Decimal product must equal the total exactly, with no rounding:
                        ' quantity 3 and price 120.5 need 361.5, and 361 fails.
                        If .mdecKOSU * .mdecDKIN <> .mdecDKEI Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                ' The same exact rule pairs each total with its own price: 31 with 25, 32 with 26,
                ' 33 with 27, 34 with 28 and 35 with 29.
                Case 31 : .mdecDKEIS = CDec(strData.Trim)
                    If intFlg = 1 Then
                        If .mdecKOSU * .mdecDKINS <> .mdecDKEIS Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                Case 32 : .mdecUKEI = CDec(strData.Trim)
                    If intFlg = 1 Then
                        If .mdecKOSU * .mdecUKIN <> .mdecUKEI Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                Case 33 : .mdecUKEIS = CDec(strData.Trim)
                    If intFlg = 1 Then
                        If .mdecKOSU * .mdecUKINS <> .mdecUKEIS Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                Case 34 : .mdecURKEI = CDec(strData.Trim)
                    If intFlg = 1 Then
                        If .mdecKOSU * .mdecURKIN <> .mdecURKEI Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                Case 35 : .mdecURKEIS = CDec(strData.Trim)
                    If intFlg = 1 Then
                        If .mdecKOSU * .mdecURKINS <> .mdecURKEIS Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                        End If
                    End If
                Case 36 : .mintNKUBN = CInt(strData.Trim)
                    ' Only the upper bound is checked, so negative values pass.
                    If .mintNKUBN > 9 Then
                        .mintERR = gintERRType
                        .mstrErr = .mstrErr & "," & strName & "(C)"
                    End If
                Case 37 : .mdecNEBK = CDec(strData.Trim)
                    ' Any value in field 37, even 0, fails unless field 36 was 1, 2, 3 or 6. For
                    ' example, a row whose field 36 is 0 fails here once field 37 is present.
                    Select Case .mintNKUBN
                        Case 1, 2, 3, 6
                        Case Else
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                    End Select
                Case 38 : .mdecNEBKS = CDec(strData.Trim)
                    ' Same class rule as field 37.
                    Select Case .mintNKUBN
                        Case 1, 2, 3, 6
                        Case Else
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                    End Select
                Case 39 : .mdecSKEIANBN = CDec(strData.Trim)
                    ' Field 39 is accepted only with class 6, whatever its amount.
                    Select Case .mintNKUBN
                        Case 6
                        Case Else
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                    End Select
                Case 40 : .mdecMIXANBN = CDec(strData.Trim)
                    ' Field 40 is accepted only with class 3, whatever its amount.
                    Select Case .mintNKUBN
                        Case 3
                        Case Else
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(C)"
                    End Select
                ' The tax amount and the customer-layer codes are stored without checks.
                Case 41 : .mdecTAXANBN = CDec(strData.Trim)
                Case 42 : .mintKYKSO = CInt(strData.Trim)
                Case 43 : .mintKYKSO1 = CInt(strData.Trim)

                Case 44 : .mintUTIME = CInt(strData.Trim)
                    If intFlg = 1 Then
                        ' Only the upper limit 235959 is compared, so 240000 fails while 235959
                        ' passes. The failure is logged with the "(DATE)" tag.
                        If .mintUTIME > 235959 Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(DATE)"
                        End If
                    End If

                ' Text fields are stored trimmed with no checks.
                Case 53 : .mstrHINBAN = strData.Trim
                Case 54 : .mintCOLONO = CInt(strData.Trim)
                    If intFlg = 1 Then
                        ' The same lookup serves fields 54-56, each passing its own fixed first
                        ' argument.
                        If FncSName_Check(8, .mintCOLONO) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintCOLONO & ")"
                        End If
                    End If
                Case 55 : .mintSIZENO = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncSName_Check(6, .mintSIZENO) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintSIZENO & ")"
                        End If
                    End If
                Case 56 : .mintKISETU = CInt(strData.Trim)
                    If intFlg = 1 Then
                        If FncSName_Check(3, .mintKISETU) = False Then
                            .mintERR = gintERRType
                            .mstrErr = .mstrErr & "," & strName & "(" & .mintKISETU & ")"
                        End If
                    End If
                Case 57 : .mstrCOLOR = strData.Trim
                Case 58 : .mstrSSIZE = strData.Trim
                ' These positions set error state directly: 90 uses gintERRType, 92 uses 9, and 91
                ' appends its text untrimmed as a message.
                Case 90 : .mintERR = gintERRType
                Case 91 : .mstrErr = .mstrErr & "," & strData
                Case 92 : .mintERR = 9

                ' Fields 101-110 are stored as Decimal with no checks.
                Case 101 : .mdecKEI1 = CDec(strData.Trim)
                Case 102 : .mdecKEI2 = CDec(strData.Trim)
                Case 103 : .mdecKEI3 = CDec(strData.Trim)
                Case 104 : .mdecKEI4 = CDec(strData.Trim)
                Case 105 : .mdecKEI5 = CDec(strData.Trim)
                Case 106 : .mdecKEI6 = CDec(strData.Trim)
                Case 107 : .mdecKEI7 = CDec(strData.Trim)
                Case 108 : .mdecKEI8 = CDec(strData.Trim)
                Case 109 : .mdecKEI9 = CDec(strData.Trim)
                Case 110 : .mdecKEI10 = CDec(strData.Trim)

            End Select
        End With

        ' Always True here; callers must read mintERR to tell whether the row failed.
        Return blnRetCd

    End Function

End Class
