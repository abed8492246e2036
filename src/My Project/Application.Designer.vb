Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.H0908YK.mFrmH0908YK
            ' F1 closes the main form while the print-range screen's modal loop runs. Mono addresses the
            ' end of the message loop to the main form's window, which is gone by then, so the end is
            ' asked for again without it.
            AddHandler Me.MainForm.FormClosed, Sub()
                                                   Me.ApplicationContext.MainForm = Nothing
                                                   System.Windows.Forms.Application.ExitThread()
                                               End Sub
        End Sub
    End Class
End Namespace
