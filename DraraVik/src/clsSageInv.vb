' Posts the prepared invoice table to Sage 50 through SDO. SendToSage first cleans account,
' product and invoice-number text in dtOutput, resolves departments and registers customers and
' products. It then either hands negative-price lines to CreateAnyCreditNotes or drops invoices
' whose net total is below zero. Both posting loops walk the rows sorted by id and treat each run
' of equal ids as one document: the first row fills an InvoicePost header, every row adds one
' item, and Update is called when the id changes and once more after the loop. Each posted
' document is added to the htmlReport that SendToSage recreates at its start, so credit notes
' reach the same report only when CreateAnyCreditNotes runs inside SendToSage. Sage numbers can be
' copied back into dtOutput by source id, and the report is saved at the end.
Imports SageDataObject260.ICommon
Imports DraraVik.clsSage50
Imports DraraVik.Module1

''' <summary>
''' Posting methods built on clsSage50; both create every SDO object through the oWS workspace, take
''' error text from oSDO.LastError and add each posted document to htmlReport.
''' </summary>
Public Class clsSageInv
    Inherits clsSage50
    ''' <summary>
    ''' Posts every included row with a negative price as lines of documents grouped by id, with all
    ''' amounts made positive. It returns False only when Settings.CreateCreditNotes is off; a
    ''' failed Update shows a message and the loop carries on, so it still returns True.
    ''' datCreditNoteDate is the fallback header date; a valid row InvoiceDate replaces it and stays
    ''' in force for later groups whose rows have none.
    ''' </summary>
    Public Function CreateAnyCreditNotes(ByVal dt As DataTable, ByVal pbProgressBar As System.Windows.Forms.ToolStripProgressBar, ByVal datCreditNoteDate As Date) As Boolean

        'Check we actually want/can create credit notes
        If Settings.CreateCreditNotes = False Then
            Return False
        End If

        ' Id of the group whose header is loaded; a row with a different id closes that document
        ' and starts the next.
        Dim strCurrentId As String = ""
        Dim blnCreateInvoice As Boolean = False
        Dim blnInvoiceItemsAdded As Boolean = False
        Dim lngInvoiceTypeCode As String = 2
        Dim blnFirstRowProcessed As Boolean = False

        ' Parallel arrays indexed by lngLastInvoiceId: the source id of each started group, and a
        ' slot for the Sage number read back for it.
        Dim strSourceIds() As String
        Dim strSageNumbers() As String
        ' Starts at -1 so the first started group gets index 0.
        Dim lngLastInvoiceId As Integer = -1
        Dim intNumDetailLines As Integer = 0
        Dim dblTotalQuantity As Double = 0
        ' Signed sum of price × quantity for the current group, so credit totals stay negative in
        ' the report.
        Dim dblTotalValue As Double = 0
        Dim dblTotalGBPValue As Double = 0
        Dim strCurrencySymbolTotal As String = ""
        Dim strCurrencyDescriptionTotal As String = ""
        Dim strCustomerName As String = ""
        Dim strCustomerCode As String = ""

        Dim strDefaultNominalCode As String = ""

        Dim oInvoice As SageDataObject260.IInvoicePost
        Dim oItem As SageDataObject260.IInvoiceItem
        Dim oSalesRecord As SageDataObject260.ISalesRecord
        Dim oStockRecord As SageDataObject260.IStockRecord
        Dim oCurrencyRecord As SageDataObject260.ICurrencyData
        Dim dv As DataView

        ' Each array starts with one slot so ReDim Preserve can grow it once per group.
        ReDim strSourceIds(0)
        ReDim strSageNumbers(0)

        pbProgressBar.Value = 0

        ' Sorting the table's default view by id puts all rows of one id next to each other, which
        ' the group-change test relies on; the sort stays on dt.DefaultView after the method
        ' returns.
        dv = dt.DefaultView
        dv.Sort = "id ASC"

        ' A fresh InvoicePost is created after every Update, so one object never carries lines
        ' from two groups.
        oInvoice = oWS.CreateObject("InvoicePost")
        oInvoice.Type = SageDataObject260.InvoiceType.Invoice_SalesInvoice

        For Each dr As DataRowView In dv
            ' Only included rows with a negative price become credit-note lines; SendToSage skips
            ' these same rows when credit notes are on. ToInclude must hold a Boolean and Price a
            ' number, because both are used late-bound here.
            If dr("ToInclude") And dr("Price") < 0 Then

                ' First row of a new id: post the previous document if there is one, then look up
                ' the customer and load the new header.
                If dr("id") <> strCurrentId Then
                    blnCreateInvoice = False
                    If strCurrentId <> "" Then
                        ' On success the report gets the Sage number, line count, quantity sum and
                        ' signed total; for example, two lines of -25 × 2 give a total of -100.
                        If oInvoice.Update Then


                            htmlReport.AddInvoice(oInvoice.Header("INVOICE_NUMBER").Value, strCustomerName, strCustomerCode, intNumDetailLines, dblTotalQuantity, dblTotalValue, strCurrencySymbolTotal, strCurrencyDescriptionTotal, dblTotalGBPValue)

                        Else
                            ' The message names the id of the row that is starting the next group,
                            ' adds the SDO last error, and posting continues.
                            MessagePrompt.DoMessage("Error writing credit to Sage" & vbNewLine & "Invoice ID: " & dr("id").ToString & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error, MessageBoxButtons.OK)

                        End If
                        strSageNumbers(lngLastInvoiceId) = oInvoice.Header("INVOICE_NUMBER").Value
                        oInvoice = oWS.CreateObject("InvoicePost")
                        oInvoice.Type = SageDataObject260.InvoiceType.Invoice_SalesInvoice
                        ' Cleared so a customer default from the previous group is never reused.
                        strDefaultNominalCode = ""
                    End If

                    oCurrencyRecord = oWS.CreateObject("CurrencyData")
                    oSalesRecord = oWS.CreateObject("SalesRecord")
                    ' The account code is padded to 8 characters with spaces for the Find,
                    ' matching the 8-character cut made in SendToSage; "ABC01" is looked up as
                    ' "ABC01   ".
                    oSalesRecord.Fields("ACCOUNT_REF").Value = dr("AccountCode").ToString.PadRight(8, " ")
                    If oSalesRecord.Find = True Then
                        'Sage is ok with our account number
                        oCurrencyRecord.Read(Convert.ToByte(oSalesRecord.Fields("CURRENCY").Value) + 1)
                        If Settings.MultiCurrency Then
                            ' The header gets the record's rate and the customer's currency, and
                            ' the row gets symbol, name, rate and rate × price for the credit-note
                            ' summary.
                            oInvoice.Header("FOREIGN_RATE").Value = CType(oCurrencyRecord.Fields("EXCHANGE_RATE").Value, Double)
                            oInvoice.Header("CURRENCY").Value = oSalesRecord.Fields("CURRENCY").Value
                            oInvoice.Header("CURRENCY_USED").Value = oSalesRecord.Fields("CURRENCY").Value
                            dr("ForeignCurrencySymbol") = oCurrencyRecord.Fields("SYMBOL").Value.ToString

                            'Set the varibales we need for the credit note summary
                            dr("ForeignCurrencyName") = oCurrencyRecord.Fields("NAME").Value
                            dr("ForeignCurrencyAmount") = CDbl(oCurrencyRecord.Fields("EXCHANGE_RATE").Value) * dr("Price")
                            dr("ExchangeRate") = CDbl(oCurrencyRecord.Fields("EXCHANGE_RATE").Value)
                            ' Report currency text and converted value are set only when the
                            ' customer's CURRENCY is above 1; otherwise they keep whatever an
                            ' earlier group set.
                            If oSalesRecord.Fields("CURRENCY").Value > 1 Then
                                dblTotalGBPValue = CDbl(oCurrencyRecord.Fields("EXCHANGE_RATE").Value) * dr("Price")
                                strCurrencyDescriptionTotal = oCurrencyRecord.Fields("NAME").Value
                                strCurrencySymbolTotal = oCurrencyRecord.Fields("SYMBOL").Value.ToString
                            End If
                        End If

                        ' Running totals restart with this first row; later rows of the same id
                        ' add to them in the Else branch below.
                        blnCreateInvoice = True
                        dblTotalValue = dr("Price") * dr("Quantity")
                        dblTotalQuantity = dr("Quantity")
                        intNumDetailLines = 1
                        strCustomerName = dr("CompanyName").ToString
                        strCustomerCode = dr("AccountCode").ToString
                        ' Get the Customers default Nominal Code
                        strDefaultNominalCode = oSalesRecord.Fields("DEF_NOM_CODE").Value

                        ' Indexes rise by one per started group, not per posted one.
                        lngLastInvoiceId = lngLastInvoiceId + 1
                        ReDim Preserve strSageNumbers(lngLastInvoiceId)
                        ReDim Preserve strSourceIds(lngLastInvoiceId)
                        strSourceIds(lngLastInvoiceId) = dr("id")
                        ' If this credit note is for previous invoices, set the invoice date to store date of these invoices,
                        ' otherwise use the DraraVik runng date
                        If Settings.UseAutotaskInvoiceDate And dr("InvoiceDate").ToString.Trim <> "" Then
                            If IsDate(dr("InvoiceDate")) Then
                                datCreditNoteDate = dr("InvoiceDate")
                            End If
                        End If
                        If IsDate(datCreditNoteDate) = False Then
                            datCreditNoteDate = Now.Date
                        End If


                        ' Load the invoice Header
                        ' -----------------------------------------------------------------------------
                        oInvoice.Header("ACCOUNT_REF").Value = dr("AccountCode").ToString

                        ' Load Customer address details
                        oInvoice.Header("NAME").Value = dr("CompanyName").ToString
                        ' The address comes from the row or from the Sage customer record; a row
                        ' CountryCode is copied only when it has at most 2 characters, and any
                        ' error setting COUNTRY_CODE is ignored.
                        If Settings.UseAutotaskInvoiceAddress Then
                            oInvoice.Header("ADDRESS_1").Value = dr("Address1").ToString
                            oInvoice.Header("ADDRESS_2").Value = dr("Address2").ToString
                            oInvoice.Header("ADDRESS_3").Value = dr("Town").ToString
                            oInvoice.Header("ADDRESS_4").Value = dr("County").ToString
                            oInvoice.Header("ADDRESS_5").Value = dr("PostCode").ToString
                            Try
                                If dr("CountryCode").ToString.Length <= 2 Then
                                    oInvoice.Header("COUNTRY_CODE").Value = dr("CountryCode").ToString
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            oInvoice.Header("ADDRESS_1").Value = oSalesRecord.Fields("ADDRESS_1").Value
                            oInvoice.Header("ADDRESS_2").Value = oSalesRecord.Fields("ADDRESS_2").Value
                            oInvoice.Header("ADDRESS_3").Value = oSalesRecord.Fields("ADDRESS_3").Value
                            oInvoice.Header("ADDRESS_4").Value = oSalesRecord.Fields("ADDRESS_4").Value
                            oInvoice.Header("ADDRESS_5").Value = oSalesRecord.Fields("ADDRESS_5").Value
                            Try
                                oInvoice.Header("COUNTRY_CODE").Value = oSalesRecord.Fields("COUNTRY_CODE").Value
                            Catch ex As Exception

                            End Try
                        End If
                        ' The date is written as short-date text in the current culture.
                        oInvoice.Header("INVOICE_DATE").Value = datCreditNoteDate.ToShortDateString
                        oInvoice.Header("TAKEN_BY").Value = "DraraVik"

                        ' Load Customer Order Reference
                        oInvoice.Header("CUST_ORDER_NUMBER").Value = dr("OrderID").ToString

                        ' Load any order details if required
                        ' Order No is the Autotask Order Number..... NOT the Sage Order No...
                        oInvoice.Header("ORDER_NUMBER").Value = dr("OrderNo").ToString


                        ' Invoice Type Code => Want to enter a Sales Order NOT a Sales Invoice => 3
                        ' 0 = Invoice
                        ' 1 = Credit Note
                        ' 2 = Sales Order
                        ' 3 = Purchase Order
                        ' 4 = Purchase Order
                        ' ----------------------------------------------------------------------------

                        oInvoice.Header("INVOICE_TYPE_CODE").Value = CByte(3)

                        ' Once set, this flag stays True for the rest of the call;
                        ' blnCreateInvoice is what decides per group whether lines are added.
                        blnInvoiceItemsAdded = True
                        ' strCurrentId moves to this id only after a successful Find. When the
                        ' account is not found it keeps the previous id, so every row of this id
                        ' repeats the lookup and adds no lines.
                        strCurrentId = dr("id")
                    Else
                        'Sage didn't like our account number - let's not do this one
                        blnCreateInvoice = False
                    End If

                Else
                    'Invoice Item to add to current invoice
                    ' =========================================================================
                    ' Increase the total price and quantities for totals
                    dblTotalValue = dblTotalValue + (dr("Price") * dr("Quantity"))
                    ' A later row of the same id adds its quantity, line count and customer text
                    ' to the group totals.
                    dblTotalQuantity = dblTotalQuantity + dr("Quantity")
                    intNumDetailLines = intNumDetailLines + 1
                    strCustomerName = dr("CompanyName").ToString
                    strCustomerCode = dr("AccountCode").ToString

                    'If we're using a multicurrency account - then set the ForeignCurrencyAmount Column Data:
                    If Settings.MultiCurrency AndAlso Not IsDBNull(dr("ExchangeRate")) Then
                        ' Adds rate × price to this row's own ForeignCurrencyAmount, using the
                        ' ExchangeRate already held in the row; the converted total grows only for
                        ' a positive rate.
                        dr("ForeignCurrencyAmount") += CDbl(dr("ExchangeRate")) * dr("Price")
                        If CDbl(dr("ExchangeRate")) > 0 Then
                            dblTotalGBPValue += CDbl(dr("ExchangeRate")) * dr("Price")

                        End If
                    End If
                End If
                ' Lines are added only for a group whose customer was found.
                If blnCreateInvoice And blnInvoiceItemsAdded Then

                    oStockRecord = oWS.CreateObject("StockRecord")
                    ' The stock code is padded to 8 for the lookup. When no stock record is found,
                    ' the row's ProductCode is replaced by Settings.ProductCodeField or, if that
                    ' is empty, by S1, and the item gets the replacement.
                    oStockRecord.Fields("STOCK_CODE").Value = dr("ProductCode").ToString.PadRight(8, " ")

                    If oStockRecord.Find = False Then 'do we want to change the value of productcode?
                        If Settings.ProductCodeField.Length > 0 Then
                            dr("ProductCode") = Settings.ProductCodeField
                        Else
                            dr("ProductCode") = "S1"
                        End If
                    End If

                    ' Service rows get SERVICE_FLAG 2 and text from Details or the product code;
                    ' other rows link the stock code and carry Comment1 and Comment2. Both use
                    ' absolute values, so price -25 × quantity 2 posts unit price 25 and net 50.
                    If dr("ItemType") = clsSage50.StockItemType.ServiceItem Then
                        ' Setup a Service Line
                        oItem = oInvoice.Items.Add
                        oItem.Fields("SERVICE_FLAG").Value = CByte(2)
                        If dr("Details").ToString <> "" Then
                            oItem.Text = dr("Details").ToString
                        Else
                            oItem.Text = dr("ProductCode").ToString
                        End If
                        oItem.Fields("UNIT_PRICE").Value = Math.Abs(CDbl(dr("Price")))
                        oItem.Fields("QTY_ORDER").Value = dr("Quantity")
                        oItem.Fields("STOCK_CODE").Value = dr("ProductCode").ToString
                        oItem.Fields("NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity")))
                        oItem.Fields("FULL_NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity"))) ' Price each *# of Sales Orders on Invoice

                    Else
                        ' Setup a Stock Record Link
                        oItem = oInvoice.Items.Add
                        oItem.Fields("STOCK_CODE").Value = dr("ProductCode").ToString
                        oItem.Fields("QTY_ORDER").Value = dr("Quantity")
                        If dr("Comment1").ToString <> "" Then
                            oItem.Fields("COMMENT_1").Value = dr("Comment1").ToString
                        End If
                        If dr("Comment2").ToString <> "" Then
                            oItem.Fields("COMMENT_2").Value = dr("Comment2").ToString
                        End If
                        oItem.Fields("UNIT_PRICE").Value = Math.Abs(CDbl(dr("Price")))
                        oItem.Fields("NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity"))) ' Price each *# of Sales Orders on Invoice
                        oItem.Fields("FULL_NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity"))) ' Price each *# of Sales Orders on Invoice
                    End If

                    ' TAX_CODE is set only when the row's code is numeric.
                    If IsNumeric(dr("TaxCode")) Then
                        oItem.Fields("TAX_CODE").Value = dr("TaxCode").ToString
                    End If

                    oItem.Fields("DESCRIPTION").Value = dr("Description").ToString

                    If dr("TaxCode").ToString <> "" Then
                        ' The rate comes from ControlData record 1, field "T" + code + "_RATE";
                        ' code 1 reads T1_RATE, and a value of 20 is written as "20.00".
                        If IsNumeric(dr("TaxCode")) Then
                            ' Need to translate the VatCode into a VatRate using Global Settings => VatCodes / Vat Rates
                            Dim odCompanyDetails As SageDataObject260.ControlData
                            Dim strVatRate As String
                            odCompanyDetails = oWS.CreateObject("ControlData")
                            odCompanyDetails.Read(1)
                            strVatRate = Format(odCompanyDetails.Fields("T" & dr("TaxCode").ToString & "_RATE").Value, "##,##0.00")
                            oItem.Fields("TAX_RATE").Value = strVatRate
                        End If
                    End If
                    ' [Optional]
                    If Not String.IsNullOrWhiteSpace(Settings.DepartmentCode) Then
                        If dr("DepartmentCode").ToString.Trim <> "" Then
                            oItem.Fields("DEPT_NUMBER").Value = dr("DepartmentCode").ToString
                        End If
                    End If
                    ' Nominal code order: the row's own code, then Settings.DefaultNominalCode,
                    ' then the customer's default.
                    If dr("NominalCode").ToString <> "" Then
                        oItem.Fields("NOMINAL_CODE").Value = dr("NominalCode")
                    Else
                        'Do we have a global nominal code setting?
                        If Settings.DefaultNominalCode.Trim <> "" Then
                            oItem.Fields("NOMINAL_CODE").Value = Settings.DefaultNominalCode
                        Else
                            'Otherwise use the default for the customer
                            oItem.Fields("NOMINAL_CODE").Value = strDefaultNominalCode
                        End If
                    End If

                End If
            End If
            ' Advances once per view row, including rows that are skipped, so it ends at the row
            ' count set as Maximum in SendToSage.
            pbProgressBar.Value += 1
        Next

        ' Posts the last group, which no change of id closes.
        If strCurrentId <> "" And blnInvoiceItemsAdded = True Then
            If oInvoice.Update = True Then


                htmlReport.AddInvoice(oInvoice.Header("INVOICE_NUMBER").Value, strCustomerName, strCustomerCode, intNumDetailLines, dblTotalQuantity, dblTotalValue, strCurrencySymbolTotal, strCurrencyDescriptionTotal, dblTotalGBPValue)

            Else
                MessagePrompt.DoMessage("Error writing credit note" & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error, MessageBoxButtons.OK)

            End If
            ' Stores the posted document's number in the last group's slot.
            strSageNumbers(lngLastInvoiceId) = oInvoice.Header("INVOICE_NUMBER").Value
        End If
        ' Drops the SDO object references before returning.
        oInvoice = Nothing
        oItem = Nothing
        oSalesRecord = Nothing
        oStockRecord = Nothing

        ' Returns True even if an Update failed, because those failures were only shown as
        ' messages.
        Return True

    End Function
    ''' <summary>
    ''' Runs the whole import. It returns False after a warning when the table is empty or a setup
    ''' step fails, and True once the invoice loop ends, unless the final Update throws. blnSilent
    ''' is passed to AddCustomersToSage and hides the negative-total warning; all other messages are
    ''' shown regardless.
    ''' </summary>
    Public Function SendToSage(ByVal dtInvoices As DataTable, ByVal pbProgressBar As System.Windows.Forms.ToolStripProgressBar, ByVal datInvoiceDate As Date, ByVal statuslabel As ToolStripStatusLabel, Optional blnSilent As Boolean = False) As Boolean
        Dim strCurrentId As String = ""
        Dim blnCreateInvoice As Boolean = False
        Dim blnInvoiceItemsAdded As Boolean = False
        Dim lngInvoiceTypeCode As String = 2
        Dim blnFirstRowProcessed As Boolean = False

        Dim strSourceIds() As String
        Dim strSageNumbers() As String
        Dim lngLastInvoiceId As Integer = -1
        Dim intNumDetailLines As Integer = 0
        Dim dblTotalQuantity As Double = 0
        Dim dblTotalValue As Double = 0
        Dim strCurrencySymbol As String = ""
        Dim strCurrencyDescription As String = ""
        Dim strCustomerName As String = ""
        Dim strCustomerCode As String = ""
        Dim strDefaultNominalCode As String = ""
        Dim dblTotalGBPValue As Double = 0
        ' Exchange rate from the rows of the current group; the report total is converted only
        ' when this is above 0.
        Dim dblExchangeRate As Double = 0
        ReDim strSourceIds(0)
        ReDim strSageNumbers(0)

        ' New report for this run; CreateAnyCreditNotes adds to this same object, so it must run
        ' after this line.
        htmlReport = New clsHTMLReport


        ' An empty table stops the run before any Sage work.
        If dtInvoices.Rows.Count <= 0 Then
            MessagePrompt.DoMessage("There are no records to import", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Return False
        End If

        pbProgressBar.Visible = True

        ' One progress step per row; each pass resets Value to 0 before it starts.
        pbProgressBar.Maximum = dtInvoices.Rows.Count
        pbProgressBar.Value = 0

        statuslabel.Text = "Checking customer details"
        'Check and put some reasonable limits on extra characters from Autotask input
        For intCount = 0 To dtOutput.Rows.Count - 1 Step 1
            dtOutput.Rows(intCount).Item("AccountCode") = UCase(Replace(dtOutput.Rows(intCount).Item("AccountCode").ToString, " ", ""))
            If dtOutput.Rows(intCount).Item("AccountCode").ToString.Length > 8 Then
                dtOutput.Rows(intCount).Item("AccountCode") = Mid(dtOutput.Rows(intCount).Item("AccountCode"), 1, 8)

            End If
            If dtOutput.Rows(intCount).Item("CompanyName").ToString.Length > 60 Then
                dtOutput.Rows(intCount).Item("CompanyName") = Mid(dtOutput.Rows(intCount).Item("CompanyName"), 1, 60)

            End If
            If dtOutput.Rows(intCount).Item("Address1").ToString.Length > 60 Then
                dtOutput.Rows(intCount).Item("Address1") = Mid(dtOutput.Rows(intCount).Item("Address1"), 1, 60)
            End If
            If dtOutput.Rows(intCount).Item("Address2").ToString.Length > 60 Then
                dtOutput.Rows(intCount).Item("Address2") = Mid(dtOutput.Rows(intCount).Item("Address2"), 1, 60)
            End If
        Next
        statuslabel.Text = "Checking product details"
        ' Product codes get the same space removal and upper-casing and are cut to 30 characters.
        For intCount = 0 To dtOutput.Rows.Count - 1 Step 1
            dtOutput.Rows(intCount).Item("ProductCode") = UCase(Replace(dtOutput.Rows(intCount).Item("ProductCode").ToString, " ", ""))
            If dtOutput.Rows(intCount).Item("ProductCode").ToString.Length > 30 Then
                dtOutput.Rows(intCount).Item("ProductCode") = Mid(dtOutput.Rows(intCount).Item("ProductCode").ToString, 1, 30)

            End If
        Next

        statuslabel.Text = "Checking invoice details"
        ' With own numbering, SageInvoiceNumber is cleaned the same way and keeps only its last 7
        ' characters, so "inv 00012345" becomes "INV00012345" and then "0012345".
        If Settings.UseSageInvoiceNumbers = False Then
            For intCount = 0 To dtOutput.Rows.Count - 1 Step 1
                dtOutput.Rows(intCount).Item("SageInvoiceNumber") = UCase(Replace(dtOutput.Rows(intCount).Item("SageInvoiceNumber").ToString, " ", ""))
                If dtOutput.Rows(intCount).Item("SageInvoiceNumber").ToString.Length > 7 Then
                    dtOutput.Rows(intCount).Item("SageInvoiceNumber") = dtOutput.Rows(intCount).Item("SageInvoiceNumber").ToString.Substring(dtOutput.Rows(intCount).Item("SageInvoiceNumber").ToString.Length - 7, 7)

                End If
            Next
        End If


        ' Department names must resolve before customers and products are touched; a False result
        ' stops the run.
        If FindDepartmentNumbersFromNames(dtInvoices) = False Then
            MessagePrompt.DoMessage("Error finding Department Codes", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Return False
        End If


        ' REGISTER CUSTOMERS
        statuslabel.Text = "Adding/Updating customers"
        ' Customers must exist before the posting loops, because a failed account Find makes a
        ' loop skip the whole group.
        If AddCustomersToSage(dtInvoices, pbProgressBar, blnSilent) = False Then
            MessagePrompt.DoMessage("Error adding customer details to sage", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Return False
        End If

        ' REGISTER PRODUCTS
        statuslabel.Text = "Adding/Updating products"
        ' Runs whenever ProductCodeField is non-empty, since both named values are non-empty too;
        ' False is passed as the silent flag.
        If Settings.ProductCodeField = "MaterialCode" Or Settings.ProductCodeField = "ProductSKU" Or Settings.ProductCodeField.Length > 0 Then
            If AddProductsToSage(dtInvoices, pbProgressBar, False) = False Then
                MessagePrompt.DoMessage("Error adding product details to sage", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                Return False
            End If
        End If

        ' Create Credit Notes
        If Settings.CreateCreditNotes Then
            statuslabel.Text = "Creating any credit notes"
            ' With credit notes on, negative-price rows are posted here first and the invoice loop
            ' below skips them.
            If CreateAnyCreditNotes(dtInvoices, pbProgressBar, datInvoiceDate) = False Then
                MessagePrompt.DoMessage("Error creating credit notes in Sage", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                Return False
            End If
        Else
            'Need to sort out which of these invoices has a total value going in of less than 0 and exclude them.
            Dim strCurrentInvoice As String = ""
            ' Without credit notes, negative lines stay on their invoices, but an invoice whose
            ' included lines net below zero is dropped. At each new id the included rows of that
            ' id are summed; for example, 100 × 1 and -150 × 1 give -50, so all its rows get
            ' ToInclude set to False.
            For Each dr As DataRow In dtInvoices.Select("ToInclude=True", "id")
                Dim dblLineTotal As Double = 0
                If dr("Id").ToString <> strCurrentInvoice Then
                    strCurrentInvoice = dr("Id")
                    ' Single quotes are doubled so that an id containing one stays a valid literal
                    ' in the Select filter.
                    For Each drl As DataRow In dtInvoices.Select("ToInclude=True AND ID='" & strCurrentInvoice.Replace("'", "''") & "'")
                        dblLineTotal += drl("Price") * drl("Quantity")
                    Next
                    If dblLineTotal < 0 Then
                        If Not blnSilent Then MessagePrompt.DoMessage("Total invoice value for invoice ID: " & dr("id") & " for customer " & dr("CompanyName") & " is less than zero.  Sage does not support invoices with a total value less than zero.  This invoice will be skipped.", MessageBoxIcon.Warning, MessageBoxButtons.OK)

                        For Each drRemove As DataRow In dtInvoices.Select("ToInclude=True AND ID='" & strCurrentInvoice.Replace("'", "''") & "'")
                            drRemove("ToInclude") = False
                        Next

                    End If
                End If
            Next
        End If


        ' Reset for the invoice pass.
        pbProgressBar.Value = 0
        Dim oInvoice As SageDataObject260.IInvoicePost
        Dim oItem As SageDataObject260.IInvoiceItem
        Dim oSalesRecord As SageDataObject260.ISalesRecord
        Dim oStockRecord As SageDataObject260.IStockRecord
        Dim dv As DataView
        Dim oCurrencyRecord As SageDataObject260.ICurrencyData

        dv = dtInvoices.DefaultView
        ' Uses the same id sort as CreateAnyCreditNotes; rows unmarked above are still visited but
        ' fail the ToInclude test.
        dv.Sort = "id ASC"

        oInvoice = oWS.CreateObject("InvoicePost")
        ' Invoices use the SOP posting type, unlike the credit-note loop.
        oInvoice.Type = SageDataObject260.InvoiceType.Invoice_SOP


        statuslabel.Text = "Sending invoices to Sage"
        For Each dr As DataRowView In dv

            Dim blnSkipBecauseCreditNote As Boolean = False

            ' With credit notes on, negative lines have already been posted by
            ' CreateAnyCreditNotes, so they are skipped here.
            If Settings.CreateCreditNotes Then
                'Check if this is a negative line item - if so we'll push it to the bottom of the invoice.
                If dr("Price") < 0 Then
                    blnSkipBecauseCreditNote = True
                End If
            End If


            ' Only process where we want to send this item
            If dr("ToInclude") And blnSkipBecauseCreditNote = False Then

                ' First row of a new id: post the previous invoice, then look up the customer and
                ' load the header.
                If dr("id") <> strCurrentId Then
                    ' Change of invoice ID

                    blnCreateInvoice = False
                    If strCurrentId <> "" Then
                        ' After a successful Update the report total is converted when
                        ' multi-currency is on and the rate is above 0, so 100 at 1.2 gives 120;
                        ' otherwise the converted value is 0. The Sage number goes into the
                        ' group's slot for the write-back.
                        If oInvoice.Update = True Then

                            ' Insert any extra lines that we need


                            ' And close off the Invoice
                            If Settings.MultiCurrency AndAlso dblExchangeRate > 0 Then
                                dblTotalGBPValue = dblTotalValue * dblExchangeRate
                            Else
                                dblTotalGBPValue = 0
                            End If

                            htmlReport.AddInvoice(oInvoice.Header("INVOICE_NUMBER").Value, strCustomerName, strCustomerCode, intNumDetailLines, dblTotalQuantity, dblTotalValue, strCurrencySymbol, strCurrencyDescription, dblTotalGBPValue)

                            strSageNumbers(lngLastInvoiceId) = oInvoice.Header("INVOICE_NUMBER").Value
                        Else
                            ' The message shows the id of the row starting the next group and the
                            ' SDO last error; posting continues with a new object.
                            MessagePrompt.DoMessage("Error writing invoice note" & vbNewLine & "Invoice ID: " & dr("id").ToString & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error, MessageBoxButtons.OK)

                        End If
                        oInvoice = oWS.CreateObject("InvoicePost")
                        oInvoice.Type = SageDataObject260.InvoiceType.Invoice_SOP
                        ' Cleared so a customer default from the previous group is never reused.
                        strDefaultNominalCode = ""
                    End If

                    oCurrencyRecord = oWS.CreateObject("CurrencyData")
                    oSalesRecord = oWS.CreateObject("SalesRecord")
                    oSalesRecord.Fields("ACCOUNT_REF").Value = dr("AccountCode").ToString.PadRight(8, " ")
                    If oSalesRecord.Find = True Then
                        'Sage is ok with our account number
                        If Settings.MultiCurrency Then
                            ' Reads the currency record as CURRENCY + 1. The header gets a foreign
                            ' rate only for a customer whose CURRENCY is above 0, and a
                            ' non-numeric rate is replaced by 0.00 before the conversion to
                            ' Double.
                            oCurrencyRecord.Read(Convert.ToByte(oSalesRecord.Fields("CURRENCY").Value) + 1)
                            If oSalesRecord.Fields("CURRENCY").Value > 0 Then
                                ' Have a blank exchange rate in the data written to CSV -
                                ' If you assign a currency number to a customer then you need to check/assign an exchange rate
                                If Not IsNumeric(oCurrencyRecord.Fields("EXCHANGE_RATE").Value) Then
                                    oCurrencyRecord.Fields("EXCHANGE_RATE").Value = "0.00"
                                End If
                                oInvoice.Header("FOREIGN_RATE").Value = CType(oCurrencyRecord.Fields("EXCHANGE_RATE").Value, Double)
                                oInvoice.Header("CURRENCY").Value = oSalesRecord.Fields("CURRENCY").Value
                                oInvoice.Header("CURRENCY_USED").Value = oSalesRecord.Fields("CURRENCY").Value
                            End If

                        End If


                        blnCreateInvoice = True
                        ' Totals and currency text restart from this first row.
                        dblTotalValue = dr("Price") * dr("Quantity")
                        dblTotalQuantity = dr("Quantity")
                        intNumDetailLines = 1
                        strCustomerName = dr("CompanyName").ToString
                        strCustomerCode = dr("AccountCode").ToString
                        ' A null ExchangeRate is written back to the row as 0 before it is read
                        ' into dblExchangeRate.
                        If IsDBNull(dr("ExchangeRate")) Then
                            dr("ExchangeRate") = 0.0
                        End If
                        dblExchangeRate = dr("ExchangeRate")
                        strCurrencyDescription = dr("ForeignCurrencyName").ToString
                        strCurrencySymbol = dr("ForeignCurrencySymbol").ToString
                        ' Get the Customers default Nominal Code
                        strDefaultNominalCode = oSalesRecord.Fields("DEF_NOM_CODE").Value

                        ' With own numbering and a non-empty cleaned number, that number is set as
                        ' the header's INVOICE_NUMBER; otherwise the header number is left unset
                        ' here.
                        If Not Settings.UseSageInvoiceNumbers And dr("SageInvoiceNumber").ToString <> "" Then
                            oInvoice.Header("INVOICE_NUMBER").Value = dr("SageInvoiceNumber")
                        End If

                        ' Grows both arrays by one slot and records this group's source id for the
                        ' write-back.
                        lngLastInvoiceId = lngLastInvoiceId + 1
                        ReDim Preserve strSageNumbers(lngLastInvoiceId)
                        ReDim Preserve strSourceIds(lngLastInvoiceId)
                        strSourceIds(lngLastInvoiceId) = dr("id")
                        ' If this invoice is for previous work, set the invoice date to store date of work,
                        ' otherwise use the DraraVik runng date
                        If Settings.UseAutotaskInvoiceDate And dr("InvoiceDate").ToString.Trim <> "" Then
                            If IsDate(dr("InvoiceDate")) Then
                                datInvoiceDate = dr("InvoiceDate")
                            End If
                        End If
                        If IsDate(datInvoiceDate) = False Then
                            datInvoiceDate = Now.Date
                        End If


                        ' Load the invoice Header
                        ' -----------------------------------------------------------------------------

                        ' Load Customer address details
                        If Settings.UseAutotaskInvoiceAddress Then
                            oInvoice.Header("NAME").Value = dr("CompanyName").ToString
                            oInvoice.Header("ADDRESS_1").Value = dr("Address1").ToString
                            oInvoice.Header("ADDRESS_2").Value = dr("Address2").ToString
                            oInvoice.Header("ADDRESS_3").Value = dr("Town").ToString
                            oInvoice.Header("ADDRESS_4").Value = dr("County").ToString
                            oInvoice.Header("ADDRESS_5").Value = dr("PostCode").ToString
                            Try
                                If dr("CountryCode").ToString.Length <= 2 Then
                                    oInvoice.Header("COUNTRY_CODE").Value = dr("CountryCode").ToString
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            oInvoice.Header("NAME").Value = oSalesRecord.Fields("NAME").Value
                            oInvoice.Header("ADDRESS_1").Value = oSalesRecord.Fields("ADDRESS_1").Value
                            oInvoice.Header("ADDRESS_2").Value = oSalesRecord.Fields("ADDRESS_2").Value
                            oInvoice.Header("ADDRESS_3").Value = oSalesRecord.Fields("ADDRESS_3").Value
                            oInvoice.Header("ADDRESS_4").Value = oSalesRecord.Fields("ADDRESS_4").Value
                            oInvoice.Header("ADDRESS_5").Value = oSalesRecord.Fields("ADDRESS_5").Value
                            Try
                                oInvoice.Header("COUNTRY_CODE").Value = oSalesRecord.Fields("COUNTRY_CODE").Value
                            Catch ex As Exception

                            End Try
                        End If

                        oInvoice.Header("ACCOUNT_REF").Value = dr("AccountCode").ToString


                        ' The date is written as short-date text in the current culture.
                        oInvoice.Header("INVOICE_DATE").Value = datInvoiceDate.ToShortDateString
                        oInvoice.Header("TAKEN_BY").Value = "DraraVik"


                        ' Load Customer Order Reference
                        oInvoice.Header("CUST_ORDER_NUMBER").Value = dr("OrderID").ToString

                        ' Load any order details if required
                        ' Order No is the Autotask Order Number..... NOT the Sage Order No...
                        oInvoice.Header("ORDER_NUMBER").Value = dr("OrderNo").ToString


                        ' Invoice Type Code => Want to enter a Sales Invoice => 0
                        ' 0 = Invoice
                        ' 1 = Credit Note
                        ' 2 = Sales Order
                        ' 3 = Purchase Order
                        ' 4 = Purchase Order
                        ' ----------------------------------------------------------------------------

                        ' When executing 'Update' flag that data is in place for new invoices
                        ' -----------------------------------------------------------------------------
                        oInvoice.Header("INVOICE_TYPE_CODE").Value = CByte(0)


                        ' The due date is the invoice date plus PaymentDueInDays when that value
                        ' is numeric, else plus 30; a value of 14 gives a date two weeks after the
                        ' invoice date.
                        If Settings.UseAutotaskInvoiceDueDate Then
                            Dim datPaymentDueDate As Date
                            If IsNumeric(dr("PaymentDueInDays")) Then
                                datPaymentDueDate = datInvoiceDate.AddDays(dr("PaymentDueInDays"))
                            Else
                                datPaymentDueDate = datInvoiceDate.AddDays(30)
                            End If
                            oInvoice.Header("PAYMENT_DUE_DATE").Value = datPaymentDueDate.ToShortDateString
                        End If

                        blnInvoiceItemsAdded = True
                        ' strCurrentId moves only after a successful Find, so rows of an id whose
                        ' account is missing each repeat the lookup and add no lines.
                        strCurrentId = dr("id")

                    Else
                        'Sage didn't like our account number - let's not do this one
                        blnCreateInvoice = False
                    End If
                Else
                    ' A sort of summary at bottom of invoice - basically just adds things up...
                    ' Increase the total price and quantities for totals
                    dblTotalValue = dblTotalValue + (dr("Price") * dr("Quantity"))
                    ' A later row of the same id adds its quantity, line count and customer text
                    ' to the group totals.
                    dblTotalQuantity = dblTotalQuantity + dr("Quantity")
                    intNumDetailLines = intNumDetailLines + 1
                    strCustomerName = dr("CompanyName").ToString
                    strCustomerCode = dr("AccountCode").ToString
                    ' The group's rate and currency text follow its latest row.
                    dblExchangeRate = If(IsDBNull(dr("ExchangeRate")), 0, CDbl(dr("ExchangeRate")))
                    strCurrencyDescription = dr("ForeignCurrencyName").ToString
                    strCurrencySymbol = dr("ForeignCurrencySymbol").ToString
                End If

                ' Lines are added only for a group whose customer was found.
                If blnCreateInvoice And blnInvoiceItemsAdded Then

                    ' Need to check which type of Line we are adding....
                    ' Check to see if StockRecord exists - if not then add as a memo line?
                    ' Need to check for the extra line spaces for the element in to the correct line numbers.
                    ' Check Stock Codes and create If required
                    oStockRecord = oWS.CreateObject("StockRecord")
                    ' Same stock lookup as for credit notes: an unknown code is replaced in the
                    ' row by ProductCodeField or S1.
                    oStockRecord.Fields("STOCK_CODE").Value = dr("ProductCode").ToString.PadRight(8, " ")

                    If oStockRecord.Find = False Then 'do we want to change the value of productcode?
                        If Settings.ProductCodeField.Length > 0 Then
                            dr("ProductCode") = Settings.ProductCodeField
                        Else
                            dr("ProductCode") = "S1"
                        End If
                    End If

                    ' Service rows get SERVICE_FLAG 2. Every row then gets text from Details or
                    ' the product code, any comments, stock code, description, quantity and
                    ' absolute amounts.
                    If dr("ItemType") = clsSage50.StockItemType.ServiceItem Then
                        ' Setup a Service Line
                        oItem = oInvoice.Items.Add
                        oItem.Fields("SERVICE_FLAG").Value = CByte(2)
                    Else
                        ' Setup a Stock Record Link
                        oItem = oInvoice.Items.Add
                    End If
                    ' Load the Stock Reference Code
                    ' -----------------------------------------------------------------------------
                    If dr("Details").ToString <> "" Then
                        oItem.Text = dr("Details").ToString
                    Else
                        oItem.Text = dr("ProductCode").ToString
                    End If
                    If dr("Comment1").ToString <> "" Then
                        oItem.Fields("COMMENT_1").Value = dr("Comment1").ToString
                    End If
                    If dr("Comment2").ToString <> "" Then
                        oItem.Fields("COMMENT_2").Value = dr("Comment2").ToString
                    End If

                    oItem.Fields("STOCK_CODE").Value = dr("ProductCode").ToString
                    oItem.Fields("DESCRIPTION").Value = dr("Description").ToString
                    oItem.Fields("QTY_ORDER").Value = dr("Quantity")
                    oItem.Fields("UNIT_PRICE").Value = Math.Abs(CDbl(dr("Price")))
                    oItem.Fields("NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity"))) ' Price each *# of Sales Orders on Invoice
                    oItem.Fields("FULL_NET_AMOUNT").Value = Math.Abs(CDbl(dr("Price") * dr("Quantity"))) ' Price each *# of Sales Orders on Invoice
                    ' A negative row, which reaches here only with credit notes off, is posted
                    ' with stock code S1, positive amounts and IS_NEGATIVE_LINE set; -30 × 1 posts
                    ' unit price 30 and net 30, flagged negative.
                    If dr("Price") < 0 Then
                        oItem.Fields("STOCK_CODE").Value = "S1"
                        oItem.Fields("IS_NEGATIVE_LINE").Value = 1.0
                    End If

                    ' TAX_CODE is set only when the row's code is numeric.
                    If IsNumeric(dr("TaxCode")) Then
                        oItem.Fields("TAX_CODE").Value = dr("TaxCode").ToString
                    End If
                    ' Rate lookup as for credit notes, except that a non-numeric control rate
                    ' becomes "0.00". A missing or non-numeric tax code shows a warning for each
                    ' such line, even when blnSilent is set.
                    If dr("TaxCode").ToString <> "" AndAlso IsNumeric(dr("TaxCode")) Then
                        ' Need to translate the VatCode into a VatRate using Global Settings => VatCodes / Vat Rates
                        Dim odCompanyDetails As SageDataObject260.ControlData
                        Dim strVatRate As String
                        odCompanyDetails = oWS.CreateObject("ControlData")
                        odCompanyDetails.Read(1)
                        If IsNumeric(odCompanyDetails.Fields("T" & dr("TaxCode").ToString & "_RATE").Value) Then
                            strVatRate = Format(odCompanyDetails.Fields("T" & dr("TaxCode").ToString & "_RATE").Value, "##,##0.00")
                        Else
                            strVatRate = "0.00"
                        End If
                        oItem.Fields("TAX_RATE").Value = strVatRate
                    Else
                        MessagePrompt.DoMessage("Tax code not set for invoice " & dr("id").ToString, MessageBoxIcon.Warning, MessageBoxButtons.OK)
                    End If

                    ' [Optional]
                    If Not String.IsNullOrWhiteSpace(Settings.DepartmentCode) Then
                        If dr("DepartmentCode").ToString.Trim <> "" Then
                            oItem.Fields("DEPT_NUMBER").Value = dr("DepartmentCode").ToString
                        End If
                    End If
                    ' Nominal code order: the row's own code, then Settings.DefaultNominalCode,
                    ' then the customer's default.
                    If dr("NominalCode").ToString <> "" Then
                        oItem.Fields("NOMINAL_CODE").Value = dr("NominalCode")
                    Else
                        'Do we have a global nominal code setting?
                        If Settings.DefaultNominalCode.Trim <> "" Then
                            oItem.Fields("NOMINAL_CODE").Value = Settings.DefaultNominalCode
                        Else
                            'Otherwise use the default for the customer
                            oItem.Fields("NOMINAL_CODE").Value = strDefaultNominalCode
                        End If
                    End If
                End If
            End If
            ' Advances once per view row, whether or not the row was posted.
            pbProgressBar.Value += 1

        Next

        ' Posts the final group inside Try; an exception there returns False, which skips the
        ' write-back and the report save.
        If strCurrentId <> "" And blnInvoiceItemsAdded = True Then
            Try
                ' Safely lock in the last Invoice Line...
                If oInvoice.Update = True Then

                    ' And close off the Invoice

                    If Settings.MultiCurrency AndAlso dblExchangeRate > 0 Then
                        dblTotalGBPValue = dblTotalValue * dblExchangeRate
                    Else
                        ' Without multi-currency or a positive rate, the currency text is cleared
                        ' for the last group's report entry.
                        strCurrencyDescription = ""
                        strCurrencySymbol = ""
                        dblTotalGBPValue = 0
                    End If
                    htmlReport.AddInvoice(oInvoice.Header("INVOICE_NUMBER").Value, strCustomerName, strCustomerCode, intNumDetailLines, dblTotalQuantity, dblTotalValue, strCurrencySymbol, strCurrencyDescription, dblTotalGBPValue)

                Else
                    MessagePrompt.DoMessage("Error writing credit note" & vbNewLine & oSDO.LastError.ToString, MessageBoxIcon.Error, MessageBoxButtons.OK)

                End If
            Catch ex As Exception
                MessagePrompt.DoMessage("There was an error sending invoices to Sage" & vbNewLine & ex.Message, MessageBoxIcon.Error, MessageBoxButtons.OK)
                Return False
            End Try

            ' Retrieve the Sage Invoice Number so that we can write this back to Autotask
            strSageNumbers(lngLastInvoiceId) = oInvoice.Header("INVOICE_NUMBER").Value
            'This next bit writes allocated Sage invoice numbers back to the main data grid once successfully sent
            If Settings.SaveInvoiceNumbersToAutotask Then
                ' Copies each group's Sage number onto every dtOutput row with the same source id,
                ' pairing the two arrays by index; this runs only after the final group has been
                ' posted.
                For intLoop = 0 To lngLastInvoiceId
                    For intInnerLoop = 0 To dtOutput.Rows.Count - 1 Step 1
                        If strSourceIds(intLoop) = dtOutput.Rows(intInnerLoop).Item("id") Then
                            dtOutput.Rows(intInnerLoop).Item("SageInvoiceNumber") = strSageNumbers(intLoop)
                        End If
                    Next
                Next
            End If


        End If

        statuslabel.Text = ""

        ' The report is saved as report.html in the user's application data folder for this
        ' application.
        htmlReport.SaveHTMLReport(Application.UserAppDataPath & "\report.html")

        ' Reached after the invoice loop even if some Updates failed, since those failures were
        ' only shown as messages.
        Return True
    End Function


End Class
