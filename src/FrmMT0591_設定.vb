' Settings form that, once shown, sets the header caption and enables F1 (終了), F3 (中止) and F12
' (実行) through CntHP and CntFP. It then asks for a password and closes itself on a mismatch. F1 to
' F12 presses are passed to CntFP.cntFkey_Down_Chk by key number, and the number delivered by the
' cntFkey_Down event is matched against the same constants.
Partial Public Class FrmMT0591_設定
    '初期値
    '使用
    Private Const F終了 As Integer = 1      'ADD 2011/12/20
    ''' <summary>
    ''' The values are the 1-based key numbers that KeyDown computes (F3 gives 3). They double as
    ''' indexes into the CntFP arrays.
    ''' </summary>
    Private Const F中止 As Integer = 3      'ADD 2011/12/20
    Private Const F実行 As Integer = 12     'ADD 2011/12/20

    ''' <summary>
    ''' Holds indexes 0 to 24. The Shown handler fills 1 to 24 with each key's enabled state after
    ''' the three keys are set.
    ''' </summary>
    Private Fkey(24) As Boolean             'ADD 2011/12/20

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Private Sub FrmMT0591_設定_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        'ＣＮＴのイニシャル処理　大分、中分

        '大分、中分表示設定
        CntHP.mcntHP_Init()

        '機能キー設定
        CntFP.mcntFP_Init()

        CntHP.mcntHP_NAME(0) = "売上CSV取込　設定"
        CntHP.mcntHP_Disp()

        ''使用するFキーの設定　上書きする場合使用する
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = System.Drawing.Color.Black

        '中止
        CntFP.mcntFPintF_FUNC(F中止) = True
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = System.Drawing.Color.Red

        '実行
        CntFP.mcntFPintF_FUNC(F実行) = True
        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = System.Drawing.Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F実行) = System.Drawing.Color.DarkGreen

        'Fキーの制御を記録より
        Dim i As Integer

        For i = 1 To 24
            Fkey(i) = CntFP.mcntFPintF_FUNC(i)
        Next

        'Fキーの制御をセット
        CntFP.cntsubFP_Disp(1)

        '処理開始記述
        'パスワードの後、実行
        sub処理開始()

    End Sub

    Private Sub FrmMT0591_設定_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F12) Then

            ' Keys.F1 to Keys.F12 are consecutive enum values, so subtracting Keys.F1 and adding 1
            ' maps F1 to 1 and F12 to 12.
            CntFP.cntFkey_Down_Chk(e.KeyCode - System.Windows.Forms.Keys.F1 + 1)

        End If

    End Sub
    Private Sub FrmMT0591_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down


        Select Case e

            Case F終了
                '終了処理

                Me.Close()

            Case F中止
                '中止処理

            Case F実行
                '実行処理

        End Select
    End Sub
    'パスワード後の処理項目
    '****************************************************************************
    '機能：パスワード後の処理項目を処理
    '   
    '引数：なし
    '   
    '戻値：なし
    '****************************************************************************
    Private Sub sub処理開始()

        'パスワード処理
        gobjPassWord.ShowDialog()
        ' ShowDialog is modal, so this comparison runs only after the dialog closes. Because
        ' sub処理開始 is called from Shown, a mismatch closes the form right after it appears.
        If gobjPassWord.mintPassWord <> gintIniSuperPassWord Then
            MsgBox("パスワードが違います。処理を終了します。")
            Me.Close()
        End If

    End Sub
End Class
