'------------------------------------------------------------------------------
' Stand-ins for the suite's screen parts: the function-key panel (cntFkeyPanel,
' two layers of 12 keys, message line, progress bar), the header panel
' (cntHeadPanel) with their 86 variants, and the NnsTextBox text box.
'------------------------------------------------------------------------------

Namespace cntFkeyPanel
    Public Class cntFkeyPanel
        Inherits UserControl

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String
        Public mcntFPintPbar(1) As Integer

        Public Event cntFkey_Down(ByVal e As Integer)
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        Private mintLayer As Integer = 1
        Private ReadOnly mbtnKey(12) As Button
        Private ReadOnly mlblMsg As New Label
        Private ReadOnly mpbrBar As New ProgressBar

        Public Sub New()
            For i As Integer = 1 To 12
                Dim intKey As Integer = i
                mbtnKey(i) = New Button With {.Enabled = False}
                AddHandler mbtnKey(i).Click, Sub() Press(intKey + (mintLayer - 1) * 12)
                AddHandler mbtnKey(i).MouseEnter, Sub() RaiseEvent cntFkey_Mouse(True, intKey)
                AddHandler mbtnKey(i).MouseLeave, Sub() RaiseEvent cntFkey_Mouse(False, intKey)
                Controls.Add(mbtnKey(i))
            Next
            Controls.Add(mlblMsg)
            Controls.Add(mpbrBar)
            Size = New Size(1012, 100)
        End Sub

        ''' <summary>The 12 keys share the panel's width, placed when the panel lays out (after
        ''' the form's font scaling has sized the panel and its children).</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim intW As Integer = (Width - 8) \ 12
            For i As Integer = 1 To 12
                If mbtnKey(i) IsNot Nothing Then mbtnKey(i).SetBounds(4 + (i - 1) * intW, 4, intW - 4, 60)
            Next
            mlblMsg.SetBounds(4, 70, Width - 312, 24)
            mpbrBar.SetBounds(Width - 302, 70, 296, 20)
        End Sub

        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
        End Sub

        ''' <summary>1 and 2 show a key layer, 5 the message, 6 the progress bar.</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1, 2
                    mintLayer = intMode
                    For i As Integer = 1 To 12
                        Dim intSlot As Integer = i + (intMode - 1) * 12
                        mbtnKey(i).Text = mcntFPstrL_NAME(intSlot) & vbCrLf & mcntFPstrB_NAME(intSlot)
                        ' A key switched off while it has the focus hands the focus to the form, so
                        ' the keyboard still reaches the form's key handler.
                        If Not mcntFPintF_FUNC(intSlot) AndAlso mbtnKey(i).Focused AndAlso FindForm() IsNot Nothing Then FindForm().ActiveControl = Nothing
                        mbtnKey(i).Enabled = mcntFPintF_FUNC(intSlot)
                        mbtnKey(i).BackColor = mcntFPcolBColor(intSlot)
                        mbtnKey(i).ForeColor = mcntFPcolFColor(intSlot)
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    mpbrBar.Maximum = Math.Max(mcntFPintPbar(0), 0)
                    mpbrBar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mpbrBar.Maximum)
            End Select
        End Sub

        ''' <summary>A function key of the keyboard: 1-12 on the layer shown, 13-24 as they are.</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            Press(If(intKey <= 12, intKey + (mintLayer - 1) * 12, intKey))
        End Sub

        Public Sub cntsubFP_Focus(ByVal intKey As Integer)
            mbtnKey((intKey - 1) Mod 12 + 1).Focus()
        End Sub

        Private Sub Press(ByVal intSlot As Integer)
            If intSlot >= 1 AndAlso intSlot <= 24 AndAlso mcntFPintF_FUNC(intSlot) Then RaiseEvent cntFkey_Down(intSlot)
        End Sub
    End Class
End Namespace

Namespace cntFkeyPanel86
    Public Class cntFkeyPanel86
        Inherits cntFkeyPanel.cntFkeyPanel
    End Class
End Namespace

Namespace cntHaedPanel
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(9) As String
        Private ReadOnly mlblName(9) As Label

        Public Sub New()
            Size = New Size(1012, 96)
            BackColor = Color.Navy
            For i As Integer = 0 To 9
                mlblName(i) = New Label With {.ForeColor = Color.White, .AutoSize = False}
                Controls.Add(mlblName(i))
            Next
            mlblName(0).Font = New Font(Font.FontFamily, 16, FontStyle.Bold)
            mlblName(0).SetBounds(8, 8, 500, 30)
            mlblName(1).SetBounds(520, 8, 240, 24)
            mlblName(2).SetBounds(780, 8, 220, 24)
            For i As Integer = 3 To 9
                mlblName(i).SetBounds(8 + (i - 3) * 120, 44, 116, 24)
            Next
        End Sub

        Public Sub mcntHP_Init()
            For i As Integer = 0 To 9
                mcntHP_NAME(i) = ""
            Next
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 9
                mlblName(i).Text = mcntHP_NAME(i)
            Next
        End Sub
    End Class
End Namespace

Namespace cntHaedPanel86
    Public Class cntHeadPanel86
        Inherits cntHaedPanel.cntHeadPanel
    End Class
End Namespace

Namespace NnsTextBox
    Public Class NnsTextBox
        Inherits TextBox
    End Class
End Namespace
