''' <summary>Rules that the load (F10) and the run (F12) rest on.</summary>
Public Class LoadRuleTests

    Private Shared Function Csv(ByVal ParamArray lines() As String) As String
        ' The header comes first, and every line, including the last, ends with CRLF.
        Return MainTests.Head & vbCrLf & String.Join(vbCrLf, lines) & vbCrLf
    End Function

    Private Shared Function Good(ByVal denp As Integer, ByVal gyo As Integer) As String
        ' This uses the same product, quantity, price and total as Sample's first good line (2 ×
        ' 110 = 220), so it loads cleanly unless its slip is at fault.
        Return MainTests.L(1, denp, gyo, 1, "4901234567894", 10, "2", "110", "220")
    End Function

    <Fact>
    Public Sub FieldChecks_EmptyNonNumericZeroAndTooLong()
        ' Each line fails exactly one check, in this order: empty quantity, non-numeric quantity,
        ' zero quantity, and a six-digit store number. Errors() lists them in the same order.
        Prepare(Csv(MainTests.L(1, 3001, 1, 1, "4901234567894", 10, "", "110", "0"),
                    MainTests.L(1, 3002, 1, 1, "4901234567894", 10, "abc", "110", "0"),
                    MainTests.L(1, 3003, 1, 1, "4901234567894", 10, "0", "110", "0"),
                    MainTests.L(123456, 3004, 1, 1, "4901234567894", 10, "1", "110", "110")))
        RunMain(Sub(f) Press(f, Keys.F10))
        Assert.Equal({"9,数量(Nu)", "9,数量(N)", "9,数量(Z)", "9,店舗(B),レジ(1)"}, MainTests.Errors())
    End Sub

    <Fact>
    Public Sub DateAndTimeChecks()
        Prepare(Csv(MainTests.L(1, 3101, 1, 1, "4901234567894", 10, "2", "110", "220", sdate:="20261340"),
                    MainTests.L(1, 3102, 1, 1, "4901234567894", 10, "2", "110", "220", utime:="250000"),
                    MainTests.L(1, 3103, 1, 1, "4901234567894", 10, "2", "110", "220", utime:="235959")))
        RunMain(Sub(f)
                    ' Setting intCheck of entry 44 before F10 enables the check that reports
                    ' 売上時刻(DATE). A legal time on the third line still passes.
                    gudt項目Data(44).intCheck = 1
                    Press(f, Keys.F10)
                End Sub)
        Assert.Equal({"9,処理日付(DATE)", "9,売上時刻(DATE)", "0"}, MainTests.Errors())
    End Sub

    <Fact>
    Public Sub SlipErrors_MarkTheWholeSlipOnly()
        ' Slip 3201 has three lines, and only its third has the product that Sample shows as
        ' unknown. Slip 3203 has store 9, which is not in the masters. Slips 3202 and 3204 must
        ' stay good.
        Prepare(Csv(Good(3201, 1), Good(3201, 2),
                    MainTests.L(1, 3201, 3, 1, "4901234567895", 10, "2", "110", "220"),
                    Good(3202, 1),
                    MainTests.L(9, 3203, 1, 1, "4901234567894", 10, "2", "110", "220"),
                    Good(3204, 1)))
        RunMain(Sub(f) Press(f, Keys.F10))
        ' The other lines of the faulty slip get the slip-level error, and the faulty line keeps
        ' its own.
        Assert.Equal({"9,(伝票内エラー)", "9,(伝票内エラー)", "9,商品(4901234567895)", "0", "9,店舗(9),レジ(1)", "0"}, MainTests.Errors())
        ' mintSEQ numbers the slips, so the three lines of 3201 share 1 and each later slip takes
        ' the next number.
        Assert.Equal({1, 1, 1, 2, 3, 4}, Enumerable.Range(1, 6).Select(Function(i) gudtURTZ(i).mintSEQ).ToArray())
        Assert.Equal(999, gudtURTZ(3).mintLine)
    End Sub

    <Fact>
    Public Sub TotalLine_ClosesItsSlipWithoutADuplicate()
        Prepare(Csv(Good(3251, 1), MainTests.L(1, 3251, 999, 1, "4901234567894", 10, "2", "110", "220"), Good(3252, 1)))
        RunMain(Sub(f) Press(f, Keys.F10))
        Assert.Equal({"0", "0", "0"}, MainTests.Errors())
    End Sub

    <Fact>
    Public Sub KindLineMismatch_FailsTheLoadAndResetsTheScreen()
        Prepare(Csv(Good(3261, 1), Good(3262, 1), Good(3263, 1)))
        ' An empty OK backup file for today already exists before the load.
        File.WriteAllText(Work & "/READ_OK_FILE/OK_売上File_" & Today.ToString("yyyyMMdd") & ".csv", "")
        RunMain(Sub(f)
                    ' Setting gint1LineFlag to 1 before F10 produces the file-kind message for
                    ' this file.
                    gint1LineFlag = 1
                    Press(f, Keys.F10)
                    ' After the failed load, F10 is enabled again, so the load can be retried at
                    ' once.
                    Assert.True(f.CntFP.mcntFPintF_FUNC(10))
                    Press(f, Keys.F10)
                End Sub)
        ' The second try finds the import and OK files released, not in use.
        Assert.Equal({"ファイルの種別が違います。", "ファイルの種別が違います。"}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub SecondImportOfTheSameSlips_IsMarkedRegistered()
        Prepare(Csv(Good(3301, 1), Good(3302, 1)))
        ' The first run registers slips 3301 and 3302 with F12. The second Prepare keeps the
        ' database, so importing 3301 again is flagged, while the new 3303 is not.
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    Press(f, Keys.F12)
                End Sub)
        Prepare(Csv(Good(3301, 1), Good(3303, 1)), keepDb:=True)
        RunMain(Sub(f) Press(f, Keys.F10))
        Assert.Equal({"9,登録済み", "0"}, MainTests.Errors())
    End Sub

    <Fact>
    Public Sub Run_TakesStoresFromTheFileWhenTheStoreColumnIsOn()
        Prepare(Csv(Good(3401, 1)))
        RunMain(Sub(f)
                    ' With intFlag of entry 2 set to 0, the run must not report a missing target
                    ' store, and it must write slip 3401.
                    gudt項目Data(2).intFlag = 0
                    Press(f, Keys.F10)
                    Press(f, Keys.F12)
                End Sub)
        Assert.DoesNotContain("対象店舗が設定されていません。", Messages)
        Assert.Equal(1, Sql("SELECT * FROM urtzt WHERE denp = 3401").Rows.Count)
    End Sub

    <Fact>
    Public Sub PriceCompletion_OriginalTotalIsSalesTotalPlusDiscount()
        ' 売上売価合計(税抜) 900 in column 14, 値引区分 1 in column 9, 値引 100 in column 17.
        Prepare(Csv("1,20261215,101500,3501,1,1,1,4901234567894,1,10,1,110,88,900,1,0,100"))
        RunMain(Sub(f)
                    gudt項目Data(35).intFlag = 0
                    gudt項目Data(34).intFlag = 1 : gudt項目Data(34).intColam = 14 : gudt項目Data(34).intCheck = 0
                    gudt項目Data(36).intFlag = 1 : gudt項目Data(36).intColam = 9
                    gudt項目Data(37).intFlag = 1 : gudt項目Data(37).intColam = 17
                    ' The test line has 17 columns, one more than L produces, so the maximum
                    ' column is raised to let column 17 be read.
                    gintMax_URTZMcolam = 17
                    Press(f, Keys.F10)
                End Sub)
        With gudtURTZ(1)
            Assert.Equal("0", .mintERR & .mstrErr)
            Assert.Equal(990D, .mdecURKEIS)
            ' The original total is the sales total plus the discount: 900 + 100 = 1000.
            Assert.Equal(1000D, .mdecUKEI)
            Assert.Equal(1000D, .mdecUKIN)
            Assert.Equal(1100D, .mdecUKEIS)
            Assert.Equal(80D, .mdecDKIN)
        End With
    End Sub

    <Fact>
    Public Sub MixAllocation_FollowsTheDiscountClass()
        ' 値引区分 in column 9, ミックス按分 5 in column 17: class 3 takes it, class 1 does not.
        Prepare(Csv("1,20261215,101500,3601,1,1,1,4901234567894,3,10,2,110,88,220,1,0,5",
                    "1,20261215,101500,3602,1,1,1,4901234567894,1,10,2,110,88,220,1,0,5"))
        RunMain(Sub(f)
                    gudt項目Data(36).intFlag = 1 : gudt項目Data(36).intColam = 9
                    gudt項目Data(40).intFlag = 1 : gudt項目Data(40).intColam = 17
                    gintMax_URTZMcolam = 17
                    Press(f, Keys.F10)
                End Sub)
        ' The class 3 line keeps its 5; the class 1 line is rejected for that column.
        Assert.Equal({"0", "9,ミックス按分(C)"}, MainTests.Errors())
        Assert.Equal(5D, gudtURTZ(1).mdecMIXANBN)
    End Sub

    <Fact>
    Public Sub Start_DeletesBackupFilesOlderThanTheDayCount()
        Prepare()
        ' The files are 31 days old, 30 days old and from today. Only the 31-day file may be
        ' removed.
        Dim old As String = Work & "/READ_OK_FILE/OK_売上File_" & Today.AddDays(-31).ToString("yyyyMMdd") & ".csv"
        Dim recent As String = Work & "/READ_OK_FILE/OK_売上File_" & Today.AddDays(-30).ToString("yyyyMMdd") & ".csv"
        Dim todays As String = Work & "/READ_OK_FILE/OK_売上File_" & Today.ToString("yyyyMMdd") & ".csv"
        For Each s As String In {old, recent, todays}
            File.WriteAllText(s, "x")
        Next
        ' The check runs inside the steps, that is, after Load and Shown and with no key pressed,
        ' so start-up alone does the deletion.
        RunMain(Sub(f) Assert.False(File.Exists(old)))
        Assert.True(File.Exists(recent) And File.Exists(todays))
    End Sub

End Class
