' Stand-in for the maker's function-key panel control (cntFkeyPanel), which no registry serves.
' It draws keys 1 to 12 in one row and 13 to 24 (Shift) in a second, a message line and a progress bar.
Namespace cntFkeyPanel
    Public Class cntFkeyPanel
        Inherits UserControl

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPintPbar(1) As Integer
        Public mcntFPstrMsg As String

        Public Event cntFkey_Down(ByVal e As Integer)

        Private mlblKey(24) As Label
        Private mlblMsg As New Label
        Private mpbr As New ProgressBar

        Public Sub New()
            Dim wI As Integer
            For wI = 1 To 24
                mlblKey(wI) = New Label
                With mlblKey(wI)
                    .Tag = wI
                    .BorderStyle = BorderStyle.FixedSingle
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Size = New Size(80, 24)
                    .Location = New Point(4 + ((wI - 1) Mod 12) * 83, 20 + ((wI - 1) \ 12) * 26)
                    .Visible = False
                End With
                AddHandler mlblKey(wI).Click, AddressOf subKey_Click
                Controls.Add(mlblKey(wI))
            Next
            mlblMsg.Location = New Point(4, 2)
            mlblMsg.Size = New Size(700, 16)
            mpbr.Location = New Point(710, 4)
            mpbr.Size = New Size(280, 16)
            mpbr.Visible = False
            Controls.Add(mlblMsg)
            Controls.Add(mpbr)
            mcntFP_Init()
        End Sub

        Public Sub mcntFP_Init()
            Dim wI As Integer
            For wI = 0 To 24
                mcntFPintF_FUNC(wI) = False
                mcntFPstrL_NAME(wI) = ""
                mcntFPstrB_NAME(wI) = ""
                mcntFPcolBColor(wI) = SystemColors.Control
                mcntFPcolFColor(wI) = SystemColors.ControlText
            Next
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
            mcntFPstrMsg = ""
        End Sub

        ' 1: the keys, 5: the message, 6: the progress bar
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Dim wI As Integer
            Select Case intMode
                Case 1
                    For wI = 1 To 24
                        With mlblKey(wI)
                            .Text = mcntFPstrL_NAME(wI) & vbCrLf & mcntFPstrB_NAME(wI)
                            .Visible = Len(mcntFPstrL_NAME(wI) & mcntFPstrB_NAME(wI)) > 0
                            If mcntFPintF_FUNC(wI) Then
                                .BackColor = mcntFPcolBColor(wI)
                                .ForeColor = mcntFPcolFColor(wI)
                            Else
                                .BackColor = SystemColors.Control
                                .ForeColor = SystemColors.GrayText
                            End If
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    If mcntFPintPbar(0) > 0 Then
                        mpbr.Maximum = mcntFPintPbar(0)
                        mpbr.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mcntFPintPbar(0))
                        mpbr.Visible = True
                    Else
                        mpbr.Visible = False
                    End If
            End Select
        End Sub

        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            If intKey >= 1 And intKey <= 24 Then
                If mcntFPintF_FUNC(intKey) Then
                    RaiseEvent cntFkey_Down(intKey)
                End If
            End If
        End Sub

        Private Sub subKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            cntFkey_Down_Chk(CInt(CType(sender, Label).Tag))
        End Sub
    End Class
End Namespace
