Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.H0908YK.mFrmH0908YK
            ' F1 closes the main form from inside the print-range screen's modal loop; under Mono the
            ' message loop then never ends. That close waits until the screen's ShowDialog returns,
            ' where FrmH0908YK_Shown closes the main form again.
            AddHandler Me.MainForm.FormClosing, Sub(sender, e) e.Cancel = gFrmプリント範囲 IsNot Nothing AndAlso gFrmプリント範囲.Modal
        End Sub
    End Class
End Namespace
