' Builds flat DataTables for export, one row per line item, with every field held as text.
' PurchaseOrdersDatatable walks the PurchaseOrderItem rows of the given DataSet and handles each
' item with a non-zero quantity. For each one it fetches order, supplier account and product
' fields one at a time through Autotask.ReturnDatatableValue, then applies fixed defaults,
' truncation and a status lookup. AddColumns creates the column set from a name list before any
' rows are added.
Imports System.Data
Public Class clsConvertDatatable
    Public Function InvoicesDatatable(dsInvoices As DataSet) As DataTable
        Dim dtInvoices As New DataTable
        ' Columns added by name only are typed String, so later assignments are stored as text.
        dtOutput.Columns.Add("id")
        dtOutput.Columns.Add("SageInvoiceNumber")
        dtOutput.Columns.Add("InvoiceDate")
        dtOutput.Columns.Add("ToInclude")
        dtOutput.Columns.Add("AccountCode")
        dtOutput.Columns.Add("AccountID")
        dtOutput.Columns.Add("CompanyName")
        dtOutput.Columns.Add("ContactName")
        dtOutput.Columns.Add("Address1")
        dtOutput.Columns.Add("Address2")
        dtOutput.Columns.Add("Town")
        dtOutput.Columns.Add("County")
        dtOutput.Columns.Add("PostCode")
        dtOutput.Columns.Add("CountryCode")
        dtOutput.Columns.Add("Telephone")
        dtOutput.Columns.Add("Fax")
        dtOutput.Columns.Add("Email")
        dtOutput.Columns.Add("OrderID")
        dtOutput.Columns.Add("OrderDate")
        dtOutput.Columns.Add("ProductCode")
        dtOutput.Columns.Add("Description")
        dtOutput.Columns.Add("Details")
        dtOutput.Columns.Add("Comment1")
        dtOutput.Columns.Add("Comment2")
        dtOutput.Columns.Add("Quantity")
        dtOutput.Columns.Add("Cost")
        dtOutput.Columns.Add("Price")
        dtOutput.Columns.Add("TaxCode")
        dtOutput.Columns.Add("NominalCode")
        dtOutput.Columns.Add("ItemType")
        dtOutput.Columns.Add("ForeignCurrencySymbol")
        dtOutput.Columns.Add("ForeignCurrencyName")
        dtOutput.Columns.Add("ForeignCurrencyAmount")
        dtOutput.Columns.Add("ExchangeRate")
        Return dtInvoices
    End Function
    ''' <summary>
    ''' Adds one String column per name, in array order; an empty array adds none, and a name
    ''' already in the table throws DuplicateNameException. Always returns True.
    ''' </summary>
    Private Function AddColumns(ByRef dt As DataTable, strColumns() As String) As Boolean
        For Each strColumn As String In strColumns
            dt.Columns.Add(strColumn)
        Next
        Return True
    End Function

    Public Function PurchaseOrdersDatatable(dsPurchaseOrders As DataSet) As DataTable
        Dim dtPurchaseOrders As New DataTable
        ' Split on "/", this yields 29 column names, from id through Status.
        Dim strColumnNames As String = "id/SagePONumber/AutotaskPONumber/PODate/ToInclude/SupplierID/SupplierCode/CompanyName/" &
            "ContactName/Address1/Address2/Town/County/PostCode/CountryCode/Telephone/Fax/Email/ProductCode/Description/" &
            "Details/Comment1/Comment2/Quantity/Price/TaxCode/NominalCode/ItemType/Status"

        Dim strProductCode As String = ""
        ' Maps the purchase order's numeric Status to text by array index: 0 is "Nothing", 3 is
        ' "Received Partial" and 5 is "Canceled".
        Dim Status As String() = {"Nothing", "New", "Submitted", "Received Partial", "Received Full", "Canceled"}

        AddColumns(dtPurchaseOrders, Split(strColumnNames, "/"))
        ' Cost is added last with a default of 0 and is never set in the loop, so every row
        ' carries 0 there.
        dtPurchaseOrders.Columns.Add("Cost").DefaultValue = 0

        ' A DataSet with no PurchaseOrder table yields Nothing rather than an empty table, so
        ' callers must test for Nothing.
        If dsPurchaseOrders.Tables("PurchaseOrder") Is Nothing Then Return Nothing
        For Each drPOItem As DataRow In dsPurchaseOrders.Tables("PurchaseOrderItem").Rows
            ' The test compares text, so only items whose Quantity converts to exactly "0" are
            ' left out.
            If drPOItem("Quantity").ToString <> "0" Then
                Dim drPurchaseOrder As DataRow = dtPurchaseOrders.NewRow
                ' Each order field is a separate lookup in the PurchaseOrder table, filtered by
                ' the item's OrderID.
                drPurchaseOrder.Item("id") = Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "id")
                drPurchaseOrder.Item("SagePONumber") = Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "ExternalPONumber")
                drPurchaseOrder.Item("AutotaskPONumber") = Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "PurchaseOrderNumber")
                If IsDate(Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "SubmitDateTime")) Then
                    drPurchaseOrder.Item("PODate") = Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "SubmitDateTime")
                Else
                    ' When the looked-up SubmitDateTime is not recognised as a date, today's date
                    ' with no time part is used.
                    drPurchaseOrder.Item("PODate") = Now.Date
                End If

                drPurchaseOrder.Item("ToInclude") = "True"
                drPurchaseOrder.Item("SupplierID") = Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "VendorID")
                ' SupplierID must be filled first, since every supplier lookup below builds its
                ' filter from that cell.
                drPurchaseOrder.Item("SupplierCode") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "AccountNumber")
                drPurchaseOrder.Item("CompanyName") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "AccountName")
                drPurchaseOrder.Item("ContactName") = ""
                drPurchaseOrder.Item("Address1") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "Address1")
                drPurchaseOrder.Item("Address2") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "Address2")
                drPurchaseOrder.Item("Town") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "City")
                drPurchaseOrder.Item("County") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "State")
                drPurchaseOrder.Item("PostCode") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "PostalCode")
                drPurchaseOrder.Item("CountryCode") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "Country")
                drPurchaseOrder.Item("Telephone") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "Phone")
                drPurchaseOrder.Item("Fax") = Autotask.ReturnDatatableValue("Account", "id=" & drPurchaseOrder.Item("SupplierID").ToString, "Fax")
                drPurchaseOrder.Item("Email") = ""
                If Settings.ProductCodeField = "MaterialCode" Then
                    ' The MaterialCode path takes two lookups: the product's CostAllocationCodeID
                    ' is parked in ProductCode, then replaced by the Name of that AllocationCode
                    ' row.
                    drPurchaseOrder.Item("ProductCode") = Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "CostAllocationCodeID")
                    drPurchaseOrder.Item("ProductCode") = Autotask.ReturnDatatableValue("AllocationCode", "id=" & drPurchaseOrder.Item("ProductCode").ToString, "Name")
                ElseIf Settings.ProductCodeField = "ProductSKU" Then
                    drPurchaseOrder.Item("ProductCode") = Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "SKU")
                End If
                ' Any other ProductCodeField setting leaves ProductCode as DBNull, so it falls
                ' back to "HARDWARE", just as an empty or blank code does.
                If IsDBNull(drPurchaseOrder.Item("ProductCode")) OrElse drPurchaseOrder.Item("ProductCode").ToString.Trim = "" Then
                    drPurchaseOrder.Item("ProductCode") = "HARDWARE"
                End If
                drPurchaseOrder.Item("Description") = Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "Name")
                drPurchaseOrder.Item("Details") = Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "Description")
                drPurchaseOrder.Item("Comment1") = Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "Description")
                drPurchaseOrder.Item("Comment2") = ""
                drPurchaseOrder.Item("Quantity") = drPOItem("Quantity")

                drPurchaseOrder.Item("Price") = drPOItem("UnitCost")

                drPurchaseOrder.Item("TaxCode") = "1"
                ' ReturnPONominalCode derives the nominal code from the product's
                ' ProductAllocationCodeID, not from the allocation code used above.
                drPurchaseOrder.Item("NominalCode") = ReturnPONominalCode(Autotask.ReturnDatatableValue("Product", "id=" & drPOItem("ProductID").ToString, "ProductAllocationCodeID"))

                ' Texts over 60 characters are cut to 57 plus "...", so the result is exactly 60;
                ' a 75-character name becomes its first 57 characters and the ellipsis.
                If drPurchaseOrder.Item("Description").Length > 60 Then
                    drPurchaseOrder.Item("Description") = drPurchaseOrder.Item("Description").Substring(0, 57) & "..."
                End If
                If drPurchaseOrder.Item("Comment1").Length > 60 Then
                    drPurchaseOrder.Item("Comment1") = drPurchaseOrder.Item("Comment1").Substring(0, 57) & "..."
                End If

                drPurchaseOrder.Item("ItemType") = CInt(1).ToString
                ' Val turns a non-numeric or empty status into 0, giving "Nothing", while a value
                ' above 5 or below 0 indexes outside the array and throws.
                drPurchaseOrder.Item("Status") = Status(CInt(Val(Autotask.ReturnDatatableValue("PurchaseOrder", "id=" & drPOItem("OrderID").ToString, "Status"))))
                dtPurchaseOrders.Rows.Add(drPurchaseOrder)
            End If
        Next

        Return dtPurchaseOrders

    End Function

End Class
