' Part of a Windows Forms form class that holds a public flag, a definition-file path and five
' integer action codes for use elsewhere in the class.
Imports System.IO.IsolatedStorage
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public gblnSetFlag As Boolean
    Public mstr画面定義_File As String             '//定義PATH (画面デフォルト時に使用) frmMasterBaseより取得

    ''' <summary>
    ''' The five codes take distinct values 1, 3, 5, 8 and 9, which leave gaps.
    ''' </summary>
    Private Const C_F戻る As Integer = 1
    Private Const C_F中止 As Integer = 3
    Private Const C_F初期化 As Integer = 5
    Private Const C_F読込 As Integer = 8
    Private Const C_F書出 As Integer = 9

End Class
