' Fills in the price fields of one imported sales line, marks lines whose slip key already returns
' rows through gobjURTZ, and loads or creates the screen-definition XML that feeds the item
' settings. subDKINUKIN_SYORI works on a single gudtURTZ line and reads twelve per-item flags in
' gudt項目Data(24..35) to decide which price figures to treat as given (1) and which to derive (0).
' Missing unit prices fall back to element 0 of gobjSyohn.mudtSYOHN. subXml_画面定義_Read must run
' before subXML_NoFile, because it sets the file path that subXML_NoFile writes to, and both of
' its branches end by calling subXml_to_項目Data.
Imports System
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

#Region " 単価の処理 "
    '-------------------------------------------------------------------------------
    '   単価計算・内訳の計算
    '
    '   <引　数>    : intline     - バッファ作成
    '   <戻り値>    :
    '-------------------------------------------------------------------------------
    Private Sub subDKINUKIN_SYORI(ByVal intline As Integer)
        ' The twelve flags are copied into locals, 1 meaning treat the figure as given and 0
        ' meaning derive it. The method sets these local copies to 1 as it derives values, so
        ' later steps can build on them while gudt項目Data itself stays unchanged. The flags belong
        ' to items, not lines, so every line this is called for follows the same given/derive
        ' pattern.
        Dim intDKIN_SFlag As Integer = gudt項目Data(24).intFlag
        Dim intDKINS_SFlag As Integer = gudt項目Data(25).intFlag
        Dim intUKIN_SFlag As Integer = gudt項目Data(26).intFlag
        Dim intUKINS_SFlag As Integer = gudt項目Data(27).intFlag
        Dim intURKIN_SFlag As Integer = gudt項目Data(28).intFlag
        Dim intURKINS_SFlag As Integer = gudt項目Data(29).intFlag
        Dim intDKEI_SFlag As Integer = gudt項目Data(30).intFlag
        Dim intDKEIS_SFlag As Integer = gudt項目Data(31).intFlag
        Dim intUKEI_SFlag As Integer = gudt項目Data(32).intFlag
        Dim intUKEIS_SFlag As Integer = gudt項目Data(33).intFlag
        Dim intURKEI_SFlag As Integer = gudt項目Data(34).intFlag
        Dim intURKEIS_SFlag As Integer = gudt項目Data(35).intFlag

        ' These hold the fallback unit prices. A fallback placed on the line can still be
        ' overwritten further down when its tax partner turns out to be known.
        Dim decDKIN As Decimal
        Dim decDKINS As Decimal
        Dim decUKIN As Decimal
        Dim decUKINS As Decimal
        Dim decURKIN As Decimal
        Dim decURKINS As Decimal

        Dim i As Integer

        With gobjSyohn
            ' The fallbacks come from element 0 of gobjSyohn.mudtSYOHN, so whatever product record
            ' sits there at call time supplies them.
            decDKIN = .mudtSYOHN(0).mdecDKIN
            decDKINS = .mudtSYOHN(0).mdecDKINS
            decUKIN = .mudtSYOHN(0).mdecUKIN
            decUKINS = .mudtSYOHN(0).mdecUKINS
            ' Both sales-price fallbacks read mdecUKIN and mdecUKINS. So when no sales figure is
            ' given, 売上売価 starts from the same master values as 売価.
            decURKIN = .mudtSYOHN(0).mdecUKIN
            decURKINS = .mudtSYOHN(0).mdecUKINS
        End With

        ' i indexes gudtURTZ, and every read and write below touches only this one line.
        i = intline
        ' The cost pair comes first. A unit price is divided out of its total when the total is
        ' given; otherwise the master fallback is used.
        If intDKIN_SFlag = 0 Then
            ' 原価(明細)計算
            If intDKEI_SFlag = 1 Then
                ' For example, mdecDKEI 1200 with mdecKOSU 3 gives mdecDKIN 400. When mdecKOSU is
                ' zero, the Decimal division throws DivideByZeroException, and this method does
                ' not catch it.
                gudtURTZ(i).mdecDKIN = gudtURTZ(i).mdecDKEI / gudtURTZ(i).mdecKOSU
                ' Marking the unit as known lets the tax step below derive mdecDKINS from it,
                ' instead of leaving the master fallback in place.
                intDKIN_SFlag = 1

            Else
                ' The flag stays 0 here, so if mdecDKINS turns out to be known, the tax step below
                ' replaces this fallback.
                gudtURTZ(i).mdecDKIN = decDKIN
            End If
        End If

        If intDKINS_SFlag = 0 Then
            ' This applies the same rule to the tax-included cost: a given mdecDKEIS is divided by
            ' the quantity, otherwise the master fallback is taken.
            If intDKEIS_SFlag = 1 Then
                gudtURTZ(i).mdecDKINS = gudtURTZ(i).mdecDKEIS / gudtURTZ(i).mdecKOSU
                intDKINS_SFlag = 1

            Else
                gudtURTZ(i).mdecDKINS = decDKINS
            End If
        End If

        '<消費税計算>
        If intDKIN_SFlag = 0 And intDKINS_SFlag = 1 Then
            ' Only one side of the cost pair is known, so the other side is computed with
            ' FncTAX_Comp from the line's mintBUMON, mintTAXKUBN and mintSDATE. False is passed
            ' when producing the tax-excluded figure and True for the reverse. When both flags are
            ' 0, both keep their master fallbacks unconverted; when both are 1, neither is
            ' touched.
            gudtURTZ(i).mdecDKIN = FncTAX_Comp(gudtURTZ(i).mdecDKINS, _
                                               False, _
                                               gudtURTZ(i).mintBUMON, _
                                               gudtURTZ(i).mintTAXKUBN, _
                                               gudtURTZ(i).mintSDATE)
        End If

        ' 原価(明細)計算
        If intDKINS_SFlag = 0 And intDKIN_SFlag = 1 Then
            ' This is the reverse direction of the step above. The two conditions exclude each
            ' other, so at most one member of the pair is overwritten.
            gudtURTZ(i).mdecDKINS = FncTAX_Comp(gudtURTZ(i).mdecDKIN, _
                                                True, _
                                                gudtURTZ(i).mintBUMON, _
                                                gudtURTZ(i).mintTAXKUBN, _
                                                gudtURTZ(i).mintSDATE)
        End If

        ' 原価(合計)計算
        If intDKEI_SFlag = 0 Then
            ' Totals are built only when they were not given. The total flags have not changed up
            ' to here, so a given total is kept exactly as it came in. For example, mdecDKIN 400 ×
            ' mdecKOSU 3 gives mdecDKEI 1200.
            gudtURTZ(i).mdecDKEI = gudtURTZ(i).mdecDKIN * gudtURTZ(i).mdecKOSU
        End If

        ' 原価(合計)計算
        If intDKEIS_SFlag = 0 Then
            ' The tax-included cost total is built the same way, e.g. mdecDKINS 440 × 3 gives
            ' 1320.
            gudtURTZ(i).mdecDKEIS = gudtURTZ(i).mdecDKINS * gudtURTZ(i).mdecKOSU
        End If

        ' 売上売価(合計)計算
        If intURKEIS_SFlag = 1 Then
            ' (合計)計算
            If intURKEI_SFlag = 0 Then
                ' Sales totals are settled before any sales unit price, because the units below
                ' are divided out of whichever totals are known. This branch runs only when the
                ' tax-included sales total was given, and it derives the tax-excluded total from
                ' it.
                gudtURTZ(i).mdecURKEI = FncTAX_Comp(gudtURTZ(i).mdecURKEIS, _
                                                    False, _
                                                    gudtURTZ(i).mintBUMON, _
                                                    gudtURTZ(i).mintTAXKUBN, _
                                                    gudtURTZ(i).mintSDATE)

                ' Marking the tax-excluded total as known makes the following block run too, and
                ' that block can then fill mdecUKEI from it.
                intURKEI_SFlag = 1
            End If
            ' The gross tax-included total is the net tax-included total plus the tax-included
            ' discount, e.g. mdecURKEIS 1080 plus mdecNEBKS 108 gives mdecUKEIS 1188. This is the
            ' only place mdecUKEIS is built from the discount, so it happens only when mdecURKEIS
            ' was given.
            If intUKEIS_SFlag = 0 Then
                ' 原売上売価(合計)計算
                gudtURTZ(i).mdecUKEIS = gudtURTZ(i).mdecURKEIS + gudtURTZ(i).mdecNEBKS
                intUKEIS_SFlag = 1
            End If
        End If

        ' 売上売価(合計)計算
        If intURKEI_SFlag = 1 Then
            ' (合計)計算
            If intURKEIS_SFlag = 0 Then
                ' (合計)計算
                gudtURTZ(i).mdecURKEIS = FncTAX_Comp(gudtURTZ(i).mdecURKEI, _
                                                     True, _
                                                     gudtURTZ(i).mintBUMON, _
                                                     gudtURTZ(i).mintTAXKUBN, _
                                                     gudtURTZ(i).mintSDATE)

                ' This block is reached when mdecURKEI was given or was derived just above. When
                ' only mdecURKEI was given, its tax-included partner is produced here and from
                ' then on counts as known for the unit steps.
                intURKEIS_SFlag = 1
            End If
            ' The gross tax-excluded total is the net total plus the tax-excluded discount, e.g.
            ' mdecURKEI 1000 plus mdecNEBK 100 gives mdecUKEI 1100. When only mdecURKEI was given,
            ' mdecUKEIS is still unknown at this point and is later rebuilt from its unit price
            ' rather than from mdecNEBKS.
            If intUKEI_SFlag = 0 Then
                ' 原売上売価(合計)計算
                gudtURTZ(i).mdecUKEI = gudtURTZ(i).mdecURKEI + gudtURTZ(i).mdecNEBK
                intUKEI_SFlag = 1
            End If
        End If

        ' 売価
        If intUKIN_SFlag = 0 Then
            ' The 売価 unit is divided out of the gross total when that total is known, e.g.
            ' mdecUKEI 1100 over mdecKOSU 4 gives 275. The same zero-quantity exception as the
            ' cost division applies.
            If intUKEI_SFlag = 1 Then
                ' (合計)計算
                gudtURTZ(i).mdecUKIN = gudtURTZ(i).mdecUKEI / gudtURTZ(i).mdecKOSU
                intUKIN_SFlag = 1
            Else
                ' The flag is left at 0, so the tax step further down can replace this fallback
                ' from mdecUKINS.
                gudtURTZ(i).mdecUKIN = decUKIN
            End If
        End If

        ' 売価
        If intUKINS_SFlag = 0 Then
            ' mdecUKEIS counts as known only when it was given or was filled from the discount
            ' above.
            If intUKEIS_SFlag = 1 Then
                gudtURTZ(i).mdecUKINS = gudtURTZ(i).mdecUKEIS / gudtURTZ(i).mdecKOSU
                intUKINS_SFlag = 1
            Else
                ' As with the tax-excluded side, a fallback stored here may be replaced later if
                ' mdecUKIN is known.
                gudtURTZ(i).mdecUKINS = decUKINS
            End If
        End If

        ' 売上売価
        If intURKIN_SFlag = 0 Then
            ' mdecURKEI counts as known whenever either sales total was given, since the blocks
            ' above derive each total from the other.
            If intURKEI_SFlag = 1 Then
                ' (合計)計算
                gudtURTZ(i).mdecURKIN = gudtURTZ(i).mdecURKEI / gudtURTZ(i).mdecKOSU
                intURKIN_SFlag = 1
            Else
                ' This fallback is the master 売価 value, read into decURKIN at the top.
                gudtURTZ(i).mdecURKIN = decURKIN
            End If
        End If

        ' 売上売価
        If intURKINS_SFlag = 0 Then
            ' Likewise, mdecURKEIS is known whenever either sales total was given, so both sales
            ' units are divided out together or neither is.
            If intURKEIS_SFlag = 1 Then
                ' (合計)計算
                gudtURTZ(i).mdecURKINS = gudtURTZ(i).mdecURKEIS / gudtURTZ(i).mdecKOSU
                intURKINS_SFlag = 1
            Else
                ' This fallback is the master tax-included 売価 value, read into decURKINS at the
                ' top.
                gudtURTZ(i).mdecURKINS = decURKINS
            End If
        End If

        ' 売価(明細)計算
        If intUKIN_SFlag = 0 And intUKINS_SFlag = 1 Then
            ' The same pairing rule as for cost applies: only a half-known pair gets its missing
            ' side converted through FncTAX_Comp, which replaces the fallback stored above.
            gudtURTZ(i).mdecUKIN = FncTAX_Comp(gudtURTZ(i).mdecUKINS, _
                                               False, _
                                               gudtURTZ(i).mintBUMON, _
                                               gudtURTZ(i).mintTAXKUBN, _
                                               gudtURTZ(i).mintSDATE)
        End If

        ' 売価(明細)計算
        If intUKINS_SFlag = 0 And intUKIN_SFlag = 1 Then
            ' For example, when mdecUKEI is given and mdecUKEIS is not, mdecUKIN was divided out
            ' above and mdecUKINS is produced here from it.
            gudtURTZ(i).mdecUKINS = FncTAX_Comp(gudtURTZ(i).mdecUKIN, _
                                                True, _
                                                gudtURTZ(i).mintBUMON, _
                                                gudtURTZ(i).mintTAXKUBN, _
                                                gudtURTZ(i).mintSDATE)
        End If

        ' 売上売価
        If intURKIN_SFlag = 0 And intURKINS_SFlag = 1 Then
            ' When either sales total was given, both sales units were already divided out, so
            ' this conversion matters only when a sales unit price itself was given.
            gudtURTZ(i).mdecURKIN = FncTAX_Comp(gudtURTZ(i).mdecURKINS, _
                                                False, _
                                                gudtURTZ(i).mintBUMON, _
                                                gudtURTZ(i).mintTAXKUBN, _
                                                gudtURTZ(i).mintSDATE)
        End If

        ' 売上売価
        If intURKINS_SFlag = 0 And intURKIN_SFlag = 1 Then
            ' This is the reverse direction for the sales-price pair, with True passed to produce
            ' the tax-included unit from mdecURKIN.
            gudtURTZ(i).mdecURKINS = FncTAX_Comp(gudtURTZ(i).mdecURKIN, _
                                                 True, _
                                                 gudtURTZ(i).mintBUMON, _
                                                 gudtURTZ(i).mintTAXKUBN, _
                                                 gudtURTZ(i).mintSDATE)
        End If

        ' 売価(合計)計算
        If intUKEI_SFlag = 0 Then
            ' Totals come last, for every total still flagged 0: the final unit price is
            ' multiplied by the quantity. Totals that were given or derived earlier are left as
            ' they are.
            gudtURTZ(i).mdecUKEI = gudtURTZ(i).mdecUKIN * gudtURTZ(i).mdecKOSU
        End If

        ' 売価(合計)計算
        If intUKEIS_SFlag = 0 Then
            ' mdecUKEIS reaches this point unset whenever mdecURKEIS was not given, so it is then
            ' built from the tax-included unit.
            gudtURTZ(i).mdecUKEIS = gudtURTZ(i).mdecUKINS * gudtURTZ(i).mdecKOSU
        End If

        ' 売上売価(合計)計算
        If intURKEI_SFlag = 0 Then
            ' This runs only when neither sales total was given, because otherwise both
            ' sales-total flags are already 1.
            gudtURTZ(i).mdecURKEI = gudtURTZ(i).mdecURKIN * gudtURTZ(i).mdecKOSU
        End If

        ' 売上売価(合計)計算
        If intURKEIS_SFlag = 0 Then
            ' This completes the set: after this, all twelve price fields of the line have a
            ' value.
            gudtURTZ(i).mdecURKEIS = gudtURTZ(i).mdecURKINS * gudtURTZ(i).mdecKOSU
        End If

    End Sub
