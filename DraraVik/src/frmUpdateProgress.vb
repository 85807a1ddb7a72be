' A small always-on-top window with a message and a progress bar, used by the update code.
' SetMessage shows a moving bar with no percentage, and SetProgress shows a bar filled to a given
' percent. The label and bar fields are declared in the class's other partial part and laid out
' here by hand.
Public Class frmUpdateProgress

    '********************************************************************************
    Public Sub New()

        'Make the form look like DraraVik
        Text = "DraraVik Update"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ' No close button, so the user cannot dismiss it partway through; the update code closes
        ' it.
        ControlBox = False
        ShowInTaskbar = True
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(400, 96)
        Font = New Font("Segoe UI", 9.75F)
        BackColor = Color.White
        TopMost = True

        lblMessage.AutoSize = False
        lblMessage.SetBounds(18, 16, 364, 26)
        pbProgress.SetBounds(18, 52, 364, 20)
        ' Stays marquee until SetProgress gives a percent.
        pbProgress.Style = ProgressBarStyle.Marquee
        pbProgress.MarqueeAnimationSpeed = 30

        Controls.Add(lblMessage)
        Controls.Add(pbProgress)

    End Sub

    '********************************************************************************
    'Animated only (marquee)
    Public Sub SetMessage(ByVal strMessage As String)

        lblMessage.Text = strMessage
        pbProgress.Style = ProgressBarStyle.Marquee

    End Sub

    '********************************************************************************
    'Show percent
    Public Sub SetProgress(ByVal intPercent As Integer, ByVal strMessage As String)

        lblMessage.Text = strMessage
        pbProgress.Style = ProgressBarStyle.Continuous
        ' Clamped to 0 through 100, because the bar throws on values outside its range; for
        ' example, 120 shows as 100 and -5 as 0.
        pbProgress.Value = Math.Max(0, Math.Min(100, intPercent))

    End Sub

    '********************************************************************************
    'Center the form over its owner, as MessageBox does
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        If Owner IsNot Nothing AndAlso Owner.Visible Then
            ' Overrides CenterScreen only when the owner is visible; for example, an owner at left
            ' 100 with width 800 and a form width of 416 gives 100 + 384 \ 2 = 292.
            Location = New Point(Owner.Left + (Owner.Width - Width) \ 2, Owner.Top + (Owner.Height - Height) \ 2)
        End If

    End Sub

End Class
