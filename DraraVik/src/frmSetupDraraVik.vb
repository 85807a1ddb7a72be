' Handles the setup window's events. Load copies the stored Settings into the fields. Each Test
' Connection handler writes the fields back into Settings, runs its test with the form disabled,
' and records the outcome in its own success flag. EnableButtons turns OK on only when both flags
' are True, and edits to the credential fields clear the matching flag. OK and Cancel both just
' close the form, so any values written during a test remain in Settings either way.
Imports System.IO

Public Class frmSetupDraraVik
    ''' <summary>
    ''' These flags become True only after a passing test in btnTestSage_Click or
    ''' btnTestAutotask_Click. EnableButtons requires both before it enables OK.
    ''' </summary>
    Dim blnSageSuccessfull As Boolean = False
    Dim blnAutotaskSuccessfull As Boolean = False
    Dim strAutotaskUsername As String = "somethingrandom873487369872364897269487"

    Private Sub btnBrowseDataPath_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseDataPath.Click
        ' Opens the dialog at the saved folder, but only while that folder still exists.
        If (Settings.SageDataPath <> "") And Directory.Exists(Settings.SageDataPath) Then
            FolderBrowserDialog1.SelectedPath = Settings.SageDataPath
        End If
        FolderBrowserDialog1.Description = "Please select your Sage Data Path (for example C:\ProgramData\Sage\Accounts\2010\Company.000\ACCDATA\)"
        Dim browseResult As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' The text box changes only when the chosen path is an existing folder. txtSageDataPath is
        ' read-only, so this dialog is how the user picks the path.
        If (browseResult = DialogResult.OK) And (FolderBrowserDialog1.SelectedPath <> "") And Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
            txtSageDataPath.Text = FolderBrowserDialog1.SelectedPath
            blnSageSuccessfull = False
            EnableButtons()
        End If
    End Sub

    ''' <summary>
    ''' This is the one place where OK's enabled state is derived from the two success flags.
    ''' </summary>
    Private Sub EnableButtons()
        If blnSageSuccessfull And blnAutotaskSuccessfull Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnTestAutotask_Click(sender As System.Object, e As System.EventArgs) Handles btnTestAutotask.Click
        Dim blnAutotaskUserCreated As Boolean

        ' Whitespace-only input counts as empty here, but the untrimmed text is what gets stored
        ' below.
        If txtAutotaskUsername.Text.Trim = "" Or txtAutotaskPassword.Text.Trim = "" Then
            MsgBox("Autotask Username and Password required to test Autotask connection.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Check if Internet is available
        If clsInternetConnected.IsInternetConnected() = False Then
            MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Example Vendor for support.", MsgBoxStyle.Critical)
            LogInfo("Cannot continue because of no connection to the internet ")
            Exit Sub
        End If

        ' These values stay in Settings whether or not the test passes.
        Settings.AutotaskUsername = txtAutotaskUsername.Text
        Settings.AutotaskPassword = txtAutotaskPassword.Text
        blnAutotaskUserCreated = False

        ' wait mouse cursor 
        Cursor = Cursors.WaitCursor
        ' disable form 
        Me.Enabled = False

        If Autotask.TestAutotaskConnection() Then

            ' A login that connects still counts as a failure unless the user is also an API user.
            If Not (Autotask.CheckUserIsAPIUser(Settings.AutotaskUsername)) Then
                MsgBox("This user is not an Autotask API user." & vbCrLf & "Autotask now require all integrations to use an Autotask API User, please see our help files for assistance creating an API user.", MsgBoxStyle.Exclamation)
                strAutotaskUsername = "somethingrandom8923749287346"
                blnAutotaskSuccessfull = False
            Else
                Settings.AutotaskAPIUserCreated = True
                MsgBox("Connection Successful", MsgBoxStyle.Information)
                strAutotaskUsername = txtAutotaskUsername.Text.Trim
                blnAutotaskSuccessfull = True
            End If
        Else
            MsgBox("Connection Failed", MsgBoxStyle.Exclamation)
            strAutotaskUsername = "somethingrandom8923749287346"
            blnAutotaskSuccessfull = False
        End If

        Me.Enabled = True
        Cursor = Cursors.Default

        EnableButtons()
    End Sub

    Private Sub btnTestSage_Click(sender As System.Object, e As System.EventArgs) Handles btnTestSage.Click

        If txtSageDataPath.Text.Trim = "" Or txtSageUsername.Text.Trim = "" Then
            MsgBox("Sage Data Path and Username required to test Sage connection.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Settings.SageDataPath = txtSageDataPath.Text
        Settings.SageUsername = txtSageUsername.Text
        Settings.SagePassword = txtSagePassword.Text

        ' wait mouse cursor 
        Cursor = Cursors.WaitCursor
        ' disable form 
        Me.Enabled = False

        ' After a successful test, Disconnect closes the connection again.
        If CBool(SageInvoices.Connect(True, False)) Then
            MsgBox("Test Connection Successful", MsgBoxStyle.Information)
            blnSageSuccessfull = True
            SageInvoices.Disconnect()
        Else
            ' Try adding "\Accdata" to the Sage Data path
            If Directory.Exists(Settings.SageDataPath & "\Accdata") Then
                Dim strSageDataPathOriginal As String = Settings.SageDataPath
                Settings.SageDataPath = Settings.SageDataPath & "\Accdata"
                If CBool(SageInvoices.Connect(True, False)) Then
                    txtSageDataPath.Text = Settings.SageDataPath
                    MsgBox("The previous test connection failed, however using the following directory was successful:" & vbCrLf & Settings.SageDataPath, MsgBoxStyle.Information)
                    blnSageSuccessfull = True
                    SageInvoices.Disconnect()
                Else
                    Settings.SageDataPath = strSageDataPathOriginal
                    MsgBox("Connection Failed", MsgBoxStyle.Critical)
                    blnSageSuccessfull = False
                End If
            Else
                MsgBox("Connection Failed", MsgBoxStyle.Critical)
                blnSageSuccessfull = False
            End If
        End If

        Me.Enabled = True
        Cursor = Cursors.Default

        EnableButtons()
    End Sub

    ''' <summary>
    ''' Changing the username invalidates the Autotask test and re-evaluates OK at once.
    ''' </summary>
    Private Sub txtAutotaskUsername_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAutotaskUsername.TextChanged
        blnAutotaskSuccessfull = False
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Setting these Text properties raises the TextChanged handlers, which clear the success
    ''' flags. The flags start False anyway, so OK stays disabled after loading.
    ''' </summary>
    Private Sub frmSetupDraraVik_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtAutotaskUsername.Text = Settings.AutotaskUsername
        txtAutotaskPassword.Text = Settings.AutotaskPassword
        txtSageDataPath.Text = Settings.SageDataPath
        txtSageUsername.Text = Settings.SageUsername
        txtSagePassword.Text = Settings.SagePassword

        ' The tooltip is attached here at runtime, under the title set in the designer.
        ToolTip1.SetToolTip(txtSageDataPath, "This is the path to your accounts folder, for example the default for Sage Accounts 50 2013 is" & vbCrLf & "C:\ProgramData\Sage\Accounts\2013\Company.000\ACCDATA\")
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' OK saves nothing itself. Settings were already written by the test handlers.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click

        ' Process.Start with a URL opens it in the default browser.
        System.Diagnostics.Process.Start("https://docs.vendor.example/docs/8214-2")
    End Sub

    Private Sub txtAutotaskPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAutotaskPassword.TextChanged
        ' This clears the Autotask flag and re-evaluates OK.
        blnAutotaskSuccessfull = False
        EnableButtons()
    End Sub

    Private Sub txtSageUsername_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSageUsername.TextChanged
        ' Editing the Sage username invalidates the Sage test.
        blnSageSuccessfull = False
        EnableButtons()
    End Sub
    Private Sub txtSagePassword_TextChanged(sender As Object, e As System.EventArgs) Handles txtSagePassword.TextChanged
        blnSageSuccessfull = False
        EnableButtons()
    End Sub
    Private Sub lblAPIUser_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAPIUser.LinkClicked
        System.Diagnostics.Process.Start("https://docs.vendor.example/docs/how-to-create-an-api-user")
    End Sub
End Class
