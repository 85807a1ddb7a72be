' Exposes grid setup, empty-state updates and toolbar clicks through small private wrappers, and
' keeps the create-user button a fixed distance inside the banner's right edge.
Partial Public Class frmMain
    Inherits ThemedForm

    Private Sub RunConfigureOutputGrid()
        ConfigureOutputGrid()
    End Sub

    Private Sub RunUpdateEmptyState()
        UpdateEmptyState()
    End Sub

    Private Sub RunPositionEmptyState()
        PositionEmptyState()
    End Sub

    Private Sub AlignCreateApiUserButton()
        ' The button's right edge sits 16 pixels inside the banner's right edge; for example, an
        ' 800-wide banner and a 120-wide button give Left = 664.
        btnCreateAPIUser.Left = pnlApiBanner.Width - btnCreateAPIUser.Width - 16
    End Sub

    Private Sub ClickDownloadInvoices()
        ' PerformClick raises the toolbar button's Click event, so the same handler runs as for a
        ' user click.
        tbtnDownloadInvoices.PerformClick()
    End Sub

    Private Sub ClickDownloadPOs()
        tbtnDownloadPOs.PerformClick()
    End Sub

End Class
