' Stand-in for the maker's input text box control (NnsTextBox), which no registry serves.
' It keeps the settings that the designer files give it; NnsSelAll selects the text on entry and
' NnsNextFocus moves to the next control on Enter.
Namespace NnsTextBox
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            全角のみ
        End Enum

        Public Enum USE_MODE
            開発
        End Enum

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsMode As USE_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then SelectAll()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If NnsNextFocus And e.KeyCode = Keys.Enter And Not e.Handled Then
                e.Handled = True
                If FindForm() IsNot Nothing Then FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub
    End Class
End Namespace
