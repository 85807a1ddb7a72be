' Lets an administrator pick a table, run the XML query text against it through Autotask, and view
' the returned rows in a read-only grid.
Public Class frmATFireXML
    Private Sub btnFire_Click(sender As Object, e As EventArgs) Handles btnFire.Click

        Dim tblXML As New DataTable
        Me.Cursor = Cursors.WaitCursor

        tblXML = Autotask.ReturnXMLQuery(txtXML.Text.Trim, cboEntity.Text, False)

        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = tblXML

        Me.Cursor = Cursors.Default

        ' The grid disallows user-added rows, so Rows.Count equals the returned table's row count.
        MsgBox("Returned " & grdOutput.Rows.Count & " rows")

    End Sub

    Private Sub frmATFireXML_Load(sender As Object, e As EventArgs) Handles Me.Load

        cboEntity.Items.AddRange(Autotask.DownloadEntityTableNames)

    End Sub

    Private Sub btnAccountUDFs_Click(sender As Object, e As EventArgs) Handles btnAccountUDFs.Click

        grdOutput.DataSource = Autotask.GetUDFFields("Account")

    End Sub
End Class
