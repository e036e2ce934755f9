''' <summary>The error list (F5 preview, F6 print, F7 PDF), staff change (Shift+F1) and settings screen (Shift+F5).</summary>
Public Class ReportAndStaffTests

    Private Shared Function ErrorRows(ByVal text As String) As String()
        ' The report text is split on LF, and only the lines containing "エラー ," (the error rows)
        ' are kept.
        Return text.Split(ChrW(10)).Where(Function(s) s.Contains("エラー ,")).ToArray()
    End Function

    <Fact>
    Public Sub F5_PreviewShowsOneRowPerErrorLine()
        Prepare(MainTests.Sample)
        Dim pages As List(Of String) = Nothing
        ' The preview is answered by capturing its pages and closing it with F1, which lets F5
        ' return to the steps.
        Answer(Of mFrmRptPrint)(Sub(r)
                                    pages = r.Viewer1.Document.Pages
                                    Press(r, Keys.F1)
                                End Sub)
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    Press(f, Keys.F5)
                End Sub)
        Dim rows As String() = ErrorRows(pages(0))
        Assert.Equal(5, rows.Length)
        Assert.StartsWith("4      2026/12/15 9      1        1003       1    4901234567894  未処理エラー ,店舗(9),レジ(1)", rows(0))
        Assert.StartsWith("売上ＣＳＶ取込処理エラーリスト 1 頁", pages(0))
    End Sub

    <Fact>
    Public Sub F6_PrintLeavesSpooledRows_AndLabelsOtherErrorsAsProcessingErrors()
        Prepare(MainTests.Sample)
        Dim spool As String = Path.Combine(Bin, "SPOOL")
        ' The SPOOL folder is cleared so that Single finds only this print's file.
        If Directory.Exists(spool) Then Directory.Delete(spool, True)
        RunMain(Sub(f)
                    f.rbnERROn.Checked = True
                    Press(f, Keys.F10)
                    Press(f, Keys.F6)
                    Assert.Equal("印刷しました。", f.CntFP.mcntFPstrMsg)
                End Sub)
        Dim text As String = File.ReadAllText(Directory.GetFiles(spool).Single())
        Assert.Contains("1004       1    4901234567895  処理エラー   ,商品(4901234567895)", text)
        Assert.Contains("1003       1    4901234567894  未処理エラー ,店舗(9),レジ(1)", text)
        ' All five error lines have products starting 490123456. Good slip 1002's product does
        ' not, so exactly five rows are counted.
        Assert.Equal(5, text.Split(ChrW(10)).Count(Function(s) s.Contains("  490123456")))
    End Sub

    <Fact>
    Public Sub F7_PdfHoldsTheTitleAndErrorRows()
        Prepare(MainTests.Sample)
        Dim pdf As String = Work & "/OUT/err.pdf"
        AnswerFile(pdf)
        RunMain(Sub(f)
                    Press(f, Keys.F10)
                    Press(f, Keys.F7)
                End Sub)
        ' -layout keeps the column spacing, and "-" sends the text to standard output for reading.
        Dim psi As New ProcessStartInfo("pdftotext", "-layout " & pdf & " -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8}
        Dim text As String
        Using p As Process = Process.Start(psi)
            text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
        Assert.Contains("売上ＣＳＶ取込処理エラーリスト", text)
        Assert.Contains("未処理エラー ,売上売価合計税込(C)", text)
        Assert.Equal(5, text.Split(ChrW(10)).Count(Function(s) s.Contains("未処理エラー ,")))
    End Sub

    Private Shared Sub ChooseStaff(ByVal index As Integer)
        Answer(Of frmMASTER_GET.mfrmMASTER_GET)(Sub(d)
                                                    d.lstMaster.SelectedIndex = index
                                                    d.btnOK.PerformClick()
                                                End Sub)
    End Sub

    Private Shared Sub GivePassword(ByVal text As String)
        Answer(Of frmPassWord.mfrmPassWord)(Sub(p)
                                                p.txtPassWord.Text = text
                                                p.btnOK.PerformClick()
                                            End Sub)
    End Sub

    <Fact>
    Public Sub ShiftF1_ChangesStaff_AfterTheirPassword()
        Prepare()
        ' The answers are queued in the order of the dialogs: the staff search first, then the
        ' password dialog.
        ChooseStaff(1)
        GivePassword("1234")
        RunMain(Sub(f)
                    Press(f, Keys.F1, shift:=True)
                    Assert.Equal("00002", f.CntHP.mcntHP_NAME(8))
                    Assert.Equal("鈴木花子", f.CntHP.mcntHP_NAME(9))
                End Sub)
        Assert.Equal(2, glngIni担当者)
    End Sub

    <Fact>
    Public Sub ShiftF1_WrongPasswordIsRefused()
        Prepare()
        ChooseStaff(1)
        GivePassword("1111")
        ' After the refusal comes the message box, then the search opens again and is cancelled,
        ' so the staff stays 1.
        AnswerMsgBox(DialogResult.OK)
        Answer(Of frmMASTER_GET.mfrmMASTER_GET)(Sub(d) d.btnCancel.PerformClick())
        RunMain(Sub(f) Press(f, Keys.F1, shift:=True))
        Assert.Equal({"パスワードが違います。担当者入力できません"}, Messages.ToArray())
        Assert.Equal(1, glngIni担当者)
    End Sub

    <Fact>
    Public Sub ShiftF5_Settings_WrongPasswordCloses_RightOneStaysUntilF1()
        Prepare()
        Dim stayed As Boolean
        ' The first Shift+F5 gets the wrong password and ends with a message. The second gets the
        ' right one and opens the settings screen, which records that it was visible and is closed
        ' with F1.
        GivePassword("1")
        GivePassword("5963")
        Answer(Of FrmMT0591_設定)(Sub(s)
                                     stayed = s.Visible
                                     Press(s, Keys.F1)
                                 End Sub)
        RunMain(Sub(f)
                    Press(f, Keys.F5, shift:=True)
                    Assert.Equal({"パスワードが違います。処理を終了します。"}, Messages.ToArray())
                    Press(f, Keys.F5, shift:=True)
                End Sub)
        Assert.True(stayed)
        ' The right password adds no message.
        Assert.Single(Messages)
    End Sub

End Class
