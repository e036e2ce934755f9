'------------------------------------------------------------------------------
' Stand-ins for the suite's helpers: JAN check digit (clsJAN), tax calculation
' (cls共通TAX), the password dialog (frmPassWord), the store selection holder
' (frm店舗選択) and the master search dialog (frmMASTER_GET, staff master).
'------------------------------------------------------------------------------
Imports Npgsql

Namespace clsJAN
    Public Class mclsJAN
        Public mlngInJAN As Long

        ''' <summary>Check digit of an EAN-8 (up to 8 digits) or EAN-13 code.</summary>
        Public Function fncＪＡＮ_Chk() As Boolean
            Dim strJAN As String = mlngInJAN.ToString()
            If strJAN.Length > 13 Then Return False
            strJAN = strJAN.PadLeft(If(strJAN.Length <= 8, 8, 13), "0"c)
            Dim intSum As Integer = 0
            For i As Integer = strJAN.Length - 2 To 0 Step -1
                intSum += CInt(strJAN.Substring(i, 1)) * If((strJAN.Length - 2 - i) Mod 2 = 0, 3, 1)
            Next
            Return (10 - intSum Mod 10) Mod 10 = CInt(strJAN.Substring(strJAN.Length - 1))
        End Function
    End Class
End Namespace

Namespace cls共通TAX
    Public Class mcls共通TAX
        Public mintInKeta As Integer          '小数桁数
        Public mintInType As Integer          '端数 0:切捨 1:四捨五入 2:切上
        Public mintTAX As Decimal             '税率(%)
        Public mdecTAXInData As Decimal       '税込
        Public mdecTAXOutData As Decimal      '税抜

        ''' <summary>Price with tax from the price without.</summary>
        Public Sub subTAXIN()
            mdecTAXInData = Hasu(mdecTAXOutData * (100 + mintTAX) / 100)
        End Sub

        ''' <summary>Price without tax from the price with.</summary>
        Public Sub subTAXOut()
            mdecTAXOutData = Hasu(mdecTAXInData * 100 / (100 + mintTAX))
        End Sub

        Private Function Hasu(ByVal decData As Decimal) As Decimal
            Dim decScale As Decimal = CDec(10 ^ mintInKeta)
            Select Case mintInType
                Case 1 : Return Math.Round(decData, mintInKeta, MidpointRounding.AwayFromZero)
                Case 2 : Return Math.Sign(decData) * Math.Ceiling(Math.Abs(decData) * decScale) / decScale
                Case Else : Return Math.Truncate(decData * decScale) / decScale
            End Select
        End Function
    End Class
End Namespace

Namespace frmPassWord
    ''' <summary>Asks for a number; mintPassWord holds it, or -1 when cancelled.</summary>
    Public Class mfrmPassWord
        Inherits Form
        Public mintPassWord As Integer
        Friend WithEvents txtPassWord As New TextBox With {.Location = New Point(20, 40), .Width = 200, .PasswordChar = "*"c}
        Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(20, 80), .DialogResult = DialogResult.OK}
        Friend WithEvents btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(120, 80), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "パスワード入力"
            ClientSize = New Size(260, 130)
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(New Label With {.Text = "パスワード :", .Location = New Point(20, 15), .AutoSize = True})
            Controls.AddRange(New Control() {txtPassWord, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        ''' <summary>The one instance is shown again and again: each showing starts in the box.</summary>
        Private Sub mfrmPassWord_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
            txtPassWord.Focus()
        End Sub

        Private Sub mfrmPassWord_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
            If DialogResult <> DialogResult.OK OrElse Not Integer.TryParse(txtPassWord.Text, mintPassWord) Then mintPassWord = -1
            txtPassWord.Text = ""
        End Sub
    End Class
End Namespace

Namespace frm店舗選択
    Public Structure udtTENPO_SET
        Public blnTSEL As Boolean
        Public intCd As Integer
    End Structure

    ''' <summary>Holds the stores chosen for a run; none are chosen unless a caller fills it.</summary>
    Public Class mfrm店舗選択
        Public mcnnMate As NpgsqlConnection
        Public gobjcommDB As clsCommDB.mclsCommDB
        Public mintTenpo_Max As Integer
        Public mudtTENPO_SET() As udtTENPO_SET
    End Class
End Namespace

Namespace frmMASTER_GET
    ''' <summary>Lists the rows of master mintInMaster (14 = staff) for company mintInKaisya;
    ''' OK returns the chosen code in mlngOutCD with mblnOutFlag True.</summary>
    Public Class mfrmMASTER_GET
        Inherits Form
        Public mobjCmn As clsCommDB.mclsCommDB
        Public mcnnMate As NpgsqlConnection
        Public mblnInCond1_Flag, mblnInCond2_Flag As Boolean
        Public mstrInCond1_Name, mstrInCond2_Name As String
        Public mlngInCond1_From, mlngInCond1_To, mlngInCond2_From, mlngInCond2_To As Long
        Public mintInMaster As Integer
        Public mintInKaisya As Integer
        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Friend WithEvents lstMaster As New ListBox With {.Location = New Point(10, 10), .Size = New Size(360, 300)}
        Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(10, 320), .DialogResult = DialogResult.OK}
        Friend WithEvents btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(110, 320), .DialogResult = DialogResult.Cancel}
        Private mlngCD As New List(Of Long)

        Public Sub New()
            Text = "マスター検索"
            ClientSize = New Size(380, 360)
            StartPosition = FormStartPosition.CenterScreen
            Controls.AddRange(New Control() {lstMaster, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        Private Sub mfrmMASTER_GET_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            If mintInMaster <> 14 Then Exit Sub
            For Each dr As DataRow In Query(mcnnMate, "SELECT cd, name FROM tantomf WHERE kaisya = @p0 ORDER BY cd", mintInKaisya).Rows
                mlngCD.Add(CLng(dr("cd")))
                lstMaster.Items.Add(Format(CLng(dr("cd")), "00000") & "  " & CStr(dr("name")))
            Next
        End Sub

        Private Sub lstMaster_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstMaster.DoubleClick
            btnOK.PerformClick()
        End Sub

        Private Sub mfrmMASTER_GET_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
            mblnOutFlag = DialogResult = DialogResult.OK AndAlso lstMaster.SelectedIndex >= 0
            If mblnOutFlag Then mlngOutCD = mlngCD(lstMaster.SelectedIndex)
        End Sub
    End Class
End Namespace
