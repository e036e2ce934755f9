' Holds the state and designer-declared controls of a Windows Forms screen: flags, a function-key
' array, working values, and the objects used for a screen-definition XML file. The constructor
' runs the field initializers first, then InitializeComponent builds the controls. Dispose
' releases the designer's component container before handing off to the base form.
#Region " Option "

Option Strict On
Option Explicit On

#End Region 'Option

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mFrmMT0591
    Inherits System.Windows.Forms.Form

#Region " フォーム/クラス 定数・変数定義 "

    '*******************************
    'INITIALIZE
    '*******************************
#Region " System "

    '// DB Open
    Private mblnDBOpen As Boolean
    Private mstrCommand As String   'コマンド名

#End Region ' System

#Region " App "
    ''' <summary>
    ''' The upper bound 24 gives 25 slots, indices 0 through 24, all starting False.
    ''' </summary>
    Dim Fkey() As Boolean = New Boolean(24) {}

#Region " ﾌﾗｸ゛ "

    '// 処理終了
    Dim mblnChk_Cancel As Boolean
    '// エラーの場合
    Dim mblnERR_On As Boolean
    Dim mblnFButton_On As Boolean

#End Region ' フラグ
    '// コントロール
    Dim mconCONTROL As New Control()              '汎用コントロール

    '// ラベル
    Dim mlbl処理区分 As New Label()

#End Region 'フォームで使う変数

    '// 仕入部門
    Dim mintBumon As Integer

    '// 端数処理        
    Dim mintHasu As Integer


#Region " 画面定義XML "

    Public mXml画面定義 As mFrmMT0591.XmlData = Nothing          '// 画面定義XMLデータ
    ''' <summary>
    ''' This relative path begins with a backslash, so it is meant to be joined onto a base folder;
    ''' mstrXml画面定義_File is left unset here.
    ''' </summary>
    Public mstr画面定義_File As String = "\INI\MT0591_売上CSV取込.xml"
    Public mstrXml画面定義_File As String

#Region " XMLデータ定義 "

    ''' <summary>
    ''' The encoding is looked up once for each form instance, while the form is being constructed.
    ''' </summary>
    Public Shift_JIS As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Each form instance builds its own serializer for XmlData; the cost of building it falls on
    ''' form construction.
    ''' </summary>
    Public serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

#End Region 'XML データ定義

#End Region ' 画面定義XML

#End Region ' フォーム定数・変数定義   

#Region " Windows フォーム デザイナーで生成されたコード "

    ''' <summary>
    ''' Field initializers such as the serializer and encoding run before InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False (finalizer path), managed components are left alone; components
        ' is Nothing if the designer registered none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTouroku_Co As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOK_File As System.Windows.Forms.TextBox
    Friend WithEvents lblERR_Memo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNG_File As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRead_File As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnERROn As System.Windows.Forms.RadioButton
    Friend WithEvents rbnERROff As System.Windows.Forms.RadioButton
    Friend WithEvents lblヘッド As System.Windows.Forms.Label
    Friend WithEvents lbl種別 As System.Windows.Forms.Label
    Friend WithEvents lblNG_CO As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

#End Region


End Class
