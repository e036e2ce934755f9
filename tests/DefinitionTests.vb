''' <summary>The definition dialog FrmMT0591_変更: 定義確認 (F9) and 定義変更 (Shift+F9).</summary>
Public Class DefinitionTests

    ' Rows of the dialog: 2 処理日付, 3 店舗, 7 カード, 21 数量.
    Private Const RowStore As Integer = 3
    Private Const RowCard As Integer = 7
    Private Const RowKosu As Integer = 21

    <Fact>
    Public Sub F9_ShowsTheDefinitionReadOnly()
        Prepare()
        ' The checks run on the dialog that F9 opens read-only: the store row is ticked on column
        ' 1, no input can be edited, and of function keys 1 to 24 only key 1 is on, so F1 is the
        ' way out.
        Answer(Of FrmMT0591_変更)(Sub(d)
                                     Assert.Equal("店舗 :", glblM(RowStore).Text)
                                     Assert.True(gChkT(RowStore).Checked)
                                     Assert.Equal("1", gtxtC(RowStore).Text)
                                     Assert.False(gtxtC(RowStore).Enabled Or d.txtName.Enabled)
                                     Assert.Equal({1}, Enumerable.Range(1, 24).Where(Function(k) d.CntFP.mcntFPintF_FUNC(k)).ToArray())
                                     Press(d, Keys.F1)
                                 End Sub)
        RunMain(Sub(f) Press(f, Keys.F9))
    End Sub

    <Fact>
    Public Sub ShiftF9_F12_AppliesTheChangedColumnToTheNextLoad()
        ' The sample line gets one more field, 123, which the test expects to be read as the card
        ' code once the card row points at column 17.
        Prepare(MainTests.Head & vbCrLf & MainTests.L(1, 4001, 1, 1, "4901234567894", 10, "2", "110", "220") & ",123" & vbCrLf)
        Answer(Of FrmMT0591_変更)(Sub(d)
                                     Assert.True(gtxtC(RowCard).Enabled)
                                     gtxtC(RowCard).Text = "17"
                                     Press(d, Keys.F12)
                                 End Sub)
        RunMain(Sub(f)
                    Press(f, Keys.F9, shift:=True)
                    ' Before F10 loads the file, column 17 must already be in item 8 of the item
                    ' table and in gintMax_URTZMcolam.
                    Assert.Equal(17, gudt項目Data(8).intColam)
                    Assert.Equal(17, gintMax_URTZMcolam)
                    Press(f, Keys.F10)
                End Sub)
        Assert.Equal(123L, gudtURTZ(1).mlngCCD)
        ' An error number of 0 joined to empty error text gives "0", so the line must load without
        ' an error.
        Assert.Equal("0", gudtURTZ(1).mintERR & gudtURTZ(1).mstrErr)
    End Sub

    <Fact>
    Public Sub F12_DuplicateColumn_CancelRefuses_OkGoesOn()
        Prepare()
        Answer(Of FrmMT0591_変更)(Sub(d)
                                     ' The store row also reads column 1, so the F12 below asks
                                     ' about a shared column.
                                     gtxtC(RowKosu).Text = "1"
                                     Press(d, Keys.F12)
                                     Assert.False(d.gblnSetFlag)
                                     ' The second F12 asks the same question again; since that one
                                     ' is not cancelled, the change goes through and 数量 keeps
                                     ' column 1.
                                     Press(d, Keys.F12)
                                 End Sub)
        ' Only the first of the two shared-column questions is answered Cancel, which gives the
        ' refusal message and leaves gblnSetFlag False.
        AnswerMsgBox(DialogResult.Cancel)
        RunMain(Sub(f) Press(f, Keys.F9, shift:=True))
        Assert.Equal({"店舗 : と 数量 :が、同一列を参照しています。", "定義エラーの為、確定できません。", "店舗 : と 数量 :が、同一列を参照しています。"}, Messages.ToArray())
        Assert.Equal(1, gudt項目Data(23).intColam)
    End Sub

    <Fact>
    Public Sub F12_ClearedColumnOfATickedRow_IsIgnoredColumn()
        Prepare()
        Answer(Of FrmMT0591_変更)(Sub(d)
                                     ' Clearing the column of a ticked row is not refused: a
                                     ' warning says column 0 is ignored, and 0 is stored.
                                     gtxtC(RowKosu).Text = ""
                                     Press(d, Keys.F12)
                                 End Sub)
        RunMain(Sub(f) Press(f, Keys.F9, shift:=True))
        Assert.Equal({"数量 : 列 ０ は、無視されます。"}, Messages.ToArray())
        Assert.Equal(0, gudt項目Data(23).intColam)
    End Sub

    <Fact>
    Public Sub F9Write_F8ReadBack_Initialise_AndForeignNameRefused()
        Prepare()
        Dim file As String = Work & "/OUT/MT0591_test.xml"
        Answer(Of FrmMT0591_変更)(Sub(d)
                                     gtxtC(RowKosu).Text = "20"
                                     Press(d, Keys.F9)
                                     ' F5 resets the rows: 数量 goes back to 0 and unticked while
                                     ' the store row stays ticked.
                                     Press(d, Keys.F5)
                                     Assert.Equal("0", gtxtC(RowKosu).Text)
                                     Assert.False(gChkT(RowKosu).Checked)
                                     Assert.True(gChkT(RowStore).Checked)
                                     Press(d, Keys.F8)
                                     Assert.Equal("20", gtxtC(RowKosu).Text)
                                     Press(d, Keys.F8)
                                     Press(d, Keys.F1)
                                 End Sub)
        ' The three file answers go, in order, to the F9 save, the first F8 read and the second F8
        ' read.
        AnswerFile(file)
        AnswerFile(file)
        AnswerFile(Work & "/OUT/other.xml")
        ' other.xml must exist but is empty, so the second F8 rejects it as not a definition file.
        IO.File.WriteAllText(Work & "/OUT/other.xml", "")
        RunMain(Sub(f) Press(f, Keys.F9, shift:=True))
        Assert.True(IO.File.Exists(file))
        Assert.Contains("売上ＣＳＶ取込定義ファイル以外 : other.xml が選択されました。", Messages)
    End Sub

End Class
