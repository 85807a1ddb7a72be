' Loads accounts into a combo box bound to a name-sorted DataView and mirrors the selected item's
' account code into the read-only code box. The OK handler checks that code box, so the selection
' and text handlers decide whether OK can close the dialog.
Imports System.Windows.Forms

Public Class frmSelectSageAccount

    Private Sub frmSelectSageAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If the connection fails the list stays empty and OK is always refused.
            If CBool(SageInvoices.Connect(False, False)) Then
                ' Bind with the dataview
                Dim dvSageAccounts As New DataView(SageInvoices.ReturnSageAccounts2(False))
                dvSageAccounts.Sort = "Name ASC"

                cboSageAccounts.DataSource = dvSageAccounts
                cboSageAccounts.DisplayMember = "Name"
                cboSageAccounts.ValueMember = "AccountCode"
                ' Binding a DataSource selects the first row, so this resets to no selection and
                ' the user must pick one.
                cboSageAccounts.SelectedIndex = -1

            End If

        Finally
            Me.Cursor = Cursors.Default
            SageInvoices.Disconnect()
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboSageAccounts.SelectedValue Is Nothing OrElse txtAccountNumber.Text = "" Then
            MessageBox.Show(Me, "Please choose an account from the list.", "Select Sage Account", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cboSageAccounts.Focus()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cboSageAccounts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSageAccounts.SelectedIndexChanged
        ' While binding, SelectedValue can be a DataRowView rather than a code, which is treated
        ' as no selection.
        If Not cboSageAccounts.SelectedValue Is Nothing AndAlso Not TypeOf cboSageAccounts.SelectedValue Is DataRowView Then
            txtAccountNumber.Text = cboSageAccounts.SelectedValue.ToString
        Else
            txtAccountNumber.Text = ""
        End If
    End Sub

    Private Sub cboSageAccounts_TextChanged(sender As Object, e As EventArgs) Handles cboSageAccounts.TextChanged
        ' Typed text matching no item leaves the index at -1, so the stale code is cleared and OK
        ' refuses.
        If cboSageAccounts.SelectedIndex < 0 Then
            txtAccountNumber.Text = ""
        End If
    End Sub
End Class
