' Binds the grid to the company list in Settings on load and hides its passwords. Delete removes
' rows by data path, and Add opens the add dialog. OK copies the selected row into the single
' active Sage settings and returns OK; Close returns Cancel.
Imports DraraVik.Module1

Public Class frmSageCompanys
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
    End Sub

    Private Sub frmSageCompanys_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grdSageCompanies.DataBindings.Clear()
        grdSageCompanies.DataSource = Settings.SageCompanies
        ' The Password column is only hidden, not removed, so btnOK can still read its value from
        ' the selected row.
        grdSageCompanies.Columns("Password").Visible = False
    End Sub

    Private Sub tbtnAddCompany_Click(sender As Object, e As EventArgs) Handles tbtnAddCompany.Click
        If frmAddSageCompany.ShowDialog = DialogResult.OK Then
        End If
        frmAddSageCompany = Nothing
    End Sub

    Private Sub tbtnDeleteCompany_Click(sender As Object, e As EventArgs) Handles tbtnDeleteCompany.Click
        Dim strPath As String

        If grdSageCompanies.Rows.Count > 0 Then
            If grdSageCompanies.SelectedRows.Count > 0 Then
                ' Rows are matched by DataPath rather than by position, so every row sharing the
                ' selected path is removed, not just the selected row.
                strPath = grdSageCompanies.SelectedRows.Item(0).Cells("DataPath").Value

                For Each Row As DataGridViewRow In grdSageCompanies.Rows.Cast(Of DataGridViewRow).ToList()
                    If Row.Cells("DataPath").Value = strPath Then
                        Settings.SageCompanies.Rows.Remove(Row.DataBoundItem.Row)
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Update selected in settings
        If grdSageCompanies.Rows.Count > 0 Then
            If grdSageCompanies.SelectedRows.Count > 0 Then
                Settings.SageDataPath = grdSageCompanies.SelectedRows.Item(0).Cells("DataPath").Value
                Settings.SageUsername = grdSageCompanies.SelectedRows.Item(0).Cells("Username").Value
                Settings.SagePassword = grdSageCompanies.SelectedRows.Item(0).Cells("Password").Value

                ' Set only when a row is selected, so with nothing chosen the dialog stays open
                ' and no settings change.
                DialogResult = DialogResult.OK
            End If
        End If

    End Sub
End Class
