' Collects a company name, data folder and login, lets the user test that login, and on save
' appends a company row to Settings.SageCompanies. The test copies the typed values into the
' shared Settings before calling SageInvoices.Connect, then puts the previous values back. If the
' first connect fails and an Accdata subfolder exists, it retries there and, on success, writes
' that subfolder into the path box. Only Save sets DialogResult to OK.
Public Class frmAddSageCompany

    Private Sub btnBrowseDataPath_Click(sender As Object, e As EventArgs) Handles btnBrowseDataPath.Click
        Dim d = New FolderBrowserDialog
        d.Description = "Select data path, this can be found by opening Sage Accounts and going to Help > About > Data Path"
        If d.ShowDialog = DialogResult.OK Then
            txtSageDataPath.Text = d.SelectedPath
        End If
    End Sub

    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' Keep the current settings so they can be restored after the test, whether it passes or
        ' fails.
        Dim dataPath = Settings.SageDataPath
        Dim username = Settings.SageUsername
        Dim password = Settings.SagePassword

        Settings.SageDataPath = txtSageDataPath.Text
        Settings.SageUsername = txtSageUsername.Text
        Settings.SagePassword = txtSagePassword.Text

        'Test the connection
        If SageInvoices.Connect(True, False) Then
            MsgBox("Test Connection Successful", MsgBoxStyle.Information)
            'Disconnect
            SageInvoices.Disconnect()

        Else
            'If directory contains Accdata folder, test that
            If IO.Directory.Exists(Settings.SageDataPath & "\Accdata") Then
                ' Remember the path without the suffix so a failed retry can restore it.
                Dim d = Settings.SageDataPath
                Settings.SageDataPath &= "\Accdata"
                If SageInvoices.Connect(True, False) Then
                    ' The working folder is copied into the box so that Save stores it, e.g.
                    ' "C:\Data" becomes "C:\Data\Accdata".
                    txtSageDataPath.Text = Settings.SageDataPath
                    MsgBox("The previous test connection failed, however using the following directory was successful:" & vbNewLine & Settings.SageDataPath, MsgBoxStyle.Information)
                    'Disconnect
                    SageInvoices.Disconnect()

                Else
                    Settings.SageDataPath = d
                    MsgBox("Connection Failed", MsgBoxStyle.Critical)
                End If
            Else
                MsgBox("Connection Failed", MsgBoxStyle.Critical)
            End If
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' Restoring here also removes any Accdata suffix added during the retry.
        Settings.SageDataPath = dataPath
        Settings.SageUsername = username
        Settings.SagePassword = password

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' The password may be blank, and the data folder must exist at save time.
        If Not String.IsNullOrWhiteSpace(txtCompany.Text) AndAlso Not String.IsNullOrWhiteSpace(txtSageUsername.Text) AndAlso IO.Directory.Exists(txtSageDataPath.Text) Then
            Dim drCompany As DataRow = Settings.SageCompanies.NewRow
            drCompany("Company") = txtCompany.Text.Trim
            drCompany("DataPath") = txtSageDataPath.Text.Trim
            drCompany("Username") = txtSageUsername.Text.Trim
            drCompany("Password") = txtSagePassword.Text.Trim
            Settings.SageCompanies.Rows.Add(drCompany)
            ' Setting DialogResult closes the modal dialog and tells the caller that a row was
            ' added.
            DialogResult = DialogResult.OK
        Else
            MsgBox("Folder path, Company or username is not valid", MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
