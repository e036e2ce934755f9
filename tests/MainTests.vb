Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Jobs of the main screen: start, F10 load, F12 run, F8 error CSV, F3, F1, automatic run.</summary>
Public Class MainTests

    ''' <summary>
    ''' Header line of the import file. F10 reports 9 lines read for Sample's 9 data lines, so the
    ''' header is not counted.
    ''' </summary>
    Public Const Head As String = "店舗,処理日付,時刻,伝票,行,レジ,区分,JAN,予備,部門,数量,売価税込,原価税込,合計税込,担当者,カード"

    ''' <summary>One CSV line in the column order of the example definition.</summary>
    Public Shared Function L(ByVal tenpo As Integer, ByVal denp As Integer, ByVal gyo As Integer, ByVal regno As Integer, ByVal jan As String,
                             ByVal bumon As Integer, ByVal kosu As String, ByVal urkins As String, ByVal total As String, Optional ByVal sdate As String = "20261215",
                             Optional ByVal utime As String = "101500") As String
        ' Sixteen columns, with fixed values in columns 7, 9, 13, 15 and 16. The quantity and
        ' prices are strings so tests can pass empty or non-numeric text.
        Return String.Join(",", tenpo, sdate, utime, denp, gyo, regno, 1, jan, 0, bumon, kosu, urkins, 88, total, 1, 0)
    End Function

    ''' <summary>Good slips 1001 (2 lines), 1002 and 1008; an unknown store, a wrong check digit, a wrong total, and slip 1007 twice.</summary>
    Public Shared ReadOnly Sample As String = String.Join(vbCrLf, Head,
        L(1, 1001, 1, 1, "4901234567894", 10, "2", "110", "220"),
        L(1, 1001, 2, 1, "4901234567900", 20, "1", "220", "220"),
        L(1, 1002, 1, 1, "45123450", 10, "3", "132", "396"),
        L(9, 1003, 1, 1, "4901234567894", 10, "1", "110", "110"),
        L(1, 1004, 1, 2, "4901234567895", 10, "1", "110", "110"),
        L(1, 1005, 1, 2, "4901234567900", 20, "2", "220", "400"),
        L(1, 1007, 1, 2, "4901234567900", 20, "1", "220", "220"),
        L(1, 1008, 1, 2, "4901234567900", 20, "1", "220", "220"),
        L(1, 1007, 2, 2, "4901234567894", 10, "1", "110", "110")) & vbCrLf

    Public Shared Function Errors() As String()
        ' Entry 0 of gudtURTZ is skipped, so result i belongs to data line i. Each result is the
        ' error flag followed by the error text, for example "0" for a good line.
        Return Enumerable.Range(1, gudtURTZ.Length - 1).Select(Function(i) gudtURTZ(i).mintERR & gudtURTZ(i).mstrErr).ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsStaffFromDatabase_AndWritesMissingDefinition()
        Prepare()
        ' Without the definition file, start-up writes a default one, and the read-file box shows
        ' that default's path.
        File.Delete(DefFile)
        RunMain(Sub(f)
                    Assert.Equal("1", f.CntHP.mcntHP_NAME(8))
                    Assert.Equal("山田太郎", f.CntHP.mcntHP_NAME(9))
                    Assert.Equal("1", f.CntHP.mcntHP_NAME(4))
                    Assert.Equal("c:\Mate\READ_FILE\URIAGE.CSV", f.txtRead_File.Text)
                End Sub)
        Dim def As String = File.ReadAllText(DefFile, SJIS)
        Assert.Contains("<Xml店舗>Dummy,              　　　　 店舗,0001,001,00001,001,0001,0005,1,</Xml店舗>", def)
    End Sub

    <Fact>
    Public Sub Start_UnknownStaffOpensSearchUntilOneIsChosen()
        Prepare()
        ' The staff code in the settings is changed to one the masters lack, so start-up opens the
        ' search. The queued answer picks the first entry, which the asserts show is staff 1.
        File.WriteAllText(Path.Combine(Bin, "INI", "初期設定.xml"), File.ReadAllText(Path.Combine(Bin, "INI", "初期設定.xml")).Replace("<Xml担当者>00001<", "<Xml担当者>00077<"))
        Answer(Of frmMASTER_GET.mfrmMASTER_GET)(Sub(d)
                                                    d.lstMaster.SelectedIndex = 0
                                                    d.btnOK.PerformClick()
                                                End Sub)
        RunMain(Sub(f) Assert.Equal("山田太郎", f.CntHP.mcntHP_NAME(9)))
        Assert.Equal(1, glngIni担当者)
    End Sub

    <Fact>
    Public Sub F10_Load_CountsGoodAndErrorLines()
        Prepare(Sample)
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    ' All 9 lines are read. 4 are good (1001 twice, 1002 and 1008) and 5 are
                    ' errors. Both lines of slip 1007, which slip 1008 separates, are expected as
                    ' duplicates.
                    Assert.Equal("9", f.lblRead_Co.Text)
                    Assert.Equal("4", f.lblOK_Co.Text)
                    Assert.Equal("5", f.lblNG_CO.Text)
                    Assert.Equal({"0", "0", "0", "9,店舗(9),レジ(1)", "9,商品(4901234567895)", "9,売上売価合計税込(C)", "9,(伝票重複)", "0", "9,(伝票重複)"}, Errors())
                    ' After the load, F5, F8 and F12 are enabled and F10 is disabled.
                    Assert.True(f.CntFP.mcntFPintF_FUNC(5) And f.CntFP.mcntFPintF_FUNC(8) And f.CntFP.mcntFPintF_FUNC(12))
                    Assert.False(f.CntFP.mcntFPintF_FUNC(10))
                End Sub)
    End Sub

    <Fact>
    Public Sub F12_Run_WritesGoodSlipsAndResultFiles()
        Prepare(Sample)
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    Press(f, Keys.F12)
                    ' 4 good lines are processed into 3 registered slips: 1001, 1002 and 1008.
                    Assert.Equal("4", f.lblSyori_Co.Text)
                    Assert.Equal("3", f.lblTouroku_Co.Text)
                End Sub)
        Assert.Equal("実行処理を終了しました。", Messages.Last())
        Dim slips As DataTable = Sql("SELECT denp, gyosu, kosu, urkeis, utax_all, utax, upd_tanto, pgmid FROM urtzt ORDER BY denp")
        ' Slip 1001 has 2 lines with quantity 2 + 1 = 3 and total 220 + 220 = 440. Slip 1002 has
        ' one line of 3 × 132 = 396.
        Assert.Equal({"1001 2 3.000 440.00", "1002 1 3.000 396.00", "1008 1 1.000 220.00"},
                     slips.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & r(3)).ToArray())
        Assert.Equal("MT0591", slips.Rows(0)("pgmid"))
        Assert.Equal(40D, CDec(slips.Rows(0)("utax")))
        Dim lines As DataTable = Sql("SELECT jan, urkei, urkeis, dkin FROM urtzm WHERE denp = 1001 ORDER BY gyo")
        Assert.Equal(4901234567894L, lines.Rows(0)("jan"))
        Assert.Equal(200D, CDec(lines.Rows(0)("urkei")))
        Assert.Equal(80D, CDec(lines.Rows(0)("dkin")))
        Assert.False(File.Exists(ReadFile))
        Assert.Equal(4, File.ReadAllLines(Directory.GetFiles(Work & "/READ_OK_FILE")(0)).Length)
        Dim ng As String() = File.ReadAllLines(Work & "/READ_NG_FILE/NG_売上File.csv")
        Assert.Equal(5, ng.Length)
        Assert.StartsWith("未処理エラー,4,店舗(9)レジ(1),9,20261215", ng(0))
    End Sub

    <Fact>
    Public Sub F8_ErrorCsv_WritesErrorLinesToChosenFile()
        Prepare(Sample)
        ' The answer is queued before RunMain so the save dialog that F8 opens receives this path.
        AnswerFile(Work & "/OUT/err.csv")
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    Press(f, Keys.F8)
                End Sub)
        Dim lines As String() = File.ReadAllLines(Work & "/OUT/err.csv")
        Assert.Equal("売上ＣＳＶ取込処理(MT0591)", lines(0))
        Assert.Contains("ライン,処理日,店舗,レジ番号,伝票番号,行,商品,エラータイプ,", lines)
        Assert.Contains("4,20261215,9,1,1003,1,4901234567894,未処理エラー,,店舗(9),レジ(1),", lines)
        Assert.Equal(5, lines.Count(Function(s) s.Contains("未処理エラー")))
        ' The folder of the chosen file is remembered for the next save.
        Assert.Equal(Work & "/OUT", gstrIniCSV_WRITE_PATHLast)
    End Sub

    <Fact>
    Public Sub F3_PutsScreenBackToStart()
        Prepare(Sample)
        RunMain(Sub(f)
                    ' The count and the error option are changed first, so F3 visibly puts them
                    ' back.
                    f.lblOK_Co.Text = "7"
                    f.rbnERROn.Checked = True
                    Press(f, Keys.F3)
                    Assert.Equal("0 ", f.lblOK_Co.Text)
                    Assert.True(f.rbnERROff.Checked)
                    ' The read path is rebuilt from the definition's folder plus a backslash and
                    ' the file name.
                    Assert.Equal(Work & "/READ_FILE\URIAGE.CSV", f.txtRead_File.Text)
                    Assert.True(f.CntFP.mcntFPintF_FUNC(10))
                End Sub)
    End Sub

    <Fact>
    Public Sub F1_Close_SavesStaffAndLastPaths()
        Prepare()
        RunMain(Sub(f)
                    ' The globals are changed just before F1, so the settings file written on
                    ' close must carry these values. The staff number is padded to five digits.
                    glngIni担当者 = 2
                    gstrIniCSV_WRITE_PATHLast = "/tmp/last_write"
                    Press(f, Keys.F1)
                    Assert.True(f.IsDisposed)
                End Sub)
        Dim ini As String = File.ReadAllText(Path.Combine(Bin, "INI", "初期設定.xml"))
        Assert.Contains("<Xml担当者>00002</Xml担当者>", ini)
        Assert.Contains("<XmlCSV_WRITE_PATHLast>/tmp/last_write</XmlCSV_WRITE_PATHLast>", ini)
    End Sub

    <Fact>
    Public Sub AutomaticRun_LoadsRunsLogsAndCloses()
        Prepare(Sample)
        ' The built program runs as a separate process with argument 1 for the automatic run.
        ' MONO_IOMAP=all makes Mono accept the program's backslash paths and mixed-case names.
        Dim psi As New ProcessStartInfo("mono", "MT0591.exe 1") With {.WorkingDirectory = Bin, .UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Assert.True(p.WaitForExit(120000))
        End Using
        Assert.Equal(3, Sql("SELECT * FROM urtzt").Rows.Count)
        Assert.False(File.Exists(ReadFile))
        ' Max picks the file whose name sorts last.
        Dim log As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Bin, "LOG"), "LOG*.log").Max())
        Assert.Contains("自動実行開始しました。", log)
        Assert.Contains("自動実行終了しました。", log)
    End Sub

End Class
