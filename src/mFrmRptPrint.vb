''******************************************************************************
''機能：帳票出力画面（エラーリストのプレビュー・印刷・ＰＤＦ出力）
''******************************************************************************
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports

''' <summary>
''' Builds the error-list report when the form is shown and then previews it, prints it or exports
''' it to PDF.
''' </summary>
Public Class mFrmRptPrint
    Inherits System.Windows.Forms.Form

    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents Viewer1 As DataDynamics.ActiveReports.Viewer.Viewer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.Viewer1 = New DataDynamics.ActiveReports.Viewer.Viewer()
        Me.SuspendLayout()
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.Viewer1.Location = New System.Drawing.Point(0, 96)
        Me.Viewer1.Size = New System.Drawing.Size(1012, 520)
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.Controls.Add(Me.Viewer1)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.CntFP)
        Me.KeyPreview = True
        Me.Name = "mFrmRptPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = gstrPGMID & "(" & gHeaderTitle & "エラーリスト)"
        Me.ResumeLayout(False)
    End Sub

    '**********************************************************************************
    '処理名：Form Shownイベント処理（帳票作成 → gintPrintType 1:プレビュー 2:印刷 3:ＰＤＦ）
    '**********************************************************************************
    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim rpt As New RptMT0591_Out()

        CntHP.mcntHP_Init()
        CntHP.mcntHP_NAME(0) = gHeaderTitle & "エラーリスト"
        CntHP.mcntHP_Disp()
        CntFP.mcntFP_Init()
        ' F1 is the only function key this form enables, and it is labelled as the return key.
        CntFP.mcntFPintF_FUNC(1) = True
        CntFP.mcntFPstrL_NAME(1) = "F1"
        CntFP.mcntFPstrB_NAME(1) = "戻る"
        CntFP.mcntFPcolBColor(1) = Color.LightCoral
        CntFP.mcntFPcolFColor(1) = Color.Black
        CntFP.cntsubFP_Disp(1)

        'プログレスバーは本画面のパネルに表示
        gcntFP = CntFP
        ' The report runs before the branch, so the viewer, the printer and the exporter all
        ' receive the same finished document.
        rpt.Run()

        ' Any other print type leaves the form open with an empty viewer, and only F1 closes it.
        Select Case gintPrintType
            Case 1
                Viewer1.Document = rpt.Document
            Case 2
                rpt.Document.Print(gstrPrinterNm)
                Me.Close()
            Case 3
                Dim pdf As New Export.Pdf.PdfExport()
                ' The output path comes from gobjCommDB's file-name property, which this form
                ' reads but never sets.
                pdf.Export(rpt.Document, gobjCommDB.mstrCSV_Write_File_Name)
                Me.Close()
        End Select
    End Sub

    Private Sub mFrmRptPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            ' F1 to F12 become 1 to 12, so F3 gives 3 - 1 + 1... F3 minus F1 plus one, which is 3.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
        End If
    End Sub

    ''' <summary>
    ''' Only key number 1 is acted on here, and it closes the form.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        If e = 1 Then
            Me.Close()
        End If
    End Sub

End Class
