Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DraraVik.frmMain
        End Sub

        ' Velopack's hooks run first at each start; modVelopack.StartVelopack is their entry point.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            StartVelopack()
        End Sub
    End Class
End Namespace
