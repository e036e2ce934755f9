' Lets the sales-CSV import definition be shown, edited, saved to an MT0591_*.XML file and loaded
' back from one. Loading goes through an open dialog, deserializes the file into mXml画面定義 with
' serializer and Shift_JIS, converts it into the shared gudt項目Data table and then fills the row
' controls through sub定義_Disp. Saving runs the other way: a save dialog picks the path,
' SubXml書出し_Set rebuilds each comma-separated line of mXml画面定義 from the controls, and the object
' is serialized back. Each row's gtxtC Tag holds the index of the gudt項目Data item shown on that
' row, and both Sub確定処理 and the writer use it to find the item behind a row. The dialog helpers
' report to gobjCommDB with status 0 for a chosen file, 1 for cancel and 3 for a name that does
' not match.
Option Strict Off
Option Explicit On

Imports System.IO                   'ADD 2009/05/07 NOTEの置き換え(Imports追加)
Imports System.Text                 'ADD 2009/05/07 NOTEの置き換え(Imports追加)
Imports System.Xml                  'ADD 2009/05/07 NOTEの置き換え(Imports追加)

Partial Public Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, sub定義_Disp disables the header fields and the controls of every filled row, so
    ''' the definition can only be viewed.
    ''' </summary>
    Public gblnRead_only As Boolean
    ''' <summary>
    ''' Deserialized definition; each member holds one comma-separated line, and the writer rewrites
    ''' these strings in place before serializing.
    ''' </summary>
    Public mXml画面定義 As XmlData                     'ADD 2009/05/07 NOTEの置き換え(XmlData)
    Public mstrXml画面定義_File As String              'ADD 2009/05/07 NOTEの置き換え(XmlData)
    ''' <summary>
    ''' Encoding for both the reader and the writer of the definition file; it and serializer must
    ''' be assigned before a load or a save runs.
    ''' </summary>
    Public Shift_JIS As System.Text.Encoding          'ADD 2009/05/07 NOTEの置き換え(XmlData)
    Public serializer As System.Xml.Serialization.XmlSerializer    'ADD 2009/05/07 NOTEの置き換え(XmlData)
    ''' <summary>
    ''' Function-key flags; subFkey_Function copies indexes 1 to 24 to the footer.
    ''' </summary>
    Private Fkey(24) As Boolean
    ''' <summary>
    ''' Fields of the line being rebuilt; SubXml書出し_Set fills it by splitting a member and
    ''' SubXML_1line_Head joins it back, so those two steps must run in that order.
    ''' </summary>
    Private mstrdata() As String
    Private Const C_F確定 As Integer = 12

    ''' <summary>
    ''' Copies the shared header values and the item table onto the form. Items 2 to 150 are
    ''' scanned, and those with a name are packed onto rows from 2 upward, so empty items leave no
    ''' gap: if items 2 and 4 have names and item 3 does not, item 2 goes on row 2 and item 4 on row
    ''' 3, whose Tag is set to 4.
    ''' </summary>
    Private Sub sub定義_Disp()
        Const cnst行数 As Integer = 150                         'ADD 2009/05/07 NOTEの置き換え(cnst行数の中味)
        Dim index, i As Integer

        Me.txtName.Text = gstrMT0591Title.Trim()
        ' Option Strict is off, so the integer flag converts to Checked: 0 clears the box and any
        ' other value ticks it.
        Me.ChkSyobetu.Checked = gint1LineFlag
        Me.txtSyubetu_Nm.Text = gstr種別
        Me.ChkHeder.Checked = gint2LineFlag

        '---------------------------------------------------------------------
        '項目定義の変更はできない為、テキストボックスは使用不可とする
        If gblnRead_only = True Then                        'ADD 2009/05/07 NOTEの置き換え(gblnRead_only)
            Me.txtName.Enabled = False
            Me.ChkSyobetu.Enabled = False
            Me.txtSyubetu_Nm.Enabled = False
            Me.ChkHeder.Enabled = False
        Else
            Me.txtName.Enabled = True
            Me.ChkSyobetu.Enabled = True
            Me.txtSyubetu_Nm.Enabled = True
            Me.ChkHeder.Enabled = True
        End If
        '---------------------------------------------------------------------

        index = 1
        For i = 2 To cnst行数
            ' Comparing a string with Nothing is also true for an empty string, so blank names are
            ' skipped as well.
            If gudt項目Data(i).strName = Nothing Then
            Else
                ' index counts the filled rows and starts at 1, so the first named item lands on
                ' row 2; the Tag set below records which item each row shows.
                index = index + 1
                '項目名表示
                glblM(index).Text = gudt項目Data(i).strName.Trim() + " :"
                'チェックボックス表示
                gChkT(index).Checked = gudt項目Data(i).intFlag
                '項目列表示
                gtxtC(index).Text = Format(gudt項目Data(i).intColam, "#0")
                '項目インデックスセット
                gtxtC(index).Tag = i
                '合計チェックボックス表示
                gchkM(index).Checked = gudt項目Data(i).intCheck

                '---------------------------------------------------------------------
                '項目定義の変更はできない為、テキストボックスは使用不可とする
                If gblnRead_only = True Then                'ADD 2009/05/07 NOTEの置き換え(gblnRead_only)
                    gChkT(index).Enabled = False
                    gtxtC(index).Enabled = False
                    gchkM(index).Enabled = False
                Else
                    gChkT(index).Enabled = True
                    gtxtC(index).Enabled = True
                    gchkM(index).Enabled = True
                End If
                '---------------------------------------------------------------------

            End If
        Next

        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Copies the form back into the shared header values, and rows 2 to 60 into the items named by
    ''' each row's Tag. It also recomputes gintMax_URTZMcolam as the largest column of any item
    ''' whose first check box is ticked; unticked items are ignored. Example: ticked items at
    ''' columns 3 and 12 and an unticked one at 20 give 12.
    ''' </summary>
    Private Sub Sub確定処理()
        Const cnst行数 As Integer = 60                   'ADD 2009/05/07 NOTEの置き換え(cnst行数の中味)
        Dim index, i As Integer

        ' Reset first so the maximum reflects only this pass; if nothing is ticked it stays 0.
        gintMax_URTZMcolam = 0
        gstrMT0591Title = Me.txtName.Text.Trim()
        ' A ticked box is True, which is -1 as a number, so multiplying by -1 stores 1 for ticked
        ' and 0 for unticked.
        gint1LineFlag = Me.ChkSyobetu.Checked * (-1)
        gstr種別 = Me.txtSyubetu_Nm.Text.Trim()
        gint2LineFlag = Me.ChkHeder.Checked * (-1)

        For i = 2 To cnst行数
            ' The Tag holds the item index set by sub定義_Disp, so edits go back to the same item
            ' even though the rows are packed.
            index = gtxtC(i).Tag
            gudt項目Data(index).intFlag = gChkT(i).Checked * (-1)
            ' Val reads an empty column as 0, the column that is ignored.
            gudt項目Data(index).intColam = Val(gtxtC(i).Text)
            gudt項目Data(index).intCheck = gchkM(i).Checked * (-1)

            'URTZMから引用する場合
            If (gudt項目Data(index).intFlag) > 0 Then
                If gudt項目Data(index).intColam > gintMax_URTZMcolam Then
                    gintMax_URTZMcolam = gudt項目Data(index).intColam
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Pushes the local function-key flags 1 to 24 to the shared footer control and redraws it with
    ''' mode 1.
    ''' </summary>
    Private Sub subFkey_Function()
        Dim index As Integer
        For index = 1 To 24
            CntFP.mcntFPintF_FUNC(index) = Fkey(index)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub
    Private Sub ChkSyobetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSyobetu.CheckedChanged

    End Sub
#Region "定義書登録(ローカル)"
    ''' <summary>
    ''' Runs the save: clears the status message, prepares gobjCommDB's write settings, asks for a
    ''' path and writes the file on status 0. Every other status puts a message in the status area
    ''' and returns False, so True comes only from a completed write.
    ''' </summary>
    Private Function Fnc定義書出処理_Main() As Boolean
        Dim blnRtn As Boolean

        '初期化
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
        With gobjCommDB
            .mstrCSV_Write_Path = gstrAPL_PATH + "\INI"
            ' The dialog title is the header title with full-width and half-width spaces removed,
            ' followed by the program ID and a fixed suffix.
            .mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") + "_" + gstrPGMID + "_定義書込み"
            .mstrCSV_Write_File_Name = "MT0591_*.XML"
            ' This pattern both filters the dialog and is what the chosen file name must match.
            .mstrCSV_Write_Name = "MT0591_*.XML"
            ' Cleared so that no path from an earlier save is left behind when the dialog does not
            ' store a new one.
            .mstrCSV_Write_File_Name = Nothing

            ' The shared gobjWriteFD holds the dialog only for the duration of the call below.
            gobjWriteFD = New SaveFileDialog()
            .mintCSV_Write_Status = Fnc定義_write_File_Get()
            gobjWriteFD = Nothing

            Select Case .mintCSV_Write_Status
                Case 0                          ''True End
                    blnRtn = Fnc定義_File_write(gobjCommDB.mstrCSV_Write_File_Name)

                Case 1                          ''cancel
                    With gobjCommDB
                        If .FncGET_MSG(21, 21) = True Then                                      '21:キャンセルしました。
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False

                Case 2                          ''file error
                    With gobjCommDB
                        If .FncGET_MSG(22, 22) = True Then                                      '22:該当ファイルが存在しません。
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False

                Case 3                          'コマンドファイル以外選択
                    'MT0591は、2ドキュメント存在
                    '・売上ＣＳＶ_定義ファイル設定
                    '・売上ＣＳＶ_項目定義
                    CntFP.mcntFPstrMsg = "売上ＣＳＶ取込定義ファイル以外を指定しました。"
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False
            End Select
        End With

        Return (blnRtn)
    End Function
    ''' <summary>
    ''' Shows the save dialog and stores the full chosen path in mstrCSV_Write_File_Name. Returns 0
    ''' on success, 1 on cancel and 3 when the name cannot be made to match the pattern; with an
    ''' empty pattern it returns 0 without storing a path.
    ''' </summary>
    Private Function Fnc定義_write_File_Get() As Integer
        Dim strFileName, strFolder As String
        Dim intRtn As Integer
        Dim index As Integer


        intRtn = 0
        '出力先のフォルダを指定する
        With gobjWriteFD
            .Title = gobjCommDB.mstrCSV_Write_Title
            .InitialDirectory = gobjCommDB.mstrCSV_Write_Path
            .FilterIndex = 2
            .RestoreDirectory = True
            ' These two settings make the dialog ask before replacing an existing file and before
            ' creating a new one.
            .OverwritePrompt = True
            .CreatePrompt = True
            If gobjCommDB.mstrCSV_Write_Name = vbNullString Then
                .Filter = "定義ファイル(*.xml)|*.Xml"
            Else
                .Filter = "ファイル(" & gobjCommDB.mstrCSV_Write_Name & ")|" & gobjCommDB.mstrCSV_Write_Name
            End If

            '[ファイル保存]ダイアログボックスを表示する
            If .ShowDialog() = DialogResult.OK Then

                If gobjCommDB.mstrCSV_Write_Name = vbNullString Then
                    GoTo Exit_Final
                End If

                '最後のパス区切りを捜す
                index = .FileName.LastIndexOf(IO.Path.DirectorySeparatorChar)
                '最後の文字から後がファイル名
                strFileName = .FileName.Substring(index + 1)
                'ファイル名のチェック
                If strFileName.ToUpper Like gobjCommDB.mstrCSV_Write_Name.ToUpper Then
                Else
                    ' A name that does not match gets the MT0591_ prefix: abc.xml becomes
                    ' MT0591_abc.xml, which matches MT0591_*.XML, while abc.txt becomes
                    ' MT0591_abc.txt, which still fails the next check.
                    strFileName = "MT0591_" + .FileName.Substring(index + 1)
                End If

                '最後の文字までがフォルダーパス
                strFolder = .FileName.Substring(0, index + 1)
                ' Both sides are upper-cased, so the Like match ignores case; strFolder already
                ' ends with the separator, so the two parts join directly.
                If strFileName.ToUpper Like gobjCommDB.mstrCSV_Write_Name.ToUpper Then
                    gobjCommDB.mstrCSV_Write_File_Name = strFolder & strFileName

                Else
                    MsgBox("売上ＣＳＶ取込定義ファイル以外 : " + strFileName + " が選択されました。", MsgBoxStyle.OkOnly)  'MOD 2009/05/07 NOTEの置き換え(MsgBox関数)
                    intRtn = 3
                End If
            Else
                intRtn = 1
            End If
Exit_Final:
        End With

        Return (intRtn)

    End Function

    '[OK]処理、データ出力展開
    Private Function Fnc定義_File_write(ByVal strFile As String) As Boolean
        '-----------------------------------------------------------

        Fnc定義_File_write = True
        ' Refreshes every line of mXml画面定義 from the form, so the file reflects the current
        ' controls rather than the last loaded data.
        Call SubXml書出し_Set()

        Dim fsWrite As System.IO.StreamWriter
        ' False overwrites an existing file instead of appending to it.
        fsWrite = New System.IO.StreamWriter(strFile, False, Shift_JIS)
        serializer.Serialize(fsWrite, mXml画面定義)
        fsWrite.Close()

        MsgBox("売上ＣＳＶ取込定義ファイル" + vbCrLf + vbCrLf + _
               strFile + " を登録しました。　")                             'MOD 2009/05/07 NOTEの置き換え(MsgBox関数)

    End Function

    ''' <summary>
    ''' Rebuilds the name, type and header lines by splitting each member, replacing some fields and
    ''' joining it again. It then rebuilds one item line for each display row from 2 to 60 into the
    ''' member named for that row.
    ''' </summary>
    Private Sub SubXml書出し_Set()
        Const cnst行数 As Integer = 74                      'MOD 2009/05/07 NOTEの置き換え(cnst行数の中味)
        Dim Xml名称 As String
        Dim Xml種別１ As String

        ' Padding with spaces ensures there are at least 27 Shift_JIS bytes for Fnc文字列 to cut, so
        ' a short name still fills the 27-byte field.
        Xml名称 = Me.txtName.Text.Trim & Space(50)
        Xml種別１ = Me.txtSyubetu_Nm.Text.Trim & Space(27)                        'MOD 2009/05/07 NOTEの置き換え(txtXml画面定義9)

        mstrdata = Split(mXml画面定義.Xml名称, ",")
        ' Field 1 holds the name; the other fields of the line stay as they were read.
        mstrdata(1) = Fnc文字列(Xml名称, 27)

        Call SubXML_1line_Head(mXml画面定義.Xml名称)


        mstrdata = Split(mXml画面定義.Xml種別, ",")
        ' Field 2 holds the check box as 0000 or 0001, and field 1 holds the type name cut to 27
        ' bytes.
        mstrdata(2) = Format(Me.ChkSyobetu.Checked * (-1), "0000")
        mstrdata(1) = Fnc文字列(Xml種別１, 27)

        Call SubXML_1line_Head(mXml画面定義.Xml種別)

        mstrdata = Split(mXml画面定義.Xmlヘダー, ",")
        ' Only the flag field of the header line changes.
        mstrdata(2) = Format(Me.ChkHeder.Checked * (-1), "0000")                  'MOD 2009/05/07 NOTEの置き換え(txtIni_Value1)
        Call SubXML_1line_Head(mXml画面定義.Xmlヘダー)

        ' The second argument is the display row, not the item number; the row's Tag decides which
        ' item's data goes into the named member.
        Call SubXML_1line_Item(mXml画面定義.Xml処理日付, 2)
        Call SubXML_1line_Item(mXml画面定義.Xml店舗, 3)
        Call SubXML_1line_Item(mXml画面定義.Xmlレジ, 4)
        Call SubXML_1line_Item(mXml画面定義.Xml区分, 5)
        Call SubXML_1line_Item(mXml画面定義.Xml履歴, 6)
        Call SubXML_1line_Item(mXml画面定義.Xmlカード, 7)
        Call SubXML_1line_Item(mXml画面定義.Xml伝票日付, 8)
        Call SubXML_1line_Item(mXml画面定義.Xml伝票番号, 9)
        Call SubXML_1line_Item(mXml画面定義.Xml行番号, 10)
        Call SubXML_1line_Item(mXml画面定義.Xml担当者, 11)
        Call SubXML_1line_Item(mXml画面定義.Xml仕入先, 12)
        Call SubXML_1line_Item(mXml画面定義.Xmlメーカー, 13)
        Call SubXML_1line_Item(mXml画面定義.Xml部門, 14)
        Call SubXML_1line_Item(mXml画面定義.Xml部門客数, 15)
        Call SubXML_1line_Item(mXml画面定義.Xml商品, 16)
        Call SubXML_1line_Item(mXml画面定義.Xmlミックス, 17)
        Call SubXML_1line_Item(mXml画面定義.Xml委託, 18)
        Call SubXML_1line_Item(mXml画面定義.Xml特売, 19)
        Call SubXML_1line_Item(mXml画面定義.Xml税区分, 20)
        Call SubXML_1line_Item(mXml画面定義.Xml数量, 21)
        Call SubXML_1line_Item(mXml画面定義.Xml原価, 22)
        Call SubXML_1line_Item(mXml画面定義.Xml原価S, 23)
        Call SubXML_1line_Item(mXml画面定義.Xml売価, 24)
        Call SubXML_1line_Item(mXml画面定義.Xml売価S, 25)
        Call SubXML_1line_Item(mXml画面定義.Xml売上売価, 26)
        Call SubXML_1line_Item(mXml画面定義.Xml売上売価S, 27)
        Call SubXML_1line_Item(mXml画面定義.Xml原価合計, 28)
        Call SubXML_1line_Item(mXml画面定義.Xml原価合計S, 29)
        Call SubXML_1line_Item(mXml画面定義.Xml売価合計, 30)
        Call SubXML_1line_Item(mXml画面定義.Xml売価合計S, 31)
        Call SubXML_1line_Item(mXml画面定義.Xml売上売価合計, 32)
        Call SubXML_1line_Item(mXml画面定義.Xml売上売価合計S, 33)
        Call SubXML_1line_Item(mXml画面定義.Xml値引区分, 34)                 'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xml値引, 35)
        Call SubXML_1line_Item(mXml画面定義.Xml値引S, 36)
        Call SubXML_1line_Item(mXml画面定義.Xml小計按分, 37)
        Call SubXML_1line_Item(mXml画面定義.Xmlミックス按分, 38)
        Call SubXML_1line_Item(mXml画面定義.Xml税金按分, 39)
        Call SubXML_1line_Item(mXml画面定義.Xml客層, 40)
        Call SubXML_1line_Item(mXml画面定義.Xml客層1, 41)
        Call SubXML_1line_Item(mXml画面定義.Xml売上時刻, 42)
        Call SubXML_1line_Item(mXml画面定義.Xml在庫更新, 43)
        Call SubXML_1line_Item(mXml画面定義.Xml品番, 44)                  'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xmlカラー, 45)                 'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xmlサイズ, 46)                 'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xml季節, 47)                  'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xmlカラー名称, 48)             'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.Xmlサイズ名称, 49)             'ADD 2010/04/19
        Call SubXML_1line_Item(mXml画面定義.XmlDummy, 50)
        Call SubXML_1line_Item(mXml画面定義.Xml計1, 51)
        Call SubXML_1line_Item(mXml画面定義.Xml計2, 52)
        Call SubXML_1line_Item(mXml画面定義.Xml計3, 53)
        Call SubXML_1line_Item(mXml画面定義.Xml計4, 54)
        Call SubXML_1line_Item(mXml画面定義.Xml計5, 55)
        Call SubXML_1line_Item(mXml画面定義.Xml計6, 56)
        Call SubXML_1line_Item(mXml画面定義.Xml計7, 57)
        Call SubXML_1line_Item(mXml画面定義.Xml計8, 58)
        Call SubXML_1line_Item(mXml画面定義.Xml計9, 59)
        Call SubXML_1line_Item(mXml画面定義.Xml計10, 60)

    End Sub
    ''' <summary>
    ''' Cuts a string to its first intI bytes in Shift_JIS, where full-width characters take two
    ''' bytes each. Example: ABC followed by 27 spaces is 30 bytes and gives ABC plus 24 spaces for
    ''' intI 27. The input must be at least intI bytes long, which the callers ensure by padding.
    ''' </summary>
    Private Function Fnc文字列(ByVal strdata As String, ByVal intI As Integer) As String
        Dim Datas() As Byte                             'DEL 2009/05/07 NOTEの置き換え(Option Strict用に設定)
        Dim sjisEnc As System.Text.Encoding
        Dim strRtn As String

        strRtn = ""
        sjisEnc = System.Text.Encoding.GetEncoding("shift_jis")       'shift_jis
        Datas = sjisEnc.GetBytes(strdata)
        strRtn = sjisEnc.GetString(Datas, 0, intI)

        Return (strRtn)

    End Function
    ''' <summary>
    ''' Joins fields 0 to 7 of mstrdata, each followed by a comma, adds one more comma and writes
    ''' the result back through strName. Fields after 7 are dropped, and mstrdata needs at least
    ''' eight elements. Example: a,b,c,d,e,f,g,h becomes a,b,c,d,e,f,g,h,,
    ''' </summary>
    Private Sub SubXML_1line_Head(ByRef strName As String)
        Dim Headtext As String
        Headtext = mstrdata(0) + ","
        Headtext = Headtext + mstrdata(1) + ","
        Headtext = Headtext + mstrdata(2) + ","
        Headtext = Headtext + mstrdata(3) + ","
        Headtext = Headtext + mstrdata(4) + ","
        Headtext = Headtext + mstrdata(5) + ","
        Headtext = Headtext + mstrdata(6) + ","
        Headtext = Headtext + mstrdata(7) + ","
        strName = Headtext + ","
    End Sub
    ''' <summary>
    ''' Builds the item line for display row intI from two sources: the name and the stored
    ''' attributes come from the item the row's Tag points to, while the flag, the column and the
    ''' sum check come from the row's controls, so edits not yet confirmed are written too. Flags
    ''' are written as 0000 or 0001 and the last field as one digit, and every field, the last
    ''' included, ends with a comma.
    ''' </summary>
    Private Sub SubXML_1line_Item(ByRef strName As String, ByVal intI As Integer)
        Dim Itemtext As String
        Itemtext = gudt項目Data(gtxtC(intI).Tag).strDummy + ","
        Itemtext = Itemtext + gudt項目Data(gtxtC(intI).Tag).strName + ","
        Itemtext = Itemtext + Format(((gChkT(intI).Checked * (-1))), "0000") + ","
        ' The column is zero-padded to at least 3 digits, so 7 becomes "007"; a blank column is
        ' written as "000".
        Itemtext = Itemtext + Format(CInt(Val(gtxtC(intI).Text)), "000") + ","
        Itemtext = Itemtext + Format(((gchkM(intI).Checked * (-1))), "0000") + ","
        Itemtext = Itemtext + Format(gudt項目Data(gtxtC(intI).Tag).intNumeric, "0000") + ","
        Itemtext = Itemtext + Format(gudt項目Data(gtxtC(intI).Tag).intZero, "0000") + ","
        Itemtext = Itemtext + Format(gudt項目Data(gtxtC(intI).Tag).intByte, "0000") + ","
        Itemtext = Itemtext + Format(gudt項目Data(gtxtC(intI).Tag).intNull, "0") + ","
        strName = Itemtext
    End Sub
#End Region
#Region "定義書読込み(ローカル)"
    ''' <summary>
    ''' Runs the load in the same way as the save: prepares gobjCommDB's read settings, shows an
    ''' open dialog and loads the chosen file on status 0; every other status sets a status message
    ''' and returns False.
    ''' </summary>
    Private Function Fnc定義検索処理_Main() As Boolean
        Dim blnRtn As Boolean

        '初期化
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。

        With gobjCommDB
            .mstrCSV_Read_Path = gstrAPL_PATH + "\INI"
            .mstrCSV_Read_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") + "_" + gstrPGMID + "_定義読込み"
            ' The pattern serves as the dialog filter, the name filled in when the dialog opens
            ' and the pattern the chosen name must match.
            .mstrCSV_Read_File_Name = "MT0591_*.XML"
            .mstrCSV_Raed_Name = "MT0591_*.XML"
            ' Cleared so that only the creation time from a successful pick is left afterwards.
            .mstrCSV_Raed_File_DateTime = Nothing

            gobjReadFD = New OpenFileDialog
            .mintCSV_Read_Status = fnc定義_Read_File_Get()
            gobjReadFD = Nothing

            Select Case .mintCSV_Read_Status
                Case 0                              ''True End
                    blnRtn = Fnc定義_File_Read(gobjCommDB.mstrCSV_Read_File_Name)

                Case 1                              ''cancel
                    With gobjCommDB
                        If .FncGET_MSG(21, 21) = True Then                                      '21:キャンセルしました。
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False

                Case 2                              ''file error
                    With gobjCommDB
                        If .FncGET_MSG(22, 22) = True Then                                      '22:該当ファイルが存在しません。
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False

                Case 3                              'コマンドファイル以外選択
                    'MT0591は、2ドキュメント存在
                    '・売上ＣＳＶ_定義ファイル設定
                    '・売上ＣＳＶ_項目定義
                    CntFP.mcntFPstrMsg = "売上ＣＳＶ取込定義ファイル以外が、選択されました。"
                    CntFP.cntsubFP_Disp(5)          '画面右下のメッセージの印字内容を更新。
                    blnRtn = False

            End Select
        End With

        Return (blnRtn)

    End Function
    ''' <summary>
    ''' Shows the open dialog, limited to existing files, and on a matching name stores the full
    ''' path and the file's creation time. Unlike the save dialog, it adds no prefix: a name outside
    ''' the pattern shows a message and returns 3, and cancel returns 1.
    ''' </summary>
    Private Function fnc定義_Read_File_Get() As Integer
        Dim strFileName As String
        Dim index As Integer
        Dim intRtn As Integer


        intRtn = 0
        '出力先のフォルダを指定する
        With gobjReadFD
            .Title = gobjCommDB.mstrCSV_Read_Title
            .InitialDirectory = gobjCommDB.mstrCSV_Read_Path
            '既存のファイルのみ選択可
            .CheckFileExists = True
            .FilterIndex = 2

            If gobjCommDB.mstrCSV_Raed_Name = vbNullString Then
                .Filter = "定義ファイル(MT0591_*.xml)|MT0591_*.Xml"
                .FileName = ""
            Else
                .Filter = "ファイル(" & gobjCommDB.mstrCSV_Raed_Name & ")|" & gobjCommDB.mstrCSV_Raed_Name
                ' With a pattern set, the name box opens showing the pattern itself.
                .FileName = gobjCommDB.mstrCSV_Raed_Name
            End If

            .ShowReadOnly = True
            .ReadOnlyChecked = True

            'ダイアログボックスを表示する
            If .ShowDialog() = DialogResult.OK Then

                If gobjCommDB.mstrCSV_Raed_Name = vbNullString Then
                    GoTo Exit_Final
                End If

                index = .FileName.LastIndexOf(IO.Path.DirectorySeparatorChar)
                '最後の文字から後がファイル名
                'ファイル名のチェック 2009/05/07 NOTEの置き換え(LIKE演算子)
                strFileName = .FileName.Substring(index + 1)

                If strFileName.ToUpper Like gobjCommDB.mstrCSV_Raed_Name.ToUpper Then
                    gobjCommDB.mstrCSV_Read_File_Name = .FileName
                    ' GetCreationTime gives the time the file was created, not the time it was
                    ' last written.
                    gobjCommDB.mstrCSV_Raed_File_DateTime = IO.File.GetCreationTime(.FileName)
                Else
                    MsgBox("売上ＣＳＶ取込定義ファイル以外 : " + strFileName + " が選択されました。", MsgBoxStyle.OkOnly)   'MOD 2009/05/07 NOTEの置き換え(MsgBox関数)
                    intRtn = 3
                End If

            Else
                intRtn = 1
            End If
Exit_Final:

        End With

        Return (intRtn)

    End Function
    '[OK]処理、データ出力展開
    Private Function Fnc定義_File_Read(ByVal strFile As String) As Boolean
        '-----------------------------------------------------------

        Fnc定義_File_Read = True
        ' Kept in a field so the path of the last loaded file stays available to the form.
        mstrXml画面定義_File = strFile

        ' When the file is missing nothing is loaded and the function still returns True.
        If System.IO.File.Exists(mstrXml画面定義_File) Then
            '読み込むファイルが存在しない時は、FileNotFoundExceptionがスローされる
            Dim sr As New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)

            'XMLファイルから読み込み、逆シリアル化する
            Try
                ' The result replaces the whole current definition; subXml_to_項目Data then turns it
                ' into gudt項目Data and sub定義_Disp shows it, so these three steps must run in this
                ' order.
                mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
                '閉じる
                sr.Close()

                'Xml_to_項目Data
                Call subXml_to_項目Data()
                Call sub定義_Disp()
                '-----------------------------------------------------------

            Catch ex As Exception
                ''appファイルが上書きされている場合、XmlSerializerはInvalidOperationExceptionをスローする
                With gobjCommDB
                    ' Any failure in reading, converting or showing the data lands here. It shows
                    ' message 90, closes the form and fails the load.
                    If .FncGET_MSG(90, 90) = True Then                                      'チェックデジットは正常ではありません。
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                Fnc定義_File_Read = False

                ' Closing again does no harm when the try block already closed the reader, and it
                ' closes the file when deserializing failed before that point.
                sr.Close()

                Me.Close()
            End Try
        End If

    End Function
#End Region

End Class
