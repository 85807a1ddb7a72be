' Fills the combo with table names on load; the Load button downloads the chosen table into the
' grid.
Public Class frmATTables


    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ' Uses the combo's text, so a typed name is sent as well; empty text does nothing.
        If cboEntity.Text = "" Then Exit Sub

        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Autotask.DownloadEntityTable(cboEntity.Text)

    End Sub

    Private Sub frmTables_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cboEntity.Items.AddRange(Autotask.DownloadEntityTableNames())

    End Sub
End Class
