' Cleans up a table of purchase-order lines, drops orders whose number already exists in Sage
' Accounts, sets up products and suppliers, then posts one Sage purchase order per distinct id and
' writes the assigned order number back onto each line. SendPOsToSage drives the whole run and
' calls CheckForDuplicatePONumbers only after the field clean-up, so Sage is searched with the
' same shortened numbers that will be posted. Both methods work on the shared POs.dtPurchaseOrders
' table and pass results through its ToInclude flag and, at the end, its SagePONumber column. Each
' order is built on one POPPost object, which is posted with Update when the next id begins and
' once more after the loop for the last order.
''' <summary>
''' Sage objects are created through the workspace oWS, and write errors are read from
''' oSDO.LastError.
''' </summary>
Public Class clsSagePOP
    Inherits clsSage50

    ''' <summary>
    ''' Marks rows ToInclude = False when their AutotaskPONumber already exists as a Sage order
    ''' number, and does nothing unless Settings.UseAutotaskPONumbers is set. It returns False only
    ''' when the Sage connection is lost. A missing or empty table, or the setting being off, still
    ''' returns True.
    ''' </summary>
    Public Function CheckForDuplicatePONumbers(ByRef dt As DataTable, Optional blnSilent As Boolean = False) As Boolean
        'Instantiate duplicate PO checking
        '*********************************

        Dim oPOP As SageDataObject260.IPopRecord
        Dim strCheckArray() As String
        ' Holds the last PO number looked up, so each distinct number is searched in Sage once and
        ' later rows with the same number reuse the result.
        Dim strPreviousInvoiceNumber As String = ""
        ReDim strCheckArray(0)
        ' Carries the lookup result to the following rows with the same PO number, which the
        ' ascending sort keeps together. For rows 1001, 1001, 1002 where 1001 is already in Sage,
        ' the first row is found and the second is excluded through this flag without a second
        ' Find.
        Dim blnPOExists As Boolean = False

        If Not IsNothing(dt) Then

            If dt.Rows.Count > 0 Then

                If Settings.UseAutotaskPONumbers Then


                    'First check we still have the connection to Sage Accounts
                    If Not blnAreWeConnectedToSage Then
                        MessagePrompt.DoMessage("Connection lost with Sage Accounts", MessageBoxIcon.Error, MessageBoxButtons.OK)
                        Return False
                    End If

                    ' Select returns a fixed array of rows, so clearing ToInclude inside the loop
                    ' does not change which rows are visited.
                    For Each dr As DataRow In dt.Select("ToInclude = True", "AutotaskPONumber ASC")
                        If strPreviousInvoiceNumber <> dr("AutotaskPONumber").ToString Then

                            blnPOExists = False
                            'First check if the PO exists
                            'Exact match based on ORDER NUMBER
                            oPOP = oWS.CreateObject("POPRecord")
                            ' The number is matched as already cleaned up by SendPOsToSage, which
                            ' keeps at most its last seven characters.
                            oPOP.Fields.Item("ORDER_NUMBER").Value = dr("AutotaskPONumber").ToString
                            If oPOP.Find Then
                                dr("ToInclude") = False
                                ' Only the first row of a duplicate number raises the message; the
                                ' other lines of that order are excluded quietly in the Else
                                ' branch below.
                                If Not blnSilent Then MessagePrompt.DoMessage("Skipping PO number " & dr("AutotaskPONumber").ToString & ", it already exists within Sage Accounts", MessageBoxIcon.Exclamation)
                                blnPOExists = True
                            Else
                                blnPOExists = False
                            End If

                            strPreviousInvoiceNumber = dr("AutotaskPONumber").ToString
                        Else
                            If blnPOExists Then
                                dr("ToInclude") = False
                            End If
                        End If
                    Next

                End If


            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs the full import on POs.dtPurchaseOrders: field clean-up, duplicate check, product and
    ''' supplier set-up, then one posted order per id. Returns False when the table is empty or when
    ''' product or supplier set-up fails. Failed order posts are only reported by message, and the
    ''' method still returns True after them.
    ''' </summary>
    Public Function SendPOsToSage(dtPurchaseOrders22 As DataTable, pbProgressBar As ToolStripProgressBar, datPODate As Date, statuslabel As ToolStripStatusLabel, Optional blnSilent As Boolean = False) As Boolean

        Dim strPreviousInvoiceNumber As String = ""
        Dim blnContinue As Boolean = False
        Dim blnHeaderAdded As Boolean = False
        Dim strTaxRate As String
        Dim strTaxCode As String = CStr(2)
        Dim blnExemptExists As Boolean = False
        Dim strCheckArray() As String
        Dim strSageReferenceArray() As String
        ' Index of the current order in the two parallel arrays; it starts at -1 so the first
        ' header lands at index 0.
        Dim intIndex As Integer = -1
        Dim intNumberOfLines As Integer = 0
        Dim dblTotalOrderAmount As Double = 0
        Dim dblTotalNumberUnits As Double = 0
        Dim strLastSageCustomerRef As String = ""
        Dim strDefNominalCode As String = ""
        ReDim strCheckArray(0)
        ReDim strSageReferenceArray(0)

        ' The empty-table message is suppressed when MessagePrompt.SendEmail is set, but False is
        ' returned either way.
        If Not POs.dtPurchaseOrders.Rows.Count > 0 Then
            If Not MessagePrompt.SendEmail Then MessagePrompt.DoMessage("There are no records to import", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Return False
        End If

        pbProgressBar.Visible = True

        ' One step per table row, shared by the passes below; it is reset to 0 before the posting
        ' pass.
        pbProgressBar.Maximum = POs.dtPurchaseOrders.Rows.Count
        pbProgressBar.Value = 0
        ' The supplier loop below removes spaces and upper-cases the code before cutting it down,
        ' so "acme ltd uk" becomes ACMELTDUK and then ACMELTDU. The same code is later padded to
        ' eight characters for the supplier lookup.
        statuslabel.Text = "Checking supplier details"

        'First ensure that the customer code is a maximum of 8 characters and that the Company Name is a maximum of 60 characters
        For accno2 As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
            'First remove any spaces
            POs.dtPurchaseOrders.Rows(accno2).Item("SupplierCode") = UCase(Replace(POs.dtPurchaseOrders.Rows(accno2).Item("SupplierCode").ToString, " ", ""))

            'Now make sure the length of the Account code does not exceed 8 characters. If It does, truncate it down to 8
            If POs.dtPurchaseOrders.Rows(accno2).Item("SupplierCode").ToString.Length > 8 Then POs.dtPurchaseOrders.Rows(accno2).Item("SupplierCode") = Mid(POs.dtPurchaseOrders.Rows(accno2).Item("SupplierCode"), 1, 8)

            'Now make sure the length of the Supplier name does not exceed 60 characters. If It does, truncate it down to 60
            If POs.dtPurchaseOrders.Rows(accno2).Item("CompanyName").ToString.Length > 60 Then POs.dtPurchaseOrders.Rows(accno2).Item("CompanyName") = Mid(POs.dtPurchaseOrders.Rows(accno2).Item("CompanyName"), 1, 60)

            'Now make sure the length of Address 1 does not exceed 60 characters. If It does, truncate it down to 60
            If POs.dtPurchaseOrders.Rows(accno2).Item("Address1").ToString.Length > 60 Then POs.dtPurchaseOrders.Rows(accno2).Item("Address1") = Mid(POs.dtPurchaseOrders.Rows(accno2).Item("Address1"), 1, 60)

            'Now make sure the length of Address 2 does not exceed 60 characters. If It does, truncate it down to 60
            If POs.dtPurchaseOrders.Rows(accno2).Item("Address2").ToString.Length > 60 Then POs.dtPurchaseOrders.Rows(accno2).Item("Address2") = Mid(POs.dtPurchaseOrders.Rows(accno2).Item("Address2"), 1, 60)

        Next

        statuslabel.Text = "Checking product details"
        'Also check that the product code is a maximum of 30 characters and spaces are removed
        For padding As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
            ' Product codes get the same treatment with a 30-character limit. The stock lookup
            ' later pads them to eight characters, which only changes codes shorter than eight.
            POs.dtPurchaseOrders.Rows(padding).Item("ProductCode") = UCase(Replace(POs.dtPurchaseOrders.Rows(padding).Item("ProductCode").ToString, " ", ""))
            If POs.dtPurchaseOrders.Rows(padding).Item("ProductCode").ToString.Length > 30 Then POs.dtPurchaseOrders.Rows(padding).Item("ProductCode") = Mid(POs.dtPurchaseOrders.Rows(padding).Item("ProductCode").ToString, 1, 30)
        Next

        statuslabel.Text = "Checking purchase order details"
        'Finally remove spaces from the PO number and keep a maximum of 7 characters
        For invpad As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
            ' Example: PO-12345678 has 11 characters, so 11 - 7 = 4 and Substring(4, 7) gives
            ' 2345678.
            POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber") = UCase(Replace(POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber").ToString, " ", ""))
            If POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber").ToString.Length > 7 Then

                '14-03-2023 = Replace numbers with the last 7 characters only
                POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber") = POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber").ToString.Substring(POs.dtPurchaseOrders.Rows(invpad).Item("AutotaskPONumber").ToString.Length - 7, 7)

            End If

        Next

        statuslabel.Text = "Checking for duplicate PO numbers"
        ' Runs after the clean-up so Sage is searched with the numbers that will be posted. A
        ' False result (lost connection) only shows a warning, and the import carries on.
        If Not CheckForDuplicatePONumbers(POs.dtPurchaseOrders, blnSilent) Then
            MessagePrompt.DoMessage("There was an error checking PO numbers", MessageBoxIcon.Warning, MessageBoxButtons.OK)
        End If

        statuslabel.Text = "Adding/Updating products"

        'Only process products if a product code field is set
        If Settings.ProductCodeField = "MaterialCode" Or Settings.ProductCodeField = "ProductSKU" Or Settings.ProductCodeField.Length > 0 Then
            ' Product and supplier set-up both run before any order is built, and a failure in
            ' either stops the import before anything is posted.
            If Not AddProductsToSage(POs.dtPurchaseOrders, pbProgressBar, False) Then
                MessagePrompt.DoMessage("Error adding product details to sage", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                Return False
            End If
        End If

        statuslabel.Text = "Adding/Updating suppliers"
        'Add the suppliers to sage
        If Not AddSuppliersToSage(POs.dtPurchaseOrders, pbProgressBar, True) Then
            MessagePrompt.DoMessage("Error adding customer details to sage", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
            Return False
        End If

        pbProgressBar.Value = 0

        'Now write the records to sage
        'Sort the purchase order datatable into the purchase order value so that it can import transactions correctly
        Dim dt As New DataView
        ' Sorting by id puts all lines of one order next to each other. The loop starts a new
        ' header whenever id changes, so an unsorted view would split one order into several.
        dt = POs.dtPurchaseOrders.DefaultView
        dt.Sort = "id ASC"

        Dim oitem As SageDataObject260.IStockRecord
        Dim oPurchaseRecord As SageDataObject260.IPurchaseRecord
        Dim opurchaseorder As SageDataObject260.IPopPost
        Dim oinvitem As SageDataObject260.IPopItem

        oPurchaseRecord = oWS.CreateObject("PurchaseRecord")
        oitem = oWS.CreateObject("StockRecord")
        ' A single POPPost holds the order being built. It is replaced with a fresh object after
        ' each Update so that lines from one order do not carry into the next.
        opurchaseorder = oWS.CreateObject("POPPost")

        statuslabel.Text = "Sending purchase orders to Sage"

        For Each dvItem As DataRowView In dt

            ' Rows cleared by the duplicate check are skipped, but they still advance the progress
            ' bar below.
            If dvItem("ToInclude") Then

                'See whether we have already written the header details for this invoice in which case we dont need to do another invoice header - just write the detail line to Sage
                If dvItem("id") <> strPreviousInvoiceNumber Then

                    blnHeaderAdded = False
                    'If the previous invoice number was an actual invoice - update it before writing another one
                    If strPreviousInvoiceNumber <> "" And blnContinue = True Then

                        'Write the information to Sage Accounts
                        If opurchaseorder.Update Then

                        Else
                            ' A failed Update is only reported. The order number is still read
                            ' back and the loop carries on with the next order.
                            MessagePrompt.DoMessage("Error writing purchase order " & vbNewLine & "PO ID: " & strPreviousInvoiceNumber & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error)

                        End If

                        'Read the reference out of sage
                        strSageReferenceArray(intIndex) = opurchaseorder.Header("ORDER_NUMBER").Value

                        opurchaseorder = oWS.CreateObject("POPPost")
                        ' Reset so that one supplier's default nominal code is not reused for the
                        ' next order.
                        strDefNominalCode = ""

                    End If

                    Dim ocurrency As SageDataObject260.ICurrencyData
                    ocurrency = oWS.CreateObject("CurrencyData")


                    'Find the supplier record
                    oPurchaseRecord = oWS.CreateObject("PurchaseRecord")
                    'Insert the query to find the account
                    oPurchaseRecord.Fields.Item("ACCOUNT_REF").Value = dvItem("SupplierCode").ToString.PadRight(8, " ")
                    ' The supplier code is padded to eight characters for this lookup, matching
                    ' the earlier eight-character limit. The supplier's CURRENCY value plus one is
                    ' the record read from CurrencyData to get the exchange rate.
                    If oPurchaseRecord.Find = True Then
                        'Read to the currency variables...
                        ocurrency.Read(Convert.ToByte(oPurchaseRecord.Fields.Item("CURRENCY").Value) + 1)
                        'get the value as fx_rate
                        opurchaseorder.Header("FOREIGN_RATE").Value() = CDbl(ocurrency.Fields.Item("EXCHANGE_RATE").Value())
                        opurchaseorder.Header("CURRENCY").Value = oPurchaseRecord.Fields.Item("CURRENCY").Value
                        opurchaseorder.Header("CURRENCY_USED").Value = oPurchaseRecord.Fields.Item("CURRENCY").Value

                        ' Marks the order as usable, so its header is posted later and its detail
                        ' lines are written.
                        blnContinue = True

                        ' Starts the running totals from this first line; the Else branch below
                        ' adds each further line with the same id.
                        dblTotalOrderAmount = dvItem("Price") * dvItem("Quantity")
                        dblTotalNumberUnits = CDbl(dvItem("Quantity"))
                        intNumberOfLines = 1
                        strLastSageCustomerRef = dvItem("CompanyName").ToString

                        Try
                            ' The supplier's default nominal code is only the last choice for a
                            ' line's nominal code, after the row's own code and
                            ' Settings.DefaultNominalCode.
                            strDefNominalCode = oPurchaseRecord.Fields.Item("DEF_NOM_CODE").Value
                        Catch exNominalCode As Exception
                            MessagePrompt.DoMessage("Error retrieving default nominal code PO Supplier " & dvItem("CompanyName").ToString & vbNewLine & "Please check Nominal Code is correct for PO", MessageBoxIcon.Warning)
                            ' The fixed code keeps the order postable when the field can't be
                            ' read.
                            strDefNominalCode = "5000"
                        End Try


                        opurchaseorder.Header("ACCOUNT_REF").value = dvItem("SupplierCode").ToString
                        opurchaseorder.Header("NAME").Value = dvItem("CompanyName").ToString
                        opurchaseorder.Header("ADDRESS_1").Value = dvItem("Address1").ToString
                        opurchaseorder.Header("ADDRESS_2").Value = dvItem("Address2").ToString
                        opurchaseorder.Header("ADDRESS_3").Value = dvItem("Town").ToString
                        opurchaseorder.Header("ADDRESS_4").Value = dvItem("County").ToString
                        opurchaseorder.Header("ADDRESS_5").Value = dvItem("PostCode").ToString
                        Try
                            ' Country codes longer than two characters are left off the header,
                            ' and any error while setting the code is ignored.
                            If Not dvItem("CountryCode").ToString.Length > 2 Then opurchaseorder.Header("COUNTRY_CODE").Value = dvItem("CountryCode").ToString
                        Catch exCountryCode As Exception

                        End Try

                        ' Without UseAutotaskPONumbers, ORDER_NUMBER is not set here and the
                        ' number is read back from the header after Update. SUPP_ORDER_NUMBER gets
                        ' the PO number in both cases.
                        If dvItem("AutotaskPONumber").ToString <> "" And Settings.UseAutotaskPONumbers Then opurchaseorder.Header("ORDER_NUMBER").Value = dvItem("AutotaskPONumber").ToString
                        opurchaseorder.Header("SUPP_ORDER_NUMBER").Value = dvItem("AutotaskPONumber").ToString



                        'Write the reference number for the invoice
                        'Check whether we have any sage references in the array already
                        intIndex = intIndex + 1
                        ' The two arrays grow together and pair the row id at each index with its
                        ' order number, so the write-back after the loop can match them.
                        ReDim Preserve strSageReferenceArray(intIndex)
                        ReDim Preserve strCheckArray(intIndex)
                        strCheckArray(intIndex) = dvItem("id")
                        ' This holds whatever the header has before posting; it is overwritten
                        ' with the value read back after Update.
                        strSageReferenceArray(intIndex) = opurchaseorder.Header("ORDER_NUMBER").Value


                        'Amend the order date on the sales order to the import date if specified in the setup
                        'First check we have a value in the PO DATE field
                        If Settings.UseAutotaskInvoiceDate = True And Not dvItem("PODate").ToString.Trim = "" Then
                            'Check if we can actually convert the date to put it into Sage. If its a valid date - convert it. If not - just use the system date
                            If IsDate(CDate(dvItem("PODate"))) = True Then datPODate = dvItem("PODate")
                        End If

                        If Not IsDate(datPODate) Then datPODate = Now.Date
                        ' ORDER_DATE is written as a short date string in the current culture.
                        ' Because datPODate is reassigned above, a PODate taken from one order
                        ' stays in use for later orders whose PODate is blank.
                        opurchaseorder.Header("ORDER_DATE").Value = datPODate.ToShortDateString
                        opurchaseorder.Header("TAKEN_BY").Value = "DraraVik"
                        ' Both blnContinue and blnHeaderAdded must be True for the detail lines
                        ' below to be written.
                        blnHeaderAdded = True

                        ' Set only after a successful supplier lookup.
                        strPreviousInvoiceNumber = dvItem("id")
                    Else
                        ' Supplier not found. strPreviousInvoiceNumber is left unchanged, so each
                        ' row of this order repeats the lookup and none of its lines are written.
                        blnContinue = False
                    End If
                Else
                    ' This row is a further line of an order already started, so only the totals
                    ' are updated before its detail line is written below.
                    dblTotalOrderAmount = dblTotalOrderAmount + (dvItem("Price") * dvItem("Quantity"))
                    dblTotalNumberUnits = dblTotalNumberUnits + dvItem("Quantity")
                    intNumberOfLines = intNumberOfLines + 1
                    strLastSageCustomerRef = dvItem("CompanyName").ToString
                End If


                'Now write the detail lines
                If blnContinue = True And blnHeaderAdded = True Then

                    oitem = oWS.CreateObject("StockRecord")

                    oitem.Fields.Item("STOCK_CODE").Value = dvItem("ProductCode").ToString.PadRight(8, " ")
                    ' When the code is not a stock record, the row's ProductCode is overwritten
                    ' through the view, so the table keeps the replacement code instead of the
                    ' original.
                    If oitem.Find = False Then

                        'As nobody wants nominal items...
                        If Settings.ProductCodeField.Length > 0 Then
                            dvItem("ProductCode") = Settings.ProductCodeField
                        Else
                            ' S1 is used only when Settings.ProductCodeField is empty.
                            dvItem("ProductCode") = "S1"

                        End If

                    End If

                    'Create an invoice item (currently last, because it needs the key from the header)

                    'Create the object for the purchase order item
                    oinvitem = opurchaseorder.Items.Add()
                    oinvitem.Fields.Item("STOCK_CODE").Value = dvItem("ProductCode")
                    oinvitem.Fields.Item("DESCRIPTION").Value = dvItem("Description").ToString
                    oinvitem.Fields.Item("TAX_CODE").Value = dvItem("TaxCode").ToString
                    oinvitem.Fields.Item("QTY_ORDER").Value = dvItem("Quantity")
                    oinvitem.Fields.Item("UNIT_PRICE").Value = dvItem("Price")

                    'Check the item comments
                    If dvItem("Comment1").ToString <> "" Then oinvitem.Fields.Item("COMMENT_1").Value = dvItem("Comment1").ToString
                    If dvItem("Comment2").ToString <> "" Then oinvitem.Fields.Item("COMMENT_2").Value = dvItem("Comment2").ToString

                    ' Net amounts are absolute while UNIT_PRICE keeps its sign. For example, price
                    ' -12.50 and quantity 2 give NET_AMOUNT 25.00 with UNIT_PRICE -12.50.
                    oinvitem.Fields.Item("NET_AMOUNT").Value = Math.Abs(dvItem("Price") * dvItem("Quantity"))
                    oinvitem.Fields.Item("FULL_NET_AMOUNT").Value = Math.Abs(dvItem("Price") * dvItem("Quantity"))

                    If dvItem("TaxCode").ToString <> "" Then
                        Dim olddata As SageDataObject260.ControlData
                        olddata = oWS.CreateObject("ControlData")
                        ' Tax rates come from record 1 of ControlData, which is read again for
                        ' each line.
                        olddata.Read(1)
                        Try
                            ' The field name is built from the row's code, so TaxCode 1 reads
                            ' T1_RATE, and a rate of 20 is formatted as 20.00.
                            strTaxRate = Format(olddata.Fields.Item("T" & dvItem("TaxCode").ToString & "_RATE").Value, "##,##0.00")
                        Catch ex As Exception
                            MessagePrompt.DoMessage("Error retrieving Sage Tax Code for T" & dvItem("TaxCode").ToString & "_RATE" & vbNewLine & "PO Supplier " & dvItem("CompanyName").ToString & vbNewLine & "Please check VAT rate is correct for PO", MessageBoxIcon.Warning)
                            ' On a read error the line uses a rate of 20.00. Lines with no TaxCode
                            ' get no TAX_RATE at all.
                            strTaxRate = "20.00"
                        End Try

                        oinvitem.Fields.Item("TAX_RATE").Value = strTaxRate
                    End If

                    'Nominal code may come from Autotask
                    If dvItem("NominalCode").ToString <> "" Then
                        oinvitem.Fields.Item("NOMINAL_CODE").Value = dvItem("NominalCode").ToString
                    Else
                        ' The nominal code is chosen in this order: the row's own NominalCode,
                        ' then Settings.DefaultNominalCode, then the supplier's default read in
                        ' the header branch.
                        If Settings.DefaultNominalCode.Trim <> "" Then
                            oinvitem.Fields.Item("NOMINAL_CODE").Value = Settings.DefaultNominalCode
                        Else
                            oinvitem.Fields.Item("NOMINAL_CODE").Value = strDefNominalCode
                        End If

                    End If

                End If

            End If

            'Update the progress bar
            pbProgressBar.Value += 1

        Next


        'Write the information to Sage Accounts
        If strPreviousInvoiceNumber <> "" And blnContinue = True Then

            'Write the information to Sage Accounts
            If opurchaseorder.Update Then

            Else
                ' The final order is posted here because the loop only posts an order when the
                ' next id begins.
                MessagePrompt.DoMessage("Error writing purchase order" & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error)

            End If

            'Read the references out of sage
            '******************************************************************************************************************
            strSageReferenceArray(intIndex) = opurchaseorder.Header("ORDER_NUMBER").VALUE

            'Update the datatable with the order number assigned by Sage
            For intOrder As Integer = 0 To intIndex
                ' Every row with a matching id receives the order number, so all lines of one
                ' order carry the same SagePONumber. This write-back sits inside the final-order
                ' block, so it is skipped for all orders when the last order in id order had no
                ' supplier.
                For intID As Integer = 0 To POs.dtPurchaseOrders.Rows.Count - 1
                    If strCheckArray(intOrder) = POs.dtPurchaseOrders.Rows(intID).Item("id") Then
                        POs.dtPurchaseOrders.Rows(intID).Item("SagePONumber") = strSageReferenceArray(intOrder)
                    End If
                Next
            Next

        End If

        Return True

    End Function


End Class
