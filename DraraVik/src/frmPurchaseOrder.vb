' Shows one purchase order from the shared POs.dtPurchaseOrders table, where each row for the
' order is one line item and repeats the order's supplier, address and date fields under the same
' id. The Load event calls LoadPurchaseOrder, which rebuilds the grid and totals from the table.
' Edit and delete find the table row behind the selected grid line by matching its visible and
' hidden cell values, change or remove that row, then call LoadPurchaseOrder again. OK writes the
' header fields back into every row of the order. PurchaseOrderID must be set before the form
' loads; an empty value loads no lines and shows zero totals.
Public Class frmPurchaseOrder

    ''' <summary>
    ''' Key compared against each table row's id column; the caller assigns it before the form is
    ''' shown, because Load reads it.
    ''' </summary>
    Public PurchaseOrderID As String

    ''' <summary>
    ''' Rebuilds columns, rows and totals from scratch on every call, so calling it again after the
    ''' table changes replaces everything shown; the header boxes end up holding the values of the
    ''' last matching row.
    ''' </summary>
    Private Sub LoadPurchaseOrder()

        ' Running totals; all stay zero when no row matches, which shows 0 lines, 0 items and a
        ' zero currency value.
        Dim TotVal As Double = 0
        Dim TotQty As Double = 0
        Dim TotLines As Double = 0

        If PurchaseOrderID = "" Then
        Else

            ' Display everything in the grid
            Dim GridIndex As Integer

            grdItems.Rows.Clear()

            ' Columns are cleared and re-added each time so that repeated calls don't stack
            ' duplicate columns.
            grdItems.Columns.Clear()
            grdItems.Columns.Add("ProductCode", "Product Code")
            grdItems.Columns.Add("Description", "Description")

            grdItems.Columns.Add("Qty", "Qty")
            grdItems.Columns.Add("Price", "Unit Price")
            grdItems.Columns.Add("Total", "Total")
            ' The hidden summary and comment1 columns carry each line's Details and Comment1, so
            ' StartEditItem and the delete handler can tell apart lines with the same description,
            ' price and quantity.
            grdItems.Columns.Add("summary", "summary")
            grdItems.Columns.Add("comment1", "comment1")


            grdItems.Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("Price").DefaultCellStyle.Format = "c"
            grdItems.Columns("Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("Total").DefaultCellStyle.Format = "c"
            grdItems.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdItems.Columns("ProductCode").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Price").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Qty").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            grdItems.Columns("Total").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            grdItems.Columns("summary").Visible = False
            grdItems.Columns("comment1").Visible = False


            ' Each table row whose trimmed id equals PurchaseOrderID becomes one grid line, and
            ' the header text boxes are overwritten for each such row.
            For Each row As DataRow In POs.dtPurchaseOrders.Rows
                If row("id").ToString.Trim = PurchaseOrderID Then

                    txtAccountName.Text = row("CompanyName").ToString
                    txtAccountNumber.Text = row("SupplierCode").ToString
                    ' Optional columns are read only when present, so a table without them leaves
                    ' those boxes holding their previous text.
                    If row.Table.Columns.Contains("ContactName") Then txtContactName.Text = row("ContactName").ToString
                    If row.Table.Columns.Contains("Telephone") Then txtPhone.Text = row("Telephone").ToString
                    If row.Table.Columns.Contains("Fax") Then txtFax.Text = row("Fax").ToString
                    If row.Table.Columns.Contains("Email") Then txtEmail.Text = row("Email").ToString
                    If row.Table.Columns.Contains("Address1") Then txtAddress1.Text = row("Address1").ToString
                    If row.Table.Columns.Contains("Address2") Then txtAddress2.Text = row("Address2").ToString
                    If row.Table.Columns.Contains("Town") Then txtTown.Text = row("Town").ToString
                    If row.Table.Columns.Contains("County") Then txtCounty.Text = row("County").ToString
                    If row.Table.Columns.Contains("PostCode") Then txtPostCode.Text = row("PostCode").ToString
                    If row.Table.Columns.Contains("CountryCode") Then txtCountryCode.Text = row("CountryCode").ToString
                    If row.Table.Columns.Contains("SagePONumber") Then txtPONumber.Text = row("SagePONumber").ToString
                    ' The date picker stays hidden unless a non-blank PODate exists; CDate parses
                    ' that text using the current culture.
                    cboPODate.Visible = False
                    If row.Table.Columns.Contains("PODate") Then
                        If row("PODate").ToString.Trim <> "" Then
                            cboPODate.Value = CDate(row("PODate").ToString)
                            cboPODate.Visible = True
                        End If

                    End If

                    GridIndex = grdItems.Rows.Add
                    grdItems.Rows(GridIndex).Cells("ProductCode").Value = row("ProductCode")
                    grdItems.Rows(GridIndex).Cells("Description").Value = row("Description")
                    grdItems.Rows(GridIndex).Cells("Qty").Value = row("Quantity")
                    grdItems.Rows(GridIndex).Cells("Price").Value = CDbl(row("Price"))
                    If row.Table.Columns.Contains("Details") Then grdItems.Rows(GridIndex).Cells("summary").Value = row("Details").ToString
                    If row.Table.Columns.Contains("Comment1") Then grdItems.Rows(GridIndex).Cells("comment1").Value = row("Comment1").ToString

                    ' Negating when Price is negative makes the total Quantity times the absolute
                    ' price. For example, quantity 2 at -5 gives -10, which is flipped to 10,
                    ' while quantity -2 at 5 stays -10.
                    Dim LineValue As Double = row("Quantity") * row("Price")
                    If row("Price") < 0 Then LineValue = LineValue * -1
                    grdItems.Rows(GridIndex).Cells("Total").Value = LineValue
                    TotLines += 1
                    ' TotQty is a Double, so fractional quantities show in lblItems as, for
                    ' example, 2.5.
                    TotQty += row("Quantity")

                    TotVal += LineValue


                End If
            Next

        End If

        lblLines.Text = TotLines.ToString
        lblItems.Text = TotQty.ToString

        ' FormatCurrency uses the current culture's currency format, and a negative total is also
        ' drawn in the theme's danger colour.
        lblTurnover.Text = FormatCurrency(TotVal)
        lblTurnover.ForeColor = If(TotVal < 0, UITheme.Danger, UITheme.TextPrimary)
        ' The company name and separator are added only when the name box isn't blank.
        lblSubtitle.Text = (If(txtAccountName.Text.Trim <> "", txtAccountName.Text.Trim & "  ·  ", "")) &
                           "Autotask purchase order " & PurchaseOrderID & "  ·  Check the details before sending to Sage."


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load runs once, before the form first appears, so PurchaseOrderID must already be assigned.
    ''' </summary>
    Private Sub frmPurchaseOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Display everything in the grid

        LoadPurchaseOrder()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Or evaluates both checks, and either blank field keeps the dialog open with nothing
        ' written.
        If txtAccountName.Text.Trim = "" Or txtAccountNumber.Text.Trim = "" Then
            MsgBox("Company Name and Account Number are required fields", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If PurchaseOrderID <> "" Then
            ' Every row of the order gets the same header values, which keeps the repeated
            ' supplier fields consistent across lines. The PO number is not written back, and
            ' PODate takes the picker's value even when the picker was hidden.
            For i As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
                If POs.dtPurchaseOrders.Rows(i)("id") = PurchaseOrderID Then
                    POs.dtPurchaseOrders.Rows(i)("CompanyName") = txtAccountName.Text
                    ' The account number is stored trimmed and upper-cased, in line with the box's
                    ' upper-case casing and eight-character limit.
                    POs.dtPurchaseOrders.Rows(i)("SupplierCode") = txtAccountNumber.Text.Trim.ToUpper
                    POs.dtPurchaseOrders.Rows(i)("ContactName") = txtContactName.Text
                    POs.dtPurchaseOrders.Rows(i)("Telephone") = txtPhone.Text
                    POs.dtPurchaseOrders.Rows(i)("Fax") = txtFax.Text
                    POs.dtPurchaseOrders.Rows(i)("Email") = txtEmail.Text
                    POs.dtPurchaseOrders.Rows(i)("Address1") = txtAddress1.Text
                    POs.dtPurchaseOrders.Rows(i)("Address2") = txtAddress2.Text
                    POs.dtPurchaseOrders.Rows(i)("Town") = txtTown.Text
                    POs.dtPurchaseOrders.Rows(i)("County") = txtCounty.Text
                    POs.dtPurchaseOrders.Rows(i)("PostCode") = txtPostCode.Text
                    POs.dtPurchaseOrders.Rows(i)("CountryCode") = txtCountryCode.Text
                    POs.dtPurchaseOrders.Rows(i)("PODate") = cboPODate.Value
                    ' AcceptChanges commits the edits, so the table reports no pending changes for
                    ' these rows.
                    POs.dtPurchaseOrders.AcceptChanges()
                End If
            Next
        End If
        ' OK tells StartEditInvoice and StartEditPO to rebuild the grid from the edited rows.
        Me.DialogResult = DialogResult.OK
    End Sub


    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Nothing happens without a selected row, or after confirmation when PurchaseOrderID is
        ' empty.
        If grdItems.Rows.Count > 0 And grdItems.SelectedRows.Count > 0 Then
            If MsgBox("Are you sure you want to delete this item from the Purchase Order?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, ) = MsgBoxResult.Yes Then
                If PurchaseOrderID <> "" Then
                    Dim Rowindex As Integer = grdItems.SelectedRows(0).Index

                    For i As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
                        ' The table row is found by id plus description, price, quantity, details
                        ' and comment1; when lines are identical, the first match is removed. Exit
                        ' For stops the loop before RemoveAt shifts the remaining indexes.
                        If POs.dtPurchaseOrders.Rows(i)("id") = PurchaseOrderID And POs.dtPurchaseOrders.Rows(i)("Description") = grdItems.Rows(Rowindex).Cells("Description").Value And POs.dtPurchaseOrders.Rows(i)("Price") = grdItems.Rows(Rowindex).Cells("Price").Value And POs.dtPurchaseOrders.Rows(i)("Quantity") = grdItems.Rows(Rowindex).Cells("Qty").Value And POs.dtPurchaseOrders.Rows(i)("Details").ToString = grdItems.Rows(Rowindex).Cells("summary").Value.ToString And POs.dtPurchaseOrders.Rows(i)("Comment1").ToString = grdItems.Rows(Rowindex).Cells("comment1").Value.ToString Then
                            POs.dtPurchaseOrders.Rows.RemoveAt(i)
                            Exit For
                        End If
                    Next
                    ' Reloading rebuilds the grid and totals from the reduced table.
                    LoadPurchaseOrder()
                End If
            End If
        End If
    End Sub

    ' Shared by the edit button, the context menu and double-click.
    Private Sub StartEditItem()
        ' Both guards make the call do nothing when there is no line to edit.
        If grdItems.Rows.Count = 0 Then Exit Sub
        If grdItems.SelectedRows.Count = 0 Then Exit Sub

        Dim EditLineItem As New frmEditLineItem
        Dim Rowindex As Integer = 0

        If PurchaseOrderID <> "" Then
            Rowindex = grdItems.SelectedRows(0).Index

            For i As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1

                ' Uses the same six-field match as the delete handler, so the dialog is filled
                ' from the first table row that equals the selected line.
                If POs.dtPurchaseOrders.Rows(i)("id") = PurchaseOrderID And POs.dtPurchaseOrders.Rows(i)("Description") = grdItems.Rows(Rowindex).Cells("Description").Value And POs.dtPurchaseOrders.Rows(i)("Price") = grdItems.Rows(Rowindex).Cells("Price").Value And POs.dtPurchaseOrders.Rows(i)("Quantity") = grdItems.Rows(Rowindex).Cells("Qty").Value And POs.dtPurchaseOrders.Rows(i)("Details").ToString = grdItems.Rows(Rowindex).Cells("summary").Value.ToString And POs.dtPurchaseOrders.Rows(i)("Comment1").ToString = grdItems.Rows(Rowindex).Cells("comment1").Value.ToString Then
                    EditLineItem.txtProductCode.Text = POs.dtPurchaseOrders.Rows(i)("ProductCode").ToString
                    EditLineItem.txtDescription.Text = POs.dtPurchaseOrders.Rows(i)("Description").ToString
                    EditLineItem.txtDetails.Text = POs.dtPurchaseOrders.Rows(i)("Details").ToString
                    EditLineItem.txtComment1.Text = POs.dtPurchaseOrders.Rows(i)("Comment1").ToString
                    EditLineItem.txtComment2.Text = POs.dtPurchaseOrders.Rows(i)("Comment2").ToString
                    EditLineItem.txtNominalCode.Text = POs.dtPurchaseOrders.Rows(i)("NominalCode").ToString

                    EditLineItem.txtPrice.Text = POs.dtPurchaseOrders.Rows(i)("Price").ToString
                    EditLineItem.txtQty.Text = POs.dtPurchaseOrders.Rows(i)("Quantity").ToString
                    ' Only OK writes back; cancelling leaves the table row untouched.
                    If EditLineItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                        POs.dtPurchaseOrders.Rows(i)("ProductCode") = EditLineItem.txtProductCode.Text
                        POs.dtPurchaseOrders.Rows(i)("Description") = EditLineItem.txtDescription.Text
                        POs.dtPurchaseOrders.Rows(i)("Details") = EditLineItem.txtDetails.Text
                        POs.dtPurchaseOrders.Rows(i)("Comment1") = EditLineItem.txtComment1.Text
                        POs.dtPurchaseOrders.Rows(i)("Comment2") = EditLineItem.txtComment2.Text
                        POs.dtPurchaseOrders.Rows(i)("NominalCode") = EditLineItem.txtNominalCode.Text

                        ' Price and quantity are assigned as text, and the DataRow converts them
                        ' to whatever type those columns have.
                        POs.dtPurchaseOrders.Rows(i)("Price") = EditLineItem.txtPrice.Text
                        POs.dtPurchaseOrders.Rows(i)("Quantity") = EditLineItem.txtQty.Text

                        LoadPurchaseOrder()
                        ' The old index is reselected after the reload because the edit changes
                        ' values in place, not the order of table rows, so the line keeps its grid
                        ' position.
                        grdItems.Rows(Rowindex).Selected = True
                    End If

                    Exit For
                End If
            Next

        End If
        EditLineItem.Dispose()

    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        StartEditItem()
    End Sub

    Private Sub grdItems_DoubleClick(sender As Object, e As EventArgs) Handles grdItems.DoubleClick
        StartEditItem()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help page with the system's default program for it.
        System.Diagnostics.Process.Start("https://www.vendor.example/docs/step-2-edit-purchase-orders")
    End Sub

    Private Sub btnEditLine_Click(sender As Object, e As EventArgs) Handles btnEditLine.Click
        StartEditItem()
    End Sub

    Private Sub btnDeleteLine_Click(sender As Object, e As EventArgs) Handles btnDeleteLine.Click
        ' Routes through the menu item's click, so the button goes through the same confirmation
        ' and delete path.
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub grdItems_SelectionChanged(sender As Object, e As EventArgs) Handles grdItems.SelectionChanged
        ' Keeps the edit and remove buttons enabled only while a row is selected, which matches
        ' the guards in StartEditItem and the delete handler.
        Dim HasSelection As Boolean = grdItems.SelectedRows.Count > 0
        btnEditLine.Enabled = HasSelection
        btnDeleteLine.Enabled = HasSelection
    End Sub
End Class
