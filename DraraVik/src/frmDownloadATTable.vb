' Lets the user pick a table in cboEntity and download it into the form-level field dt, which is
' bound to the grid. Save As then writes that same dt to a CSV file, so a download must come
' first. Only Invoice and BillingItem pass the two date pickers to the download. The CSV is built
' in memory and written in one call at the end.
Public Class frmDownloadATTable
    ''' <summary>
    ''' Holds the last downloaded table. Choosing TimeEntry or an unhandled entity leaves it
    ''' unchanged, so a later Save As still exports the previous table.
    ''' </summary>
    Dim dt As DataTable
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click

        Me.grdOutput.DataBindings.Clear()

        Dim objDownloads As New clsAutotaskDownloadTables

        ' The match is on the exact item text. "Ticket" is in the list but has no case, so it
        ' falls to Case Else.
        Select Case Me.cboEntity.Text
            Case "AllocationCode"
                dt = objDownloads.DownloadAllocationCodes()
                Me.grdOutput.DataSource = dt

            Case "Invoice"
                dt = objDownloads.DownloadInvoices(Me.cboDateFrom.Value, Me.cboDateTo.Value, "")
                Me.grdOutput.DataSource = dt

            Case "BillingItem"
                dt = objDownloads.DownloadBillingItems(Me.cboDateFrom.Value, Me.cboDateTo.Value, Settings.SkipZeroValueLines)
                Me.grdOutput.DataSource = dt

            Case "Resource"
                dt = objDownloads.DownloadResources()
                Me.grdOutput.DataSource = dt

            Case "Contract"
                dt = objDownloads.DownloadContracts
                Me.grdOutput.DataSource = dt

            Case "Account"
                dt = objDownloads.DownloadAccounts(clsAutotaskDownloadTables.AccountTypes.Customer)
                Me.grdOutput.DataSource = dt

            Case "Product"
                dt = objDownloads.DownloadProducts
                Me.grdOutput.DataSource = dt

            Case "TimeEntry"
                MsgBox("not done yet")

            Case Else
                MsgBox("table download not setup yet")
        End Select

    End Sub

    Private Sub btnSaveAs_Click(sender As Object, e As EventArgs) Handles btnSaveAs.Click

        ' Skips the dialog when nothing has been downloaded or the table has no rows.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Me.SaveFileDialog1.Title = "Where to save CSV"
            Me.SaveFileDialog1.Filter = "CSV Files (*.csv)|*.csv"
            Me.SaveFileDialog1.FileName = "Export.csv"

            If Me.SaveFileDialog1.ShowDialog = DialogResult.OK Then
                If Not IsNothing(dt) Then
                    ExportDatatableToCsv(True, Me.SaveFileDialog1.FileName)
                End If
            End If
        End If


    End Sub


    Private Sub ExportDatatableToCsv(blnIncludeHeaders As Boolean, strOutputFile As String)
        Dim dr As DataRow
        Dim drValue As Object
        Dim strRowData As String = ""
        Dim blnFirstLoop As Boolean = True
        Dim streamOutput As System.IO.StreamWriter
        Try
            streamOutput = New System.IO.StreamWriter(strOutputFile)
        Catch ex As Exception
            MsgBox("Error exporting datatable to CSV" & vbCrLf & ex.Message)
            LogInfo(ex)
            Return
        End Try


        '    ' Export headers
        '    ' If user specified they wanted to include headers to file
        Try
            If blnIncludeHeaders Then
                blnFirstLoop = True

                For Each col As DataColumn In dt.Columns

                    If Not blnFirstLoop Then strRowData &= ","
                    strRowData &= """" & col.Caption.ToString & """"

                    blnFirstLoop = False
                Next

                ' Headers and rows share one buffer, so each line ends with a newline before the
                ' next starts.
                strRowData &= Environment.NewLine

            End If


            ' Loop through rows to grab data
            For Each dr In dt.Rows
                blnFirstLoop = True
                For Each drValue In dr.ItemArray
                    If Not blnFirstLoop Then strRowData &= ","

                    ' Commas become periods and double quotes become single quotes, so fields can
                    ' be quoted without escaping. For example, 1,250.50 is written as "1.250.50".
                    strRowData &= """" & Replace(Replace(drValue.ToString, ",", "."), """", "'") & """"

                    blnFirstLoop = False
                Next

                strRowData &= Environment.NewLine

            Next
        Catch ex As Exception
            ' After an error, the partly built text is still written below.
            MsgBox("Error exporting datatable to CSV" & vbCrLf & ex.Message)
            LogInfo(ex)
        End Try

        '        ' Write data
        streamOutput.WriteLine(strRowData)


        streamOutput.Close()

    End Sub

    Private Sub frmDownloadATTable_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
