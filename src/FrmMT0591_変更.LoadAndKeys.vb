' Sets up a screen of numbered rows, each holding a label, two check boxes and a column-number
' text box, and its function-key bar. On load, the row controls are gathered into the arrays
' glblM, gChkT, gtxtC and gchkM so that any routine can reach a row by number; slot 0 is left
' empty. When the form is shown, the header and key bar are built, then sub処理開始 enables keys
' according to gblnRead_only and runs sub定義_Disp. Function keys go to CntFP as numbers 1 to 12,
' and the actions run in CntFP_cntFkey_Down when CntFP raises cntFkey_Down. Arrow and Enter keys
' move focus between rows by each control's Tag. F12 validates rows 2 to 74 and closes with
' gblnSetFlag True; F1 closes with it False.
Option Strict On
Option Explicit On

Partial Public Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load runs before Shown and before the form can take keys, so every array is filled before
    ''' sub処理開始 or KeyDown indexes it.
    ''' </summary>
    Private Sub FrmMT0591_変更_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Slot n of each array holds the row-n control, so glblM(5), gChkT(5), gtxtC(5) and
        ' gchkM(5) all belong to row 5. glblM supplies the row names that Fnc設定_Check puts in its
        ' messages.
        glblM(1) = lblM01
        glblM(2) = lblM02
        glblM(3) = lblM03
        glblM(4) = lblM04
        glblM(5) = lblM05
        glblM(6) = lblM06
        glblM(7) = lblM07
        glblM(8) = lblM08
        glblM(9) = lblM09
        glblM(10) = lblM10
        glblM(11) = lblM11
        glblM(12) = lblM12
        glblM(13) = lblM13
        glblM(14) = lblM14
        glblM(15) = lblM15
        glblM(16) = lblM16
        glblM(17) = lblM17
        glblM(18) = lblM18
        glblM(19) = lblM19
        glblM(20) = lblM20
        glblM(21) = lblM21
        glblM(22) = lblM22
        glblM(23) = lblM23
        glblM(24) = lblM24
        glblM(25) = lblM25
        glblM(26) = lblM26
        glblM(27) = lblM27
        glblM(28) = lblM28
        glblM(29) = lblM29
        glblM(30) = lblM30
        glblM(31) = lblM31
        glblM(32) = lblM32
        glblM(33) = lblM33
        glblM(34) = lblM34
        glblM(35) = lblM35
        glblM(36) = lblM36
        glblM(37) = lblM37
        glblM(38) = lblM38
        glblM(39) = lblM39
        glblM(40) = lblM40
        glblM(41) = lblM41
        glblM(42) = lblM42
        glblM(43) = lblM43
        glblM(44) = lblM44
        glblM(45) = lblM45
        glblM(46) = lblM46
        glblM(47) = lblM47
        glblM(48) = lblM48
        glblM(49) = lblM49
        glblM(50) = lblM50
        glblM(51) = lblM51
        glblM(52) = lblM52
        glblM(53) = lblM53
        glblM(54) = lblM54
        glblM(55) = lblM55
        glblM(56) = lblM56
        glblM(57) = lblM57
        glblM(58) = lblM58
        glblM(59) = lblM59
        glblM(60) = lblM60
        glblM(61) = lblM61
        glblM(62) = lblM62
        glblM(63) = lblM63
        glblM(64) = lblM64
        glblM(65) = lblM65
        glblM(66) = lblM66
        glblM(67) = lblM67
        glblM(68) = lblM68
        glblM(69) = lblM69
        glblM(70) = lblM70
        glblM(71) = lblM71
        glblM(72) = lblM72
        glblM(73) = lblM73
        glblM(74) = lblM74
        glblM(75) = lblM75
        glblM(76) = lblM76
        glblM(77) = lblM77
        glblM(78) = lblM78
        glblM(79) = lblM79
        glblM(80) = lblM80

        ' A row counts in Fnc設定_Check only when its gChkT box is checked.
        gChkT(1) = ChkT01
        gChkT(2) = ChkT02
        gChkT(3) = ChkT03
        gChkT(4) = ChkT04
        gChkT(5) = ChkT05
        gChkT(6) = ChkT06
        gChkT(7) = ChkT07
        gChkT(8) = ChkT08
        gChkT(9) = ChkT09
        gChkT(10) = ChkT10
        gChkT(11) = ChkT11
        gChkT(12) = ChkT12
        gChkT(13) = ChkT13
        gChkT(14) = ChkT14
        gChkT(15) = ChkT15
        gChkT(16) = ChkT16
        gChkT(17) = ChkT17
        gChkT(18) = ChkT18
        gChkT(19) = ChkT19
        gChkT(20) = ChkT20
        gChkT(21) = ChkT21
        gChkT(22) = ChkT22
        gChkT(23) = ChkT23
        gChkT(24) = ChkT24
        gChkT(25) = ChkT25
        gChkT(26) = ChkT26
        gChkT(27) = ChkT27
        gChkT(28) = ChkT28
        gChkT(29) = ChkT29
        gChkT(30) = ChkT30
        gChkT(31) = ChkT31
        gChkT(32) = ChkT32
        gChkT(33) = ChkT33
        gChkT(34) = ChkT34
        gChkT(35) = ChkT35
        gChkT(36) = ChkT36
        gChkT(37) = ChkT37
        gChkT(38) = ChkT38
        gChkT(39) = ChkT39
        gChkT(40) = ChkT40
        gChkT(41) = ChkT41
        gChkT(42) = ChkT42
        gChkT(43) = ChkT43
        gChkT(44) = ChkT44
        gChkT(45) = ChkT45
        gChkT(46) = ChkT46
        gChkT(47) = ChkT47
        gChkT(48) = ChkT48
        gChkT(49) = ChkT49
        gChkT(50) = ChkT50
        gChkT(51) = ChkT51
        gChkT(52) = ChkT52
        gChkT(53) = ChkT53
        gChkT(54) = ChkT54
        gChkT(55) = ChkT55
        gChkT(56) = ChkT56
        gChkT(57) = ChkT57
        gChkT(58) = ChkT58
        gChkT(59) = ChkT59
        gChkT(60) = ChkT60
        gChkT(61) = ChkT61
        gChkT(62) = ChkT62
        gChkT(63) = ChkT63
        gChkT(64) = ChkT64
        gChkT(65) = ChkT65
        gChkT(66) = ChkT66
        gChkT(67) = ChkT67
        gChkT(68) = ChkT68
        gChkT(69) = ChkT69
        gChkT(70) = ChkT70
        gChkT(71) = ChkT71
        gChkT(72) = ChkT72
        gChkT(73) = ChkT73
        gChkT(74) = ChkT74
        gChkT(75) = ChkT75
        gChkT(76) = ChkT76
        gChkT(77) = ChkT77
        gChkT(78) = ChkT78
        gChkT(79) = ChkT79
        gChkT(80) = ChkT80

        ' KeyDown moves between these boxes by casting the active control's Tag to a row number.
        ' Up and Down only reach the neighbouring row if each box's Tag equals its slot number.
        gtxtC(1) = TxtC01
        gtxtC(2) = TxtC02
        gtxtC(3) = TxtC03
        gtxtC(4) = TxtC04
        gtxtC(5) = TxtC05
        gtxtC(6) = TxtC06
        gtxtC(7) = TxtC07
        gtxtC(8) = TxtC08
        gtxtC(9) = TxtC09
        gtxtC(10) = TxtC10
        gtxtC(11) = TxtC11
        gtxtC(12) = TxtC12
        gtxtC(13) = TxtC13
        gtxtC(14) = TxtC14
        gtxtC(15) = TxtC15
        gtxtC(16) = TxtC16
        gtxtC(17) = TxtC17
        gtxtC(18) = TxtC18
        gtxtC(19) = TxtC19
        gtxtC(20) = TxtC20
        gtxtC(21) = TxtC21
        gtxtC(22) = TxtC22
        gtxtC(23) = TxtC23
        gtxtC(24) = TxtC24
        gtxtC(25) = TxtC25
        gtxtC(26) = TxtC26
        gtxtC(27) = TxtC27
        gtxtC(28) = TxtC28
        gtxtC(29) = TxtC29
        gtxtC(30) = TxtC30
        gtxtC(31) = TxtC31
        gtxtC(32) = TxtC32
        gtxtC(33) = TxtC33
        gtxtC(34) = TxtC34
        gtxtC(35) = TxtC35
        gtxtC(36) = TxtC36
        gtxtC(37) = TxtC37
        gtxtC(38) = TxtC38
        gtxtC(39) = TxtC39
        gtxtC(40) = TxtC40
        gtxtC(41) = TxtC41
        gtxtC(42) = TxtC42
        gtxtC(43) = TxtC43
        gtxtC(44) = TxtC44
        gtxtC(45) = TxtC45
        gtxtC(46) = TxtC46
        gtxtC(47) = TxtC47
        gtxtC(48) = TxtC48
        gtxtC(49) = TxtC49
        gtxtC(50) = TxtC50
        gtxtC(51) = TxtC51
        gtxtC(52) = TxtC52
        gtxtC(53) = TxtC53
        gtxtC(54) = TxtC54
        gtxtC(55) = TxtC55
        gtxtC(56) = TxtC56
        gtxtC(57) = TxtC57
        gtxtC(58) = TxtC58
        gtxtC(59) = TxtC59
        gtxtC(60) = TxtC60
        gtxtC(61) = TxtC61
        gtxtC(62) = TxtC62
        gtxtC(63) = TxtC63
        gtxtC(64) = TxtC64
        gtxtC(65) = TxtC65
        gtxtC(66) = TxtC66
        gtxtC(67) = TxtC67
        gtxtC(68) = TxtC68
        gtxtC(69) = TxtC69
        gtxtC(70) = TxtC70
        gtxtC(71) = TxtC71
        gtxtC(72) = TxtC72
        gtxtC(73) = TxtC73
        gtxtC(74) = TxtC74
        gtxtC(75) = TxtC75
        gtxtC(76) = TxtC76
        gtxtC(77) = TxtC77
        gtxtC(78) = TxtC78
        gtxtC(79) = TxtC79
        gtxtC(80) = TxtC80

        ' KeyDown reads the Visible flag of these boxes to decide whether Enter skips one tab stop
        ' or two.
        gchkM(1) = ChkM01
        gchkM(2) = ChkM02
        gchkM(3) = ChkM03
        gchkM(4) = ChkM04
        gchkM(5) = ChkM05
        gchkM(6) = ChkM06
        gchkM(7) = ChkM07
        gchkM(8) = ChkM08
        gchkM(9) = ChkM09
        gchkM(10) = ChkM10
        gchkM(11) = ChkM11
        gchkM(12) = ChkM12
        gchkM(13) = ChkM13
        gchkM(14) = ChkM14
        gchkM(15) = ChkM15
        gchkM(16) = ChkM16
        gchkM(17) = ChkM17
        gchkM(18) = ChkM18
        gchkM(19) = ChkM19
        gchkM(20) = ChkM20
        gchkM(21) = ChkM21
        gchkM(22) = ChkM22
        gchkM(23) = ChkM23
        gchkM(24) = ChkM24
        gchkM(25) = ChkM25
        gchkM(26) = ChkM26
        gchkM(27) = ChkM27
        gchkM(28) = ChkM28
        gchkM(29) = ChkM29
        gchkM(30) = ChkM30
        gchkM(31) = ChkM31
        gchkM(32) = ChkM32
        gchkM(33) = ChkM33
        gchkM(34) = ChkM34
        gchkM(35) = ChkM35
        gchkM(36) = ChkM36
        gchkM(37) = ChkM37
        gchkM(38) = ChkM38
        gchkM(39) = ChkM39
        gchkM(40) = ChkM40
        gchkM(41) = ChkM41
        gchkM(42) = ChkM42
        gchkM(43) = ChkM43
        gchkM(44) = ChkM44
        gchkM(45) = ChkM45
        gchkM(46) = ChkM46
        gchkM(47) = ChkM47
        gchkM(48) = ChkM48
        gchkM(49) = ChkM49
        gchkM(50) = ChkM50
        gchkM(51) = ChkM51
        gchkM(52) = ChkM52
        gchkM(53) = ChkM53
        gchkM(54) = ChkM54
        gchkM(55) = ChkM55
        gchkM(56) = ChkM56
        gchkM(57) = ChkM57
        gchkM(58) = ChkM58
        gchkM(59) = ChkM59
        gchkM(60) = ChkM60
        gchkM(61) = ChkM61
        gchkM(62) = ChkM62
        gchkM(63) = ChkM63
        gchkM(64) = ChkM64
        gchkM(65) = ChkM65
        gchkM(66) = ChkM66
        gchkM(67) = ChkM67
        gchkM(68) = ChkM68
        gchkM(69) = ChkM69
        gchkM(70) = ChkM70
        gchkM(71) = ChkM71
        gchkM(72) = ChkM72
        gchkM(73) = ChkM73
        gchkM(74) = ChkM74
        gchkM(75) = ChkM75
        gchkM(76) = ChkM76
        gchkM(77) = ChkM77
        gchkM(78) = ChkM78
        gchkM(79) = ChkM79
        gchkM(80) = ChkM80

    End Sub
    Private Sub FrmMT0591_変更_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Both bars are initialised first. The title then goes into slot 0 of mcntHP_NAME and is
        ' shown by mcntHP_Disp before any footer slot is set.
        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()
        CntHP.mcntHP_NAME(0) = "ＣＳＶ取込定義　設定"
        CntHP.mcntHP_Disp()

        ' Each key slot gets an enabled flag, a key label, a button caption and back and fore
        ' colours. The slot numbers are the C_F constants that CntFP_cntFkey_Down later matches
        ' on.
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(C_F戻る) = True
        CntFP.mcntFPstrL_NAME(C_F戻る) = "F1"
        CntFP.mcntFPstrB_NAME(C_F戻る) = "戻る"
        CntFP.mcntFPcolBColor(C_F戻る) = Color.LightCoral
        CntFP.mcntFPcolFColor(C_F戻る) = Color.Black
        CntFP.mcntFPintF_FUNC(C_F中止) = True
        CntFP.mcntFPstrL_NAME(C_F中止) = "F3"
        CntFP.mcntFPstrB_NAME(C_F中止) = "中止"
        CntFP.mcntFPcolBColor(C_F中止) = Color.LightPink
        CntFP.mcntFPcolFColor(C_F中止) = Color.Red

        CntFP.mcntFPintF_FUNC(C_F読込) = True
        CntFP.mcntFPstrL_NAME(C_F読込) = "F8"
        CntFP.mcntFPstrB_NAME(C_F読込) = "読込"
        CntFP.mcntFPcolBColor(C_F読込) = gcolB新規
        CntFP.mcntFPcolFColor(C_F読込) = gcolF新規
        CntFP.mcntFPintF_FUNC(C_F書出) = True
        CntFP.mcntFPstrL_NAME(C_F書出) = "F9"
        CntFP.mcntFPstrB_NAME(C_F書出) = "書出"
        CntFP.mcntFPcolBColor(C_F書出) = gcolB削除
        CntFP.mcntFPcolFColor(C_F書出) = gcolF削除

        ' The reset button sits in slot C_F初期化 (5) though its label reads F10.
        CntFP.mcntFPintF_FUNC(C_F初期化) = True
        CntFP.mcntFPstrL_NAME(C_F初期化) = "F10"
        CntFP.mcntFPstrB_NAME(C_F初期化) = "初期化"
        CntFP.mcntFPcolBColor(C_F初期化) = Color.LightGray
        CntFP.mcntFPcolFColor(C_F初期化) = Color.Black

        CntFP.mcntFPintF_FUNC(C_F確定) = True
        CntFP.mcntFPstrL_NAME(C_F確定) = "F12"
        CntFP.mcntFPstrB_NAME(C_F確定) = "確定"
        CntFP.mcntFPcolBColor(C_F確定) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(C_F確定) = Color.DarkGreen

        ' Copies the enabled flags of slots 1 to 24 into Fkey. sub処理開始 then overwrites the six
        ' slots used here according to gblnRead_only, so those six end up following the read-only
        ' flag, not the True values set above.
        For i As Integer = 1 To 24
            Fkey(i) = CntFP.mcntFPintF_FUNC(i)
        Next
        CntFP.cntsubFP_Disp(1)

        ' Runs last, after the key bar has been configured and displayed, so its changes to Fkey
        ' are the ones that stay.
        Call sub処理開始()

    End Sub
    Private Sub FrmMT0591_変更_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Only F1 to F12 pass and become 1 to 12. Exit Sub keeps function keys out of the arrow
        ' and Enter handling below.
        If Keys.F1 <= e.KeyCode And e.KeyCode <= Keys.F12 Then
            ' Example: F3 gives Keys.F3 - Keys.F1 + 1 = 3, and 3 is the number passed to
            ' cntFkey_Down_Chk.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
            Exit Sub
        End If

        ' Up and Down wrap within rows 1 to 74. Up from row 1, or from a control whose Tag reads
        ' as 0, jumps to row 74. Down from row 74 or higher jumps to row 2, so wrapping downward
        ' never lands on row 1, while Up from row 2 still reaches it.
        If e.KeyCode = Keys.Up Then
            If CInt(Me.ActiveControl.Tag) >= 2 Then
                gtxtC(CInt(Me.ActiveControl.Tag) - 1).Focus()
            Else
                gtxtC(74).Focus()
            End If
        ElseIf e.KeyCode = Keys.Down Then
            If CInt(Me.ActiveControl.Tag) < 74 Then
                gtxtC(CInt(Me.ActiveControl.Tag) + 1).Focus()
            Else
                gtxtC(2).Focus()
            End If

        ElseIf e.KeyCode = Keys.Enter Then

            ' Enter acts only on controls with a positive Tag. When that row's gchkM box is
            ' visible, SelectNextControl runs twice, so focus advances two tab stops instead of
            ' one.
            If CInt(Me.ActiveControl.Tag) > 0 Then
                If gchkM(CInt(Me.ActiveControl.Tag)).Visible = True Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If

        End If


    End Sub
    Private Sub FrmMT0591_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        ' e is the slot number raised by CntFP. It is matched against the same C_F constants used
        ' to configure the bar in the Shown handler.
        Select Case e

            Case C_F戻る  'F1

                ' F1 closes with gblnSetFlag False, the opposite of the F12 path, so the flag read
                ' after closing tells which key closed the form.
                gblnSetFlag = False
                Me.Close()

            Case C_F中止

                ' F3 re-runs sub定義_Disp, the same routine sub処理開始 ends with, without closing the
                ' form.
                Call sub定義_Disp()

            Case C_F読込

                ' Me.Refresh after the read, write and reset routines repaints the form, so
                ' changes made to the row controls show at once.
                Call Fnc定義検索処理_Main()
                Me.Refresh()

            Case C_F書出

                Call Fnc定義書出処理_Main()
                Me.Refresh()

            Case C_F初期化

                Call sub初期化_Disp()
                Me.Refresh()

            Case C_F確定

                ' Sub確定処理 runs only when Fnc設定_Check returns True, and the flag is set only after
                ' it returns. On failure a message is shown and the form stays open.
                If Fnc設定_Check() = True Then
                    Call Sub確定処理()
                    gblnSetFlag = True
                    Me.Close()
                Else
                    MsgBox("定義エラーの為、確定できません。")
                End If

        End Select


    End Sub


    ''' <summary>
    ''' Resets rows 1 to 74 only; rows 75 to 80 keep what they held. Every column text becomes "0",
    ''' which Fnc設定_Check treats as ignored. Rows 2, 3 and 5 then get both boxes checked, and row 16
    ''' gets only its gChkT box.
    ''' </summary>
    Private Sub sub初期化_Disp()

        Dim i As Integer
        For i = 1 To 74
            gChkT(i).Checked = False
            gtxtC(i).Text = "0"
            gchkM(i).Checked = False
        Next i

        gChkT(2).Checked = True 'システム区分
        gchkM(2).Checked = True 'システム区分
        gChkT(3).Checked = True
        gchkM(3).Checked = True
        gChkT(5).Checked = True 'パターンNO
        gchkM(5).Checked = True 'パターンNO

        gChkT(16).Checked = True 'JANコード

        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Returns True unless the user cancels a duplicate warning. Each checked row i with a nonzero
    ''' column is compared only with later rows, so each pair is reported once. If rows 4, 7 and 9
    ''' are checked with column 3, three prompts appear (4/7, 4/9, 7/9). Pressing OK on a prompt
    ''' keeps checking.
    ''' </summary>
    Private Function Fnc設定_Check() As Boolean
        Dim i, j As Integer
        Fnc設定_Check = True

        Dim msg As MsgBoxResult
        ' Row 1 is never checked. Column 0 only shows a notice and does not fail the check. Val
        ' reads an empty column text as 0.
        For i = 2 To 74
            If gChkT(i).Checked = True Then
                If Val(gtxtC(i).Text) = 0 Then
                    MsgBox(glblM(i).Text & " 列 ０ は、無視されます。")
                Else
                    For j = i + 1 To 74
                        If i <> j Then
                            If gChkT(j).Checked = True Then
                                ' A later row with column 0 never matches here, because row i's
                                ' column is already known to be nonzero.
                                If Val(gtxtC(i).Text) = Val(gtxtC(j).Text) Then
                                    msg = MsgBox(glblM(i).Text & " と " & glblM(j).Text & "が、同一列を参照しています。", MsgBoxStyle.OkCancel)
                                    If msg = MsgBoxResult.Cancel Then
                                        Fnc設定_Check = False
                                        ' Setting both counters to 9999 ends the loops: Next j
                                        ' steps j past 74, then Next i does the same for i, so no
                                        ' prompt follows a Cancel.
                                        i = 9999
                                        j = 9999
                                    End If
                                End If
                            End If
                        End If
                    Next j
                End If
            End If
        Next i

    End Function
    ''' <summary>
    ''' In read-only mode only the C_F戻る key stays enabled; otherwise all six configured keys are
    ''' on. Fkey is set before subFkey_Function is called, and sub定義_Disp runs afterwards.
    ''' </summary>
    Private Sub sub処理開始()

        If gblnRead_only = True Then
            Fkey(C_F戻る) = True
            Fkey(C_F中止) = False
            Fkey(C_F初期化) = False
            Fkey(C_F読込) = False
            Fkey(C_F書出) = False
            Fkey(C_F確定) = False
        Else
            Fkey(C_F戻る) = True
            Fkey(C_F中止) = True
            Fkey(C_F初期化) = True
            Fkey(C_F読込) = True
            Fkey(C_F書出) = True
            Fkey(C_F確定) = True
        End If

        Call subFkey_Function()

        Call sub定義_Disp()


    End Sub

End Class
