Partial Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Shift_JIS = System.Text.Encoding.GetEncoding("Shift_JIS")
        serializer = New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.lblH1 = New System.Windows.Forms.Label()
        Me.txtName = New NnsTextBox.NnsTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkSyobetu = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSyubetu_Nm = New NnsTextBox.NnsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkHeder = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblM01 = New System.Windows.Forms.Label()
        Me.ChkT01 = New System.Windows.Forms.CheckBox()
        Me.TxtC01 = New NnsTextBox.NnsTextBox()
        Me.ChkM01 = New System.Windows.Forms.CheckBox()
        Me.lblM02 = New System.Windows.Forms.Label()
        Me.ChkT02 = New System.Windows.Forms.CheckBox()
        Me.TxtC02 = New NnsTextBox.NnsTextBox()
        Me.ChkM02 = New System.Windows.Forms.CheckBox()
        Me.lblM03 = New System.Windows.Forms.Label()
        Me.ChkT03 = New System.Windows.Forms.CheckBox()
        Me.TxtC03 = New NnsTextBox.NnsTextBox()
        Me.ChkM03 = New System.Windows.Forms.CheckBox()
        Me.lblM04 = New System.Windows.Forms.Label()
        Me.ChkT04 = New System.Windows.Forms.CheckBox()
        Me.TxtC04 = New NnsTextBox.NnsTextBox()
        Me.ChkM04 = New System.Windows.Forms.CheckBox()
        Me.lblM05 = New System.Windows.Forms.Label()
        Me.ChkT05 = New System.Windows.Forms.CheckBox()
        Me.TxtC05 = New NnsTextBox.NnsTextBox()
        Me.ChkM05 = New System.Windows.Forms.CheckBox()
        Me.lblM06 = New System.Windows.Forms.Label()
        Me.ChkT06 = New System.Windows.Forms.CheckBox()
        Me.TxtC06 = New NnsTextBox.NnsTextBox()
        Me.ChkM06 = New System.Windows.Forms.CheckBox()
        Me.lblM07 = New System.Windows.Forms.Label()
        Me.ChkT07 = New System.Windows.Forms.CheckBox()
        Me.TxtC07 = New NnsTextBox.NnsTextBox()
        Me.ChkM07 = New System.Windows.Forms.CheckBox()
        Me.lblM08 = New System.Windows.Forms.Label()
        Me.ChkT08 = New System.Windows.Forms.CheckBox()
        Me.TxtC08 = New NnsTextBox.NnsTextBox()
        Me.ChkM08 = New System.Windows.Forms.CheckBox()
        Me.lblM09 = New System.Windows.Forms.Label()
        Me.ChkT09 = New System.Windows.Forms.CheckBox()
        Me.TxtC09 = New NnsTextBox.NnsTextBox()
        Me.ChkM09 = New System.Windows.Forms.CheckBox()
        Me.lblM10 = New System.Windows.Forms.Label()
        Me.ChkT10 = New System.Windows.Forms.CheckBox()
        Me.TxtC10 = New NnsTextBox.NnsTextBox()
        Me.ChkM10 = New System.Windows.Forms.CheckBox()
        Me.lblM11 = New System.Windows.Forms.Label()
        Me.ChkT11 = New System.Windows.Forms.CheckBox()
        Me.TxtC11 = New NnsTextBox.NnsTextBox()
        Me.ChkM11 = New System.Windows.Forms.CheckBox()
        Me.lblM12 = New System.Windows.Forms.Label()
        Me.ChkT12 = New System.Windows.Forms.CheckBox()
        Me.TxtC12 = New NnsTextBox.NnsTextBox()
        Me.ChkM12 = New System.Windows.Forms.CheckBox()
        Me.lblM13 = New System.Windows.Forms.Label()
        Me.ChkT13 = New System.Windows.Forms.CheckBox()
        Me.TxtC13 = New NnsTextBox.NnsTextBox()
        Me.ChkM13 = New System.Windows.Forms.CheckBox()
        Me.lblM14 = New System.Windows.Forms.Label()
        Me.ChkT14 = New System.Windows.Forms.CheckBox()
        Me.TxtC14 = New NnsTextBox.NnsTextBox()
        Me.ChkM14 = New System.Windows.Forms.CheckBox()
        Me.lblM15 = New System.Windows.Forms.Label()
        Me.ChkT15 = New System.Windows.Forms.CheckBox()
        Me.TxtC15 = New NnsTextBox.NnsTextBox()
        Me.ChkM15 = New System.Windows.Forms.CheckBox()
        Me.lblM16 = New System.Windows.Forms.Label()
        Me.ChkT16 = New System.Windows.Forms.CheckBox()
        Me.TxtC16 = New NnsTextBox.NnsTextBox()
        Me.ChkM16 = New System.Windows.Forms.CheckBox()
        Me.lblM17 = New System.Windows.Forms.Label()
        Me.ChkT17 = New System.Windows.Forms.CheckBox()
        Me.TxtC17 = New NnsTextBox.NnsTextBox()
        Me.ChkM17 = New System.Windows.Forms.CheckBox()
        Me.lblM18 = New System.Windows.Forms.Label()
        Me.ChkT18 = New System.Windows.Forms.CheckBox()
        Me.TxtC18 = New NnsTextBox.NnsTextBox()
        Me.ChkM18 = New System.Windows.Forms.CheckBox()
        Me.lblM19 = New System.Windows.Forms.Label()
        Me.ChkT19 = New System.Windows.Forms.CheckBox()
        Me.TxtC19 = New NnsTextBox.NnsTextBox()
        Me.ChkM19 = New System.Windows.Forms.CheckBox()
        Me.lblM20 = New System.Windows.Forms.Label()
        Me.ChkT20 = New System.Windows.Forms.CheckBox()
        Me.TxtC20 = New NnsTextBox.NnsTextBox()
        Me.ChkM20 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblM21 = New System.Windows.Forms.Label()
        Me.ChkT21 = New System.Windows.Forms.CheckBox()
        Me.TxtC21 = New NnsTextBox.NnsTextBox()
        Me.ChkM21 = New System.Windows.Forms.CheckBox()
        Me.lblM22 = New System.Windows.Forms.Label()
        Me.ChkT22 = New System.Windows.Forms.CheckBox()
        Me.TxtC22 = New NnsTextBox.NnsTextBox()
        Me.ChkM22 = New System.Windows.Forms.CheckBox()
        Me.lblM23 = New System.Windows.Forms.Label()
        Me.ChkT23 = New System.Windows.Forms.CheckBox()
        Me.TxtC23 = New NnsTextBox.NnsTextBox()
        Me.ChkM23 = New System.Windows.Forms.CheckBox()
        Me.lblM24 = New System.Windows.Forms.Label()
        Me.ChkT24 = New System.Windows.Forms.CheckBox()
        Me.TxtC24 = New NnsTextBox.NnsTextBox()
        Me.ChkM24 = New System.Windows.Forms.CheckBox()
        Me.lblM25 = New System.Windows.Forms.Label()
        Me.ChkT25 = New System.Windows.Forms.CheckBox()
        Me.TxtC25 = New NnsTextBox.NnsTextBox()
        Me.ChkM25 = New System.Windows.Forms.CheckBox()
        Me.lblM26 = New System.Windows.Forms.Label()
        Me.ChkT26 = New System.Windows.Forms.CheckBox()
        Me.TxtC26 = New NnsTextBox.NnsTextBox()
        Me.ChkM26 = New System.Windows.Forms.CheckBox()
        Me.lblM27 = New System.Windows.Forms.Label()
        Me.ChkT27 = New System.Windows.Forms.CheckBox()
        Me.TxtC27 = New NnsTextBox.NnsTextBox()
        Me.ChkM27 = New System.Windows.Forms.CheckBox()
        Me.lblM28 = New System.Windows.Forms.Label()
        Me.ChkT28 = New System.Windows.Forms.CheckBox()
        Me.TxtC28 = New NnsTextBox.NnsTextBox()
        Me.ChkM28 = New System.Windows.Forms.CheckBox()
        Me.lblM29 = New System.Windows.Forms.Label()
        Me.ChkT29 = New System.Windows.Forms.CheckBox()
        Me.TxtC29 = New NnsTextBox.NnsTextBox()
        Me.ChkM29 = New System.Windows.Forms.CheckBox()
        Me.lblM30 = New System.Windows.Forms.Label()
        Me.ChkT30 = New System.Windows.Forms.CheckBox()
        Me.TxtC30 = New NnsTextBox.NnsTextBox()
        Me.ChkM30 = New System.Windows.Forms.CheckBox()
        Me.lblM31 = New System.Windows.Forms.Label()
        Me.ChkT31 = New System.Windows.Forms.CheckBox()
        Me.TxtC31 = New NnsTextBox.NnsTextBox()
        Me.ChkM31 = New System.Windows.Forms.CheckBox()
        Me.lblM32 = New System.Windows.Forms.Label()
        Me.ChkT32 = New System.Windows.Forms.CheckBox()
        Me.TxtC32 = New NnsTextBox.NnsTextBox()
        Me.ChkM32 = New System.Windows.Forms.CheckBox()
        Me.lblM33 = New System.Windows.Forms.Label()
        Me.ChkT33 = New System.Windows.Forms.CheckBox()
        Me.TxtC33 = New NnsTextBox.NnsTextBox()
        Me.ChkM33 = New System.Windows.Forms.CheckBox()
        Me.lblM34 = New System.Windows.Forms.Label()
        Me.ChkT34 = New System.Windows.Forms.CheckBox()
        Me.TxtC34 = New NnsTextBox.NnsTextBox()
        Me.ChkM34 = New System.Windows.Forms.CheckBox()
        Me.lblM35 = New System.Windows.Forms.Label()
        Me.ChkT35 = New System.Windows.Forms.CheckBox()
        Me.TxtC35 = New NnsTextBox.NnsTextBox()
        Me.ChkM35 = New System.Windows.Forms.CheckBox()
        Me.lblM36 = New System.Windows.Forms.Label()
        Me.ChkT36 = New System.Windows.Forms.CheckBox()
        Me.TxtC36 = New NnsTextBox.NnsTextBox()
        Me.ChkM36 = New System.Windows.Forms.CheckBox()
        Me.lblM37 = New System.Windows.Forms.Label()
        Me.ChkT37 = New System.Windows.Forms.CheckBox()
        Me.TxtC37 = New NnsTextBox.NnsTextBox()
        Me.ChkM37 = New System.Windows.Forms.CheckBox()
        Me.lblM38 = New System.Windows.Forms.Label()
        Me.ChkT38 = New System.Windows.Forms.CheckBox()
        Me.TxtC38 = New NnsTextBox.NnsTextBox()
        Me.ChkM38 = New System.Windows.Forms.CheckBox()
        Me.lblM39 = New System.Windows.Forms.Label()
        Me.ChkT39 = New System.Windows.Forms.CheckBox()
        Me.TxtC39 = New NnsTextBox.NnsTextBox()
        Me.ChkM39 = New System.Windows.Forms.CheckBox()
        Me.lblM40 = New System.Windows.Forms.Label()
        Me.ChkT40 = New System.Windows.Forms.CheckBox()
        Me.TxtC40 = New NnsTextBox.NnsTextBox()
        Me.ChkM40 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblM41 = New System.Windows.Forms.Label()
        Me.ChkT41 = New System.Windows.Forms.CheckBox()
        Me.TxtC41 = New NnsTextBox.NnsTextBox()
        Me.ChkM41 = New System.Windows.Forms.CheckBox()
        Me.lblM42 = New System.Windows.Forms.Label()
        Me.ChkT42 = New System.Windows.Forms.CheckBox()
        Me.TxtC42 = New NnsTextBox.NnsTextBox()
        Me.ChkM42 = New System.Windows.Forms.CheckBox()
        Me.lblM43 = New System.Windows.Forms.Label()
        Me.ChkT43 = New System.Windows.Forms.CheckBox()
        Me.TxtC43 = New NnsTextBox.NnsTextBox()
        Me.ChkM43 = New System.Windows.Forms.CheckBox()
        Me.lblM44 = New System.Windows.Forms.Label()
        Me.ChkT44 = New System.Windows.Forms.CheckBox()
        Me.TxtC44 = New NnsTextBox.NnsTextBox()
        Me.ChkM44 = New System.Windows.Forms.CheckBox()
        Me.lblM45 = New System.Windows.Forms.Label()
        Me.ChkT45 = New System.Windows.Forms.CheckBox()
        Me.TxtC45 = New NnsTextBox.NnsTextBox()
        Me.ChkM45 = New System.Windows.Forms.CheckBox()
        Me.lblM46 = New System.Windows.Forms.Label()
        Me.ChkT46 = New System.Windows.Forms.CheckBox()
        Me.TxtC46 = New NnsTextBox.NnsTextBox()
        Me.ChkM46 = New System.Windows.Forms.CheckBox()
        Me.lblM47 = New System.Windows.Forms.Label()
        Me.ChkT47 = New System.Windows.Forms.CheckBox()
        Me.TxtC47 = New NnsTextBox.NnsTextBox()
        Me.ChkM47 = New System.Windows.Forms.CheckBox()
        Me.lblM48 = New System.Windows.Forms.Label()
        Me.ChkT48 = New System.Windows.Forms.CheckBox()
        Me.TxtC48 = New NnsTextBox.NnsTextBox()
        Me.ChkM48 = New System.Windows.Forms.CheckBox()
        Me.lblM49 = New System.Windows.Forms.Label()
        Me.ChkT49 = New System.Windows.Forms.CheckBox()
        Me.TxtC49 = New NnsTextBox.NnsTextBox()
        Me.ChkM49 = New System.Windows.Forms.CheckBox()
        Me.lblM50 = New System.Windows.Forms.Label()
        Me.ChkT50 = New System.Windows.Forms.CheckBox()
        Me.TxtC50 = New NnsTextBox.NnsTextBox()
        Me.ChkM50 = New System.Windows.Forms.CheckBox()
        Me.lblM51 = New System.Windows.Forms.Label()
        Me.ChkT51 = New System.Windows.Forms.CheckBox()
        Me.TxtC51 = New NnsTextBox.NnsTextBox()
        Me.ChkM51 = New System.Windows.Forms.CheckBox()
        Me.lblM52 = New System.Windows.Forms.Label()
        Me.ChkT52 = New System.Windows.Forms.CheckBox()
        Me.TxtC52 = New NnsTextBox.NnsTextBox()
        Me.ChkM52 = New System.Windows.Forms.CheckBox()
        Me.lblM53 = New System.Windows.Forms.Label()
        Me.ChkT53 = New System.Windows.Forms.CheckBox()
        Me.TxtC53 = New NnsTextBox.NnsTextBox()
        Me.ChkM53 = New System.Windows.Forms.CheckBox()
        Me.lblM54 = New System.Windows.Forms.Label()
        Me.ChkT54 = New System.Windows.Forms.CheckBox()
        Me.TxtC54 = New NnsTextBox.NnsTextBox()
        Me.ChkM54 = New System.Windows.Forms.CheckBox()
        Me.lblM55 = New System.Windows.Forms.Label()
        Me.ChkT55 = New System.Windows.Forms.CheckBox()
        Me.TxtC55 = New NnsTextBox.NnsTextBox()
        Me.ChkM55 = New System.Windows.Forms.CheckBox()
        Me.lblM56 = New System.Windows.Forms.Label()
        Me.ChkT56 = New System.Windows.Forms.CheckBox()
        Me.TxtC56 = New NnsTextBox.NnsTextBox()
        Me.ChkM56 = New System.Windows.Forms.CheckBox()
        Me.lblM57 = New System.Windows.Forms.Label()
        Me.ChkT57 = New System.Windows.Forms.CheckBox()
        Me.TxtC57 = New NnsTextBox.NnsTextBox()
        Me.ChkM57 = New System.Windows.Forms.CheckBox()
        Me.lblM58 = New System.Windows.Forms.Label()
        Me.ChkT58 = New System.Windows.Forms.CheckBox()
        Me.TxtC58 = New NnsTextBox.NnsTextBox()
        Me.ChkM58 = New System.Windows.Forms.CheckBox()
        Me.lblM59 = New System.Windows.Forms.Label()
        Me.ChkT59 = New System.Windows.Forms.CheckBox()
        Me.TxtC59 = New NnsTextBox.NnsTextBox()
        Me.ChkM59 = New System.Windows.Forms.CheckBox()
        Me.lblM60 = New System.Windows.Forms.Label()
        Me.ChkT60 = New System.Windows.Forms.CheckBox()
        Me.TxtC60 = New NnsTextBox.NnsTextBox()
        Me.ChkM60 = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblM61 = New System.Windows.Forms.Label()
        Me.ChkT61 = New System.Windows.Forms.CheckBox()
        Me.TxtC61 = New NnsTextBox.NnsTextBox()
        Me.ChkM61 = New System.Windows.Forms.CheckBox()
        Me.lblM62 = New System.Windows.Forms.Label()
        Me.ChkT62 = New System.Windows.Forms.CheckBox()
        Me.TxtC62 = New NnsTextBox.NnsTextBox()
        Me.ChkM62 = New System.Windows.Forms.CheckBox()
        Me.lblM63 = New System.Windows.Forms.Label()
        Me.ChkT63 = New System.Windows.Forms.CheckBox()
        Me.TxtC63 = New NnsTextBox.NnsTextBox()
        Me.ChkM63 = New System.Windows.Forms.CheckBox()
        Me.lblM64 = New System.Windows.Forms.Label()
        Me.ChkT64 = New System.Windows.Forms.CheckBox()
        Me.TxtC64 = New NnsTextBox.NnsTextBox()
        Me.ChkM64 = New System.Windows.Forms.CheckBox()
        Me.lblM65 = New System.Windows.Forms.Label()
        Me.ChkT65 = New System.Windows.Forms.CheckBox()
        Me.TxtC65 = New NnsTextBox.NnsTextBox()
        Me.ChkM65 = New System.Windows.Forms.CheckBox()
        Me.lblM66 = New System.Windows.Forms.Label()
        Me.ChkT66 = New System.Windows.Forms.CheckBox()
        Me.TxtC66 = New NnsTextBox.NnsTextBox()
        Me.ChkM66 = New System.Windows.Forms.CheckBox()
        Me.lblM67 = New System.Windows.Forms.Label()
        Me.ChkT67 = New System.Windows.Forms.CheckBox()
        Me.TxtC67 = New NnsTextBox.NnsTextBox()
        Me.ChkM67 = New System.Windows.Forms.CheckBox()
        Me.lblM68 = New System.Windows.Forms.Label()
        Me.ChkT68 = New System.Windows.Forms.CheckBox()
        Me.TxtC68 = New NnsTextBox.NnsTextBox()
        Me.ChkM68 = New System.Windows.Forms.CheckBox()
        Me.lblM69 = New System.Windows.Forms.Label()
        Me.ChkT69 = New System.Windows.Forms.CheckBox()
        Me.TxtC69 = New NnsTextBox.NnsTextBox()
        Me.ChkM69 = New System.Windows.Forms.CheckBox()
        Me.lblM70 = New System.Windows.Forms.Label()
        Me.ChkT70 = New System.Windows.Forms.CheckBox()
        Me.TxtC70 = New NnsTextBox.NnsTextBox()
        Me.ChkM70 = New System.Windows.Forms.CheckBox()
        Me.lblM71 = New System.Windows.Forms.Label()
        Me.ChkT71 = New System.Windows.Forms.CheckBox()
        Me.TxtC71 = New NnsTextBox.NnsTextBox()
        Me.ChkM71 = New System.Windows.Forms.CheckBox()
        Me.lblM72 = New System.Windows.Forms.Label()
        Me.ChkT72 = New System.Windows.Forms.CheckBox()
        Me.TxtC72 = New NnsTextBox.NnsTextBox()
        Me.ChkM72 = New System.Windows.Forms.CheckBox()
        Me.lblM73 = New System.Windows.Forms.Label()
        Me.ChkT73 = New System.Windows.Forms.CheckBox()
        Me.TxtC73 = New NnsTextBox.NnsTextBox()
        Me.ChkM73 = New System.Windows.Forms.CheckBox()
        Me.lblM74 = New System.Windows.Forms.Label()
        Me.ChkT74 = New System.Windows.Forms.CheckBox()
        Me.TxtC74 = New NnsTextBox.NnsTextBox()
        Me.ChkM74 = New System.Windows.Forms.CheckBox()
        Me.lblM75 = New System.Windows.Forms.Label()
        Me.ChkT75 = New System.Windows.Forms.CheckBox()
        Me.TxtC75 = New NnsTextBox.NnsTextBox()
        Me.ChkM75 = New System.Windows.Forms.CheckBox()
        Me.lblM76 = New System.Windows.Forms.Label()
        Me.ChkT76 = New System.Windows.Forms.CheckBox()
        Me.TxtC76 = New NnsTextBox.NnsTextBox()
        Me.ChkM76 = New System.Windows.Forms.CheckBox()
        Me.lblM77 = New System.Windows.Forms.Label()
        Me.ChkT77 = New System.Windows.Forms.CheckBox()
        Me.TxtC77 = New NnsTextBox.NnsTextBox()
        Me.ChkM77 = New System.Windows.Forms.CheckBox()
        Me.lblM78 = New System.Windows.Forms.Label()
        Me.ChkT78 = New System.Windows.Forms.CheckBox()
        Me.TxtC78 = New NnsTextBox.NnsTextBox()
        Me.ChkM78 = New System.Windows.Forms.CheckBox()
        Me.lblM79 = New System.Windows.Forms.Label()
        Me.ChkT79 = New System.Windows.Forms.CheckBox()
        Me.TxtC79 = New NnsTextBox.NnsTextBox()
        Me.ChkM79 = New System.Windows.Forms.CheckBox()
        Me.lblM80 = New System.Windows.Forms.Label()
        Me.ChkT80 = New System.Windows.Forms.CheckBox()
        Me.TxtC80 = New NnsTextBox.NnsTextBox()
        Me.ChkM80 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabStop = False
        Me.lblH1.Location = New System.Drawing.Point(8, 104)
        Me.lblH1.Name = "lblH1"
        Me.lblH1.Size = New System.Drawing.Size(60, 20)
        Me.lblH1.Text = "名称"
        Me.txtName.Location = New System.Drawing.Point(70, 102)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 19)
        Me.txtName.TabIndex = 0
        Me.Label1.Location = New System.Drawing.Point(390, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "種別行"
        Me.ChkSyobetu.Location = New System.Drawing.Point(452, 102)
        Me.ChkSyobetu.Name = "ChkSyobetu"
        Me.ChkSyobetu.Size = New System.Drawing.Size(20, 20)
        Me.ChkSyobetu.TabIndex = 1
        Me.Label2.Location = New System.Drawing.Point(480, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "種別名"
        Me.txtSyubetu_Nm.Location = New System.Drawing.Point(542, 102)
        Me.txtSyubetu_Nm.Name = "txtSyubetu_Nm"
        Me.txtSyubetu_Nm.Size = New System.Drawing.Size(220, 19)
        Me.txtSyubetu_Nm.TabIndex = 2
        Me.Label3.Location = New System.Drawing.Point(780, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "ヘッダー行"
        Me.ChkHeder.Location = New System.Drawing.Point(862, 102)
        Me.ChkHeder.Name = "ChkHeder"
        Me.ChkHeder.Size = New System.Drawing.Size(20, 20)
        Me.ChkHeder.TabIndex = 3
        Me.Label23.Location = New System.Drawing.Point(136, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 16)
        Me.Label23.Text = "取込"
        Me.Label24.Location = New System.Drawing.Point(172, 130)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 16)
        Me.Label24.Text = "列"
        Me.Label25.Location = New System.Drawing.Point(214, 130)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 16)
        Me.Label25.Text = "チェック"
        Me.lblM01.Location = New System.Drawing.Point(8, 150)
        Me.lblM01.Name = "lblM01"
        Me.lblM01.Size = New System.Drawing.Size(128, 18)
        Me.lblM01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT01.Location = New System.Drawing.Point(144, 148)
        Me.ChkT01.Name = "ChkT01"
        Me.ChkT01.Size = New System.Drawing.Size(20, 20)
        Me.ChkT01.TabIndex = 4
        Me.ChkT01.Tag = "1"
        Me.TxtC01.Location = New System.Drawing.Point(172, 148)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(36, 19)
        Me.TxtC01.TabIndex = 5
        Me.ChkM01.Location = New System.Drawing.Point(222, 148)
        Me.ChkM01.Name = "ChkM01"
        Me.ChkM01.Size = New System.Drawing.Size(20, 20)
        Me.ChkM01.TabIndex = 6
        Me.ChkM01.Tag = "1"
        Me.lblM02.Location = New System.Drawing.Point(8, 172)
        Me.lblM02.Name = "lblM02"
        Me.lblM02.Size = New System.Drawing.Size(128, 18)
        Me.lblM02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT02.Location = New System.Drawing.Point(144, 170)
        Me.ChkT02.Name = "ChkT02"
        Me.ChkT02.Size = New System.Drawing.Size(20, 20)
        Me.ChkT02.TabIndex = 7
        Me.ChkT02.Tag = "2"
        Me.TxtC02.Location = New System.Drawing.Point(172, 170)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(36, 19)
        Me.TxtC02.TabIndex = 8
        Me.ChkM02.Location = New System.Drawing.Point(222, 170)
        Me.ChkM02.Name = "ChkM02"
        Me.ChkM02.Size = New System.Drawing.Size(20, 20)
        Me.ChkM02.TabIndex = 9
        Me.ChkM02.Tag = "2"
        Me.lblM03.Location = New System.Drawing.Point(8, 194)
        Me.lblM03.Name = "lblM03"
        Me.lblM03.Size = New System.Drawing.Size(128, 18)
        Me.lblM03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT03.Location = New System.Drawing.Point(144, 192)
        Me.ChkT03.Name = "ChkT03"
        Me.ChkT03.Size = New System.Drawing.Size(20, 20)
        Me.ChkT03.TabIndex = 10
        Me.ChkT03.Tag = "3"
        Me.TxtC03.Location = New System.Drawing.Point(172, 192)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(36, 19)
        Me.TxtC03.TabIndex = 11
        Me.ChkM03.Location = New System.Drawing.Point(222, 192)
        Me.ChkM03.Name = "ChkM03"
        Me.ChkM03.Size = New System.Drawing.Size(20, 20)
        Me.ChkM03.TabIndex = 12
        Me.ChkM03.Tag = "3"
        Me.lblM04.Location = New System.Drawing.Point(8, 216)
        Me.lblM04.Name = "lblM04"
        Me.lblM04.Size = New System.Drawing.Size(128, 18)
        Me.lblM04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT04.Location = New System.Drawing.Point(144, 214)
        Me.ChkT04.Name = "ChkT04"
        Me.ChkT04.Size = New System.Drawing.Size(20, 20)
        Me.ChkT04.TabIndex = 13
        Me.ChkT04.Tag = "4"
        Me.TxtC04.Location = New System.Drawing.Point(172, 214)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(36, 19)
        Me.TxtC04.TabIndex = 14
        Me.ChkM04.Location = New System.Drawing.Point(222, 214)
        Me.ChkM04.Name = "ChkM04"
        Me.ChkM04.Size = New System.Drawing.Size(20, 20)
        Me.ChkM04.TabIndex = 15
        Me.ChkM04.Tag = "4"
        Me.lblM05.Location = New System.Drawing.Point(8, 238)
        Me.lblM05.Name = "lblM05"
        Me.lblM05.Size = New System.Drawing.Size(128, 18)
        Me.lblM05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT05.Location = New System.Drawing.Point(144, 236)
        Me.ChkT05.Name = "ChkT05"
        Me.ChkT05.Size = New System.Drawing.Size(20, 20)
        Me.ChkT05.TabIndex = 16
        Me.ChkT05.Tag = "5"
        Me.TxtC05.Location = New System.Drawing.Point(172, 236)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(36, 19)
        Me.TxtC05.TabIndex = 17
        Me.ChkM05.Location = New System.Drawing.Point(222, 236)
        Me.ChkM05.Name = "ChkM05"
        Me.ChkM05.Size = New System.Drawing.Size(20, 20)
        Me.ChkM05.TabIndex = 18
        Me.ChkM05.Tag = "5"
        Me.lblM06.Location = New System.Drawing.Point(8, 260)
        Me.lblM06.Name = "lblM06"
        Me.lblM06.Size = New System.Drawing.Size(128, 18)
        Me.lblM06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT06.Location = New System.Drawing.Point(144, 258)
        Me.ChkT06.Name = "ChkT06"
        Me.ChkT06.Size = New System.Drawing.Size(20, 20)
        Me.ChkT06.TabIndex = 19
        Me.ChkT06.Tag = "6"
        Me.TxtC06.Location = New System.Drawing.Point(172, 258)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(36, 19)
        Me.TxtC06.TabIndex = 20
        Me.ChkM06.Location = New System.Drawing.Point(222, 258)
        Me.ChkM06.Name = "ChkM06"
        Me.ChkM06.Size = New System.Drawing.Size(20, 20)
        Me.ChkM06.TabIndex = 21
        Me.ChkM06.Tag = "6"
        Me.lblM07.Location = New System.Drawing.Point(8, 282)
        Me.lblM07.Name = "lblM07"
        Me.lblM07.Size = New System.Drawing.Size(128, 18)
        Me.lblM07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT07.Location = New System.Drawing.Point(144, 280)
        Me.ChkT07.Name = "ChkT07"
        Me.ChkT07.Size = New System.Drawing.Size(20, 20)
        Me.ChkT07.TabIndex = 22
        Me.ChkT07.Tag = "7"
        Me.TxtC07.Location = New System.Drawing.Point(172, 280)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(36, 19)
        Me.TxtC07.TabIndex = 23
        Me.ChkM07.Location = New System.Drawing.Point(222, 280)
        Me.ChkM07.Name = "ChkM07"
        Me.ChkM07.Size = New System.Drawing.Size(20, 20)
        Me.ChkM07.TabIndex = 24
        Me.ChkM07.Tag = "7"
        Me.lblM08.Location = New System.Drawing.Point(8, 304)
        Me.lblM08.Name = "lblM08"
        Me.lblM08.Size = New System.Drawing.Size(128, 18)
        Me.lblM08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT08.Location = New System.Drawing.Point(144, 302)
        Me.ChkT08.Name = "ChkT08"
        Me.ChkT08.Size = New System.Drawing.Size(20, 20)
        Me.ChkT08.TabIndex = 25
        Me.ChkT08.Tag = "8"
        Me.TxtC08.Location = New System.Drawing.Point(172, 302)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(36, 19)
        Me.TxtC08.TabIndex = 26
        Me.ChkM08.Location = New System.Drawing.Point(222, 302)
        Me.ChkM08.Name = "ChkM08"
        Me.ChkM08.Size = New System.Drawing.Size(20, 20)
        Me.ChkM08.TabIndex = 27
        Me.ChkM08.Tag = "8"
        Me.lblM09.Location = New System.Drawing.Point(8, 326)
        Me.lblM09.Name = "lblM09"
        Me.lblM09.Size = New System.Drawing.Size(128, 18)
        Me.lblM09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT09.Location = New System.Drawing.Point(144, 324)
        Me.ChkT09.Name = "ChkT09"
        Me.ChkT09.Size = New System.Drawing.Size(20, 20)
        Me.ChkT09.TabIndex = 28
        Me.ChkT09.Tag = "9"
        Me.TxtC09.Location = New System.Drawing.Point(172, 324)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(36, 19)
        Me.TxtC09.TabIndex = 29
        Me.ChkM09.Location = New System.Drawing.Point(222, 324)
        Me.ChkM09.Name = "ChkM09"
        Me.ChkM09.Size = New System.Drawing.Size(20, 20)
        Me.ChkM09.TabIndex = 30
        Me.ChkM09.Tag = "9"
        Me.lblM10.Location = New System.Drawing.Point(8, 348)
        Me.lblM10.Name = "lblM10"
        Me.lblM10.Size = New System.Drawing.Size(128, 18)
        Me.lblM10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT10.Location = New System.Drawing.Point(144, 346)
        Me.ChkT10.Name = "ChkT10"
        Me.ChkT10.Size = New System.Drawing.Size(20, 20)
        Me.ChkT10.TabIndex = 31
        Me.ChkT10.Tag = "10"
        Me.TxtC10.Location = New System.Drawing.Point(172, 346)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(36, 19)
        Me.TxtC10.TabIndex = 32
        Me.ChkM10.Location = New System.Drawing.Point(222, 346)
        Me.ChkM10.Name = "ChkM10"
        Me.ChkM10.Size = New System.Drawing.Size(20, 20)
        Me.ChkM10.TabIndex = 33
        Me.ChkM10.Tag = "10"
        Me.lblM11.Location = New System.Drawing.Point(8, 370)
        Me.lblM11.Name = "lblM11"
        Me.lblM11.Size = New System.Drawing.Size(128, 18)
        Me.lblM11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT11.Location = New System.Drawing.Point(144, 368)
        Me.ChkT11.Name = "ChkT11"
        Me.ChkT11.Size = New System.Drawing.Size(20, 20)
        Me.ChkT11.TabIndex = 34
        Me.ChkT11.Tag = "11"
        Me.TxtC11.Location = New System.Drawing.Point(172, 368)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(36, 19)
        Me.TxtC11.TabIndex = 35
        Me.ChkM11.Location = New System.Drawing.Point(222, 368)
        Me.ChkM11.Name = "ChkM11"
        Me.ChkM11.Size = New System.Drawing.Size(20, 20)
        Me.ChkM11.TabIndex = 36
        Me.ChkM11.Tag = "11"
        Me.lblM12.Location = New System.Drawing.Point(8, 392)
        Me.lblM12.Name = "lblM12"
        Me.lblM12.Size = New System.Drawing.Size(128, 18)
        Me.lblM12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT12.Location = New System.Drawing.Point(144, 390)
        Me.ChkT12.Name = "ChkT12"
        Me.ChkT12.Size = New System.Drawing.Size(20, 20)
        Me.ChkT12.TabIndex = 37
        Me.ChkT12.Tag = "12"
        Me.TxtC12.Location = New System.Drawing.Point(172, 390)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(36, 19)
        Me.TxtC12.TabIndex = 38
        Me.ChkM12.Location = New System.Drawing.Point(222, 390)
        Me.ChkM12.Name = "ChkM12"
        Me.ChkM12.Size = New System.Drawing.Size(20, 20)
        Me.ChkM12.TabIndex = 39
        Me.ChkM12.Tag = "12"
        Me.lblM13.Location = New System.Drawing.Point(8, 414)
        Me.lblM13.Name = "lblM13"
        Me.lblM13.Size = New System.Drawing.Size(128, 18)
        Me.lblM13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT13.Location = New System.Drawing.Point(144, 412)
        Me.ChkT13.Name = "ChkT13"
        Me.ChkT13.Size = New System.Drawing.Size(20, 20)
        Me.ChkT13.TabIndex = 40
        Me.ChkT13.Tag = "13"
        Me.TxtC13.Location = New System.Drawing.Point(172, 412)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(36, 19)
        Me.TxtC13.TabIndex = 41
        Me.ChkM13.Location = New System.Drawing.Point(222, 412)
        Me.ChkM13.Name = "ChkM13"
        Me.ChkM13.Size = New System.Drawing.Size(20, 20)
        Me.ChkM13.TabIndex = 42
        Me.ChkM13.Tag = "13"
        Me.lblM14.Location = New System.Drawing.Point(8, 436)
        Me.lblM14.Name = "lblM14"
        Me.lblM14.Size = New System.Drawing.Size(128, 18)
        Me.lblM14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT14.Location = New System.Drawing.Point(144, 434)
        Me.ChkT14.Name = "ChkT14"
        Me.ChkT14.Size = New System.Drawing.Size(20, 20)
        Me.ChkT14.TabIndex = 43
        Me.ChkT14.Tag = "14"
        Me.TxtC14.Location = New System.Drawing.Point(172, 434)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(36, 19)
        Me.TxtC14.TabIndex = 44
        Me.ChkM14.Location = New System.Drawing.Point(222, 434)
        Me.ChkM14.Name = "ChkM14"
        Me.ChkM14.Size = New System.Drawing.Size(20, 20)
        Me.ChkM14.TabIndex = 45
        Me.ChkM14.Tag = "14"
        Me.lblM15.Location = New System.Drawing.Point(8, 458)
        Me.lblM15.Name = "lblM15"
        Me.lblM15.Size = New System.Drawing.Size(128, 18)
        Me.lblM15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT15.Location = New System.Drawing.Point(144, 456)
        Me.ChkT15.Name = "ChkT15"
        Me.ChkT15.Size = New System.Drawing.Size(20, 20)
        Me.ChkT15.TabIndex = 46
        Me.ChkT15.Tag = "15"
        Me.TxtC15.Location = New System.Drawing.Point(172, 456)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(36, 19)
        Me.TxtC15.TabIndex = 47
        Me.ChkM15.Location = New System.Drawing.Point(222, 456)
        Me.ChkM15.Name = "ChkM15"
        Me.ChkM15.Size = New System.Drawing.Size(20, 20)
        Me.ChkM15.TabIndex = 48
        Me.ChkM15.Tag = "15"
        Me.lblM16.Location = New System.Drawing.Point(8, 480)
        Me.lblM16.Name = "lblM16"
        Me.lblM16.Size = New System.Drawing.Size(128, 18)
        Me.lblM16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT16.Location = New System.Drawing.Point(144, 478)
        Me.ChkT16.Name = "ChkT16"
        Me.ChkT16.Size = New System.Drawing.Size(20, 20)
        Me.ChkT16.TabIndex = 49
        Me.ChkT16.Tag = "16"
        Me.TxtC16.Location = New System.Drawing.Point(172, 478)
        Me.TxtC16.Name = "TxtC16"
        Me.TxtC16.Size = New System.Drawing.Size(36, 19)
        Me.TxtC16.TabIndex = 50
        Me.ChkM16.Location = New System.Drawing.Point(222, 478)
        Me.ChkM16.Name = "ChkM16"
        Me.ChkM16.Size = New System.Drawing.Size(20, 20)
        Me.ChkM16.TabIndex = 51
        Me.ChkM16.Tag = "16"
        Me.lblM17.Location = New System.Drawing.Point(8, 502)
        Me.lblM17.Name = "lblM17"
        Me.lblM17.Size = New System.Drawing.Size(128, 18)
        Me.lblM17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT17.Location = New System.Drawing.Point(144, 500)
        Me.ChkT17.Name = "ChkT17"
        Me.ChkT17.Size = New System.Drawing.Size(20, 20)
        Me.ChkT17.TabIndex = 52
        Me.ChkT17.Tag = "17"
        Me.TxtC17.Location = New System.Drawing.Point(172, 500)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(36, 19)
        Me.TxtC17.TabIndex = 53
        Me.ChkM17.Location = New System.Drawing.Point(222, 500)
        Me.ChkM17.Name = "ChkM17"
        Me.ChkM17.Size = New System.Drawing.Size(20, 20)
        Me.ChkM17.TabIndex = 54
        Me.ChkM17.Tag = "17"
        Me.lblM18.Location = New System.Drawing.Point(8, 524)
        Me.lblM18.Name = "lblM18"
        Me.lblM18.Size = New System.Drawing.Size(128, 18)
        Me.lblM18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT18.Location = New System.Drawing.Point(144, 522)
        Me.ChkT18.Name = "ChkT18"
        Me.ChkT18.Size = New System.Drawing.Size(20, 20)
        Me.ChkT18.TabIndex = 55
        Me.ChkT18.Tag = "18"
        Me.TxtC18.Location = New System.Drawing.Point(172, 522)
        Me.TxtC18.Name = "TxtC18"
        Me.TxtC18.Size = New System.Drawing.Size(36, 19)
        Me.TxtC18.TabIndex = 56
        Me.ChkM18.Location = New System.Drawing.Point(222, 522)
        Me.ChkM18.Name = "ChkM18"
        Me.ChkM18.Size = New System.Drawing.Size(20, 20)
        Me.ChkM18.TabIndex = 57
        Me.ChkM18.Tag = "18"
        Me.lblM19.Location = New System.Drawing.Point(8, 546)
        Me.lblM19.Name = "lblM19"
        Me.lblM19.Size = New System.Drawing.Size(128, 18)
        Me.lblM19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT19.Location = New System.Drawing.Point(144, 544)
        Me.ChkT19.Name = "ChkT19"
        Me.ChkT19.Size = New System.Drawing.Size(20, 20)
        Me.ChkT19.TabIndex = 58
        Me.ChkT19.Tag = "19"
        Me.TxtC19.Location = New System.Drawing.Point(172, 544)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(36, 19)
        Me.TxtC19.TabIndex = 59
        Me.ChkM19.Location = New System.Drawing.Point(222, 544)
        Me.ChkM19.Name = "ChkM19"
        Me.ChkM19.Size = New System.Drawing.Size(20, 20)
        Me.ChkM19.TabIndex = 60
        Me.ChkM19.Tag = "19"
        Me.lblM20.Location = New System.Drawing.Point(8, 568)
        Me.lblM20.Name = "lblM20"
        Me.lblM20.Size = New System.Drawing.Size(128, 18)
        Me.lblM20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT20.Location = New System.Drawing.Point(144, 566)
        Me.ChkT20.Name = "ChkT20"
        Me.ChkT20.Size = New System.Drawing.Size(20, 20)
        Me.ChkT20.TabIndex = 61
        Me.ChkT20.Tag = "20"
        Me.TxtC20.Location = New System.Drawing.Point(172, 566)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(36, 19)
        Me.TxtC20.TabIndex = 62
        Me.ChkM20.Location = New System.Drawing.Point(222, 566)
        Me.ChkM20.Name = "ChkM20"
        Me.ChkM20.Size = New System.Drawing.Size(20, 20)
        Me.ChkM20.TabIndex = 63
        Me.ChkM20.Tag = "20"
        Me.Label26.Location = New System.Drawing.Point(386, 130)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 16)
        Me.Label26.Text = "取込"
        Me.Label27.Location = New System.Drawing.Point(422, 130)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 16)
        Me.Label27.Text = "列"
        Me.Label28.Location = New System.Drawing.Point(464, 130)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 16)
        Me.Label28.Text = "チェック"
        Me.lblM21.Location = New System.Drawing.Point(258, 150)
        Me.lblM21.Name = "lblM21"
        Me.lblM21.Size = New System.Drawing.Size(128, 18)
        Me.lblM21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT21.Location = New System.Drawing.Point(394, 148)
        Me.ChkT21.Name = "ChkT21"
        Me.ChkT21.Size = New System.Drawing.Size(20, 20)
        Me.ChkT21.TabIndex = 64
        Me.ChkT21.Tag = "21"
        Me.TxtC21.Location = New System.Drawing.Point(422, 148)
        Me.TxtC21.Name = "TxtC21"
        Me.TxtC21.Size = New System.Drawing.Size(36, 19)
        Me.TxtC21.TabIndex = 65
        Me.ChkM21.Location = New System.Drawing.Point(472, 148)
        Me.ChkM21.Name = "ChkM21"
        Me.ChkM21.Size = New System.Drawing.Size(20, 20)
        Me.ChkM21.TabIndex = 66
        Me.ChkM21.Tag = "21"
        Me.lblM22.Location = New System.Drawing.Point(258, 172)
        Me.lblM22.Name = "lblM22"
        Me.lblM22.Size = New System.Drawing.Size(128, 18)
        Me.lblM22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT22.Location = New System.Drawing.Point(394, 170)
        Me.ChkT22.Name = "ChkT22"
        Me.ChkT22.Size = New System.Drawing.Size(20, 20)
        Me.ChkT22.TabIndex = 67
        Me.ChkT22.Tag = "22"
        Me.TxtC22.Location = New System.Drawing.Point(422, 170)
        Me.TxtC22.Name = "TxtC22"
        Me.TxtC22.Size = New System.Drawing.Size(36, 19)
        Me.TxtC22.TabIndex = 68
        Me.ChkM22.Location = New System.Drawing.Point(472, 170)
        Me.ChkM22.Name = "ChkM22"
        Me.ChkM22.Size = New System.Drawing.Size(20, 20)
        Me.ChkM22.TabIndex = 69
        Me.ChkM22.Tag = "22"
        Me.lblM23.Location = New System.Drawing.Point(258, 194)
        Me.lblM23.Name = "lblM23"
        Me.lblM23.Size = New System.Drawing.Size(128, 18)
        Me.lblM23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT23.Location = New System.Drawing.Point(394, 192)
        Me.ChkT23.Name = "ChkT23"
        Me.ChkT23.Size = New System.Drawing.Size(20, 20)
        Me.ChkT23.TabIndex = 70
        Me.ChkT23.Tag = "23"
        Me.TxtC23.Location = New System.Drawing.Point(422, 192)
        Me.TxtC23.Name = "TxtC23"
        Me.TxtC23.Size = New System.Drawing.Size(36, 19)
        Me.TxtC23.TabIndex = 71
        Me.ChkM23.Location = New System.Drawing.Point(472, 192)
        Me.ChkM23.Name = "ChkM23"
        Me.ChkM23.Size = New System.Drawing.Size(20, 20)
        Me.ChkM23.TabIndex = 72
        Me.ChkM23.Tag = "23"
        Me.lblM24.Location = New System.Drawing.Point(258, 216)
        Me.lblM24.Name = "lblM24"
        Me.lblM24.Size = New System.Drawing.Size(128, 18)
        Me.lblM24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT24.Location = New System.Drawing.Point(394, 214)
        Me.ChkT24.Name = "ChkT24"
        Me.ChkT24.Size = New System.Drawing.Size(20, 20)
        Me.ChkT24.TabIndex = 73
        Me.ChkT24.Tag = "24"
        Me.TxtC24.Location = New System.Drawing.Point(422, 214)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(36, 19)
        Me.TxtC24.TabIndex = 74
        Me.ChkM24.Location = New System.Drawing.Point(472, 214)
        Me.ChkM24.Name = "ChkM24"
        Me.ChkM24.Size = New System.Drawing.Size(20, 20)
        Me.ChkM24.TabIndex = 75
        Me.ChkM24.Tag = "24"
        Me.lblM25.Location = New System.Drawing.Point(258, 238)
        Me.lblM25.Name = "lblM25"
        Me.lblM25.Size = New System.Drawing.Size(128, 18)
        Me.lblM25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT25.Location = New System.Drawing.Point(394, 236)
        Me.ChkT25.Name = "ChkT25"
        Me.ChkT25.Size = New System.Drawing.Size(20, 20)
        Me.ChkT25.TabIndex = 76
        Me.ChkT25.Tag = "25"
        Me.TxtC25.Location = New System.Drawing.Point(422, 236)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(36, 19)
        Me.TxtC25.TabIndex = 77
        Me.ChkM25.Location = New System.Drawing.Point(472, 236)
        Me.ChkM25.Name = "ChkM25"
        Me.ChkM25.Size = New System.Drawing.Size(20, 20)
        Me.ChkM25.TabIndex = 78
        Me.ChkM25.Tag = "25"
        Me.lblM26.Location = New System.Drawing.Point(258, 260)
        Me.lblM26.Name = "lblM26"
        Me.lblM26.Size = New System.Drawing.Size(128, 18)
        Me.lblM26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT26.Location = New System.Drawing.Point(394, 258)
        Me.ChkT26.Name = "ChkT26"
        Me.ChkT26.Size = New System.Drawing.Size(20, 20)
        Me.ChkT26.TabIndex = 79
        Me.ChkT26.Tag = "26"
        Me.TxtC26.Location = New System.Drawing.Point(422, 258)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(36, 19)
        Me.TxtC26.TabIndex = 80
        Me.ChkM26.Location = New System.Drawing.Point(472, 258)
        Me.ChkM26.Name = "ChkM26"
        Me.ChkM26.Size = New System.Drawing.Size(20, 20)
        Me.ChkM26.TabIndex = 81
        Me.ChkM26.Tag = "26"
        Me.lblM27.Location = New System.Drawing.Point(258, 282)
        Me.lblM27.Name = "lblM27"
        Me.lblM27.Size = New System.Drawing.Size(128, 18)
        Me.lblM27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT27.Location = New System.Drawing.Point(394, 280)
        Me.ChkT27.Name = "ChkT27"
        Me.ChkT27.Size = New System.Drawing.Size(20, 20)
        Me.ChkT27.TabIndex = 82
        Me.ChkT27.Tag = "27"
        Me.TxtC27.Location = New System.Drawing.Point(422, 280)
        Me.TxtC27.Name = "TxtC27"
        Me.TxtC27.Size = New System.Drawing.Size(36, 19)
        Me.TxtC27.TabIndex = 83
        Me.ChkM27.Location = New System.Drawing.Point(472, 280)
        Me.ChkM27.Name = "ChkM27"
        Me.ChkM27.Size = New System.Drawing.Size(20, 20)
        Me.ChkM27.TabIndex = 84
        Me.ChkM27.Tag = "27"
        Me.lblM28.Location = New System.Drawing.Point(258, 304)
        Me.lblM28.Name = "lblM28"
        Me.lblM28.Size = New System.Drawing.Size(128, 18)
        Me.lblM28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT28.Location = New System.Drawing.Point(394, 302)
        Me.ChkT28.Name = "ChkT28"
        Me.ChkT28.Size = New System.Drawing.Size(20, 20)
        Me.ChkT28.TabIndex = 85
        Me.ChkT28.Tag = "28"
        Me.TxtC28.Location = New System.Drawing.Point(422, 302)
        Me.TxtC28.Name = "TxtC28"
        Me.TxtC28.Size = New System.Drawing.Size(36, 19)
        Me.TxtC28.TabIndex = 86
        Me.ChkM28.Location = New System.Drawing.Point(472, 302)
        Me.ChkM28.Name = "ChkM28"
        Me.ChkM28.Size = New System.Drawing.Size(20, 20)
        Me.ChkM28.TabIndex = 87
        Me.ChkM28.Tag = "28"
        Me.lblM29.Location = New System.Drawing.Point(258, 326)
        Me.lblM29.Name = "lblM29"
        Me.lblM29.Size = New System.Drawing.Size(128, 18)
        Me.lblM29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT29.Location = New System.Drawing.Point(394, 324)
        Me.ChkT29.Name = "ChkT29"
        Me.ChkT29.Size = New System.Drawing.Size(20, 20)
        Me.ChkT29.TabIndex = 88
        Me.ChkT29.Tag = "29"
        Me.TxtC29.Location = New System.Drawing.Point(422, 324)
        Me.TxtC29.Name = "TxtC29"
        Me.TxtC29.Size = New System.Drawing.Size(36, 19)
        Me.TxtC29.TabIndex = 89
        Me.ChkM29.Location = New System.Drawing.Point(472, 324)
        Me.ChkM29.Name = "ChkM29"
        Me.ChkM29.Size = New System.Drawing.Size(20, 20)
        Me.ChkM29.TabIndex = 90
        Me.ChkM29.Tag = "29"
        Me.lblM30.Location = New System.Drawing.Point(258, 348)
        Me.lblM30.Name = "lblM30"
        Me.lblM30.Size = New System.Drawing.Size(128, 18)
        Me.lblM30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT30.Location = New System.Drawing.Point(394, 346)
        Me.ChkT30.Name = "ChkT30"
        Me.ChkT30.Size = New System.Drawing.Size(20, 20)
        Me.ChkT30.TabIndex = 91
        Me.ChkT30.Tag = "30"
        Me.TxtC30.Location = New System.Drawing.Point(422, 346)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(36, 19)
        Me.TxtC30.TabIndex = 92
        Me.ChkM30.Location = New System.Drawing.Point(472, 346)
        Me.ChkM30.Name = "ChkM30"
        Me.ChkM30.Size = New System.Drawing.Size(20, 20)
        Me.ChkM30.TabIndex = 93
        Me.ChkM30.Tag = "30"
        Me.lblM31.Location = New System.Drawing.Point(258, 370)
        Me.lblM31.Name = "lblM31"
        Me.lblM31.Size = New System.Drawing.Size(128, 18)
        Me.lblM31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT31.Location = New System.Drawing.Point(394, 368)
        Me.ChkT31.Name = "ChkT31"
        Me.ChkT31.Size = New System.Drawing.Size(20, 20)
        Me.ChkT31.TabIndex = 94
        Me.ChkT31.Tag = "31"
        Me.TxtC31.Location = New System.Drawing.Point(422, 368)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(36, 19)
        Me.TxtC31.TabIndex = 95
        Me.ChkM31.Location = New System.Drawing.Point(472, 368)
        Me.ChkM31.Name = "ChkM31"
        Me.ChkM31.Size = New System.Drawing.Size(20, 20)
        Me.ChkM31.TabIndex = 96
        Me.ChkM31.Tag = "31"
        Me.lblM32.Location = New System.Drawing.Point(258, 392)
        Me.lblM32.Name = "lblM32"
        Me.lblM32.Size = New System.Drawing.Size(128, 18)
        Me.lblM32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT32.Location = New System.Drawing.Point(394, 390)
        Me.ChkT32.Name = "ChkT32"
        Me.ChkT32.Size = New System.Drawing.Size(20, 20)
        Me.ChkT32.TabIndex = 97
        Me.ChkT32.Tag = "32"
        Me.TxtC32.Location = New System.Drawing.Point(422, 390)
        Me.TxtC32.Name = "TxtC32"
        Me.TxtC32.Size = New System.Drawing.Size(36, 19)
        Me.TxtC32.TabIndex = 98
        Me.ChkM32.Location = New System.Drawing.Point(472, 390)
        Me.ChkM32.Name = "ChkM32"
        Me.ChkM32.Size = New System.Drawing.Size(20, 20)
        Me.ChkM32.TabIndex = 99
        Me.ChkM32.Tag = "32"
        Me.lblM33.Location = New System.Drawing.Point(258, 414)
        Me.lblM33.Name = "lblM33"
        Me.lblM33.Size = New System.Drawing.Size(128, 18)
        Me.lblM33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT33.Location = New System.Drawing.Point(394, 412)
        Me.ChkT33.Name = "ChkT33"
        Me.ChkT33.Size = New System.Drawing.Size(20, 20)
        Me.ChkT33.TabIndex = 100
        Me.ChkT33.Tag = "33"
        Me.TxtC33.Location = New System.Drawing.Point(422, 412)
        Me.TxtC33.Name = "TxtC33"
        Me.TxtC33.Size = New System.Drawing.Size(36, 19)
        Me.TxtC33.TabIndex = 101
        Me.ChkM33.Location = New System.Drawing.Point(472, 412)
        Me.ChkM33.Name = "ChkM33"
        Me.ChkM33.Size = New System.Drawing.Size(20, 20)
        Me.ChkM33.TabIndex = 102
        Me.ChkM33.Tag = "33"
        Me.lblM34.Location = New System.Drawing.Point(258, 436)
        Me.lblM34.Name = "lblM34"
        Me.lblM34.Size = New System.Drawing.Size(128, 18)
        Me.lblM34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT34.Location = New System.Drawing.Point(394, 434)
        Me.ChkT34.Name = "ChkT34"
        Me.ChkT34.Size = New System.Drawing.Size(20, 20)
        Me.ChkT34.TabIndex = 103
        Me.ChkT34.Tag = "34"
        Me.TxtC34.Location = New System.Drawing.Point(422, 434)
        Me.TxtC34.Name = "TxtC34"
        Me.TxtC34.Size = New System.Drawing.Size(36, 19)
        Me.TxtC34.TabIndex = 104
        Me.ChkM34.Location = New System.Drawing.Point(472, 434)
        Me.ChkM34.Name = "ChkM34"
        Me.ChkM34.Size = New System.Drawing.Size(20, 20)
        Me.ChkM34.TabIndex = 105
        Me.ChkM34.Tag = "34"
        Me.lblM35.Location = New System.Drawing.Point(258, 458)
        Me.lblM35.Name = "lblM35"
        Me.lblM35.Size = New System.Drawing.Size(128, 18)
        Me.lblM35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT35.Location = New System.Drawing.Point(394, 456)
        Me.ChkT35.Name = "ChkT35"
        Me.ChkT35.Size = New System.Drawing.Size(20, 20)
        Me.ChkT35.TabIndex = 106
        Me.ChkT35.Tag = "35"
        Me.TxtC35.Location = New System.Drawing.Point(422, 456)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(36, 19)
        Me.TxtC35.TabIndex = 107
        Me.ChkM35.Location = New System.Drawing.Point(472, 456)
        Me.ChkM35.Name = "ChkM35"
        Me.ChkM35.Size = New System.Drawing.Size(20, 20)
        Me.ChkM35.TabIndex = 108
        Me.ChkM35.Tag = "35"
        Me.lblM36.Location = New System.Drawing.Point(258, 480)
        Me.lblM36.Name = "lblM36"
        Me.lblM36.Size = New System.Drawing.Size(128, 18)
        Me.lblM36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT36.Location = New System.Drawing.Point(394, 478)
        Me.ChkT36.Name = "ChkT36"
        Me.ChkT36.Size = New System.Drawing.Size(20, 20)
        Me.ChkT36.TabIndex = 109
        Me.ChkT36.Tag = "36"
        Me.TxtC36.Location = New System.Drawing.Point(422, 478)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(36, 19)
        Me.TxtC36.TabIndex = 110
        Me.ChkM36.Location = New System.Drawing.Point(472, 478)
        Me.ChkM36.Name = "ChkM36"
        Me.ChkM36.Size = New System.Drawing.Size(20, 20)
        Me.ChkM36.TabIndex = 111
        Me.ChkM36.Tag = "36"
        Me.lblM37.Location = New System.Drawing.Point(258, 502)
        Me.lblM37.Name = "lblM37"
        Me.lblM37.Size = New System.Drawing.Size(128, 18)
        Me.lblM37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT37.Location = New System.Drawing.Point(394, 500)
        Me.ChkT37.Name = "ChkT37"
        Me.ChkT37.Size = New System.Drawing.Size(20, 20)
        Me.ChkT37.TabIndex = 112
        Me.ChkT37.Tag = "37"
        Me.TxtC37.Location = New System.Drawing.Point(422, 500)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(36, 19)
        Me.TxtC37.TabIndex = 113
        Me.ChkM37.Location = New System.Drawing.Point(472, 500)
        Me.ChkM37.Name = "ChkM37"
        Me.ChkM37.Size = New System.Drawing.Size(20, 20)
        Me.ChkM37.TabIndex = 114
        Me.ChkM37.Tag = "37"
        Me.lblM38.Location = New System.Drawing.Point(258, 524)
        Me.lblM38.Name = "lblM38"
        Me.lblM38.Size = New System.Drawing.Size(128, 18)
        Me.lblM38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT38.Location = New System.Drawing.Point(394, 522)
        Me.ChkT38.Name = "ChkT38"
        Me.ChkT38.Size = New System.Drawing.Size(20, 20)
        Me.ChkT38.TabIndex = 115
        Me.ChkT38.Tag = "38"
        Me.TxtC38.Location = New System.Drawing.Point(422, 522)
        Me.TxtC38.Name = "TxtC38"
        Me.TxtC38.Size = New System.Drawing.Size(36, 19)
        Me.TxtC38.TabIndex = 116
        Me.ChkM38.Location = New System.Drawing.Point(472, 522)
        Me.ChkM38.Name = "ChkM38"
        Me.ChkM38.Size = New System.Drawing.Size(20, 20)
        Me.ChkM38.TabIndex = 117
        Me.ChkM38.Tag = "38"
        Me.lblM39.Location = New System.Drawing.Point(258, 546)
        Me.lblM39.Name = "lblM39"
        Me.lblM39.Size = New System.Drawing.Size(128, 18)
        Me.lblM39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT39.Location = New System.Drawing.Point(394, 544)
        Me.ChkT39.Name = "ChkT39"
        Me.ChkT39.Size = New System.Drawing.Size(20, 20)
        Me.ChkT39.TabIndex = 118
        Me.ChkT39.Tag = "39"
        Me.TxtC39.Location = New System.Drawing.Point(422, 544)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(36, 19)
        Me.TxtC39.TabIndex = 119
        Me.ChkM39.Location = New System.Drawing.Point(472, 544)
        Me.ChkM39.Name = "ChkM39"
        Me.ChkM39.Size = New System.Drawing.Size(20, 20)
        Me.ChkM39.TabIndex = 120
        Me.ChkM39.Tag = "39"
        Me.lblM40.Location = New System.Drawing.Point(258, 568)
        Me.lblM40.Name = "lblM40"
        Me.lblM40.Size = New System.Drawing.Size(128, 18)
        Me.lblM40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT40.Location = New System.Drawing.Point(394, 566)
        Me.ChkT40.Name = "ChkT40"
        Me.ChkT40.Size = New System.Drawing.Size(20, 20)
        Me.ChkT40.TabIndex = 121
        Me.ChkT40.Tag = "40"
        Me.TxtC40.Location = New System.Drawing.Point(422, 566)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(36, 19)
        Me.TxtC40.TabIndex = 122
        Me.ChkM40.Location = New System.Drawing.Point(472, 566)
        Me.ChkM40.Name = "ChkM40"
        Me.ChkM40.Size = New System.Drawing.Size(20, 20)
        Me.ChkM40.TabIndex = 123
        Me.ChkM40.Tag = "40"
        Me.Label30.Location = New System.Drawing.Point(636, 130)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 16)
        Me.Label30.Text = "取込"
        Me.Label31.Location = New System.Drawing.Point(672, 130)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 16)
        Me.Label31.Text = "列"
        Me.Label32.Location = New System.Drawing.Point(714, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 16)
        Me.Label32.Text = "チェック"
        Me.lblM41.Location = New System.Drawing.Point(508, 150)
        Me.lblM41.Name = "lblM41"
        Me.lblM41.Size = New System.Drawing.Size(128, 18)
        Me.lblM41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT41.Location = New System.Drawing.Point(644, 148)
        Me.ChkT41.Name = "ChkT41"
        Me.ChkT41.Size = New System.Drawing.Size(20, 20)
        Me.ChkT41.TabIndex = 124
        Me.ChkT41.Tag = "41"
        Me.TxtC41.Location = New System.Drawing.Point(672, 148)
        Me.TxtC41.Name = "TxtC41"
        Me.TxtC41.Size = New System.Drawing.Size(36, 19)
        Me.TxtC41.TabIndex = 125
        Me.ChkM41.Location = New System.Drawing.Point(722, 148)
        Me.ChkM41.Name = "ChkM41"
        Me.ChkM41.Size = New System.Drawing.Size(20, 20)
        Me.ChkM41.TabIndex = 126
        Me.ChkM41.Tag = "41"
        Me.lblM42.Location = New System.Drawing.Point(508, 172)
        Me.lblM42.Name = "lblM42"
        Me.lblM42.Size = New System.Drawing.Size(128, 18)
        Me.lblM42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT42.Location = New System.Drawing.Point(644, 170)
        Me.ChkT42.Name = "ChkT42"
        Me.ChkT42.Size = New System.Drawing.Size(20, 20)
        Me.ChkT42.TabIndex = 127
        Me.ChkT42.Tag = "42"
        Me.TxtC42.Location = New System.Drawing.Point(672, 170)
        Me.TxtC42.Name = "TxtC42"
        Me.TxtC42.Size = New System.Drawing.Size(36, 19)
        Me.TxtC42.TabIndex = 128
        Me.ChkM42.Location = New System.Drawing.Point(722, 170)
        Me.ChkM42.Name = "ChkM42"
        Me.ChkM42.Size = New System.Drawing.Size(20, 20)
        Me.ChkM42.TabIndex = 129
        Me.ChkM42.Tag = "42"
        Me.lblM43.Location = New System.Drawing.Point(508, 194)
        Me.lblM43.Name = "lblM43"
        Me.lblM43.Size = New System.Drawing.Size(128, 18)
        Me.lblM43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT43.Location = New System.Drawing.Point(644, 192)
        Me.ChkT43.Name = "ChkT43"
        Me.ChkT43.Size = New System.Drawing.Size(20, 20)
        Me.ChkT43.TabIndex = 130
        Me.ChkT43.Tag = "43"
        Me.TxtC43.Location = New System.Drawing.Point(672, 192)
        Me.TxtC43.Name = "TxtC43"
        Me.TxtC43.Size = New System.Drawing.Size(36, 19)
        Me.TxtC43.TabIndex = 131
        Me.ChkM43.Location = New System.Drawing.Point(722, 192)
        Me.ChkM43.Name = "ChkM43"
        Me.ChkM43.Size = New System.Drawing.Size(20, 20)
        Me.ChkM43.TabIndex = 132
        Me.ChkM43.Tag = "43"
        Me.lblM44.Location = New System.Drawing.Point(508, 216)
        Me.lblM44.Name = "lblM44"
        Me.lblM44.Size = New System.Drawing.Size(128, 18)
        Me.lblM44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT44.Location = New System.Drawing.Point(644, 214)
        Me.ChkT44.Name = "ChkT44"
        Me.ChkT44.Size = New System.Drawing.Size(20, 20)
        Me.ChkT44.TabIndex = 133
        Me.ChkT44.Tag = "44"
        Me.TxtC44.Location = New System.Drawing.Point(672, 214)
        Me.TxtC44.Name = "TxtC44"
        Me.TxtC44.Size = New System.Drawing.Size(36, 19)
        Me.TxtC44.TabIndex = 134
        Me.ChkM44.Location = New System.Drawing.Point(722, 214)
        Me.ChkM44.Name = "ChkM44"
        Me.ChkM44.Size = New System.Drawing.Size(20, 20)
        Me.ChkM44.TabIndex = 135
        Me.ChkM44.Tag = "44"
        Me.lblM45.Location = New System.Drawing.Point(508, 238)
        Me.lblM45.Name = "lblM45"
        Me.lblM45.Size = New System.Drawing.Size(128, 18)
        Me.lblM45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT45.Location = New System.Drawing.Point(644, 236)
        Me.ChkT45.Name = "ChkT45"
        Me.ChkT45.Size = New System.Drawing.Size(20, 20)
        Me.ChkT45.TabIndex = 136
        Me.ChkT45.Tag = "45"
        Me.TxtC45.Location = New System.Drawing.Point(672, 236)
        Me.TxtC45.Name = "TxtC45"
        Me.TxtC45.Size = New System.Drawing.Size(36, 19)
        Me.TxtC45.TabIndex = 137
        Me.ChkM45.Location = New System.Drawing.Point(722, 236)
        Me.ChkM45.Name = "ChkM45"
        Me.ChkM45.Size = New System.Drawing.Size(20, 20)
        Me.ChkM45.TabIndex = 138
        Me.ChkM45.Tag = "45"
        Me.lblM46.Location = New System.Drawing.Point(508, 260)
        Me.lblM46.Name = "lblM46"
        Me.lblM46.Size = New System.Drawing.Size(128, 18)
        Me.lblM46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT46.Location = New System.Drawing.Point(644, 258)
        Me.ChkT46.Name = "ChkT46"
        Me.ChkT46.Size = New System.Drawing.Size(20, 20)
        Me.ChkT46.TabIndex = 139
        Me.ChkT46.Tag = "46"
        Me.TxtC46.Location = New System.Drawing.Point(672, 258)
        Me.TxtC46.Name = "TxtC46"
        Me.TxtC46.Size = New System.Drawing.Size(36, 19)
        Me.TxtC46.TabIndex = 140
        Me.ChkM46.Location = New System.Drawing.Point(722, 258)
        Me.ChkM46.Name = "ChkM46"
        Me.ChkM46.Size = New System.Drawing.Size(20, 20)
        Me.ChkM46.TabIndex = 141
        Me.ChkM46.Tag = "46"
        Me.lblM47.Location = New System.Drawing.Point(508, 282)
        Me.lblM47.Name = "lblM47"
        Me.lblM47.Size = New System.Drawing.Size(128, 18)
        Me.lblM47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT47.Location = New System.Drawing.Point(644, 280)
        Me.ChkT47.Name = "ChkT47"
        Me.ChkT47.Size = New System.Drawing.Size(20, 20)
        Me.ChkT47.TabIndex = 142
        Me.ChkT47.Tag = "47"
        Me.TxtC47.Location = New System.Drawing.Point(672, 280)
        Me.TxtC47.Name = "TxtC47"
        Me.TxtC47.Size = New System.Drawing.Size(36, 19)
        Me.TxtC47.TabIndex = 143
        Me.ChkM47.Location = New System.Drawing.Point(722, 280)
        Me.ChkM47.Name = "ChkM47"
        Me.ChkM47.Size = New System.Drawing.Size(20, 20)
        Me.ChkM47.TabIndex = 144
        Me.ChkM47.Tag = "47"
        Me.lblM48.Location = New System.Drawing.Point(508, 304)
        Me.lblM48.Name = "lblM48"
        Me.lblM48.Size = New System.Drawing.Size(128, 18)
        Me.lblM48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT48.Location = New System.Drawing.Point(644, 302)
        Me.ChkT48.Name = "ChkT48"
        Me.ChkT48.Size = New System.Drawing.Size(20, 20)
        Me.ChkT48.TabIndex = 145
        Me.ChkT48.Tag = "48"
        Me.TxtC48.Location = New System.Drawing.Point(672, 302)
        Me.TxtC48.Name = "TxtC48"
        Me.TxtC48.Size = New System.Drawing.Size(36, 19)
        Me.TxtC48.TabIndex = 146
        Me.ChkM48.Location = New System.Drawing.Point(722, 302)
        Me.ChkM48.Name = "ChkM48"
        Me.ChkM48.Size = New System.Drawing.Size(20, 20)
        Me.ChkM48.TabIndex = 147
        Me.ChkM48.Tag = "48"
        Me.lblM49.Location = New System.Drawing.Point(508, 326)
        Me.lblM49.Name = "lblM49"
        Me.lblM49.Size = New System.Drawing.Size(128, 18)
        Me.lblM49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT49.Location = New System.Drawing.Point(644, 324)
        Me.ChkT49.Name = "ChkT49"
        Me.ChkT49.Size = New System.Drawing.Size(20, 20)
        Me.ChkT49.TabIndex = 148
        Me.ChkT49.Tag = "49"
        Me.TxtC49.Location = New System.Drawing.Point(672, 324)
        Me.TxtC49.Name = "TxtC49"
        Me.TxtC49.Size = New System.Drawing.Size(36, 19)
        Me.TxtC49.TabIndex = 149
        Me.ChkM49.Location = New System.Drawing.Point(722, 324)
        Me.ChkM49.Name = "ChkM49"
        Me.ChkM49.Size = New System.Drawing.Size(20, 20)
        Me.ChkM49.TabIndex = 150
        Me.ChkM49.Tag = "49"
        Me.lblM50.Location = New System.Drawing.Point(508, 348)
        Me.lblM50.Name = "lblM50"
        Me.lblM50.Size = New System.Drawing.Size(128, 18)
        Me.lblM50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT50.Location = New System.Drawing.Point(644, 346)
        Me.ChkT50.Name = "ChkT50"
        Me.ChkT50.Size = New System.Drawing.Size(20, 20)
        Me.ChkT50.TabIndex = 151
        Me.ChkT50.Tag = "50"
        Me.TxtC50.Location = New System.Drawing.Point(672, 346)
        Me.TxtC50.Name = "TxtC50"
        Me.TxtC50.Size = New System.Drawing.Size(36, 19)
        Me.TxtC50.TabIndex = 152
        Me.ChkM50.Location = New System.Drawing.Point(722, 346)
        Me.ChkM50.Name = "ChkM50"
        Me.ChkM50.Size = New System.Drawing.Size(20, 20)
        Me.ChkM50.TabIndex = 153
        Me.ChkM50.Tag = "50"
        Me.lblM51.Location = New System.Drawing.Point(508, 370)
        Me.lblM51.Name = "lblM51"
        Me.lblM51.Size = New System.Drawing.Size(128, 18)
        Me.lblM51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT51.Location = New System.Drawing.Point(644, 368)
        Me.ChkT51.Name = "ChkT51"
        Me.ChkT51.Size = New System.Drawing.Size(20, 20)
        Me.ChkT51.TabIndex = 154
        Me.ChkT51.Tag = "51"
        Me.TxtC51.Location = New System.Drawing.Point(672, 368)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(36, 19)
        Me.TxtC51.TabIndex = 155
        Me.ChkM51.Location = New System.Drawing.Point(722, 368)
        Me.ChkM51.Name = "ChkM51"
        Me.ChkM51.Size = New System.Drawing.Size(20, 20)
        Me.ChkM51.TabIndex = 156
        Me.ChkM51.Tag = "51"
        Me.lblM52.Location = New System.Drawing.Point(508, 392)
        Me.lblM52.Name = "lblM52"
        Me.lblM52.Size = New System.Drawing.Size(128, 18)
        Me.lblM52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT52.Location = New System.Drawing.Point(644, 390)
        Me.ChkT52.Name = "ChkT52"
        Me.ChkT52.Size = New System.Drawing.Size(20, 20)
        Me.ChkT52.TabIndex = 157
        Me.ChkT52.Tag = "52"
        Me.TxtC52.Location = New System.Drawing.Point(672, 390)
        Me.TxtC52.Name = "TxtC52"
        Me.TxtC52.Size = New System.Drawing.Size(36, 19)
        Me.TxtC52.TabIndex = 158
        Me.ChkM52.Location = New System.Drawing.Point(722, 390)
        Me.ChkM52.Name = "ChkM52"
        Me.ChkM52.Size = New System.Drawing.Size(20, 20)
        Me.ChkM52.TabIndex = 159
        Me.ChkM52.Tag = "52"
        Me.lblM53.Location = New System.Drawing.Point(508, 414)
        Me.lblM53.Name = "lblM53"
        Me.lblM53.Size = New System.Drawing.Size(128, 18)
        Me.lblM53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT53.Location = New System.Drawing.Point(644, 412)
        Me.ChkT53.Name = "ChkT53"
        Me.ChkT53.Size = New System.Drawing.Size(20, 20)
        Me.ChkT53.TabIndex = 160
        Me.ChkT53.Tag = "53"
        Me.TxtC53.Location = New System.Drawing.Point(672, 412)
        Me.TxtC53.Name = "TxtC53"
        Me.TxtC53.Size = New System.Drawing.Size(36, 19)
        Me.TxtC53.TabIndex = 161
        Me.ChkM53.Location = New System.Drawing.Point(722, 412)
        Me.ChkM53.Name = "ChkM53"
        Me.ChkM53.Size = New System.Drawing.Size(20, 20)
        Me.ChkM53.TabIndex = 162
        Me.ChkM53.Tag = "53"
        Me.lblM54.Location = New System.Drawing.Point(508, 436)
        Me.lblM54.Name = "lblM54"
        Me.lblM54.Size = New System.Drawing.Size(128, 18)
        Me.lblM54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT54.Location = New System.Drawing.Point(644, 434)
        Me.ChkT54.Name = "ChkT54"
        Me.ChkT54.Size = New System.Drawing.Size(20, 20)
        Me.ChkT54.TabIndex = 163
        Me.ChkT54.Tag = "54"
        Me.TxtC54.Location = New System.Drawing.Point(672, 434)
        Me.TxtC54.Name = "TxtC54"
        Me.TxtC54.Size = New System.Drawing.Size(36, 19)
        Me.TxtC54.TabIndex = 164
        Me.ChkM54.Location = New System.Drawing.Point(722, 434)
        Me.ChkM54.Name = "ChkM54"
        Me.ChkM54.Size = New System.Drawing.Size(20, 20)
        Me.ChkM54.TabIndex = 165
        Me.ChkM54.Tag = "54"
        Me.lblM55.Location = New System.Drawing.Point(508, 458)
        Me.lblM55.Name = "lblM55"
        Me.lblM55.Size = New System.Drawing.Size(128, 18)
        Me.lblM55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT55.Location = New System.Drawing.Point(644, 456)
        Me.ChkT55.Name = "ChkT55"
        Me.ChkT55.Size = New System.Drawing.Size(20, 20)
        Me.ChkT55.TabIndex = 166
        Me.ChkT55.Tag = "55"
        Me.TxtC55.Location = New System.Drawing.Point(672, 456)
        Me.TxtC55.Name = "TxtC55"
        Me.TxtC55.Size = New System.Drawing.Size(36, 19)
        Me.TxtC55.TabIndex = 167
        Me.ChkM55.Location = New System.Drawing.Point(722, 456)
        Me.ChkM55.Name = "ChkM55"
        Me.ChkM55.Size = New System.Drawing.Size(20, 20)
        Me.ChkM55.TabIndex = 168
        Me.ChkM55.Tag = "55"
        Me.lblM56.Location = New System.Drawing.Point(508, 480)
        Me.lblM56.Name = "lblM56"
        Me.lblM56.Size = New System.Drawing.Size(128, 18)
        Me.lblM56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT56.Location = New System.Drawing.Point(644, 478)
        Me.ChkT56.Name = "ChkT56"
        Me.ChkT56.Size = New System.Drawing.Size(20, 20)
        Me.ChkT56.TabIndex = 169
        Me.ChkT56.Tag = "56"
        Me.TxtC56.Location = New System.Drawing.Point(672, 478)
        Me.TxtC56.Name = "TxtC56"
        Me.TxtC56.Size = New System.Drawing.Size(36, 19)
        Me.TxtC56.TabIndex = 170
        Me.ChkM56.Location = New System.Drawing.Point(722, 478)
        Me.ChkM56.Name = "ChkM56"
        Me.ChkM56.Size = New System.Drawing.Size(20, 20)
        Me.ChkM56.TabIndex = 171
        Me.ChkM56.Tag = "56"
        Me.lblM57.Location = New System.Drawing.Point(508, 502)
        Me.lblM57.Name = "lblM57"
        Me.lblM57.Size = New System.Drawing.Size(128, 18)
        Me.lblM57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT57.Location = New System.Drawing.Point(644, 500)
        Me.ChkT57.Name = "ChkT57"
        Me.ChkT57.Size = New System.Drawing.Size(20, 20)
        Me.ChkT57.TabIndex = 172
        Me.ChkT57.Tag = "57"
        Me.TxtC57.Location = New System.Drawing.Point(672, 500)
        Me.TxtC57.Name = "TxtC57"
        Me.TxtC57.Size = New System.Drawing.Size(36, 19)
        Me.TxtC57.TabIndex = 173
        Me.ChkM57.Location = New System.Drawing.Point(722, 500)
        Me.ChkM57.Name = "ChkM57"
        Me.ChkM57.Size = New System.Drawing.Size(20, 20)
        Me.ChkM57.TabIndex = 174
        Me.ChkM57.Tag = "57"
        Me.lblM58.Location = New System.Drawing.Point(508, 524)
        Me.lblM58.Name = "lblM58"
        Me.lblM58.Size = New System.Drawing.Size(128, 18)
        Me.lblM58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT58.Location = New System.Drawing.Point(644, 522)
        Me.ChkT58.Name = "ChkT58"
        Me.ChkT58.Size = New System.Drawing.Size(20, 20)
        Me.ChkT58.TabIndex = 175
        Me.ChkT58.Tag = "58"
        Me.TxtC58.Location = New System.Drawing.Point(672, 522)
        Me.TxtC58.Name = "TxtC58"
        Me.TxtC58.Size = New System.Drawing.Size(36, 19)
        Me.TxtC58.TabIndex = 176
        Me.ChkM58.Location = New System.Drawing.Point(722, 522)
        Me.ChkM58.Name = "ChkM58"
        Me.ChkM58.Size = New System.Drawing.Size(20, 20)
        Me.ChkM58.TabIndex = 177
        Me.ChkM58.Tag = "58"
        Me.lblM59.Location = New System.Drawing.Point(508, 546)
        Me.lblM59.Name = "lblM59"
        Me.lblM59.Size = New System.Drawing.Size(128, 18)
        Me.lblM59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT59.Location = New System.Drawing.Point(644, 544)
        Me.ChkT59.Name = "ChkT59"
        Me.ChkT59.Size = New System.Drawing.Size(20, 20)
        Me.ChkT59.TabIndex = 178
        Me.ChkT59.Tag = "59"
        Me.TxtC59.Location = New System.Drawing.Point(672, 544)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(36, 19)
        Me.TxtC59.TabIndex = 179
        Me.ChkM59.Location = New System.Drawing.Point(722, 544)
        Me.ChkM59.Name = "ChkM59"
        Me.ChkM59.Size = New System.Drawing.Size(20, 20)
        Me.ChkM59.TabIndex = 180
        Me.ChkM59.Tag = "59"
        Me.lblM60.Location = New System.Drawing.Point(508, 568)
        Me.lblM60.Name = "lblM60"
        Me.lblM60.Size = New System.Drawing.Size(128, 18)
        Me.lblM60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT60.Location = New System.Drawing.Point(644, 566)
        Me.ChkT60.Name = "ChkT60"
        Me.ChkT60.Size = New System.Drawing.Size(20, 20)
        Me.ChkT60.TabIndex = 181
        Me.ChkT60.Tag = "60"
        Me.TxtC60.Location = New System.Drawing.Point(672, 566)
        Me.TxtC60.Name = "TxtC60"
        Me.TxtC60.Size = New System.Drawing.Size(36, 19)
        Me.TxtC60.TabIndex = 182
        Me.ChkM60.Location = New System.Drawing.Point(722, 566)
        Me.ChkM60.Name = "ChkM60"
        Me.ChkM60.Size = New System.Drawing.Size(20, 20)
        Me.ChkM60.TabIndex = 183
        Me.ChkM60.Tag = "60"
        Me.Label34.Location = New System.Drawing.Point(886, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 16)
        Me.Label34.Text = "取込"
        Me.Label35.Location = New System.Drawing.Point(922, 130)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 16)
        Me.Label35.Text = "列"
        Me.Label36.Location = New System.Drawing.Point(964, 130)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 16)
        Me.Label36.Text = "チェック"
        Me.lblM61.Location = New System.Drawing.Point(758, 150)
        Me.lblM61.Name = "lblM61"
        Me.lblM61.Size = New System.Drawing.Size(128, 18)
        Me.lblM61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT61.Location = New System.Drawing.Point(894, 148)
        Me.ChkT61.Name = "ChkT61"
        Me.ChkT61.Size = New System.Drawing.Size(20, 20)
        Me.ChkT61.TabIndex = 184
        Me.ChkT61.Tag = "61"
        Me.TxtC61.Location = New System.Drawing.Point(922, 148)
        Me.TxtC61.Name = "TxtC61"
        Me.TxtC61.Size = New System.Drawing.Size(36, 19)
        Me.TxtC61.TabIndex = 185
        Me.ChkM61.Location = New System.Drawing.Point(972, 148)
        Me.ChkM61.Name = "ChkM61"
        Me.ChkM61.Size = New System.Drawing.Size(20, 20)
        Me.ChkM61.TabIndex = 186
        Me.ChkM61.Tag = "61"
        Me.lblM62.Location = New System.Drawing.Point(758, 172)
        Me.lblM62.Name = "lblM62"
        Me.lblM62.Size = New System.Drawing.Size(128, 18)
        Me.lblM62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT62.Location = New System.Drawing.Point(894, 170)
        Me.ChkT62.Name = "ChkT62"
        Me.ChkT62.Size = New System.Drawing.Size(20, 20)
        Me.ChkT62.TabIndex = 187
        Me.ChkT62.Tag = "62"
        Me.TxtC62.Location = New System.Drawing.Point(922, 170)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.Size = New System.Drawing.Size(36, 19)
        Me.TxtC62.TabIndex = 188
        Me.ChkM62.Location = New System.Drawing.Point(972, 170)
        Me.ChkM62.Name = "ChkM62"
        Me.ChkM62.Size = New System.Drawing.Size(20, 20)
        Me.ChkM62.TabIndex = 189
        Me.ChkM62.Tag = "62"
        Me.lblM63.Location = New System.Drawing.Point(758, 194)
        Me.lblM63.Name = "lblM63"
        Me.lblM63.Size = New System.Drawing.Size(128, 18)
        Me.lblM63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT63.Location = New System.Drawing.Point(894, 192)
        Me.ChkT63.Name = "ChkT63"
        Me.ChkT63.Size = New System.Drawing.Size(20, 20)
        Me.ChkT63.TabIndex = 190
        Me.ChkT63.Tag = "63"
        Me.TxtC63.Location = New System.Drawing.Point(922, 192)
        Me.TxtC63.Name = "TxtC63"
        Me.TxtC63.Size = New System.Drawing.Size(36, 19)
        Me.TxtC63.TabIndex = 191
        Me.ChkM63.Location = New System.Drawing.Point(972, 192)
        Me.ChkM63.Name = "ChkM63"
        Me.ChkM63.Size = New System.Drawing.Size(20, 20)
        Me.ChkM63.TabIndex = 192
        Me.ChkM63.Tag = "63"
        Me.lblM64.Location = New System.Drawing.Point(758, 216)
        Me.lblM64.Name = "lblM64"
        Me.lblM64.Size = New System.Drawing.Size(128, 18)
        Me.lblM64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT64.Location = New System.Drawing.Point(894, 214)
        Me.ChkT64.Name = "ChkT64"
        Me.ChkT64.Size = New System.Drawing.Size(20, 20)
        Me.ChkT64.TabIndex = 193
        Me.ChkT64.Tag = "64"
        Me.TxtC64.Location = New System.Drawing.Point(922, 214)
        Me.TxtC64.Name = "TxtC64"
        Me.TxtC64.Size = New System.Drawing.Size(36, 19)
        Me.TxtC64.TabIndex = 194
        Me.ChkM64.Location = New System.Drawing.Point(972, 214)
        Me.ChkM64.Name = "ChkM64"
        Me.ChkM64.Size = New System.Drawing.Size(20, 20)
        Me.ChkM64.TabIndex = 195
        Me.ChkM64.Tag = "64"
        Me.lblM65.Location = New System.Drawing.Point(758, 238)
        Me.lblM65.Name = "lblM65"
        Me.lblM65.Size = New System.Drawing.Size(128, 18)
        Me.lblM65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT65.Location = New System.Drawing.Point(894, 236)
        Me.ChkT65.Name = "ChkT65"
        Me.ChkT65.Size = New System.Drawing.Size(20, 20)
        Me.ChkT65.TabIndex = 196
        Me.ChkT65.Tag = "65"
        Me.TxtC65.Location = New System.Drawing.Point(922, 236)
        Me.TxtC65.Name = "TxtC65"
        Me.TxtC65.Size = New System.Drawing.Size(36, 19)
        Me.TxtC65.TabIndex = 197
        Me.ChkM65.Location = New System.Drawing.Point(972, 236)
        Me.ChkM65.Name = "ChkM65"
        Me.ChkM65.Size = New System.Drawing.Size(20, 20)
        Me.ChkM65.TabIndex = 198
        Me.ChkM65.Tag = "65"
        Me.lblM66.Location = New System.Drawing.Point(758, 260)
        Me.lblM66.Name = "lblM66"
        Me.lblM66.Size = New System.Drawing.Size(128, 18)
        Me.lblM66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT66.Location = New System.Drawing.Point(894, 258)
        Me.ChkT66.Name = "ChkT66"
        Me.ChkT66.Size = New System.Drawing.Size(20, 20)
        Me.ChkT66.TabIndex = 199
        Me.ChkT66.Tag = "66"
        Me.TxtC66.Location = New System.Drawing.Point(922, 258)
        Me.TxtC66.Name = "TxtC66"
        Me.TxtC66.Size = New System.Drawing.Size(36, 19)
        Me.TxtC66.TabIndex = 200
        Me.ChkM66.Location = New System.Drawing.Point(972, 258)
        Me.ChkM66.Name = "ChkM66"
        Me.ChkM66.Size = New System.Drawing.Size(20, 20)
        Me.ChkM66.TabIndex = 201
        Me.ChkM66.Tag = "66"
        Me.lblM67.Location = New System.Drawing.Point(758, 282)
        Me.lblM67.Name = "lblM67"
        Me.lblM67.Size = New System.Drawing.Size(128, 18)
        Me.lblM67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT67.Location = New System.Drawing.Point(894, 280)
        Me.ChkT67.Name = "ChkT67"
        Me.ChkT67.Size = New System.Drawing.Size(20, 20)
        Me.ChkT67.TabIndex = 202
        Me.ChkT67.Tag = "67"
        Me.TxtC67.Location = New System.Drawing.Point(922, 280)
        Me.TxtC67.Name = "TxtC67"
        Me.TxtC67.Size = New System.Drawing.Size(36, 19)
        Me.TxtC67.TabIndex = 203
        Me.ChkM67.Location = New System.Drawing.Point(972, 280)
        Me.ChkM67.Name = "ChkM67"
        Me.ChkM67.Size = New System.Drawing.Size(20, 20)
        Me.ChkM67.TabIndex = 204
        Me.ChkM67.Tag = "67"
        Me.lblM68.Location = New System.Drawing.Point(758, 304)
        Me.lblM68.Name = "lblM68"
        Me.lblM68.Size = New System.Drawing.Size(128, 18)
        Me.lblM68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT68.Location = New System.Drawing.Point(894, 302)
        Me.ChkT68.Name = "ChkT68"
        Me.ChkT68.Size = New System.Drawing.Size(20, 20)
        Me.ChkT68.TabIndex = 205
        Me.ChkT68.Tag = "68"
        Me.TxtC68.Location = New System.Drawing.Point(922, 302)
        Me.TxtC68.Name = "TxtC68"
        Me.TxtC68.Size = New System.Drawing.Size(36, 19)
        Me.TxtC68.TabIndex = 206
        Me.ChkM68.Location = New System.Drawing.Point(972, 302)
        Me.ChkM68.Name = "ChkM68"
        Me.ChkM68.Size = New System.Drawing.Size(20, 20)
        Me.ChkM68.TabIndex = 207
        Me.ChkM68.Tag = "68"
        Me.lblM69.Location = New System.Drawing.Point(758, 326)
        Me.lblM69.Name = "lblM69"
        Me.lblM69.Size = New System.Drawing.Size(128, 18)
        Me.lblM69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT69.Location = New System.Drawing.Point(894, 324)
        Me.ChkT69.Name = "ChkT69"
        Me.ChkT69.Size = New System.Drawing.Size(20, 20)
        Me.ChkT69.TabIndex = 208
        Me.ChkT69.Tag = "69"
        Me.TxtC69.Location = New System.Drawing.Point(922, 324)
        Me.TxtC69.Name = "TxtC69"
        Me.TxtC69.Size = New System.Drawing.Size(36, 19)
        Me.TxtC69.TabIndex = 209
        Me.ChkM69.Location = New System.Drawing.Point(972, 324)
        Me.ChkM69.Name = "ChkM69"
        Me.ChkM69.Size = New System.Drawing.Size(20, 20)
        Me.ChkM69.TabIndex = 210
        Me.ChkM69.Tag = "69"
        Me.lblM70.Location = New System.Drawing.Point(758, 348)
        Me.lblM70.Name = "lblM70"
        Me.lblM70.Size = New System.Drawing.Size(128, 18)
        Me.lblM70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT70.Location = New System.Drawing.Point(894, 346)
        Me.ChkT70.Name = "ChkT70"
        Me.ChkT70.Size = New System.Drawing.Size(20, 20)
        Me.ChkT70.TabIndex = 211
        Me.ChkT70.Tag = "70"
        Me.TxtC70.Location = New System.Drawing.Point(922, 346)
        Me.TxtC70.Name = "TxtC70"
        Me.TxtC70.Size = New System.Drawing.Size(36, 19)
        Me.TxtC70.TabIndex = 212
        Me.ChkM70.Location = New System.Drawing.Point(972, 346)
        Me.ChkM70.Name = "ChkM70"
        Me.ChkM70.Size = New System.Drawing.Size(20, 20)
        Me.ChkM70.TabIndex = 213
        Me.ChkM70.Tag = "70"
        Me.lblM71.Location = New System.Drawing.Point(758, 370)
        Me.lblM71.Name = "lblM71"
        Me.lblM71.Size = New System.Drawing.Size(128, 18)
        Me.lblM71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT71.Location = New System.Drawing.Point(894, 368)
        Me.ChkT71.Name = "ChkT71"
        Me.ChkT71.Size = New System.Drawing.Size(20, 20)
        Me.ChkT71.TabIndex = 214
        Me.ChkT71.Tag = "71"
        Me.TxtC71.Location = New System.Drawing.Point(922, 368)
        Me.TxtC71.Name = "TxtC71"
        Me.TxtC71.Size = New System.Drawing.Size(36, 19)
        Me.TxtC71.TabIndex = 215
        Me.ChkM71.Location = New System.Drawing.Point(972, 368)
        Me.ChkM71.Name = "ChkM71"
        Me.ChkM71.Size = New System.Drawing.Size(20, 20)
        Me.ChkM71.TabIndex = 216
        Me.ChkM71.Tag = "71"
        Me.lblM72.Location = New System.Drawing.Point(758, 392)
        Me.lblM72.Name = "lblM72"
        Me.lblM72.Size = New System.Drawing.Size(128, 18)
        Me.lblM72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT72.Location = New System.Drawing.Point(894, 390)
        Me.ChkT72.Name = "ChkT72"
        Me.ChkT72.Size = New System.Drawing.Size(20, 20)
        Me.ChkT72.TabIndex = 217
        Me.ChkT72.Tag = "72"
        Me.TxtC72.Location = New System.Drawing.Point(922, 390)
        Me.TxtC72.Name = "TxtC72"
        Me.TxtC72.Size = New System.Drawing.Size(36, 19)
        Me.TxtC72.TabIndex = 218
        Me.ChkM72.Location = New System.Drawing.Point(972, 390)
        Me.ChkM72.Name = "ChkM72"
        Me.ChkM72.Size = New System.Drawing.Size(20, 20)
        Me.ChkM72.TabIndex = 219
        Me.ChkM72.Tag = "72"
        Me.lblM73.Location = New System.Drawing.Point(758, 414)
        Me.lblM73.Name = "lblM73"
        Me.lblM73.Size = New System.Drawing.Size(128, 18)
        Me.lblM73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT73.Location = New System.Drawing.Point(894, 412)
        Me.ChkT73.Name = "ChkT73"
        Me.ChkT73.Size = New System.Drawing.Size(20, 20)
        Me.ChkT73.TabIndex = 220
        Me.ChkT73.Tag = "73"
        Me.TxtC73.Location = New System.Drawing.Point(922, 412)
        Me.TxtC73.Name = "TxtC73"
        Me.TxtC73.Size = New System.Drawing.Size(36, 19)
        Me.TxtC73.TabIndex = 221
        Me.ChkM73.Location = New System.Drawing.Point(972, 412)
        Me.ChkM73.Name = "ChkM73"
        Me.ChkM73.Size = New System.Drawing.Size(20, 20)
        Me.ChkM73.TabIndex = 222
        Me.ChkM73.Tag = "73"
        Me.lblM74.Location = New System.Drawing.Point(758, 436)
        Me.lblM74.Name = "lblM74"
        Me.lblM74.Size = New System.Drawing.Size(128, 18)
        Me.lblM74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT74.Location = New System.Drawing.Point(894, 434)
        Me.ChkT74.Name = "ChkT74"
        Me.ChkT74.Size = New System.Drawing.Size(20, 20)
        Me.ChkT74.TabIndex = 223
        Me.ChkT74.Tag = "74"
        Me.TxtC74.Location = New System.Drawing.Point(922, 434)
        Me.TxtC74.Name = "TxtC74"
        Me.TxtC74.Size = New System.Drawing.Size(36, 19)
        Me.TxtC74.TabIndex = 224
        Me.ChkM74.Location = New System.Drawing.Point(972, 434)
        Me.ChkM74.Name = "ChkM74"
        Me.ChkM74.Size = New System.Drawing.Size(20, 20)
        Me.ChkM74.TabIndex = 225
        Me.ChkM74.Tag = "74"
        Me.lblM75.Location = New System.Drawing.Point(758, 458)
        Me.lblM75.Name = "lblM75"
        Me.lblM75.Size = New System.Drawing.Size(128, 18)
        Me.lblM75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT75.Location = New System.Drawing.Point(894, 456)
        Me.ChkT75.Name = "ChkT75"
        Me.ChkT75.Size = New System.Drawing.Size(20, 20)
        Me.ChkT75.TabIndex = 226
        Me.ChkT75.Tag = "75"
        Me.TxtC75.Location = New System.Drawing.Point(922, 456)
        Me.TxtC75.Name = "TxtC75"
        Me.TxtC75.Size = New System.Drawing.Size(36, 19)
        Me.TxtC75.TabIndex = 227
        Me.ChkM75.Location = New System.Drawing.Point(972, 456)
        Me.ChkM75.Name = "ChkM75"
        Me.ChkM75.Size = New System.Drawing.Size(20, 20)
        Me.ChkM75.TabIndex = 228
        Me.ChkM75.Tag = "75"
        Me.lblM76.Location = New System.Drawing.Point(758, 480)
        Me.lblM76.Name = "lblM76"
        Me.lblM76.Size = New System.Drawing.Size(128, 18)
        Me.lblM76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT76.Location = New System.Drawing.Point(894, 478)
        Me.ChkT76.Name = "ChkT76"
        Me.ChkT76.Size = New System.Drawing.Size(20, 20)
        Me.ChkT76.TabIndex = 229
        Me.ChkT76.Tag = "76"
        Me.TxtC76.Location = New System.Drawing.Point(922, 478)
        Me.TxtC76.Name = "TxtC76"
        Me.TxtC76.Size = New System.Drawing.Size(36, 19)
        Me.TxtC76.TabIndex = 230
        Me.ChkM76.Location = New System.Drawing.Point(972, 478)
        Me.ChkM76.Name = "ChkM76"
        Me.ChkM76.Size = New System.Drawing.Size(20, 20)
        Me.ChkM76.TabIndex = 231
        Me.ChkM76.Tag = "76"
        Me.lblM77.Location = New System.Drawing.Point(758, 502)
        Me.lblM77.Name = "lblM77"
        Me.lblM77.Size = New System.Drawing.Size(128, 18)
        Me.lblM77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT77.Location = New System.Drawing.Point(894, 500)
        Me.ChkT77.Name = "ChkT77"
        Me.ChkT77.Size = New System.Drawing.Size(20, 20)
        Me.ChkT77.TabIndex = 232
        Me.ChkT77.Tag = "77"
        Me.TxtC77.Location = New System.Drawing.Point(922, 500)
        Me.TxtC77.Name = "TxtC77"
        Me.TxtC77.Size = New System.Drawing.Size(36, 19)
        Me.TxtC77.TabIndex = 233
        Me.ChkM77.Location = New System.Drawing.Point(972, 500)
        Me.ChkM77.Name = "ChkM77"
        Me.ChkM77.Size = New System.Drawing.Size(20, 20)
        Me.ChkM77.TabIndex = 234
        Me.ChkM77.Tag = "77"
        Me.lblM78.Location = New System.Drawing.Point(758, 524)
        Me.lblM78.Name = "lblM78"
        Me.lblM78.Size = New System.Drawing.Size(128, 18)
        Me.lblM78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT78.Location = New System.Drawing.Point(894, 522)
        Me.ChkT78.Name = "ChkT78"
        Me.ChkT78.Size = New System.Drawing.Size(20, 20)
        Me.ChkT78.TabIndex = 235
        Me.ChkT78.Tag = "78"
        Me.TxtC78.Location = New System.Drawing.Point(922, 522)
        Me.TxtC78.Name = "TxtC78"
        Me.TxtC78.Size = New System.Drawing.Size(36, 19)
        Me.TxtC78.TabIndex = 236
        Me.ChkM78.Location = New System.Drawing.Point(972, 522)
        Me.ChkM78.Name = "ChkM78"
        Me.ChkM78.Size = New System.Drawing.Size(20, 20)
        Me.ChkM78.TabIndex = 237
        Me.ChkM78.Tag = "78"
        Me.lblM79.Location = New System.Drawing.Point(758, 546)
        Me.lblM79.Name = "lblM79"
        Me.lblM79.Size = New System.Drawing.Size(128, 18)
        Me.lblM79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT79.Location = New System.Drawing.Point(894, 544)
        Me.ChkT79.Name = "ChkT79"
        Me.ChkT79.Size = New System.Drawing.Size(20, 20)
        Me.ChkT79.TabIndex = 238
        Me.ChkT79.Tag = "79"
        Me.TxtC79.Location = New System.Drawing.Point(922, 544)
        Me.TxtC79.Name = "TxtC79"
        Me.TxtC79.Size = New System.Drawing.Size(36, 19)
        Me.TxtC79.TabIndex = 239
        Me.ChkM79.Location = New System.Drawing.Point(972, 544)
        Me.ChkM79.Name = "ChkM79"
        Me.ChkM79.Size = New System.Drawing.Size(20, 20)
        Me.ChkM79.TabIndex = 240
        Me.ChkM79.Tag = "79"
        Me.lblM80.Location = New System.Drawing.Point(758, 568)
        Me.lblM80.Name = "lblM80"
        Me.lblM80.Size = New System.Drawing.Size(128, 18)
        Me.lblM80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkT80.Location = New System.Drawing.Point(894, 566)
        Me.ChkT80.Name = "ChkT80"
        Me.ChkT80.Size = New System.Drawing.Size(20, 20)
        Me.ChkT80.TabIndex = 241
        Me.ChkT80.Tag = "80"
        Me.TxtC80.Location = New System.Drawing.Point(922, 566)
        Me.TxtC80.Name = "TxtC80"
        Me.TxtC80.Size = New System.Drawing.Size(36, 19)
        Me.TxtC80.TabIndex = 242
        Me.ChkM80.Location = New System.Drawing.Point(972, 566)
        Me.ChkM80.Name = "ChkM80"
        Me.ChkM80.Size = New System.Drawing.Size(20, 20)
        Me.ChkM80.TabIndex = 243
        Me.ChkM80.Tag = "80"
        '
        'FrmMT0591_変更
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblH1, Me.txtName, Me.Label1, Me.ChkSyobetu, Me.Label2, Me.txtSyubetu_Nm, Me.Label3, Me.ChkHeder, _
            Me.Label23, Me.Label24, Me.Label25, Me.lblM01, Me.ChkT01, Me.TxtC01, Me.ChkM01, Me.lblM02, _
            Me.ChkT02, Me.TxtC02, Me.ChkM02, Me.lblM03, Me.ChkT03, Me.TxtC03, Me.ChkM03, Me.lblM04, _
            Me.ChkT04, Me.TxtC04, Me.ChkM04, Me.lblM05, Me.ChkT05, Me.TxtC05, Me.ChkM05, Me.lblM06, _
            Me.ChkT06, Me.TxtC06, Me.ChkM06, Me.lblM07, Me.ChkT07, Me.TxtC07, Me.ChkM07, Me.lblM08, _
            Me.ChkT08, Me.TxtC08, Me.ChkM08, Me.lblM09, Me.ChkT09, Me.TxtC09, Me.ChkM09, Me.lblM10, _
            Me.ChkT10, Me.TxtC10, Me.ChkM10, Me.lblM11, Me.ChkT11, Me.TxtC11, Me.ChkM11, Me.lblM12, _
            Me.ChkT12, Me.TxtC12, Me.ChkM12, Me.lblM13, Me.ChkT13, Me.TxtC13, Me.ChkM13, Me.lblM14, _
            Me.ChkT14, Me.TxtC14, Me.ChkM14, Me.lblM15, Me.ChkT15, Me.TxtC15, Me.ChkM15, Me.lblM16, _
            Me.ChkT16, Me.TxtC16, Me.ChkM16, Me.lblM17, Me.ChkT17, Me.TxtC17, Me.ChkM17, Me.lblM18, _
            Me.ChkT18, Me.TxtC18, Me.ChkM18, Me.lblM19, Me.ChkT19, Me.TxtC19, Me.ChkM19, Me.lblM20, _
            Me.ChkT20, Me.TxtC20, Me.ChkM20, Me.Label26, Me.Label27, Me.Label28, Me.lblM21, Me.ChkT21, _
            Me.TxtC21, Me.ChkM21, Me.lblM22, Me.ChkT22, Me.TxtC22, Me.ChkM22, Me.lblM23, Me.ChkT23, _
            Me.TxtC23, Me.ChkM23, Me.lblM24, Me.ChkT24, Me.TxtC24, Me.ChkM24, Me.lblM25, Me.ChkT25, _
            Me.TxtC25, Me.ChkM25, Me.lblM26, Me.ChkT26, Me.TxtC26, Me.ChkM26, Me.lblM27, Me.ChkT27, _
            Me.TxtC27, Me.ChkM27, Me.lblM28, Me.ChkT28, Me.TxtC28, Me.ChkM28, Me.lblM29, Me.ChkT29, _
            Me.TxtC29, Me.ChkM29, Me.lblM30, Me.ChkT30, Me.TxtC30, Me.ChkM30, Me.lblM31, Me.ChkT31, _
            Me.TxtC31, Me.ChkM31, Me.lblM32, Me.ChkT32, Me.TxtC32, Me.ChkM32, Me.lblM33, Me.ChkT33, _
            Me.TxtC33, Me.ChkM33, Me.lblM34, Me.ChkT34, Me.TxtC34, Me.ChkM34, Me.lblM35, Me.ChkT35, _
            Me.TxtC35, Me.ChkM35, Me.lblM36, Me.ChkT36, Me.TxtC36, Me.ChkM36, Me.lblM37, Me.ChkT37, _
            Me.TxtC37, Me.ChkM37, Me.lblM38, Me.ChkT38, Me.TxtC38, Me.ChkM38, Me.lblM39, Me.ChkT39, _
            Me.TxtC39, Me.ChkM39, Me.lblM40, Me.ChkT40, Me.TxtC40, Me.ChkM40, Me.Label30, Me.Label31, _
            Me.Label32, Me.lblM41, Me.ChkT41, Me.TxtC41, Me.ChkM41, Me.lblM42, Me.ChkT42, Me.TxtC42, _
            Me.ChkM42, Me.lblM43, Me.ChkT43, Me.TxtC43, Me.ChkM43, Me.lblM44, Me.ChkT44, Me.TxtC44, _
            Me.ChkM44, Me.lblM45, Me.ChkT45, Me.TxtC45, Me.ChkM45, Me.lblM46, Me.ChkT46, Me.TxtC46, _
            Me.ChkM46, Me.lblM47, Me.ChkT47, Me.TxtC47, Me.ChkM47, Me.lblM48, Me.ChkT48, Me.TxtC48, _
            Me.ChkM48, Me.lblM49, Me.ChkT49, Me.TxtC49, Me.ChkM49, Me.lblM50, Me.ChkT50, Me.TxtC50, _
            Me.ChkM50, Me.lblM51, Me.ChkT51, Me.TxtC51, Me.ChkM51, Me.lblM52, Me.ChkT52, Me.TxtC52, _
            Me.ChkM52, Me.lblM53, Me.ChkT53, Me.TxtC53, Me.ChkM53, Me.lblM54, Me.ChkT54, Me.TxtC54, _
            Me.ChkM54, Me.lblM55, Me.ChkT55, Me.TxtC55, Me.ChkM55, Me.lblM56, Me.ChkT56, Me.TxtC56, _
            Me.ChkM56, Me.lblM57, Me.ChkT57, Me.TxtC57, Me.ChkM57, Me.lblM58, Me.ChkT58, Me.TxtC58, _
            Me.ChkM58, Me.lblM59, Me.ChkT59, Me.TxtC59, Me.ChkM59, Me.lblM60, Me.ChkT60, Me.TxtC60, _
            Me.ChkM60, Me.Label34, Me.Label35, Me.Label36, Me.lblM61, Me.ChkT61, Me.TxtC61, Me.ChkM61, _
            Me.lblM62, Me.ChkT62, Me.TxtC62, Me.ChkM62, Me.lblM63, Me.ChkT63, Me.TxtC63, Me.ChkM63, _
            Me.lblM64, Me.ChkT64, Me.TxtC64, Me.ChkM64, Me.lblM65, Me.ChkT65, Me.TxtC65, Me.ChkM65, _
            Me.lblM66, Me.ChkT66, Me.TxtC66, Me.ChkM66, Me.lblM67, Me.ChkT67, Me.TxtC67, Me.ChkM67, _
            Me.lblM68, Me.ChkT68, Me.TxtC68, Me.ChkM68, Me.lblM69, Me.ChkT69, Me.TxtC69, Me.ChkM69, _
            Me.lblM70, Me.ChkT70, Me.TxtC70, Me.ChkM70, Me.lblM71, Me.ChkT71, Me.TxtC71, Me.ChkM71, _
            Me.lblM72, Me.ChkT72, Me.TxtC72, Me.ChkM72, Me.lblM73, Me.ChkT73, Me.TxtC73, Me.ChkM73, _
            Me.lblM74, Me.ChkT74, Me.TxtC74, Me.ChkM74, Me.lblM75, Me.ChkT75, Me.TxtC75, Me.ChkM75, _
            Me.lblM76, Me.ChkT76, Me.TxtC76, Me.ChkM76, Me.lblM77, Me.ChkT77, Me.TxtC77, Me.ChkM77, _
            Me.lblM78, Me.ChkT78, Me.TxtC78, Me.ChkM78, Me.lblM79, Me.ChkT79, Me.TxtC79, Me.ChkM79, _
            Me.lblM80, Me.ChkT80, Me.TxtC80, Me.ChkM80, Me.CntHP, Me.CntFP})
        Me.KeyPreview = True
        Me.Name = "FrmMT0591_変更"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MT0591 売上ＣＳＶ取込定義"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblH1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblM02 As System.Windows.Forms.Label
    Friend WithEvents lblM01 As System.Windows.Forms.Label
    Friend WithEvents lblM04 As System.Windows.Forms.Label
    Friend WithEvents lblM03 As System.Windows.Forms.Label
    Friend WithEvents lblM08 As System.Windows.Forms.Label
    Friend WithEvents lblM07 As System.Windows.Forms.Label
    Friend WithEvents lblM06 As System.Windows.Forms.Label
    Friend WithEvents lblM05 As System.Windows.Forms.Label
    Friend WithEvents lblM16 As System.Windows.Forms.Label
    Friend WithEvents lblM15 As System.Windows.Forms.Label
    Friend WithEvents lblM14 As System.Windows.Forms.Label
    Friend WithEvents lblM13 As System.Windows.Forms.Label
    Friend WithEvents lblM12 As System.Windows.Forms.Label
    Friend WithEvents lblM11 As System.Windows.Forms.Label
    Friend WithEvents lblM10 As System.Windows.Forms.Label
    Friend WithEvents lblM09 As System.Windows.Forms.Label
    Friend WithEvents lblM20 As System.Windows.Forms.Label
    Friend WithEvents lblM19 As System.Windows.Forms.Label
    Friend WithEvents lblM18 As System.Windows.Forms.Label
    Friend WithEvents lblM17 As System.Windows.Forms.Label
    Friend WithEvents ChkT01 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM01 As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ChkM21 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT21 As System.Windows.Forms.CheckBox
    Friend WithEvents lblM21 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ChkM61 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT61 As System.Windows.Forms.CheckBox
    Friend WithEvents lblM61 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ChkM41 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT41 As System.Windows.Forms.CheckBox
    Friend WithEvents lblM41 As System.Windows.Forms.Label
    Friend WithEvents lblM40 As System.Windows.Forms.Label
    Friend WithEvents lblM39 As System.Windows.Forms.Label
    Friend WithEvents lblM38 As System.Windows.Forms.Label
    Friend WithEvents lblM37 As System.Windows.Forms.Label
    Friend WithEvents lblM36 As System.Windows.Forms.Label
    Friend WithEvents lblM35 As System.Windows.Forms.Label
    Friend WithEvents lblM34 As System.Windows.Forms.Label
    Friend WithEvents lblM33 As System.Windows.Forms.Label
    Friend WithEvents lblM32 As System.Windows.Forms.Label
    Friend WithEvents lblM31 As System.Windows.Forms.Label
    Friend WithEvents lblM30 As System.Windows.Forms.Label
    Friend WithEvents lblM29 As System.Windows.Forms.Label
    Friend WithEvents lblM28 As System.Windows.Forms.Label
    Friend WithEvents lblM27 As System.Windows.Forms.Label
    Friend WithEvents lblM26 As System.Windows.Forms.Label
    Friend WithEvents lblM25 As System.Windows.Forms.Label
    Friend WithEvents lblM24 As System.Windows.Forms.Label
    Friend WithEvents lblM23 As System.Windows.Forms.Label
    Friend WithEvents lblM22 As System.Windows.Forms.Label
    Friend WithEvents lblM60 As System.Windows.Forms.Label
    Friend WithEvents lblM59 As System.Windows.Forms.Label
    Friend WithEvents lblM58 As System.Windows.Forms.Label
    Friend WithEvents lblM57 As System.Windows.Forms.Label
    Friend WithEvents lblM56 As System.Windows.Forms.Label
    Friend WithEvents lblM55 As System.Windows.Forms.Label
    Friend WithEvents lblM54 As System.Windows.Forms.Label
    Friend WithEvents lblM53 As System.Windows.Forms.Label
    Friend WithEvents lblM52 As System.Windows.Forms.Label
    Friend WithEvents lblM51 As System.Windows.Forms.Label
    Friend WithEvents lblM50 As System.Windows.Forms.Label
    Friend WithEvents lblM49 As System.Windows.Forms.Label
    Friend WithEvents lblM48 As System.Windows.Forms.Label
    Friend WithEvents lblM47 As System.Windows.Forms.Label
    Friend WithEvents lblM46 As System.Windows.Forms.Label
    Friend WithEvents lblM45 As System.Windows.Forms.Label
    Friend WithEvents lblM44 As System.Windows.Forms.Label
    Friend WithEvents lblM43 As System.Windows.Forms.Label
    Friend WithEvents lblM42 As System.Windows.Forms.Label
    Friend WithEvents lblM80 As System.Windows.Forms.Label
    Friend WithEvents lblM79 As System.Windows.Forms.Label
    Friend WithEvents lblM78 As System.Windows.Forms.Label
    Friend WithEvents lblM77 As System.Windows.Forms.Label
    Friend WithEvents lblM76 As System.Windows.Forms.Label
    Friend WithEvents lblM75 As System.Windows.Forms.Label
    Friend WithEvents lblM74 As System.Windows.Forms.Label
    Friend WithEvents lblM73 As System.Windows.Forms.Label
    Friend WithEvents lblM72 As System.Windows.Forms.Label
    Friend WithEvents lblM71 As System.Windows.Forms.Label
    Friend WithEvents lblM70 As System.Windows.Forms.Label
    Friend WithEvents lblM69 As System.Windows.Forms.Label
    Friend WithEvents lblM68 As System.Windows.Forms.Label
    Friend WithEvents lblM67 As System.Windows.Forms.Label
    Friend WithEvents lblM66 As System.Windows.Forms.Label
    Friend WithEvents lblM65 As System.Windows.Forms.Label
    Friend WithEvents lblM64 As System.Windows.Forms.Label
    Friend WithEvents lblM63 As System.Windows.Forms.Label
    Friend WithEvents lblM62 As System.Windows.Forms.Label
    Friend WithEvents ChkM02 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT02 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM04 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT04 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM03 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT03 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM08 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT08 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM07 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT07 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM06 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT06 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM05 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT05 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM16 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT16 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM15 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT15 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM13 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT13 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM11 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT11 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM09 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT09 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM19 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT19 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM18 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT18 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM17 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT17 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM40 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT40 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM39 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT39 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM38 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT38 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM37 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT37 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM36 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT36 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM35 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT35 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM34 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT34 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM33 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT33 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM32 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT32 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM31 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT31 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM30 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT30 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM29 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT29 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM28 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT28 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM27 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT27 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM26 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT26 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM25 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT25 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM24 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT24 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM23 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT23 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM22 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT22 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM60 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT60 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM59 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT59 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM58 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT58 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM57 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT57 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM56 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT56 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM55 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT55 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM54 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT54 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM53 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT53 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM52 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT52 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM51 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT51 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM50 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT50 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM49 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT49 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM48 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT48 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM47 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT47 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM46 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT46 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM45 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT45 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM44 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT44 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM43 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT43 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM42 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT42 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM80 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT80 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM79 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT79 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM78 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT78 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM77 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT77 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM76 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT76 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM75 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT75 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM74 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT74 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM73 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT73 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM72 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT72 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM71 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT71 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM70 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT70 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM69 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT69 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM68 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT68 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM67 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT67 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM66 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT66 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM65 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT65 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM64 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT64 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM63 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT63 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkM62 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT62 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHeder As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSyobetu As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As NnsTextBox.NnsTextBox
    Friend WithEvents txtSyubetu_Nm As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC21 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC22 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC24 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC23 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC28 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC27 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC26 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC25 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC30 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC29 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC40 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC39 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC38 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC37 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC36 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC35 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC34 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC33 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC32 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC31 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC60 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC59 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC58 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC57 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC56 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC55 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC54 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC53 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC52 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC51 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC50 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC49 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC48 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC47 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC46 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC45 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC44 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC43 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC42 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC41 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC20 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC19 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC18 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC17 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC16 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC15 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC14 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC13 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC12 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC11 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC10 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC09 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC08 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC07 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC06 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC05 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC04 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC03 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC02 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC01 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC80 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC79 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC78 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC77 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC76 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC75 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC74 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC73 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC72 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC71 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC70 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC69 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC68 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC67 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC66 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC65 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC64 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC63 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC62 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC61 As NnsTextBox.NnsTextBox
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
End Class
