Imports System.Reflection

''' <summary>
''' Starts H0908YK.exe in this process as a user starts it, with this process's arguments; prints
''' each message box's text and, once the print-range screen shows, its header, keys and checked
''' radio buttons, then presses F1. The start tests run it as a separate process.
''' </summary>
Module Launcher
    Sub Main(ByVal args() As String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = TopForm()
                                   If top Is Nothing Then Exit Sub
                                   If top.GetType.Name = "MessageBoxForm" Then
                                       Console.WriteLine("MSG:" & CStr(top.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(top)))
                                       top.Close()
                                   ElseIf top Is gFrmプリント範囲 Then
                                       timer.Stop()
                                       With gFrmプリント範囲
                                           Console.WriteLine("HEAD:" & String.Join("|", .CntHP.mcntHP_NAME))
                                           For i As Integer = 1 To 24
                                               If .CntFP.mcntFPintF_FUNC(i) Then Console.WriteLine("KEY:" & i & " " & .CntFP.mcntFPstrL_NAME(i).Trim & " " & .CntFP.mcntFPstrB_NAME(i))
                                           Next
                                           For Each c As Control In .Controls
                                               If c.Visible And TypeOf c Is Label Then Console.WriteLine("LABEL:" & c.Text)
                                               For Each r As Control In c.Controls
                                                   If TypeOf r Is RadioButton AndAlso CType(r, RadioButton).Checked Then Console.WriteLine("CHECKED:" & r.Name)
                                               Next
                                           Next
                                       End With
                                       gFrmプリント範囲.BeginInvoke(Sub() Press(gFrmプリント範囲, Keys.F1))
                                   End If
                               End Sub
        timer.Start()
        AppDomain.CurrentDomain.ExecuteAssembly(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "H0908YK.exe"), args)
        Console.WriteLine("END")
    End Sub
End Module
