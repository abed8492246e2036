' Stand-in for the maker's header panel control (cntHaedPanel), which no registry serves.
' It shows the title, program id, version, store, terminal, operator and printer.
Namespace cntHaedPanel
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(11) As String

        Private mlblName(11) As Label

        Public Sub New()
            Dim wI As Integer
            ' 0 title, 1 program id, 2 version, 3-4 store, 5-6 terminal, 7-8 operator, 11 printer
            Dim wPos() As Point = {New Point(250, 8), New Point(8, 8), New Point(8, 30), New Point(8, 60), New Point(88, 60),
                New Point(200, 60), New Point(280, 60), New Point(400, 60), New Point(480, 60),
                New Point(600, 60), New Point(680, 60), New Point(780, 60)}
            For wI = 0 To 11
                mlblName(wI) = New Label
                mlblName(wI).Location = wPos(wI)
                mlblName(wI).AutoSize = True
                Controls.Add(mlblName(wI))
            Next
            mlblName(0).Font = New Font(Font.FontFamily, 16, FontStyle.Bold)
            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            Dim wI As Integer
            For wI = 0 To 11
                mcntHP_NAME(wI) = ""
            Next
        End Sub

        Public Sub mcntHP_Disp()
            Dim wI As Integer
            For wI = 0 To 11
                mlblName(wI).Text = mcntHP_NAME(wI)
            Next
        End Sub
    End Class
End Namespace