#End Region

    ''' <summary>
    ''' This marks the line when a lookup through gobjURTZ on the line's slip key finds rows. A line
    ''' whose key is not found is left untouched, so any earlier mark is not cleared here.
    ''' </summary>
    Private Sub subURTZT_DENP_Check(ByVal intLine As Integer)

        Dim intSDATE As Integer
        Dim intTENPO As Integer
        Dim intREGNO As Integer
        Dim intKUBN As Integer
        Dim intDENP As Integer

        ' The key parts are read from the line as already held in gudtURTZ, so the line's date,
        ' store, register, division and slip values must be filled before this check.
        intSDATE = gudtURTZ(intLine).mintSDATE
        intTENPO = gudtURTZ(intLine).mintTENPO
        intREGNO = gudtURTZ(intLine).mintREGNO
        intKUBN = gudtURTZ(intLine).mintKUBN
        intDENP = gudtURTZ(intLine).mintDENP


        With gobjURTZ
            ' All key values are set on gobjURTZ before the fetch, because FncURTZT_Data_Get takes
            ' no arguments. The company code comes from gintIni会社 rather than from the line.
            .mintKaisya = gintIni会社         ' 会社コード
            .mudtKey.intS_DATE = intSDATE      ' 処理日付
            .mudtKey.intTENPO = intTENPO      ' 店舗
            .mudtKey.intREGNO = intREGNO      ' レジ
            .mudtKey.intKUBN = intKUBN       ' 区分
            .mudtKey.intDENP = intDENP       ' 伝票
            ' A True return alone does not mark the line; mintMax must also be non-zero.
            If .FncURTZT_Data_Get = True Then
                If .mintMax <> 0 Then
                    ' This stores "9" against item 92 and the text 登録済み against item 91 for this
                    ' line, ignoring the return values of both calls.
                    Call FncFncCSV_Data_Set(intLine, 92, "9")
                    Call FncFncCSV_Data_Set(intLine, 91, "登録済み")

                End If
            End If
        End With

    End Sub
