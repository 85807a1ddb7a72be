Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DraraVik.frmMain
        End Sub
    End Class
End Namespace
