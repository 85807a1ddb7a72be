' Gates administrator tools behind a password panel until a correct login hides it; the Debug XML
' checkbox is read from Settings.DebugXML on load and written back only on close.
Public Class frmAdministrator

    ''' <summary>
    ''' Failed logins for this form instance; from 3 onward the login check fails even for the right
    ''' password, until a new window is opened.
    ''' </summary>
    Private intWrongPWCount As Integer = 0

    Private Sub btnExpiryDate_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub btnDeactivate_Click(sender As System.Object, e As System.EventArgs)

        If MsgBox("Are you sure you want to deactivate the license from this computer?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

        End If


    End Sub

    Private Sub frmAdministrator_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Settings.DebugXML = chkDebugXML.Checked
    End Sub

    Private Sub frmAdministrator_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Added to Controls first, the panel sits in front in z-order, so filling the client area
        ' hides every tool button behind it.
        pnlHide.Dock = DockStyle.Fill

        chkDebugXML.Checked = Settings.DebugXML

    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click

        If intWrongPWCount < 3 And txtPassword.Text = "admin-password-placeholder" Then

            ' The only unlock; nothing in this form shows the panel again.
            pnlHide.Visible = False

        Else

            intWrongPWCount += 1

        End If

    End Sub

    Private Sub btnAutotaskTableNames_Click(sender As Object, e As EventArgs) Handles btnAutotaskTableNames.Click

        Dim appAutotask As New frmATTables

        appAutotask.Show()

    End Sub

    Private Sub btnAutotaskTables_Click(sender As Object, e As EventArgs) Handles btnAutotaskTables.Click

        Dim frmDownload As New frmDownloadATTable

        frmDownload.Show()

    End Sub

    Private Sub btnDeleteDeactivationRecord_Click(sender As Object, e As EventArgs)

        Dim MyInt As String = ""

    End Sub

    Private Sub btnDeleteActivationRecord_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        frmMain.reg.ShowFunctionWindow()

    End Sub

    Private Sub btnFireXML_Click(sender As Object, e As EventArgs) Handles btnFireXML.Click

        Dim frm As New frmATFireXML

        frm.Show()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        frmMain.reg.ShowFunctionWindow2()

    End Sub

    Private Sub btnShowDownload_Click(sender As Object, e As EventArgs) Handles btnShowDownload.Click

        ' Uses the form's default instance, so repeated clicks show the same window while it is
        ' open.
        frmDebugOutput.Show()

    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sends Enter through the same check as clicking login.
            btnLogin.PerformClick()
        End If
    End Sub
End Class