#Region " Xml ファイル処理 "
    ''' <summary>
    ''' This loads the screen definition from the application folder, or builds and saves a default
    ''' one when the file is missing. Either way, subXml_to_項目Data then turns the definition into
    ''' item data.
    ''' </summary>
    Private Sub subXml_画面定義_Read()
        ' This is a plain concatenation with no separator added. The same field names the file
        ' subXML_NoFile writes, so it has to be set before that call.
        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
        Dim fsRead As System.IO.StreamReader

        If System.IO.File.Exists(mstrXml画面定義_File) = True Then

            ' The file is read as Shift_JIS, the same encoding subXML_NoFile writes with, so the
            ' Japanese labels read back as they were saved.
            fsRead = New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)

            Try
                ' Both deserialising and subXml_to_項目Data run inside the Try, so an exception from
                ' either one lands in the Catch.
                mXml画面定義 = serializer.Deserialize(fsRead)
                ' The reader is closed before the item conversion, so the file is no longer held
                ' open while subXml_to_項目Data runs.
                fsRead.Close()
                subXml_to_項目Data()
            Catch ex As Exception
                With gobjCommDB
                    ' Message 90/90 is shown only if FncGET_MSG returns True; otherwise the form
                    ' closes with no message.
                    If .FncGET_MSG(90, 90) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                fsRead.Close()
                ' Any failure in the load ends this screen, and the item data is not converted.
                Me.Close()
            End Try
        Else
            ' ファイルがない時ダミーデータ作成
            Call subXML_NoFile()
            ' The conversion runs on the defaults just written, and the saved file is found by
            ' File.Exists on the next call, which then takes the reading branch.
            subXml_to_項目Data()
        End If

    End Sub
    ''' <summary>
    ''' This fills every definition entry of mXml画面定義 with built-in defaults and saves them to
    ''' mstrXml画面定義_File, replacing any file already there. Each entry is one string of fields
    ''' joined by cFld, with a trailing cFld after its last field.
    ''' </summary>
    Private Sub subXML_NoFile()

        'ダミーデータ
        mXml画面定義.Xml名称 = "Dummy" & cFld & _
                           "         売上ＣＳＶ取込処理" & cFld & _
                           "Flag" & cFld & _
                           "col" & cFld & _
                           "Check" & cFld & _
                           "Num" & cFld & _
                           "Zero" & cFld & _
                           "Byte" & cFld & _
                           "NULL" & cFld

        ' Every item entry after the first has nine fields: Dummy, a label carrying its own
        ' leading spaces, then seven digit strings. These sit in the same positions that the first
        ' entry names Flag, col, Check, Num, Zero, Byte and NULL.
        mXml画面定義.Xmlタイトル = "Dummy" & cFld & _
                           "     売上ＣＳＶ取込処理" & cFld & _
                           "0000" & cFld & _
                           "014" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0000" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml種別 = "Dummy" & cFld & _
                           "                 売上データ" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0000" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlヘダー = "Dummy" & cFld & _
                           "                         " & cFld & _
                           "0001" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0000" & cFld & _
                           "0" & cFld

        ' Entries differ only in their label and digit strings. Keep each string at nine fields,
        ' because a value's position is the only thing that tells one setting from another.
        mXml画面定義.Xml処理日付 = "Dummy" & cFld & _
                           "            　 処理日付" & cFld & _
                           "0001" & cFld & _
                           "002" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0008" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml店舗 = "Dummy" & cFld & _
                           "              　　　　 店舗" & cFld & _
                           "0001" & cFld & _
                           "001" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0005" & cFld & _
                           "1" & cFld

        mXml画面定義.Xmlレジ = "Dummy" & cFld & _
                           "              　       レジ" & cFld & _
                           "0001" & cFld & _
                           "006" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0004" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml区分 = "Dummy" & cFld & _
                           "              　　　　 区分" & cFld & _
                           "0001" & cFld & _
                           "007" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0001" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml履歴 = "Dummy" & cFld & _
                           "              　　　　 履歴" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0013" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlカード = "Dummy" & cFld & _
                           "              　　 カード" & cFld & _
                           "0001" & cFld & _
                           "016" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0013" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml伝票日付 = "Dummy" & cFld & _
                           "            　 伝票日付" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0008" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml伝票番号 = "Dummy" & cFld & _
                           "               伝票番号" & cFld & _
                           "0001" & cFld & _
                           "004" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0008" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml行番号 = "Dummy" & cFld & _
                           "              　　 行番号" & cFld & _
                           "0001" & cFld & _
                           "005" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0003" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml担当者 = "Dummy" & cFld & _
                           "              　　 担当者" & cFld & _
                           "0001" & cFld & _
                           "015" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0013" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml仕入先 = "Dummy" & cFld & _
                           "                   仕入先" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0006" & cFld & _
                           "1" & cFld

        mXml画面定義.Xmlメーカー = "Dummy" & cFld & _
                           "               メーカー" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0009" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml部門 = "Dummy" & cFld & _
                           "              　　　　 部門" & cFld & _
                           "0001" & cFld & _
                           "010" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0004" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml部門客数 = "Dummy" & cFld & _
                           "               部門客数" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0006" & cFld & _
                           "0" & cFld

        ' The first digit field of each entry is either 0000 or 0001, and the last field is either
        ' 0 or 1, throughout the item entries.
        mXml画面定義.Xml商品 = "Dummy" & cFld & _
                           "              　　　　 商品" & cFld & _
                           "0001" & cFld & _
                           "008" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0013" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlミックス = "Dummy" & cFld & _
                           "               ミックス" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0013" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml委託 = "Dummy" & cFld & _
                           "              　　　　 委託" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0001" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml特売 = "Dummy" & cFld & _
                           "              　　　　 特売" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0001" & cFld & _
                           "0" & cFld

        ' *** 修正 2007/02/02 ----- START
        mXml画面定義.Xml税区分 = "Dummy" & cFld & _
                           "          　　　　 税区分" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml数量 = "Dummy" & cFld & _
                           "              　　　　 数量" & cFld & _
                           "0001" & cFld & _
                           "011" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0010" & cFld & _
                           "1" & cFld
        ' *** 修正 2007/02/02 ----- END

        mXml画面定義.Xml原価 = "Dummy" & cFld & _
                           "              　　 原価税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        ' The tax-included and tax-excluded price entries are laid out alike, apart from the digit
        ' strings where their defaults differ.
        mXml画面定義.Xml原価S = "Dummy" & cFld & _
                           "              　  原価税込" & cFld & _
                           "0001" & cFld & _
                           "013" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売価 = "Dummy" & cFld & _
                           "              　　 売価税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売価S = "Dummy" & cFld & _
                           "              　  売価税込" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売上売価 = "Dummy" & cFld & _
                           "           売上売価税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売上売価S = "Dummy" & cFld & _
                           "          売上売価税込" & cFld & _
                           "0001" & cFld & _
                           "012" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml原価合計 = "Dummy" & cFld & _
                           "           原価合計税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml原価合計S = "Dummy" & cFld & _
                           "          原価合計税込" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売価合計 = "Dummy" & cFld & _
                           "           売価合計税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売価合計S = "Dummy" & cFld & _
                           "          売価合計税込" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売上売価合計 = "Dummy" & cFld & _
                           "   売上売価合計税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売上売価合計S = "Dummy" & cFld & _
                           "  売上売価合計税込" & cFld & _
                           "0001" & cFld & _
                           "014" & cFld & _
                           "00001" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml値引区分 = "Dummy" & cFld & _
                           "               値引区分" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0002" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml値引 = "Dummy" & cFld & _
                           "              　　 値引税抜" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml値引S = "Dummy" & cFld & _
                           "             　　 値引税込" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml小計按分 = "Dummy" & cFld & _
                           "               小計按分" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlミックス按分 = "Dummy" & cFld & _
                           "       ミックス按分" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml税金按分 = "Dummy" & cFld & _
                           "               税金按分" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0009" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml客層 = "Dummy" & cFld & _
                           "                       客層" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0003" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml客層1 = "Dummy" & cFld & _
                           "                    客層１" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0003" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml売上時刻 = "Dummy" & cFld & _
                           "               売上時刻" & cFld & _
                           "0001" & cFld & _
                           "003" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0006" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml在庫更新 = "Dummy" & cFld & _
                           "               在庫更新" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0001" & cFld & _
                           "0" & cFld

        mXml画面定義.Xml品番 = "Dummy" & cFld & _
                           "              　　　　 品番" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0015" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlカラー = "Dummy" & cFld & _
                           "              　　 カラー" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0004" & cFld & _
                           "1" & cFld

        mXml画面定義.Xmlサイズ = "Dummy" & cFld & _
                           "               　　サイズ" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0004" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml季節 = "Dummy" & cFld & _
                           "              　　　　 季節" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0001" & cFld & _
                           "0004" & cFld & _
                           "1" & cFld

        mXml画面定義.Xmlカラー名称 = "Dummy" & cFld & _
                           "           カラー名称" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.Xmlサイズ名称 = "Dummy" & cFld & _
                           "           サイズ名称" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        mXml画面定義.XmlDummy = "Dummy" & cFld & _
                           "                     Dummy" & cFld & _
                           "0000" & cFld & _
                           "000" & cFld & _
                           "00000" & cFld & _
                           "000" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "0" & cFld

        ' The entries 計1 to 計10 share one pattern and differ only in the label and the fourth
        ' field, which runs from 017 to 026.
        mXml画面定義.Xml計1 = "Dummy" & cFld & _
                           "              　　 　　 計１" & cFld & _
                           "0000" & cFld & _
                           "017" & cFld & _
                           "00000" & cFld & _
                           "001" & cFld & _
                           "0000" & cFld & _
                           "0010" & cFld & _
                           "1" & cFld

        mXml画面定義.Xml計2 = "Dummy" & cFld & _
                          "              　　 　　 計２" & cFld & _
                          "0000" & cFld & _
                          "018" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計3 = "Dummy" & cFld & _
                          "              　　 　　 計３" & cFld & _
                          "0000" & cFld & _
                          "019" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計4 = "Dummy" & cFld & _
                          "              　　 　　 計４" & cFld & _
                          "0000" & cFld & _
                          "020" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計5 = "Dummy" & cFld & _
                          "              　　 　　 計５" & cFld & _
                          "0000" & cFld & _
                          "021" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計6 = "Dummy" & cFld & _
                          "              　　 　　 計６" & cFld & _
                          "0000" & cFld & _
                          "022" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計7 = "Dummy" & cFld & _
                          "              　　 　　 計７" & cFld & _
                          "0000" & cFld & _
                          "023" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計8 = "Dummy" & cFld & _
                          "              　　 　　 計８" & cFld & _
                          "0000" & cFld & _
                          "024" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計9 = "Dummy" & cFld & _
                          "              　　 　　 計９" & cFld & _
                          "0000" & cFld & _
                          "025" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        mXml画面定義.Xml計10 = "Dummy" & cFld & _
                          "            　　　   計１０" & cFld & _
                          "0000" & cFld & _
                          "026" & cFld & _
                          "00000" & cFld & _
                          "001" & cFld & _
                          "0000" & cFld & _
                          "0010" & cFld & _
                          "1" & cFld

        ' The three file entries use their first two fields for a folder and a file name instead
        ' of Dummy and a label, and they end with 0000 rather than a single digit.
        mXml画面定義.Xml読込ファイル = "c:\Mate\READ_FILE" & cFld & _
                            "URIAGE.CSV" & cFld & _
                            "0000" & cFld & _
                            "000" & cFld & _
                            "00000" & cFld & _
                            "000" & cFld & _
                            "0000" & cFld & _
                            "0000" & cFld & _
                            "0000" & cFld

        mXml画面定義.Xml正常ファイル = "c:\Mate\READ_OK_FILE" & cFld & _
                            "OK_売上File" & cFld & _
                            "0030" & cFld & _
                            "000" & cFld & _
                            "00000" & cFld & _
                            "000" & cFld & _
                            "0000" & cFld & _
                            "0000" & cFld & _
                            "0000" & cFld

        mXml画面定義.Xmlエラーファイル = "c:\Mate\READ_NG_FILE" & cFld & _
                             "NG_売上File" & cFld & _
                             "0000" & cFld & _
                             "000" & cFld & _
                             "00000" & cFld & _
                             "000" & cFld & _
                             "0000" & cFld & _
                             "0000" & cFld & _
                             "0000" & cFld
        ' These are column headings, one field per heading. The legend after エラー内容 is joined
        ' without cFld, so it stays part of that heading, and the fields after it are empty
        ' strings.
        mXml画面定義.Xml帳票ヘッダーA = "Dummy" & cFld & _
                            "ライン" & cFld & _
                            "処理日" & cFld & _
                            "店舗" & cFld & _
                            "レジ番号" & cFld & _
                            "伝票番号" & cFld & _
                            "行" & cFld & _
                            "商品" & cFld & _
                            "エラータイプ" & cFld & _
                            "エラー内容" & _
                            " (Nu)=NULL(N)=Numeric(Z)=Zero(B)=Byte(??)=MFCheck" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld & _
                            "" & cFld

        'プリンターは"(標準)"にする
        mXml画面定義.Xmlプリンター = ""

        Dim fsWrite As System.IO.StreamWriter
        ' Passing False replaces any existing file instead of appending to it, and Shift_JIS
        ' matches the encoding the reader uses.
        fsWrite = New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        ' The same serializer instance performs the reading, so the saved file can be deserialised
        ' by subXml_画面定義_Read on the next start.
        serializer.Serialize(fsWrite, mXml画面定義)
        ' Closing the writer flushes the XML to the file before control returns and
        ' subXml_to_項目Data runs on the in-memory defaults.
        fsWrite.Close()

    End Sub
#End Region

End Class
