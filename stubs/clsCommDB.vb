'------------------------------------------------------------------------------
' Stand-in for the suite's common DB object (clsCommDB): the settings file
' (INI\初期設定.xml beside the exe), the database connection (PostgreSQL through
' Npgsql in place of Oracle; connection string from the settings), the DB clock,
' the message table, log files and the CSV open/save dialogs and line writer.
'------------------------------------------------------------------------------
Imports System.IO
Imports System.Text
Imports Npgsql

Namespace clsCommDB

    ''' <summary>Settings file contents; every value is kept as text.</summary>
    Public Class udtXml初期設定
        Public Xml会社 As String = "0"
        Public Xml店舗 As String = "0"
        Public Xml名称 As String = ""
        Public Xml端末 As String = "0"
        Public Xml端末名称 As String = ""
        Public Xml担当者 As String = "0"
        Public Xml複数起動 As String = "0"
        Public Xmlオラクル As String = ""
        Public XmlCSV_READ_PATH As String = ""
        Public XmlCSV_READ_PATHLast As String = ""
        Public XmlCSV_READ_Last As String = "0"
        Public XmlCSV_WRITE_PATH As String = ""
        Public XmlCSV_WRITE_PATHLast As String = ""
        Public XmlCSV_WRITE_Last As String = "0"
        Public XmlEXCEL_PATH As String = ""
        Public XmlPDF_PATH As String = ""
        Public XmlLOG_PATH As String = ""
        Public XmlLOG As String = "1"
        Public Xml端末Level As String = "0"
        Public Xml担当Level As String = "0"
        Public XmlメンテMode As String = "0"
        Public Xml実行チェック As String = "False"
        Public XmlSuperPassWord As String = "0"
        Public XmlPrintNo As String = "0"
        Public Xml検索 As String = "0"
        Public Xml処理店舗 As String = "0"
        Public Xmlプリンター As String = ""
        Public Xml週開始曜日 As String = "0"
        Public Xml下代表示 As String = "0"
        Public XmlTotalPage As String = "0"
    End Class

    Public Class mclsCommDB

        Public Const SettingsFile As String = "INI\初期設定.xml"

        Public mstrPATH As String
        Public Xml初期設定 As New udtXml初期設定
        Public mcnnMate As NpgsqlConnection

        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mstrMsg_1 As String

        Public mstrCSV_Read_Title As String
        Public mstrCSV_Read_Path As String
        Public mstrCSV_Read_File_Name As String
        Public mstrCSV_Raed_Name As String
        Public mstrCSV_Raed_File_DateTime As Date
        Public mintCSV_Read_Status As Integer

        Public mstrCSV_Write_Title As String
        Public mstrCSV_Write_Path As String
        Public mstrCSV_Write_Name As String
        Public mstrCSV_Write_Filter As String
        Public mstrCSV_Write_Filter_Chk As String
        Public mstrCSV_Write_File_Name As String
        Public mintCSV_Write_Status As Integer

        Private mintPrintSEQ As Integer

        ''' <summary>Print sequence, 1 to 999 and round again; each read takes the next number.</summary>
        Public ReadOnly Property mintPrintSEQ_999 As Integer
            Get
                mintPrintSEQ = mintPrintSEQ Mod 999 + 1
                Return mintPrintSEQ
            End Get
        End Property

        Private ReadOnly Property SettingsPath As String
            Get
                Return Path.Combine(mstrPATH, SettingsFile.Replace("\"c, Path.DirectorySeparatorChar))
            End Get
        End Property

        ''' <summary>Reads the settings file; False when it is missing or unreadable.</summary>
        Public Function pfc共通開始(ByVal frm As Object) As Boolean
            Try
                Dim ser As New Xml.Serialization.XmlSerializer(GetType(udtXml初期設定))
                Using sr As New StreamReader(SettingsPath, Encoding.UTF8)
                    Xml初期設定 = CType(ser.Deserialize(sr), udtXml初期設定)
                End Using
                mstrLogDir = If(String.IsNullOrEmpty(Xml初期設定.XmlLOG_PATH), Path.Combine(mstrPATH, "LOG"), Xml初期設定.XmlLOG_PATH)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Writes the settings back to the settings file.</summary>
        Public Sub psb共通終了()
            Dim ser As New Xml.Serialization.XmlSerializer(GetType(udtXml初期設定))
            Using sw As New StreamWriter(SettingsPath, False, New UTF8Encoding(False))
                ser.Serialize(sw, Xml初期設定)
            End Using
        End Sub

        Public Function pfcDBOpen() As Boolean
            Try
                mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                psbログ出力ERR_LOG("clsCommDB", "DB接続エラー", ex)
                Return False
            End Try
        End Function

        ''' <summary>Date (yyyyMMdd) and time (HHmmss) of the database clock.</summary>
        Public Sub pfcGetSysdate()
            Using cmd As New NpgsqlCommand("SELECT localtimestamp", mcnnMate)
                Dim dtm As Date = CDate(cmd.ExecuteScalar())
                mintSYSDATE = CInt(dtm.ToString("yyyyMMdd"))
                mintSYSDATE_Time = CInt(dtm.ToString("HHmmss"))
            End Using
        End Sub

        ''' <summary>Message of number intFrom (to intTo) from the message table into mstrMsg_1.</summary>
        Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            Try
                Dim dt As DataTable = StubDb.Query(mcnnMate, "SELECT msg FROM msgmf WHERE no BETWEEN @p0 AND @p1 ORDER BY no", intFrom, intTo)
                If dt.Rows.Count = 0 Then Return False
                mstrMsg_1 = CStr(dt.Rows(0)("msg"))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Log folder of the settings (LOG beside the exe when none is set); the log
        ''' writers are shared, so they still serve once the form has let go of this object.</summary>
        Private Shared mstrLogDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LOG")

        Private Shared Function LogFile(ByVal strKind As String) As String
            Directory.CreateDirectory(mstrLogDir)
            Return Path.Combine(mstrLogDir, strKind & Now.ToString("yyyyMMdd") & ".log")
        End Function

        Public Shared Sub psbログ出力(ByVal strMsg As String)
            File.AppendAllText(LogFile("LOG"), Now.ToString("yyyy/MM/dd HH:mm:ss") & "," & strMsg & vbNewLine)
        End Sub

        Public Shared Sub psbログ出力ERR_LOG(ByVal strPGMID As String, ByVal strMsg As String, ByVal ex As Exception)
            Dim strLine As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & "," & strPGMID & "," & strMsg
            If ex IsNot Nothing Then strLine &= "," & ex.Message
            File.AppendAllText(LogFile("ERR"), strLine & vbNewLine)
        End Sub

        ''' <summary>Open dialog for a CSV file: status 0 chosen, 1 cancel, 2 file missing, 3 other.</summary>
        Public Sub pfcCSV_READ_Main()
            Try
                Using dlg As New OpenFileDialog
                    dlg.Title = mstrCSV_Read_Title
                    dlg.InitialDirectory = mstrCSV_Read_Path
                    dlg.Filter = "CSVファイル(" & mstrCSV_Raed_Name & ")|" & mstrCSV_Raed_Name
                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Read_Status = 1
                    ElseIf Not File.Exists(dlg.FileName) Then
                        mintCSV_Read_Status = 2
                    Else
                        mstrCSV_Read_File_Name = dlg.FileName
                        mstrCSV_Read_Path = Path.GetDirectoryName(dlg.FileName)
                        mintCSV_Read_Status = 0
                    End If
                End Using
            Catch ex As Exception
                mintCSV_Read_Status = 3
            End Try
        End Sub

        ''' <summary>Save dialog: status 0 chosen and writable, 1 cancel, 2 cannot be created, 3 other.</summary>
        Public Sub pfcCSV_Write_Main()
            Try
                Using dlg As New SaveFileDialog
                    dlg.Title = mstrCSV_Write_Title
                    dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Write_Status = 1
                        Exit Sub
                    End If
                    Dim strFile As String = dlg.FileName
                    If Not strFile.ToUpper.EndsWith(mstrCSV_Write_Filter_Chk.ToUpper) Then strFile &= mstrCSV_Write_Filter_Chk
                    Try
                        File.Open(strFile, FileMode.Create, FileAccess.Write).Close()
                    Catch ex As IOException
                        mintCSV_Write_Status = 2
                        Exit Sub
                    Catch ex As UnauthorizedAccessException
                        mintCSV_Write_Status = 2
                        Exit Sub
                    End Try
                    mstrCSV_Write_File_Name = strFile
                    mstrCSV_Write_Path = Path.GetDirectoryName(strFile)
                    mintCSV_Write_Status = 0
                End Using
            Catch ex As Exception
                mintCSV_Write_Status = 3
            End Try
        End Sub

        ''' <summary>Writes one line to mstrCSV_Write_File_Name (a new file unless blnAppend).</summary>
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strData As String) As Boolean
            Try
                If Not strData.EndsWith(vbNewLine) Then strData &= vbNewLine
                Using fs As New FileStream(mstrCSV_Write_File_Name, If(blnAppend, FileMode.Append, FileMode.Create), FileAccess.Write)
                    Dim bytData() As Byte = Encoding.Default.GetBytes(strData)
                    fs.Write(bytData, 0, bytData.Length)
                End Using
                Return True
            Catch ex As Exception
                psbログ出力ERR_LOG(strPGMID, "CSV書込エラー", ex)
                Return False
            End Try
        End Function

    End Class

End Namespace
