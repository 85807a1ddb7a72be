Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BelbeTra.frmTest
        End Sub
    End Class
End Namespace
