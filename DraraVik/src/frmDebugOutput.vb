' Lets a user inspect downloaded tables or dtOutput in a read-only grid and select rows containing
' search text. Loading fills the drop-down with the table names of Autotask.dsAutotaskDownload,
' and Show binds the chosen table. Show dtOutput binds that table instead. Find works on whatever
' the grid currently holds, so a table must be shown first.
Public Class frmDebugOutput

    Private Sub frmDebugOutput_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' If nothing was downloaded, or the set has no tables, the list stays empty and Show does
        ' nothing.
        If Not IsNothing(Autotask.dsAutotaskDownload) Then
            If Autotask.dsAutotaskDownload.Tables.Count > 0 Then
                For Each tbl As DataTable In Autotask.dsAutotaskDownload.Tables
                    Me.cboEntity.Items.Add(tbl.TableName)
                Next
            End If
        End If
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click

        ' The drop-down is a fixed list, so any non-empty Text is one of the table names added on
        ' load.
        If Me.cboEntity.Items.Count > 0 And cboEntity.Text.Length > 0 Then
            Me.grdOutput.DataBindings.Clear()
            ' Unbinding first drops the columns of the previous table before the new one is bound.
            Me.grdOutput.DataSource = Nothing
            Me.grdOutput.DataSource = Autotask.dsAutotaskDownload.Tables(Me.cboEntity.Text)

        End If

    End Sub

    Private Sub btnShowOutput_Click(sender As Object, e As EventArgs) Handles btnShowOutput.Click

        ' Does nothing until dtOutput has been set.
        If Not IsNothing(dtOutput) Then
            Me.grdOutput.DataBindings.Clear()
            Me.grdOutput.DataSource = Nothing
            Me.grdOutput.DataSource = dtOutput
        End If

    End Sub

    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        Dim MyFoundRow As String = 0
        Dim IsFound As Boolean = False

        ' Each search starts from no selection, so only rows matching this search remain selected.
        Me.grdOutput.ClearSelection()

        For Each row As DataGridViewRow In grdOutput.Rows
            For Each Cell As DataGridViewCell In row.Cells


                ' Matching ignores case and surrounding spaces, e.g. " inv " finds "Invoice 42".
                ' Empty search text matches every cell, so every row is selected.
                If InStr(Cell.Value.ToString().ToUpper(), Me.txtFind.Text.Trim.ToUpper) > 0 Then
                    IsFound = True
                    row.Selected = True
                Else
                    If IsDBNull(Cell.Value) Then
                    Else
                        If CType(Cell.Value.ToString(), String).ToUpper = CType(Me.txtFind.Text.Trim.ToUpper, String) Then
                            MyFoundRow = CType(row.Index, Integer).ToString()
                            IsFound = True
                            row.Selected = True
                        End If
                    End If
                End If
            Next
        Next

    End Sub
End Class
