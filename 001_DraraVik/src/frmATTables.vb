' Fills the combo with table names on load; the Load button downloads the chosen table into the
' grid.
Public Class frmATTables


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Uses the combo's text, so a typed name is sent as well; empty text does nothing.
        If ComboBox1.Text = "" Then Exit Sub

        DataGridView1.DataBindings.Clear()
        DataGridView1.DataSource = Autotask.DownloadEntityTable(ComboBox1.Text)

    End Sub

    Private Sub frmTables_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ComboBox1.Items.AddRange(Autotask.DownloadEntityTableNames())

    End Sub
End Class
