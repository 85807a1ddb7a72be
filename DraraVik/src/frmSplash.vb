''' <summary>
''' Splash screen. SizeMode=Zoom preserves logo aspect ratio.
''' </summary>
Public NotInheritable Class frmSplash

    Private Sub frmSplash_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Version.Text = "Version " + modVelopack.GetAppVersion
        Copyright.Text = "© 2010 - " & Now.Year & " IxroVan Ltd."
    End Sub

    Public Sub SetStatus(ByVal strStatus As String)
        If Me.IsDisposed Then Exit Sub
        lblStatus.Text = strStatus
        ' Refresh repaints at once, so the new text shows even while the caller keeps the UI
        ' thread busy.
        lblStatus.Refresh()
    End Sub

    Private Sub pnlAccent_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlAccent.Paint
        ' Thin Sage brand gradient strip: green (#68b42c) → brand red (#c41e24)
        Using accentBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
                Me.pnlAccent.ClientRectangle, _
                System.Drawing.Color.FromArgb(104, 180, 44), _
                System.Drawing.Color.FromArgb(196, 30, 36), _
                System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(accentBrush, Me.pnlAccent.ClientRectangle)
        End Using
    End Sub

End Class
