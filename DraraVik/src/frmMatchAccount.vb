' Asks how to resolve an imported customer that has no matching account and reports the answer
' through public properties. The caller sets AccountName and AccountCode before showing the form,
' since Load calls ToString on both. Load binds the shared dtSageAccounts table, sorted by Name,
' to the account list. OK checks the chosen mode and sets AccountCode and CreateNew, while Skip
' and Cancel set their own flags. Each of those buttons closes the form, so the caller reads the
' properties once it returns.
Public Class frmMatchAccount

    Public Property AccountName As String
    Public Property AccountCode As String
    Public Property CreateNew As Boolean
    Public Property SkipCustomer As Boolean = False
    Public Property CancelProcess As Boolean = False

    ''' <summary>
    ''' Both radio buttons raise this, so one switch runs it twice; the final state follows
    ''' optCreateAccount alone, and the contact list is enabled only in create mode with billing
    ''' contact ticked.
    ''' </summary>
    Private Sub optMatchAccount_CheckedChanged(sender As Object, e As EventArgs) Handles optMatchAccount.CheckedChanged, optCreateAccount.CheckedChanged

        If optCreateAccount.Checked = True Then
            txtAccountCode.Enabled = True
            cboSageAccounts.Enabled = False
            cboContact.Enabled = chkBillingContact.Checked
            chkBillingContact.Enabled = True
        Else
            txtAccountCode.Enabled = False
            cboSageAccounts.Enabled = True
            cboContact.Enabled = False
            chkBillingContact.Enabled = False
        End If

    End Sub

    Private Sub frmMatchAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dvAccounts As DataView = New DataView(dtSageAccounts)
        ' Sorting the view leaves the shared table's row order untouched; the list shows names and
        ' yields AccountCode as SelectedValue.
        dvAccounts.Sort = "Name ASC"

        lblAccountName.Text = AccountName.ToString
        txtAccountCode.Text = AccountCode.ToString.Trim.ToUpper

        cboSageAccounts.DataSource = dvAccounts
        cboSageAccounts.DisplayMember = "Name"
        cboSageAccounts.ValueMember = "AccountCode"

        ' Reset so a form shown again does not carry over an earlier skip.
        SkipCustomer = False

    End Sub

    Private Function CheckAccountCodeExists(strAccountCode As String) As Boolean

        CheckAccountCodeExists = False

        ' Scans every row even after a match, comparing each stored code with the trimmed,
        ' upper-cased text that OK passes in.
        For Each drAccount As DataRow In dtSageAccounts.Rows

            If drAccount("AccountCode") = strAccountCode Then
                CheckAccountCodeExists = True
            End If

        Next

    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If optCreateAccount.Checked = True Then
            If txtAccountCode.Text.Trim = "" Then
                MsgBox("A valid AccountCode is required", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                'Make sure account code is not already in use
                If CheckAccountCodeExists(txtAccountCode.Text.Trim.ToUpper) = True Then
                    MsgBox("That AccountCode already exists in Sage, please use the drop down list below to select an existing account", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    AccountCode = txtAccountCode.Text
                    CreateNew = True
                    Me.Close()
                End If
            End If

        Else
            ' A blank Text means no account is selected, so SelectedValue is not read in that
            ' case.
            If cboSageAccounts.Text.Trim = "" Then
                MsgBox("A valid Account is required", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                AccountCode = cboSageAccounts.SelectedValue.ToString
                CreateNew = False
                Me.Close()
            End If

        End If


    End Sub

    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click

        SkipCustomer = True

        Me.Close()

    End Sub

    Private Sub chkBillingContact_CheckedChanged(sender As Object, e As EventArgs) Handles chkBillingContact.CheckedChanged
        cboContact.Enabled = chkBillingContact.Checked
    End Sub

    Private Sub txtAccountCode_TextChanged(sender As Object, e As EventArgs) Handles txtAccountCode.TextChanged

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        CancelProcess = True
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Process.Start("https://www.vendor.example/draravik-2/draravik-help")
    End Sub

End Class
