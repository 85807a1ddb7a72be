' Shows a read-only grid pairing each data center name with its web-service URL, and lets the user
' confirm one row. The grid has no bound source, so rows are added in the Load handler. OK, or a
' double-click on the grid, only sets DialogResult when a row is selected. The choice is then left
' in grdURLs for the caller to read.
Public Class frmAutotaskApiURLs
    ''' <summary>
    ''' Each array follows the designer's column order, Data Center then URL. The list is rebuilt on
    ''' every load.
    ''' </summary>
    Private Sub frmAutotaskApiURLs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdURLs.Rows.Add(New Object() {"London 1", "https://webservices4.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"London 2", "https://webservices16.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"America East", "https://webservices3.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"America East 2", "https://webservices14.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"America West", "https://webservices5.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"America West 2", "https://webservices15.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Australia", "https://webservices6.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Germany", "https://webservices7.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"China", "https://webservices8.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Spain", "https://webservices12.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Italy", "https://webservices9.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"France", "https://webservices10.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Japan", "https://webservices11.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Limited Release", "https://webservices1.autotask.net/atservices/1.6/atws.asmx"})
        grdURLs.Rows.Add(New Object() {"Pre-release", "https://webservices2.autotask.net/atservices/1.6/atws.asmx"})
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form opened with ShowDialog and reports Cancel to the caller.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' With MultiSelect off, at most one row can be selected; if none is, a warning shows and the
    ''' form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If grdURLs.SelectedRows.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("No data center selected", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub grdURLs_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdURLs.CellContentClick

    End Sub

    ''' <summary>
    ''' Any double-click in the grid goes through the OK handler, so it gets the same selection
    ''' check.
    ''' </summary>
    Private Sub grdURLs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdURLs.DoubleClick
        btnOK.PerformClick()
    End Sub

End Class
