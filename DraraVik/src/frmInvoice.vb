' Lets staff review and correct one invoice held in the shared dtOutput table, where each row is
' one line item and repeats the invoice's customer, address and order fields under a common "id".
' LoadInvoice reads every row whose id matches InvoiceNumber, fills the header boxes, builds one
' grid line per row and recomputes the totals. Editing or removing a line changes dtOutput
' directly and then calls LoadInvoice again, so the grid and totals always come from the table. OK
' writes the header boxes back into every matching row. Grid lines are tied to their table rows
' only by comparing values, not by a stored key.
Imports System.Math
Imports System.Threading.Thread
Public Class frmInvoice

    Public strInvoiceID As String

    Dim dtBillingItems As DataTable

    ''' <summary>
    ''' Key matched against dtOutput's "id" column; while empty, loading, saving, editing and
    ''' deleting all do nothing to the table.
    ''' </summary>
    Public Property InvoiceNumber As String

    ''' <summary>
    ''' Rebuilds the grid from scratch and recalculates all totals; safe to call repeatedly because
    ''' rows and columns are cleared first.
    ''' </summary>
    Private Sub LoadInvoice()

        Dim dblTurnover As Double = 0
        Dim dblQty As Double = 0
        Dim dblLines As Double = 0
        Dim dblCost As Double = 0
        Dim rowID As Integer
        ' With no invoice number the grid is left as it was and the totals below show zero.
        If InvoiceNumber <> "" Then

            grdItems.Rows.Clear()
            grdItems.Columns.Clear()

            grdItems.Columns.Add("ProductCode", "Product Code")
            grdItems.Columns.Add("Description", "Description")
            grdItems.Columns.Add("Qty", "Qty")
            grdItems.Columns.Add("Cost", "Cost")
            grdItems.Columns.Add("Price", "Unit Price")
            grdItems.Columns.Add("Total", "Total")
            ' The hidden summary and comment1 columns carry each row's Details and Comment1 so the
            ' edit and delete handlers can match a grid line back to its dtOutput row.
            grdItems.Columns.Add("summary", "summary")
            grdItems.Columns.Add("comment1", "comment1")

            grdItems.Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("Cost").DefaultCellStyle.Format = "c"
            grdItems.Columns("Cost").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("Price").DefaultCellStyle.Format = "c"
            grdItems.Columns("Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("Total").DefaultCellStyle.Format = "c"
            grdItems.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            grdItems.Columns("ProductCode").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Cost").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Price").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Qty").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Total").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            grdItems.Columns("summary").Visible = False
            grdItems.Columns("comment1").Visible = False
            For Each r As DataRow In dtOutput.Rows
                If r("id").ToString.Trim = InvoiceNumber Then
                    ' Header boxes are overwritten by every matching row, so the last line item's
                    ' values are the ones shown.
                    txtAccountName.Text = r("CompanyName").ToString
                    txtAccountNumber.Text = r("AccountCode").ToString

                    'Added order information
                    If r.Table.Columns.Contains("ContactName") Then txtContactName.Text = r("ContactName").ToString
                    If r.Table.Columns.Contains("Telephone") Then txtPhone.Text = r("Telephone").ToString
                    If r.Table.Columns.Contains("Fax") Then txtFax.Text = r("Fax").ToString
                    If r.Table.Columns.Contains("Email") Then txtEmail.Text = r("Email").ToString
                    If r.Table.Columns.Contains("Address1") Then txtAddress1.Text = r("Address1").ToString
                    If r.Table.Columns.Contains("Address2") Then txtAddress2.Text = r("Address2").ToString
                    If r.Table.Columns.Contains("Town") Then txtTown.Text = r("Town").ToString
                    If r.Table.Columns.Contains("County") Then txtCounty.Text = r("County").ToString
                    If r.Table.Columns.Contains("PostCode") Then txtPostCode.Text = r("PostCode").ToString
                    If r.Table.Columns.Contains("CountryCode") Then txtCountryCode.Text = r("CountryCode").ToString
                    If r.Table.Columns.Contains("OrderID") Then txtOrderID.Text = r("OrderID").ToString
                    If r.Table.Columns.Contains("OrderNo") Then txtOrderNo.Text = r("OrderNo").ToString
                    If r.Table.Columns.Contains("SageInvoiceNumber") Then txtInvoiceNumber.Text = r("SageInvoiceNumber").ToString
                    ' When the setting is on, the placeholder replaces any number read from the
                    ' row, since the accounting system assigns it.
                    If Settings.UseSageInvoiceNumbers Then txtInvoiceNumber.Text = "<Sage Generated>"
                    If r.Table.Columns.Contains("OrderDate") Then
                        If r("OrderDate").ToString.Trim <> "" Then cboOrderDate.Value = CDate(r("OrderDate").ToString)
                    End If
                    ' The invoice date picker stays hidden unless a row supplies a non-blank
                    ' InvoiceDate; OK still saves its value either way.
                    cboInvoiceDate.Visible = False
                    If r.Table.Columns.Contains("InvoiceDate") Then
                        If r("InvoiceDate").ToString.Trim <> "" Then cboInvoiceDate.Value = CDate(r("InvoiceDate").ToString) : cboInvoiceDate.Visible = True
                    End If


                    rowID = grdItems.Rows.Add

                    grdItems.Rows(rowID).Cells("ProductCode").Value = r("ProductCode")
                    grdItems.Rows(rowID).Cells("Description").Value = r("Description")
                    grdItems.Rows(rowID).Cells("Qty").Value = r("Quantity")
                    grdItems.Rows(rowID).Cells("Price").Value = CDbl(r("Price"))
                    grdItems.Rows(rowID).Cells("Cost").Value = CDbl(r("Cost"))
                    If r.Table.Columns.Contains("Details") Then grdItems.Rows(rowID).Cells("summary").Value = r("Details").ToString
                    If r.Table.Columns.Contains("Comment1") Then grdItems.Rows(rowID).Cells("comment1").Value = r("Comment1").ToString

                    ' Line total and line cost are quantity times unit price and quantity times
                    ' cost, e.g. Qty 3, Price 10, Cost 6 gives total 30 and cost 18.
                    Dim dblTotalLine As Double = r("Quantity") * r("Price")
                    Dim dblCostLine As Double = r("Quantity") * r("Cost")
                    grdItems.Rows(rowID).Cells("Total").Value = dblTotalLine

                    ' Counts lines and sums quantities, turnover and cost across all matching
                    ' rows; with the row above alone, gross profit shows 30 - 18 = 12.
                    dblLines += 1
                    dblQty += r("Quantity")
                    dblTurnover += dblTotalLine
                    dblCost += dblCostLine
                End If
            Next
        End If
        lblLines.Text = dblLines.ToString
        lblItems.Text = dblQty.ToString

        lblTurnover.Text = FormatCurrency(dblTurnover)
        lblTotalCost.Text = FormatCurrency(dblCost)
        lblTotalGP.Text = FormatCurrency(dblTurnover - dblCost)
        ' Negative turnover or negative gross profit is shown in the theme's danger colour.
        lblTurnover.ForeColor = If(dblTurnover < 0, UITheme.Danger, UITheme.TextPrimary)
        lblTotalGP.ForeColor = If(dblTurnover - dblCost < 0, UITheme.Danger, UITheme.TextPrimary)
        lblSubtitle.Text = If(txtAccountName.Text.Trim <> "", txtAccountName.Text.Trim & "  ·  ", "") & "Autotask invoice " & InvoiceNumber & "  ·  Check the details before sending to Sage."

    End Sub

    Private Sub frmInvoice_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.LoadInvoice()

    End Sub


    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Both company name and account number must be non-blank; otherwise nothing is saved and
        ' the dialog stays open.
        If Me.txtAccountName.Text.Trim = "" Or Me.txtAccountNumber.Text.Trim = "" Then
            MsgBox("Account Name and Account Number are required fields", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If InvoiceNumber <> "" Then

            ' Every row of the invoice receives the same header values, keeping the repeated
            ' fields consistent across its line items.
            For x = 0 To dtOutput.Rows.Count - 1
                If dtOutput.Rows(x)("id") = InvoiceNumber Then
                    dtOutput.Rows(x)("CompanyName") = Me.txtAccountName.Text
                    ' Account code is stored trimmed and upper-cased, matching the upper-case
                    ' casing the text box enforces.
                    dtOutput.Rows(x)("AccountCode") = Me.txtAccountNumber.Text.Trim.ToUpper
                    dtOutput.Rows(x)("ContactName") = Me.txtContactName.Text
                    dtOutput.Rows(x)("Telephone") = Me.txtPhone.Text
                    dtOutput.Rows(x)("Fax") = Me.txtFax.Text
                    dtOutput.Rows(x)("Email") = Me.txtEmail.Text
                    dtOutput.Rows(x)("Address1") = Me.txtAddress1.Text
                    dtOutput.Rows(x)("Address2") = Me.txtAddress2.Text
                    dtOutput.Rows(x)("Town") = Me.txtTown.Text
                    dtOutput.Rows(x)("County") = Me.txtCounty.Text
                    dtOutput.Rows(x)("PostCode") = Me.txtPostCode.Text
                    dtOutput.Rows(x)("CountryCode") = Me.txtCountryCode.Text
                    dtOutput.Rows(x)("OrderID") = Me.txtOrderID.Text
                    If dtOutput.Columns.Contains("OrderNo") Then dtOutput.Rows(x)("OrderNo") = Me.txtOrderNo.Text
                    dtOutput.Rows(x)("OrderDate") = Me.cboOrderDate.Value
                    dtOutput.Rows(x)("InvoiceDate") = Me.cboInvoiceDate.Value
                    ' Commits the changes after each matching row is updated.
                    dtOutput.AcceptChanges()
                End If
            Next
        End If
        ' OK tells StartEditInvoice and StartEditPO to rebuild the grid from the edited rows.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Needs a selected grid line; the question is asked before anything is touched.
        If grdItems.Rows.Count > 0 And grdItems.SelectedRows.Count > 0 Then
            If MsgBox("Are you sure you want to delete this item from the invoice?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                If InvoiceNumber <> "" Then
                    Dim rowNumber As Integer = grdItems.SelectedRows(0).Index
                    For x = 0 To dtOutput.Rows.Count - 1
                        ' Finds the table row by comparing id, Description, Price, Quantity,
                        ' Details and Comment1 with the selected grid line; if two rows are
                        ' identical in all of these, the first one found is removed.
                        If dtOutput.Rows(x)("id") = InvoiceNumber And dtOutput.Rows(x)("Description") = grdItems.Rows(rowNumber).Cells("Description").Value And dtOutput.Rows(x)("Price") = grdItems.Rows(rowNumber).Cells("Price").Value And dtOutput.Rows(x)("Quantity") = grdItems.Rows(rowNumber).Cells("Qty").Value And dtOutput.Rows(x)("Details").ToString = grdItems.Rows(rowNumber).Cells("summary").Value.ToString And dtOutput.Rows(x)("Comment1").ToString = grdItems.Rows(rowNumber).Cells("comment1").Value.ToString Then
                            dtOutput.Rows.RemoveAt(x)

                            ' Leaving the loop at once matters because RemoveAt shifts the
                            ' remaining rows and the loop bound was fixed at the start.
                            Exit For

                        End If
                    Next
                    ' Reloading rebuilds the grid and totals from the shortened table.
                    Me.LoadInvoice()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by double-click, the Edit button and the context menu; opens the line editor on the
    ''' table row that matches the selected grid line, using the same value comparison as delete.
    ''' </summary>
    Private Sub StartEditItem()
        If grdItems.Rows.Count > 0 And grdItems.SelectedRows.Count > 0 Then
            Dim f As New frmEditLineItem()
            Dim rowNumber As Integer = 0
            Dim lineTypeNum As Integer = 0
            If InvoiceNumber <> "" Then

                rowNumber = grdItems.SelectedRows(0).Index
                For x = 0 To dtOutput.Rows.Count - 1
                    If dtOutput.Rows(x)("id") = InvoiceNumber And dtOutput.Rows(x)("Description") = grdItems.Rows(rowNumber).Cells("Description").Value And dtOutput.Rows(x)("Price") = grdItems.Rows(rowNumber).Cells("Price").Value And dtOutput.Rows(x)("Quantity") = grdItems.Rows(rowNumber).Cells("Qty").Value And dtOutput.Rows(x)("Details").ToString = grdItems.Rows(rowNumber).Cells("summary").Value.ToString And dtOutput.Rows(x)("Comment1").ToString = grdItems.Rows(rowNumber).Cells("comment1").Value.ToString Then
                        f.txtProductCode.Text = dtOutput.Rows(x)("ProductCode").ToString
                        f.txtDescription.Text = dtOutput.Rows(x)("Description").ToString
                        f.txtDetails.Text = dtOutput.Rows(x)("Details").ToString
                        f.txtComment1.Text = dtOutput.Rows(x)("Comment1").ToString
                        f.txtComment2.Text = dtOutput.Rows(x)("Comment2").ToString
                        f.txtNominalCode.Text = dtOutput.Rows(x)("NominalCode").ToString
                        f.txtPrice.Text = dtOutput.Rows(x)("Price").ToString
                        f.txtQty.Text = dtOutput.Rows(x)("Quantity").ToString
                        ' An ItemType other than stock, non-stock or service
                        ' leaves the editor's combo text as the editor set it.
                        lineTypeNum = CInt(dtOutput.Rows(x)("ItemType"))
                        Select Case lineTypeNum
                            Case clsSage50.StockItemType.StockItem
                                f.cboItemType.Text = "Stock Item"
                            Case clsSage50.StockItemType.NonStockItem
                                f.cboItemType.Text = "Non-Stock Item"
                            Case clsSage50.StockItemType.ServiceItem
                                f.cboItemType.Text = "Service Item"
                        End Select

                        If f.ShowDialog = DialogResult.OK Then

                            dtOutput.Rows(x)("ProductCode") = f.txtProductCode.Text
                            dtOutput.Rows(x)("Description") = f.txtDescription.Text
                            dtOutput.Rows(x)("Details") = f.txtDetails.Text
                            dtOutput.Rows(x)("Comment1") = f.txtComment1.Text
                            dtOutput.Rows(x)("Comment2") = f.txtComment2.Text
                            dtOutput.Rows(x)("NominalCode") = f.txtNominalCode.Text
                            ' Price and quantity are written back as the editor's text, so the
                            ' table column's type conversion applies to them.
                            dtOutput.Rows(x)("Price") = f.txtPrice.Text
                            dtOutput.Rows(x)("Quantity") = f.txtQty.Text
                            ' If the chosen text matches none of the three cases, the row keeps
                            ' the item type it had when the editor opened.
                            Select Case f.cboItemType.Text.ToLower
                                Case "non-stock item"
                                    lineTypeNum = clsSage50.StockItemType.NonStockItem
                                Case "stock item"
                                    lineTypeNum = clsSage50.StockItemType.StockItem
                                Case "service item"
                                    lineTypeNum = clsSage50.StockItemType.ServiceItem
                            End Select
                            dtOutput.Rows(x)("ItemType") = lineTypeNum
                            Me.LoadInvoice()
                        End If
                        Exit For
                    End If

                Next
                ' Runs whether or not the edit was accepted, so the grid is rebuilt after every
                ' edit attempt.
                Me.LoadInvoice()
            End If
            f.Dispose()
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditToolStripMenuItem.Click

        Me.StartEditItem()

    End Sub

    Private Sub btnBrowseSageAccount_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseSageAccount.Click

        ' Only the account number is taken from the chosen account; the company name box is left
        ' unchanged.
        Dim f As New frmSelectSageAccount
        If f.ShowDialog = DialogResult.OK Then
            Me.txtAccountNumber.Text = f.cboSageAccounts.SelectedValue.ToString
        End If
    End Sub

    Private Sub grdItems_DoubleClick(sender As Object, e As System.EventArgs) Handles grdItems.DoubleClick

        Me.StartEditItem()

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Process.Start("https://www.software-docs.example/docs/edit-invoices")
    End Sub

    Private Sub btnEditLine_Click(sender As Object, e As System.EventArgs) Handles btnEditLine.Click
        StartEditItem()
    End Sub

    Private Sub btnDeleteLine_Click(sender As Object, e As System.EventArgs) Handles btnDeleteLine.Click
        ' Routes through the context-menu handler so the button shares its confirmation and
        ' matching.
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Edit and remove buttons are enabled only while a grid line is selected; clearing and
    ''' reloading the grid re-raises this event.
    ''' </summary>
    Private Sub grdItems_SelectionChanged(sender As Object, e As System.EventArgs) Handles grdItems.SelectionChanged
        Dim hasSelection As Boolean = grdItems.SelectedRows.Count > 0
        btnEditLine.Enabled = hasSelection
        btnDeleteLine.Enabled = hasSelection
    End Sub

End Class
