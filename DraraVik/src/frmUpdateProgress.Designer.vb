Partial Class frmUpdateProgress
    Inherits ThemedForm

    Private ReadOnly lblMessage As New Label
    Private ReadOnly pbProgress As New ProgressBar

End Class
