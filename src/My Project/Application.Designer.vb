Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Dim wFrmプリント範囲 As Global.H0908YK.Frmプリント範囲 = gFrmプリント範囲
            Me.MainForm = Global.H0908YK.mFrmH0908YK
            ' F1 closes the main form from inside the print-range screen's modal loop; under Mono the
            ' message loop then never ends. That close waits until the screen's ShowDialog returns,
            ' where mFrmH0908YK_Shown closes the main form again.
            AddHandler Me.MainForm.FormClosing, Sub(sender, e) e.Cancel = gFrmプリント範囲 IsNot Nothing AndAlso gFrmプリント範囲.Modal
            ' Mono neither disposes its message boxes nor dialogs that ShowDialog showed, and a form
            ' finalized after the form that owns it fails at the end. They are finalized while their
            ' owners still stand, and the print-range screen is disposed.
            AddHandler Me.MainForm.FormClosed, Sub()
                                                   GC.Collect()
                                                   GC.WaitForPendingFinalizers()
                                                   wFrmプリント範囲.Dispose()
                                               End Sub
        End Sub
    End Class
End Namespace
