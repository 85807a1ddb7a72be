' Turns billing data into rows for an accounting import, from one of two sources. The first is a
' downloaded DataSet whose BillingItem table is resolved field by field through
' ReturnDatatableValue lookups. The second is a CSV export loaded by LoadCSVFile into dtInvoices
' and read by fixed column positions. ConvertAutotaskDataset first fills MyInvoices through
' ConvertAutotaskDatasetToClass, then builds the flat dtOutput table and its sorted view dvOutput;
' ConvertCSVDataset builds the same kind of table from dtInvoices. Both rely on ReplaceFields to
' expand bracketed tags in text templates, and the Group routines merge rows in place in the
' source data, so their effect only reaches the output when they run before conversion.
Option Explicit On
'Module contains all functions to load, read and convert the Autotask Invoice file (CSV) to import file(s) for Sage
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.OleDb
Imports System.Data
Module modImportData

#Region "Declarations and Enums"
    ''' <summary>
    ''' Numeric codes of the Type column in BillingItem rows. The conversion Select Case blocks
    ''' compare against these members, but the grouping routines test the same values as literals (1
    ''' for Labour, 7 and 8 for the recurring-service pair), so renumbering a member would change
    ''' which rows are grouped without any compile error.
    ''' </summary>
    Public Enum BillingItemType
        Labour = 1
        ProjectCost = 2
        TicketCost = 3
        Expense = 4
        Subscription = 5
        SetupFee = 6
        RecurringService = 7
        RecurringServiceAdjustment = 8
        RecurringServiceBundle = 9
        RecuringServiceBundleAdjustment = 10
        Milestone = 11
        ContractBlock = 12
        ContractRetainer = 13
        ContractCost = 14
        ContractIncident = 15
    End Enum
    Private strFields() As String
    ''' <summary>
    ''' Raw rows of the CSV invoice export. ConvertCSVDataset reads them by column position and
    ''' GroupContractItems rewrites them in place, so the table must be filled before either runs;
    ''' ConvertCSVDataset reads its row count on entry.
    ''' </summary>
    Public dtInvoices As DataTable
    ''' <summary>
    ''' Flat output table with one row per billable line. Each conversion replaces it with a new
    ''' table, so a reference taken before a conversion keeps pointing at the previous result.
    ''' </summary>
    Public dtOutput As DataTable
    ''' <summary>
    ''' View over dtOutput sorted by id, rebuilt at the end of each conversion so the lines of one
    ''' invoice sit together.
    ''' </summary>
    Public dvOutput As DataView
    ''' <summary>
    ''' LoadCSVFile stores the adapter it used to fill the CSV table here, and ConvertCSVDataset
    ''' refers to it afterwards.
    ''' </summary>
    Private daInvoices As OleDbDataAdapter
    Private daOutput As OleDbDataAdapter
    Public dtSageAccounts As DataTable
    ''' <summary>
    ''' Invoice date written as the order date of every CSV line, formatted dd-MM-yyyy by
    ''' ConvertCSVDataset; it is set from outside and is not read from the file.
    ''' </summary>
    Public datInvoiceDate As Date
    Public dblTurnover As Double
    Public intItems As Integer, intLines As Integer, intCustomers As Integer
    ''' <summary>
    ''' Invoice objects built by ConvertAutotaskDatasetToClass, replaced with a fresh collection on
    ''' every call, even when the dataset has no BillingItem table.
    ''' </summary>
    Public MyInvoices As clsInvoices
#End Region

#Region "Generic Class Functions"
    ''' <summary>
    ''' Maps an allocation code ID to a ledger code through Settings.InvoiceNominalCodes, falling
    ''' back to Settings.DefaultNominalCode when there is no mapping or the mapped value is empty,
    ''' so callers always get the default rather than an empty code.
    ''' </summary>
    Public Function ReturnNominalCode(ByVal strAllocationCodeID As String) As String
        'Checks the selected allocation names and returns the nominal code to use
        Dim strReturn As String = ""
        ' The mapping table is loaded on the first call and then kept in Settings, so later edits
        ' to the XML file are not seen until Settings.InvoiceNominalCodes is set back to Nothing.
        If IsNothing(Settings.InvoiceNominalCodes) Then
            ' Try to load nominal codes from the file
            If File.Exists(Application.UserAppDataPath & "\nominalcodes.xml") = True Then
                ' Load the presaved NominalCodes table
                Settings.InvoiceNominalCodes = New DataTable
                Settings.InvoiceNominalCodes.TableName = "NominalCodes"
                Try
                    ' The schema is read before the data so the saved columns exist; if either
                    ' read fails, the half-loaded table is discarded and replaced by an empty
                    ' three-column table, which makes every lookup return the default code.
                    Settings.InvoiceNominalCodes.ReadXmlSchema(Application.UserAppDataPath & "\nominalcodes.xml")
                    Settings.InvoiceNominalCodes.ReadXml(Application.UserAppDataPath & "\nominalcodes.xml")
                Catch ex As Exception
                    ' make an empty table ready for use
                    Settings.InvoiceNominalCodes = New DataTable
                    Settings.InvoiceNominalCodes.Columns.Add("AllocationCodeID")
                    Settings.InvoiceNominalCodes.Columns.Add("AllocationCodeName")
                    Settings.InvoiceNominalCodes.Columns.Add("NominalCode")
                End Try
            Else
                ' A missing file gives the same empty three-column table, so every allocation code
                ' resolves to the default until mappings are saved.
                Settings.InvoiceNominalCodes = New DataTable
                Settings.InvoiceNominalCodes.Columns.Add("AllocationCodeID")
                Settings.InvoiceNominalCodes.Columns.Add("AllocationCodeName")
                Settings.InvoiceNominalCodes.Columns.Add("NominalCode")
            End If
        End If
        ' Every row is scanned without stopping at a match, so if an allocation ID appears twice
        ' the code from the last matching row wins.
        For Each row As DataRow In Settings.InvoiceNominalCodes.Rows
            If row("AllocationCodeID") = strAllocationCodeID Then
                strReturn = row("NominalCode").ToString
            End If
        Next
        If strReturn = "" Then strReturn = Settings.DefaultNominalCode
        LogInfo("Exit ReturnNominalCode() return: " & strReturn)
        Return strReturn
    End Function

    ''' <summary>
    ''' Same load-once-and-look-up pattern as ReturnNominalCode, but against the purchase-order
    ''' mapping file and Settings.PONominalCodes, defaulting to Settings.DefaultPONominalCode;
    ''' unlike the invoice version it does not log its result.
    ''' </summary>
    Public Function ReturnPONominalCode(ByVal strAllocationCodeID As String) As String
        'Checks the selected allocation names and returns the nominal code to use
        Dim strReturn As String = ""
        If IsNothing(Settings.PONominalCodes) Then
            ' Try to load nominal codes from the file
            If File.Exists(Application.UserAppDataPath & "\purchaseordernominalcodes.xml") = True Then
                ' Load the presaved NominalCodes table
                Settings.PONominalCodes = New DataTable
                Settings.PONominalCodes.TableName = "NominalCodes"
                Try
                    Settings.PONominalCodes.ReadXmlSchema(Application.UserAppDataPath & "\purchaseordernominalcodes.xml")
                    Settings.PONominalCodes.ReadXml(Application.UserAppDataPath & "\purchaseordernominalcodes.xml")
                Catch ex As Exception
                    ' make an empty table ready for use
                    Settings.PONominalCodes = New DataTable
                    Settings.PONominalCodes.Columns.Add("AllocationCodeID")
                    Settings.PONominalCodes.Columns.Add("AllocationCodeName")
                    Settings.PONominalCodes.Columns.Add("NominalCode")
                End Try
            Else
                Settings.PONominalCodes = New DataTable
                Settings.PONominalCodes.Columns.Add("AllocationCodeID")
                Settings.PONominalCodes.Columns.Add("AllocationCodeName")
                Settings.PONominalCodes.Columns.Add("NominalCode")
            End If
        End If
        ' As in ReturnNominalCode, the last matching row decides the code.
        For Each row As DataRow In Settings.PONominalCodes.Rows
            If row("AllocationCodeID") = strAllocationCodeID Then
                strReturn = row("NominalCode").ToString
            End If
        Next
        If strReturn = "" Then strReturn = Settings.DefaultPONominalCode
        Return strReturn
    End Function

    ''' <summary>
    ''' Overload for callers iterating a DataView, as ConvertAutotaskDatasetToClass does; it unwraps
    ''' the underlying DataRow and delegates, so both overloads expand tags identically.
    ''' </summary>
    Public Function ReplaceFields(ByVal strInput As String, ByVal dr As DataRowView) As String
        'Take the passed string and replace any field codes with the correct data
        Dim drow As DataRow = dr.Row
        Dim strReturn As String = ""
        strReturn = ReplaceFields(strInput, drow)
        Return strReturn
    End Function

    ''' <summary>
    ''' Expands the bracketed tags in a template with values from the billing row, either read
    ''' directly or looked up through ReturnDatatableValue using the row's IDs. Tags are handled in
    ''' the fixed order below and Replace substitutes every occurrence of a tag, so one lookup
    ''' serves repeated uses. Tags the row cannot resolve become empty text, unknown tags stay as
    ''' written, and IFEMPTY is handled last so it sees the substituted text. The result is trimmed.
    ''' Each tag reads a specific column, so the row must have that column or the indexer throws.
    ''' </summary>
    Public Function ReplaceFields(ByVal strInput As String, ByVal dr As DataRow) As String
        'Take the passed string and replace any field codes with the correct data
        Dim strReturn As String = "", strWhere As String = ""
        ' Only the first [Field:object:name] tag is expanded, and only the account object is
        ' recognised. For example '[Field:Account:Phone]' splits on colons into '[Field',
        ' 'Account' and 'Phone]'; the bracket is stripped from the last part and the Phone value
        ' of the row's account replaces the whole tag.
        If InStr(strInput, "[Field:") Then
            ' The slice runs from the tag start up to and including the first closing bracket
            ' after it, which is exactly the text to be replaced.
            Dim strfieldcode As String = Mid(strInput, InStr(strInput, "[Field:"))
            strfieldcode = Mid(strfieldcode, 1, InStr(strfieldcode, "]"))
            Dim strCodeParts() As String = Split(strfieldcode, ":")
            ' Fewer than three colon-separated parts means the object or field name is missing, so
            ' the tag is left in the text untouched.
            If strCodeParts.Count < 3 Then
                'invalid code
            Else
                Dim strObject As String = strCodeParts(1)
                Dim strField As String = Replace(strCodeParts(2), "]", "")
                Select Case strObject.ToLower
                    Case "account"
                        ' The where clause is plain text built from the row's AccountID; other
                        ' objects fall through the Select Case and leave the tag as it is.
                        strWhere = "id=" & dr("AccountID").ToString
                        strReturn = Autotask.ReturnDatatableValue("Account", strWhere, strField)
                        strInput = Replace(strInput, strfieldcode, strReturn)
                        strReturn = ""
                End Select
            End If
        End If
        ' Each lookup tag costs one or more ReturnDatatableValue calls per row, so a template with
        ' many lookup tags multiplies the lookups across the whole billing set.
        If InStr(strInput, "[TicketTitle]") Then
            strWhere = "id=" & dr("TicketID").ToString
            strReturn = Autotask.ReturnDatatableValue("Ticket", strWhere, "Title")
            strInput = Replace(strInput, "[TicketTitle]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[TicketNumber]") Then
            strWhere = "id=" & dr("TicketID").ToString.Trim
            strReturn = Autotask.ReturnDatatableValue("Ticket", strWhere, "TicketNumber")
            strInput = Replace(strInput, "[TicketNumber]", strReturn)
            strReturn = ""
        End If
        ' A blank ItemDate replaces the tag with nothing; otherwise the date appears in the
        ' machine's short date format.
        If InStr(strInput, "[ItemDate]") Then
            If dr("ItemDate").ToString <> "" Then
                strReturn = FormatDateTime(CDate(dr("ItemDate").ToString), DateFormat.ShortDate)
            End If
            strInput = Replace(strInput, "[ItemDate]", strReturn)
            strReturn = ""
        End If
        ' Summary notes come from the TimeEntry record found through TimeEntryID, so this tag only
        ' yields text for rows linked to a time entry.
        If InStr(strInput, "[SummaryNotes]") Then
            strWhere = "id=" & dr("TimeEntryID").ToString.Trim
            strReturn = Autotask.ReturnDatatableValue("TimeEntry", strWhere, "SummaryNotes").ToString
            strInput = Replace(strInput, "[SummaryNotes]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[ProjectNumber]") Then
            strWhere = "id=" & dr("ProjectID").ToString
            strReturn = Autotask.ReturnDatatableValue("Project", strWhere, "ProjectNumber")
            strInput = Replace(strInput, "[ProjectNumber]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[ProjectName]") Then
            strWhere = "id=" & dr("ProjectID").ToString
            strReturn = Autotask.ReturnDatatableValue("Project", strWhere, "ProjectName")
            strInput = Replace(strInput, "[ProjectName]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[CostName]") Then
            strReturn = dr("ItemName").ToString
            strInput = Replace(strInput, "[CostName]", strReturn)
            strReturn = ""
        End If
        ' Only the text before the first semicolon is kept, so a description 'Router;serial note'
        ' becomes 'Router'.
        If InStr(strInput, "[CostDescription]") Then
            strReturn = dr("Description").ToString
            If InStr(strReturn, ";") Then strReturn = Split(strReturn, ";")(0)
            strInput = Replace(strInput, "[CostDescription]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[ContractName]") Then
            strWhere = "id=" & dr("ContractID").ToString
            strReturn = Autotask.ReturnDatatableValue("Contract", strWhere, "ContractName")
            strInput = Replace(strInput, "[ContractName]", strReturn)
            strReturn = ""
        End If
        ' The where clause is only rebuilt when ItemDate has a value; otherwise strWhere keeps
        ' whatever an earlier tag in this same call left there, or stays empty. The date is
        ' formatted yyyy-MM-dd to match the StartDate text.
        If InStr(strInput, "[PeriodDateTo]") Then
            If dr("ItemDate").ToString.Length > 0 Then strWhere = "id=" & dr("ContractID").ToString & " AND StartDate='" & Format(dr("ItemDate"), "yyyy-MM-dd") & "'"
            strReturn = Autotask.ReturnDatatableValue("ContractServiceUnit", strWhere, "EndDate")
            strInput = Replace(strInput, "[PeriodDateTo]", strReturn)
            strReturn = ""
        End If
        ' [ServicePeriod] pairs the row's ItemDate as the start with the EndDate of the
        ' ContractServiceUnit having the same contract, start date and service. If that lookup
        ' returns nothing or an unparseable value, the end stays at the fixed default set at
        ' declaration, so a range is still printed. A blank or unparseable ItemDate turns the tag
        ' into empty text.
        If InStr(strInput, "[ServicePeriod]") Then
            Dim datStartDate As New Date(2000, 1, 1), datEndDate As New Date(2000, 1, 1)
            If dr("ItemDate").ToString <> "" Then
                If IsDate(dr("ItemDate").ToString) = True Then
                    ' Implicit string-to-Date conversion; the IsDate check just above ensures the
                    ' text parses.
                    datStartDate = dr("ItemDate").ToString
                    strWhere = "Contractid=" & dr("ContractID").ToString & " AND StartDate='" & Format(datStartDate, "yyyy-MM-dd") & "' AND ServiceID=" & dr("ServiceID").ToString
                    Dim strDate As String = Autotask.ReturnDatatableValue("ContractServiceUnit", strWhere, "EndDate")
                    If strDate.ToString <> "" Then
                        If IsDate(strDate) = True Then datEndDate = CDate(strDate)
                    End If
                    ' Both dates print as day, abbreviated month name and four-digit year, joined
                    ' by ' - '.
                    strReturn = Format(datStartDate, "dd MMM yyyy") & " - " & Format(datEndDate, "dd MMM yyyy")
                    strReturn = strReturn.Trim
                End If
            End If
            strInput = Replace(strInput, "[ServicePeriod]", strReturn)
            strReturn = ""
        End If

        'NB [ServiceBundlePeriod] uses the bundle name with "For the period" in the lineItemFullDescription
        If InStr(strInput, "[ServiceBundlePeriod]") Then
            ' [ServiceBundlePeriod] is cut out of LineItemFullDescription using the first of three
            ' shapes found: the text between 'Service Period: ' and 'Contract: ', everything after
            ' 'For the period ', or a bracketed 'start - end' range. Only the bracketed shape is
            ' reformatted, and only when both halves parse as dates; otherwise the raw bracket
            ' contents are used as they are.
            Dim datStartDate As New Date(2000, 1, 1), datEndDate As New Date(2000, 1, 1)
            Dim strContract As String = ""
            If InStr(dr("LineItemFullDescription").ToString, "Service Period: ") > 0 Then
                'Just return service period string
                strReturn = Mid(dr("LineItemFullDescription").ToString, InStr(dr("LineItemFullDescription").ToString, "Service Period: ") + Len("Service Period: "))
                ' Keeps the text up to the following 'Contract: ' marker, trimmed.
                strReturn = Mid(strReturn, 1, InStr(strReturn, "Contract: ") - 1).Trim
            ElseIf InStr(dr("LineItemFullDescription").ToString, "For the period ") > 0 Then
                strReturn = Mid(dr("LineItemFullDescription").ToString, InStr(dr("LineItemFullDescription").ToString, "For the period ") + Len("For the period "))
            ElseIf InStr(dr("LineItemFullDescription").ToString, "[") > 0 Then
                'Take contents between first set of square brackets, first encountered set
                strReturn = Mid(dr("LineItemFullDescription").ToString, InStr(dr("LineItemFullDescription").ToString, "[") + 1)
                ' Text after the closing bracket is kept as a suffix, cut back to just before
                ' 'Contract Name' when that phrase appears, and appended after the reformatted
                ' range.
                strContract = Mid(strReturn, InStr(strReturn, "]") + 1)
                strReturn = Mid(strReturn, 1, InStr(strReturn, "]") - 1)
                If InStr(strContract, "Contract Name") > 0 Then strContract = Mid(strContract, 1, InStr(strContract, "Contract Name") - 1).Trim

                ' The start half ends with the space before ' - ' and the end half begins three
                ' characters after the position of ' - ', so a 'start - end' value splits into two
                ' parts; IsDate accepts the trailing space on the first.
                Dim strStartDate As String = Mid(strReturn, 1, InStr(strReturn, " - "))
                Dim strEndDate As String = Mid(strReturn, InStr(strReturn, " - ") + 3)
                If IsDate(strStartDate) = True AndAlso IsDate(strEndDate) = True Then
                    datStartDate = CDate(strStartDate)
                    datEndDate = CDate(strEndDate)
                    strReturn = Format(datStartDate, "dd MMM yyyy") & " - " & Format(datEndDate, "dd MMM yyyy") & strContract
                    strReturn = strReturn.Trim
                End If
            End If
            strInput = Replace(strInput, "[ServiceBundlePeriod]", strReturn)
            strReturn = ""
        End If

        ' [ContractPeriod] uses the contract's own StartDate and EndDate, looked up by ContractID.
        ' The range is only printed when the contract start parses; a missing or unparseable end
        ' date prints the fixed default set at declaration instead.
        If InStr(strInput, "[ContractPeriod]") Then
            Dim datStartDate As New Date(2000, 1, 1), datEndDate As New Date(2000, 1, 1)
            If dr("ItemDate").ToString <> "" Then
                datStartDate = dr("ItemDate").ToString
            End If
            strWhere = "id=" & dr("ContractID").ToString

            Dim strDate As String
            Dim strSDate As String = Autotask.ReturnDatatableValue("Contract", strWhere, "StartDate")
            strDate = Autotask.ReturnDatatableValue("Contract", strWhere, "EndDate")
            If strDate.ToString <> "" Then
                If IsDate(strDate) = True Then datEndDate = CDate(strDate)
            End If
            If strSDate.ToString <> "" Then
                If IsDate(strSDate) = True Then
                    datStartDate = CDate(strSDate)
                    strReturn = Format(datStartDate, "dd MMM yyyy") & " - " & Format(datEndDate, "dd MMM yyyy")
                    strReturn = strReturn.Trim
                End If
            End If
            strInput = Replace(strInput, "[ContractPeriod]", strReturn)
            strReturn = ""
        End If

        ' Expands in exactly the same way as [ContractPeriod], from the contract's StartDate and
        ' EndDate.
        If InStr(strInput, "[ContractBundlePeriod]") Then
            Dim datStartDate As New Date(2000, 1, 1), datEndDate As New Date(2000, 1, 1)
            If dr("ItemDate").ToString <> "" Then
                datStartDate = dr("ItemDate").ToString
            End If
            strWhere = "id=" & dr("ContractID").ToString

            Dim strDate As String
            Dim strSDate As String = Autotask.ReturnDatatableValue("Contract", strWhere, "StartDate")
            strDate = Autotask.ReturnDatatableValue("Contract", strWhere, "EndDate")
            If strDate.ToString <> "" Then
                If IsDate(strDate) = True Then datEndDate = CDate(strDate)
            End If
            If strSDate.ToString <> "" Then
                If IsDate(strSDate) = True Then
                    datStartDate = CDate(strSDate)
                    strReturn = Format(datStartDate, "dd MMM yyyy") & " - " & Format(datEndDate, "dd MMM yyyy")
                    strReturn = strReturn.Trim
                End If
            End If
            strInput = Replace(strInput, "[ContractBundlePeriod]", strReturn)
            strReturn = ""
        End If

        ' [SubscriptionServicePeriod] starts as the allocation code's name, but a non-empty
        ' Description replaces it with the text inside its first parentheses, or with the whole
        ' description when there are no parentheses.
        If InStr(strInput, "[SubscriptionServicePeriod]") Then
            strWhere = "id=" & dr("AllocationCodeID").ToString
            strReturn = Autotask.ReturnDatatableValue("AllocationCode", strWhere, "Name")
            If dr("Description").ToString.Length > 0 Then
                strReturn = dr("Description").ToString
                If InStr(strReturn, "(") > 0 AndAlso InStr(strReturn, ")") > 0 Then
                    Try
                        ' For 'Licences (Monthly)' the '(' is at 10 and ')' at 18, so Mid starts
                        ' at 11 and takes 18 - 11 = 7 characters, giving 'Monthly'. If ')' comes
                        ' before '(' the length is negative, Mid throws, and the empty catch keeps
                        ' the whole description.
                        strReturn = Mid(strReturn, InStr(strReturn, "(") + 1, InStr(strReturn, ")") - (InStr(strReturn, "(") + 1))
                    Catch ex As Exception

                    End Try

                End If
            End If

            strInput = Replace(strInput, "[SubscriptionServicePeriod]", strReturn)
            strReturn = ""
        End If
        ' [BillingCode] is the allocation code's Name. The conversions upper-case it and remove
        ' spaces to use it as a product code, so 'Remote Support' becomes 'REMOTESUPPORT'.
        If InStr(strInput, "[BillingCode]") Then
            strWhere = "id=" & dr("AllocationCodeID").ToString
            strReturn = Autotask.ReturnDatatableValue("AllocationCode", strWhere, "Name")
            strInput = Replace(strInput, "[BillingCode]", strReturn)
            strReturn = ""
        End If
        ' [ProductSKU] first resolves a ProductID from the first non-empty link on the row,
        ' checked in the order ticket cost, project cost, installed product, contract cost, and
        ' then reads that product's SKU. When there is no link, or the cost record has no
        ' ProductID so the clause is only 'id=', the tag becomes empty and callers in ProductSKU
        ' mode fall back to [BillingCode].
        If InStr(strInput, "[ProductSKU]") Then
            strWhere = ""
            If dr("TicketCostID").ToString <> "" Then
                strWhere = "id=" & dr("TicketCostID").ToString
                strWhere = "id=" & Autotask.ReturnDatatableValue("TicketCost", strWhere, "ProductID")
            ElseIf dr("ProjectCostID").ToString <> "" Then
                strWhere = "id=" & dr("ProjectCostID").ToString
                strWhere = "id=" & Autotask.ReturnDatatableValue("ProjectCost", strWhere, "ProductID")
            ElseIf dr("InstalledProductID").ToString <> "" Then
                strWhere = "id=" & dr("InstalledProductID").ToString
                strWhere = "id=" & Autotask.ReturnDatatableValue("InstalledProduct", strWhere, "ProductID")
            ElseIf dr("ContractCostID").ToString <> "" Then
                strWhere = "id=" & dr("ContractCostID").ToString
                'NB Repalce at the end caused me headaches!
                strWhere = "id=" & Autotask.ReturnDatatableValue("ContractCost", strWhere, "ProductID").ToUpper.Trim.Replace(" ", "")
            End If
            If strWhere <> "" AndAlso strWhere <> "id=" Then
                strReturn = Autotask.ReturnDatatableValue("Product", strWhere, "SKU")
            Else
                strReturn = ""
            End If

            strInput = Replace(strInput, "[ProductSKU]", strReturn)
            strReturn = ""
        End If
        ' Two chained lookups: the account's OwnerResourceID, then that resource's FirstName. An
        ' account without an owner makes the second clause just 'id='.
        If InStr(strInput, "[AccountOwner]") Then
            strWhere = "id=" & dr("AccountID").ToString
            strReturn = Autotask.ReturnDatatableValue("Account", strWhere, "OwnerResourceID")
            strReturn = Autotask.ReturnDatatableValue("Resource", "id=" & strReturn, "FirstName")
            strInput = Replace(strInput, "[AccountOwner]", strReturn)
            strReturn = ""
        End If
        ' Reads the contract-specific invoice text for the row's service, matching both ContractID
        ' and ServiceID, whereas [ServiceInvoiceDescription] below reads the service's general
        ' text by ServiceID alone.
        If InStr(strInput, "[ContractServiceInvoiceDescription]") Then
            strWhere = "ContractID=" & dr("ContractID").ToString & " AND ServiceID=" & dr("ServiceID").ToString
            strReturn = Autotask.ReturnDatatableValue("ContractService", strWhere, "InvoiceDescription").Trim
            strInput = Replace(strInput, "[ContractServiceInvoiceDescription]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[ServiceInvoiceDescription]") Then
            strWhere = "id=" & dr("ServiceID").ToString
            strReturn = Autotask.ReturnDatatableValue("Service", strWhere, "InvoiceDescription").Trim
            strInput = Replace(strInput, "[ServiceInvoiceDescription]", strReturn)
            strReturn = ""
        End If
        ' Keeps the Description before any semicolon and then drops everything from the first '('
        ' onward, so 'Backup (per device); notes' becomes 'Backup (per device)' and then 'Backup'.
        If InStr(strInput, "[ServiceDescription]") Then
            strReturn = dr("Description").ToString
            If InStr(strReturn, ";") Then strReturn = Split(strReturn, ";")(0)
            'Cut off everything in brackets at the end of the description
            If InStr(strReturn, "(") > 0 Then strReturn = Mid(strReturn, 1, InStr(strReturn, "(") - 1).Trim
            strInput = Replace(strInput, "[ServiceDescription]", strReturn)
            strReturn = ""
        End If
        ' Bundle name and description both come from the ServiceBundle record found through
        ' ServiceBundleID, trimmed.
        If InStr(strInput, "[ServiceBundleName]") Then
            strWhere = "id=" & dr("ServiceBundleID").ToString
            strReturn = Autotask.ReturnDatatableValue("ServiceBundle", strWhere, "Name").Trim
            strInput = Replace(strInput, "[ServiceBundleName]", strReturn)
            strReturn = ""
        End If
        If InStr(strInput, "[ServiceBundleDescription]") Then
            strWhere = "id=" & dr("ServiceBundleID").ToString
            strReturn = Autotask.ReturnDatatableValue("ServiceBundle", strWhere, "Description").Trim
            strInput = Replace(strInput, "[ServiceBundleDescription]", strReturn)
            strReturn = ""
        End If
        ' Copied verbatim from the row; only the AIF and IFEMPTY steps run after this one.
        If InStr(strInput, "[LineItemFullDescription]") Then
            strReturn = dr("LineItemFullDescription").ToString
            strInput = Replace(strInput, "[LineItemFullDescription]", strReturn)
            strReturn = ""
        End If
        ' [AIF1] to [AIF10] read additional invoice field values: the row's invoice gives a
        ' BatchID, and the value is found by that batch and the field number. Higher numbers such
        ' as [AIF11] never match any of the ten tags and stay as typed.
        If InStr(strInput, "[AIF") Then
            For i As Integer = 1 To 10
                'i represents the FieldID number, means values could be mapped back to 
                'Autotask but get them all and use them as they are!
                If InStr(strInput, "[AIF" & i & "]") Then
                    strReturn = dr("InvoiceID").ToString
                    strWhere = "id=" & strReturn
                    strReturn = Autotask.ReturnDatatableValue("Invoice", strWhere, "BatchID")
                    strWhere = "InvoiceBatchID=" & strReturn & " AND AdditionalInvoiceFieldID=" & i
                    strReturn = Autotask.ReturnDatatableValue("AdditionalInvoiceFieldValue", strWhere, "FieldValue")
                    strInput = Replace(strInput, "[AIF" & i & "]", strReturn)
                    strReturn = ""
                End If
            Next
        End If
        ' IFEMPTY{first,second} becomes the first value unless it is blank, otherwise the second;
        ' since every other tag has already been expanded, the first part is usually a tag. Only
        ' the first IFEMPTY is handled, a block without a comma stays in place, and only the first
        ' two comma-separated parts are used. Example: 'IFEMPTY{[TicketNumber],N/A}' whose ticket
        ' number expanded to nothing is now 'IFEMPTY{,N/A}'; the block starts at 1 and '}' is at
        ' 13, so the 13 characters taken are the whole block, g becomes ',N/A', strChoices(0) is blank
        ' and the result is 'N/A'.
        If InStr(strInput, "IFEMPTY{") Then
            Dim g As String
            Dim strChoices() As String
            Dim strCodeValue As String = ""
            Dim i As Integer = 0, z As Integer = 0
            If InStr(strInput, "}") > 0 Then
                i = InStr(strInput, "IFEMPTY{")
                z = InStr(i, strInput, "}")
                strCodeValue = (Mid(strInput, i, z))
                g = Replace(strCodeValue, "IFEMPTY{", "")
                g = Mid(g, 1, g.Length - 1)
                If InStr(g, ",") > 0 Then
                    strChoices = Split(g, ",")
                    If strChoices(0).Trim.Length > 0 Then
                        strInput = Replace(strInput, strCodeValue, strChoices(0))
                    Else
                        strInput = Replace(strInput, strCodeValue, strChoices(1))
                    End If
                End If
            End If
        End If
        Return strInput.Trim
    End Function

    ''' <summary>
    ''' Writes one template field into every Settings.ItemTypes row whose ItemType matches the given
    ''' type; unknown field names change nothing and the change stays in memory, as nothing here
    ''' saves it.
    ''' </summary>
    Public Function SetLineItemDetails(ByVal itemType As BillingItemType, ByVal strField As String, ByVal strValue As String) As BillingItemType
        'NB not currently in use, but may be in the future
        If Not IsNothing(Settings.ItemTypes) Then
            If Settings.ItemTypes.Rows.Count > 0 Then
                For Each drow As DataRow In Settings.ItemTypes.Rows
                    If drow("ItemType") = itemType Then
                        Select Case strField.ToLower
                            Case "description"
                                drow("Description") = strValue
                            Case "comment1"
                                drow("Comment1") = strValue
                            Case "comment2"
                                drow("Comment2") = strValue
                            Case "details"
                                drow("Details") = strValue
                            Case "sageitemtype"
                                ' The value is compared against the StockItemType members, and
                                ' anything that matches none of them is stored as NonStockItem.
                                Select Case strValue
                                    Case clsSage50.StockItemType.ServiceItem
                                        drow("SageItemType") = clsSage50.StockItemType.ServiceItem
                                    Case clsSage50.StockItemType.StockItem
                                        drow("SageItemType") = clsSage50.StockItemType.StockItem
                                    Case clsSage50.StockItemType.NonStockItem
                                        drow("SageItemType") = clsSage50.StockItemType.NonStockItem
                                    Case Else
                                        drow("SageItemType") = clsSage50.StockItemType.NonStockItem
                                End Select
                            Case "orderno"
                                drow("OrderNo") = strValue
                        End Select
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns one template field from the first Settings.ItemTypes row whose ItemType equals the
    ''' given type; an unknown field name or an unmatched type gives an empty string. When no item
    ''' types are configured the user is prompted on every call, and the conversions call this
    ''' several times for each billing row.
    ''' </summary>
    Public Function GetLineItemDetails(ByVal itemType As BillingItemType, ByVal strField As String) As String
        'Return required field for given item type
        Dim strReturn As String = ""
        If Not IsNothing(Settings.ItemTypes) AndAlso Settings.ItemTypes.Rows.Count > 0 Then
            For Each drow As DataRow In Settings.ItemTypes.Rows
                If drow("ItemType") = itemType Then
                    Select Case strField.ToLower
                        Case "description"
                            Return drow("Description").ToString
                        Case "comment1"
                            Return drow("Comment1").ToString
                        Case "comment2"
                            Return drow("Comment2").ToString
                        Case "details"
                            Return drow("Details").ToString
                        Case "sageitemtype"
                            ' The stored text name is mapped to StockItemType, and returning the
                            ' enum from this String function yields its numeric text, which
                            ' callers assign to integer ItemType fields. Unrecognised or blank
                            ' names become NonStockItem.
                            Select Case drow("SageItemType").ToString.ToLower
                                Case "serviceitem"
                                    Return clsSage50.StockItemType.ServiceItem
                                Case "stockitem"
                                    Return clsSage50.StockItemType.StockItem
                                Case "nonstockitem"
                                    Return clsSage50.StockItemType.NonStockItem
                                Case Else
                                    Return clsSage50.StockItemType.NonStockItem
                            End Select
                        ' 'Enable' comes back as stored text; ConvertAutotaskDataset compares it
                        ' with True to choose between the configured templates and its built-in
                        ' ones.
                        Case "enable"
                            Return drow("Enable").ToString
                        Case "orderno"
                            Return drow("OrderNo").ToString
                    End Select
                End If
            Next
        Else
            MessagePrompt.DoMessage("No item types have been set up in Options", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
        End If
        Return strReturn
    End Function

    ''' <summary>
    ''' Builds MyInvoices from the BillingItem table. Rows are walked in InvoiceID order; whenever
    ''' the ID changes a new Invoice is created with header, payment terms and customer details, and
    ''' every row then becomes a LineItem with per-unit price and cost, expanded texts and a product
    ''' code. Grouping by contract runs at the end when the setting is on.
    ''' </summary>
    Public Sub ConvertAutotaskDatasetToClass(ByVal ds As DataSet)
        'drawn largely from ConvertAutotaskDataset but move to use class to store invoice data
        MyInvoices = New clsInvoices
        ' A missing BillingItem table, or an empty one checked after the view is built, leaves
        ' MyInvoices as the new empty collection.
        If ds.Tables("BillingItem") Is Nothing Then
            Exit Sub
        End If
        ' Sorting by InvoiceID makes the rows of one invoice contiguous, which the change test
        ' against strLastInvoice depends on; without it an invoice would be created again each
        ' time its ID reappeared.
        Dim _billingView As New DataView(ds.Tables("BillingItem"))
        _billingView.Sort = "InvoiceID"
        If ds.Tables("BillingItem") Is Nothing OrElse ds.Tables("BillingItem").Rows.Count = 0 Then Exit Sub
        Dim strLastInvoice As String = ""
        Dim invoiceIndex As Integer
        ' blnUseParent is set only when an invoice is created and carries over to every following
        ' row of that invoice.
        Dim blnUseParent As Boolean
        For Each drow As DataRowView In _billingView
            If drow("InvoiceID").ToString <> strLastInvoice Then
                ' The Invoice is built from the raw InvoiceID and strLastInvoice takes its Id back
                ' for the comparison on the next row.
                Dim newInvoice As New Invoice(drow("InvoiceID"))
                strLastInvoice = newInvoice.Id
                Dim strWhere As String
                strWhere = "id=" & drow("AccountID").ToString
                ' The account owner comes from the billing row's own account, before any
                ' parent-account substitution below.
                newInvoice.AccountOwner = ReplaceFields("[AccountOwner]", drow)

                strWhere = "id=" & drow("InvoiceID").ToString
                ' Header values are read from the Invoice record; the invoice date and the order
                ' date both come from InvoiceDateTime.
                newInvoice.OrderID = Autotask.ReturnDatatableValue("Invoice", strWhere, "OrderNumber")
                newInvoice.InvoiceNumber = Autotask.ReturnDatatableValue("Invoice", strWhere, "InvoiceNumber")
                newInvoice.InvoiceDate = Autotask.ReturnDatatableValue("Invoice", strWhere, "InvoiceDateTime")
                newInvoice.OrderDate = Autotask.ReturnDatatableValue("Invoice", strWhere, "InvoiceDateTime")
                ' Payment days come from the invoice's PaymentTerm ID and then that term's
                ' PaymentDueInDays; if either value is not numeric the invoice falls back to 30
                ' days.
                If IsNumeric(Autotask.ReturnDatatableValue("Invoice", strWhere, "PaymentTerm")) = True Then
                    Dim intPaymentTermID As Integer = CInt(Autotask.ReturnDatatableValue("Invoice", strWhere, "PaymentTerm"))
                    If IsNumeric(Autotask.ReturnDatatableValue("PaymentTerm", "id=" & intPaymentTermID, "PaymentDueInDays")) = True Then
                        newInvoice.PaymentsDueInDays = Autotask.ReturnDatatableValue("PaymentTerm", "id=" & intPaymentTermID, "PaymentDueInDays")
                    Else
                        newInvoice.PaymentsDueInDays = 30
                    End If
                Else
                    newInvoice.PaymentsDueInDays = 30 'Default to 30 days and hope
                End If

                ' Settings.OrderNo is a tag template expanded against the first row of the invoice
                ' only, so any row-specific value in it reflects that row.
                newInvoice.OrderNumber = ReplaceFields(Settings.OrderNo, drow)

                ' With Settings.InvoiceParent on and a parent on the row's account, the customer
                ' details come from the parent account; otherwise they come from the account
                ' recorded on the invoice, which need not be the billing row's account.
                If Autotask.ReturnDatatableValue("Account", "id=" & drow("AccountID").ToString, "ParentAccountID").ToString <> "" And Settings.InvoiceParent = True Then
                    strWhere = "id=" & Autotask.ReturnDatatableValue("Account", "id=" & drow("AccountID").ToString, "ParentAccountID").ToString
                Else
                    strWhere = "id=" & Autotask.ReturnDatatableValue("Invoice", "id=" & drow("InvoiceID").ToString, "AccountID").ToString
                End If
                newInvoice.AccountID = Autotask.ReturnDatatableValue("Account", strWhere, "id")
                ' Account numbers are upper-cased and stripped of spaces, so ' ab 12 ' becomes
                ' 'AB12'.
                newInvoice.AccountNumber = Autotask.ReturnDatatableValue("Account", strWhere, "AccountNumber").ToUpper.Trim.Replace(" ", "")
                newInvoice.AccountName = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                newInvoice.CompanyName = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                newInvoice.Address1 = Autotask.ReturnDatatableValue("Account", strWhere, "Address1")
                newInvoice.Address2 = Autotask.ReturnDatatableValue("Account", strWhere, "Address2")
                newInvoice.City = Autotask.ReturnDatatableValue("Account", strWhere, "City")
                newInvoice.County = Autotask.ReturnDatatableValue("Account", strWhere, "State")
                newInvoice.PostCode = Autotask.ReturnDatatableValue("Account", strWhere, "PostalCode")
                newInvoice.CountryCode = Autotask.ReturnDatatableValue("Account", strWhere, "Country")
                ' Two spellings of the United Kingdom are normalised to the two-letter code GB;
                ' other countries pass through as named.
                If newInvoice.CountryCode = "United Kingdom" Or newInvoice.CountryCode = "UK" Then newInvoice.CountryCode = "GB"
                newInvoice.Phone = Autotask.ReturnDatatableValue("Account", strWhere, "Phone")
                newInvoice.Fax = Autotask.ReturnDatatableValue("Account", strWhere, "Fax")
                ' When the two name fields differ, each line of this invoice gets a 'For <account
                ' name>' note after the Select Case.
                blnUseParent = IIf(newInvoice.AccountName <> newInvoice.CompanyName, True, False)
                MyInvoices.InvoiceList.Add(newInvoice)
            End If
            ' The invoice is located by ID for every row; a negative index means no matching
            ' invoice exists, so the row is reported and produces no line.
            invoiceIndex = MyInvoices.FindInvoiceIndexByInvoiceID(CInt(drow("InvoiceID")))
            If invoiceIndex < 0 Then
                MessagePrompt.DoMessage("Unable to find invoice for billing item " & drow("Id").ToString, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
            Else
                Dim newLineItem As New LineItem(CInt(drow("Id").ToString))
                ' Each line starts with tax code 1, the mapped nominal code and item type 1; the
                ' per-type branches below replace the item type.
                newLineItem.TaxCode = 1
                newLineItem.NominalCode = ReturnNominalCode(drow("AllocationCodeID").ToString)
                newLineItem.ItemType = 1

                ' Quantity, TotalAmount and OurCost arrive as totals and are turned into per-unit
                ' values below. Subscription, expense, setup-fee and milestone rows are forced to
                ' quantity 1, so their whole amount becomes the unit price.
                newLineItem.Qty = drow("Quantity")
                newLineItem.Price = drow("TotalAmount")
                newLineItem.Cost = drow("OurCost")
                If drow("Type") = BillingItemType.Subscription Or drow("Type") = BillingItemType.Expense Or drow("Type") = BillingItemType.SetupFee Or drow("Type") = BillingItemType.Milestone Then
                    newLineItem.Qty = 1
                End If
                ' A negative quantity is made positive and the sign moved onto the unit price, so
                ' a credit of quantity -2 and total -50 becomes quantity 2 at -(-50 / -2) = -25
                ' each, keeping the line total at -50; cost is treated the same way.
                If newLineItem.Qty < 0 Then
                    newLineItem.Price = -(newLineItem.Price / newLineItem.Qty)
                    newLineItem.Cost = -(newLineItem.Cost / newLineItem.Qty)
                    newLineItem.Qty = newLineItem.Qty * -1
                Else
                    newLineItem.Price = newLineItem.Price / newLineItem.Qty
                    newLineItem.Cost = newLineItem.Cost / newLineItem.Qty
                End If
                ' Each type sets its texts from its configured templates and chooses a product
                ' code, and a literal fallback code names the type when the allocation code name
                ' is empty, such as LAB for labour or HARDWARE for costs.
                Select Case drow("Type")
                    'Billing Item Type, billing item id if applicable
                    Case BillingItemType.Labour
                        'NB some of the information used here is different to normal Autotask-AdvancedInvoicing settings
                        'Autotask does not export all details for labour items since v2.4
                        'as these can be more complex and a lot of the information is held at time entry level.
                        'instead of going to source to get the data just us the reduced information that is available.
                        'Because of this you should not use all the normal autotask line item tags as they wont work or return nothing.
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.Labour, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.Labour, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.Labour, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.Labour, "comment2"), drow)
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.Labour, "sageitemtype")
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        ' Labour always takes the allocation code name here, whatever
                        ' ProductCodeField says; only the override after the Select Case can
                        ' change it.
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "LAB"
                    Case BillingItemType.ProjectCost
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.ProjectCost, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.ProjectCost, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.ProjectCost, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.ProjectCost, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.ProjectCost, "comment2"), drow)
                        ' ProductCodeField chooses the source of the product code: 'MaterialCode'
                        ' uses the allocation code name, 'ProductSKU' uses the linked product's
                        ' SKU and falls back to the allocation code name, and any other non-empty
                        ' value is a literal code used for every line.
                        If Settings.ProductCodeField = "MaterialCode" Then
                            newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            newLineItem.ProductCode = ReplaceFields("[ProductSKU]", drow).ToUpper.Trim.Replace(" ", "")
                            If newLineItem.ProductCode = "" Then newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then newLineItem.ProductCode = Settings.ProductCodeField

                        End If
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "HARDWARE"

                    Case BillingItemType.TicketCost
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.TicketCost, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.TicketCost, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.TicketCost, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.TicketCost, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.TicketCost, "comment2"), drow)
                        If Settings.ProductCodeField = "MaterialCode" Then
                            newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            newLineItem.ProductCode = ReplaceFields("[ProductSKU]", drow).ToUpper.Trim.Replace(" ", "")
                            If newLineItem.ProductCode = "" Then newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then newLineItem.ProductCode = Settings.ProductCodeField
                        End If
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "HARDWARE"

                    Case BillingItemType.Expense
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.Expense, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.Expense, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.Expense, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.Expense, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.Expense, "comment2"), drow)
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "EXPENSE"

                    Case BillingItemType.Subscription

                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.Subscription, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.Subscription, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.Subscription, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.Subscription, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.Subscription, "comment2"), drow)
                        If Settings.ProductCodeField = "MaterialCode" Then
                            newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            newLineItem.ProductCode = ReplaceFields("[ProductSKU]", drow).ToUpper.Trim.Replace(" ", "")
                            If newLineItem.ProductCode = "" Then newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then newLineItem.ProductCode = Settings.ProductCodeField
                        End If
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "SUBSCRIPTION"

                    Case BillingItemType.SetupFee
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.SetupFee, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.SetupFee, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.SetupFee, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.SetupFee, "comment2"), drow)
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.SetupFee, "sageitemtype")
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "") 'this is pulled from the dataset pulled from Autotask
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "MANAGEDSERVICES"

                    Case BillingItemType.RecurringService
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "comment2"), drow)
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.RecurringService, "sageitemtype")
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "MANAGEDSERVICES"
                        ' Only the recurring-service and adjustment branches record the ContractID
                        ' on the line.
                        newLineItem.ContractID = drow("ContractID").ToString

                    Case BillingItemType.RecurringServiceAdjustment
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceAdjustment, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceAdjustment, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceAdjustment, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceAdjustment, "comment2"), drow)
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.RecurringServiceAdjustment, "sageitemtype")
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "MANAGEDSERVICES"
                        newLineItem.ContractID = drow("ContractID").ToString

                    Case BillingItemType.RecurringServiceBundle
                        If InStr(drow("Description"), "Support") > 0 Then
                        End If
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment2"), drow)
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "sageitemtype")
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "sageitemtype")
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "MANAGEDSERVICES"

                    Case BillingItemType.Milestone
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.Milestone, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.Milestone, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.Milestone, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.Milestone, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.Milestone, "comment2"), drow)
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "MILESTONE"

                    Case BillingItemType.ContractBlock
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.ContractBlock, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.ContractBlock, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.ContractBlock, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractBlock, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractBlock, "comment2"), drow)
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "CONTRACTBLOCK"

                    Case BillingItemType.ContractRetainer
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.ContractRetainer, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.ContractRetainer, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.ContractRetainer, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractRetainer, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractRetainer, "comment2"), drow)
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "CONTRACTRETAINER"

                    Case BillingItemType.ContractCost
                        newLineItem.ItemType = GetLineItemDetails(BillingItemType.ContractCost, "sageitemtype")
                        newLineItem.Description = ReplaceFields(GetLineItemDetails(BillingItemType.ContractCost, "description"), drow)
                        newLineItem.Details = ReplaceFields(GetLineItemDetails(BillingItemType.ContractCost, "details"), drow)
                        newLineItem.Comment1 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractCost, "comment1"), drow)
                        newLineItem.Comment2 = ReplaceFields(GetLineItemDetails(BillingItemType.ContractCost, "comment2"), drow)

                        If Settings.ProductCodeField = "MaterialCode" Then
                            newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            newLineItem.ProductCode = ReplaceFields("[ProductSKU]", drow).ToUpper.Trim.Replace(" ", "")
                            If newLineItem.ProductCode = "" Then newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then newLineItem.ProductCode = Settings.ProductCodeField
                        End If
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "HARDWARE"

                    ' Types without a branch here, including RecuringServiceBundleAdjustment and
                    ' ContractIncident, use the row's own name and description directly, with S1
                    ' as the fallback product code.
                    Case Else
                        'Default for time entry etc.
                        newLineItem.Description = ReplaceFields("[CostName]", drow)
                        newLineItem.Comment1 = ReplaceFields("[CostDescription]", drow)
                        newLineItem.Details = ReplaceFields("[CostDescription]", drow)
                        newLineItem.ItemType = 1 'StockItemType.NonStockItem
                        newLineItem.ProductCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")
                        If newLineItem.ProductCode = "" Then newLineItem.ProductCode = "S1"

                End Select

                ' The parent note is appended to Details but replaces Comment2 entirely.
                If blnUseParent = True Then
                    newLineItem.Details &= vbNewLine & "For " & MyInvoices.InvoiceList(invoiceIndex).AccountName
                    newLineItem.Comment2 = "For " & MyInvoices.InvoiceList(invoiceIndex).AccountName
                End If
                newLineItem.ProductCode = newLineItem.ProductCode.Trim
                newLineItem.Description = newLineItem.Description.Trim
                newLineItem.Comment1 = newLineItem.Comment1.Trim
                newLineItem.Comment2 = newLineItem.Comment2.Trim
                ' A blank Comment1 takes over Comment2's text, so the first comment slot is filled
                ' whenever either comment has text.
                If newLineItem.Comment1.Length = 0 Then
                    newLineItem.Comment1 = newLineItem.Comment2
                    newLineItem.Comment2 = ""
                End If

                ' Texts longer than 60 characters are cut to 57 plus '...', so a 75-character
                ' description ends up exactly 60 long; Details is not limited.
                If newLineItem.Description.Length > 60 Then newLineItem.Description = newLineItem.Description.Substring(0, 57) & "..."
                If newLineItem.Comment1.Length > 60 Then newLineItem.Comment1 = newLineItem.Comment1.Substring(0, 57) & "..."
                If newLineItem.Comment2.Length > 60 Then newLineItem.Comment2 = newLineItem.Comment2.Substring(0, 57) & "..."
                ' Escaped ampersands from the source are decoded in the invoice's names; this runs
                ' once per line of the invoice.
                MyInvoices.InvoiceList(invoiceIndex).CompanyName = Replace(MyInvoices.InvoiceList(invoiceIndex).CompanyName.ToString, "&amp;", "&")
                MyInvoices.InvoiceList(invoiceIndex).AccountName = Replace(MyInvoices.InvoiceList(invoiceIndex).AccountName.ToString, "&amp;", "&")
                ' BillingCode holds the allocation code name in product-code form, whichever
                ' product code was chosen above.
                newLineItem.BillingCode = ReplaceFields("[BillingCode]", drow).ToUpper.Trim.Replace(" ", "")

                ' CDate is applied to ItemDate directly, so each billing row needs a date value
                ' here.
                newLineItem.ItemDate = CDate(drow("ItemDate"))

                ' A literal ProductCodeField overrides the product code of every type at this
                ' point, including labour and the other types that ignored the setting inside the
                ' Select Case.
                If Settings.ProductCodeField <> "MaterialCode" And Settings.ProductCodeField <> "ProductSKU" Then
                    If Settings.ProductCodeField.Length > 0 Then newLineItem.ProductCode = Settings.ProductCodeField
                End If
                MyInvoices.InvoiceList(invoiceIndex).LineItems.Add(newLineItem)
            End If
        Next
        ' Grouping runs only after every line has been added to its invoice; a False result is
        ' reported to the user but the invoice list is kept as it is.
        If Settings.GroupRecurringServices = True Then
            If MyInvoices.GroupInvoicesByContract = False Then
                MessagePrompt.DoMessage("Problem grouping invoices by contract, please check invoices before processing", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Produces the flat dtOutput table used for display and export. It first fills MyInvoices
    ''' through ConvertAutotaskDatasetToClass, then walks the BillingItem rows again and resolves
    ''' customer, terms, texts and product code for each row on its own, before sorting the result.
    ''' Unlike the class path it writes quantity back into the source rows, truncates the order
    ''' number and lets Settings.LineItemType override every item type.
    ''' </summary>
    Public Sub ConvertAutotaskDataset(ByVal ds As DataSet)
        'Converts Autotask billing data into format required to import to Sage
        'Layout of output file is a standard Sage CSV import file
        ConvertAutotaskDatasetToClass(ds)
        Dim strInvoiceID As String = ""
        Dim strAccountCode As String = ""
        Dim strAccountID As String = ""
        Dim strCompanyName As String = ""
        Dim strContactName As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strTownCity As String = ""
        Dim strCounty As String = ""
        Dim strPostCode As String = ""
        Dim strCountry As String = ""
        Dim strTelephone As String = ""
        Dim strFax As String = ""
        Dim strEmail As String = ""
        Dim strOrder As String = ""
        Dim strOrderNo As String = ""
        Dim strPeriodStart As String = ""
        Dim strProductCode As String = ""
        Dim strDescription As String = ""
        Dim strDetails As String = ""
        Dim dblQty As Double = 0
        Dim dblPrice As Double = 0
        Dim strTax As String = ""
        Dim strNominalCode As String = ""
        Dim strInvoiceDescription As String = ""
        Dim intItemType As Integer = 1
        Dim strComment1 As String = ""
        Dim strComment2 As String = ""
        Dim blnUseParent As Boolean
        Dim strWhere As String = ""
        Dim strInv As String = ""
        Dim strDate As String = ""
        Dim intPaymentDueInDays As Integer = 0
        Dim dblCost As Double = 0
        Dim strAccountOwner As String = ""
        Dim strTicketNumber As String = ""
        Dim strContractID As String = ""
        Dim strDepartmentCode As String = ""
        Dim strAnalysis1 As String = ""
        Dim strBillingCode As String = ""
        ' A new table is built on every call; besides the columns of the CSV output it has columns
        ' for payment days, order number, cost, profit, account owner, ticket, contract,
        ' department, analysis and billing code.
        dtOutput = New DataTable
        'define dataTable
        dtOutput.Columns.Add("id")
        dtOutput.Columns.Add("SageInvoiceNumber")
        'Customer Details
        dtOutput.Columns.Add("InvoiceDate")
        dtOutput.Columns.Add("PaymentDueInDays")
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
        'Invoice Details
        dtOutput.Columns.Add("OrderID")
        dtOutput.Columns.Add("OrderNo")
        dtOutput.Columns.Add("OrderDate")
        dtOutput.Columns.Add("ProductCode")
        dtOutput.Columns.Add("Description")
        dtOutput.Columns.Add("Details")
        dtOutput.Columns.Add("Comment1")
        dtOutput.Columns.Add("Comment2")
        dtOutput.Columns.Add("Quantity")
        dtOutput.Columns.Add("Cost")
        dtOutput.Columns.Add("Price")
        dtOutput.Columns.Add("Profit")
        dtOutput.Columns.Add("TaxCode")
        dtOutput.Columns.Add("NominalCode")
        dtOutput.Columns.Add("ItemType")
        dtOutput.Columns.Add("AccountOwner")
        dtOutput.Columns.Add("TicketNumber")
        dtOutput.Columns.Add("ContractID")
        'Optional Fields
        dtOutput.Columns.Add("DepartmentCode")
        dtOutput.Columns.Add("Analysis1")
        dtOutput.Columns.Add("BillingCode")
        dtOutput.Columns.Add("ForeignCurrencySymbol")
        dtOutput.Columns.Add("ForeignCurrencyName")
        dtOutput.Columns.Add("ForeignCurrencyAmount")
        dtOutput.Columns.Add("ExchangeRate")
        'Go through the generated dataset adding to the DataTable for export
        If ds.Tables("BillingItem") Is Nothing Then
            Exit Sub
        End If
        ' Rows are walked in table order here, not sorted by invoice; the final sort brings each
        ' invoice's lines together.
        For Each row As DataRow In ds.Tables("BillingItem").Rows
            Dim newRow As DataRow
            newRow = dtOutput.NewRow

            ' Every per-row variable is reset so no value leaks from the previous billing row into
            ' this one.
            strInvoiceID = ""
            strInvoiceDescription = ""
            strAccountCode = ""
            strAccountID = ""
            strCompanyName = ""
            strContactName = ""
            strAddress1 = ""
            strAddress2 = ""
            strTownCity = ""
            strCounty = ""
            strPostCode = ""
            strCountry = ""
            strTelephone = ""
            strFax = ""
            strEmail = ""
            strOrder = ""
            strOrderNo = ""
            strPeriodStart = ""
            strProductCode = ""
            strDescription = ""
            strDetails = ""
            dblQty = 0
            dblPrice = 0
            dblCost = 0
            strTax = ""
            strNominalCode = ""
            intItemType = 1
            strComment1 = ""
            strComment2 = ""
            strInv = ""
            strDate = Now.Date.ToShortDateString
            intPaymentDueInDays = 0
            strTicketNumber = ""
            strContractID = ""
            strDepartmentCode = ""
            strAnalysis1 = ""
            strBillingCode = ""

            ' For the fixed-quantity types the source row's Quantity is overwritten with 1,
            ' changing the dataset itself; ConvertAutotaskDatasetToClass has already run, so only
            ' this pass and later users of the dataset see the change. Other types divide their
            ' totals by quantity as in the class path.
            If row("Type") = BillingItemType.Subscription Or row("Type") = BillingItemType.Expense Or row("Type") = BillingItemType.SetupFee Or row("Type") = BillingItemType.Milestone Then
                row("Quantity") = 1
                dblQty = row("Quantity")
                dblPrice = row("TotalAmount")
                dblCost = row("OurCost")
            Else
                dblQty = row("Quantity")
                dblPrice = row("TotalAmount")
                dblCost = row("OurCost")
                If dblQty < 0 Then
                    dblPrice = -(dblPrice / dblQty)
                    dblCost = -(dblCost / dblQty)
                    dblQty = dblQty * -1
                Else
                    dblPrice = dblPrice / dblQty
                    dblCost = dblCost / dblQty
                End If
            End If
            ' Rows without an InvoiceID, or whose Quantity reads as '0', add nothing to the
            ' output.
            If row("InvoiceID").ToString <> "" And row("Quantity").ToString <> "0" Then
                'Get account and company details
                strWhere = "id=" & row("AccountID").ToString
                strAccountID = Autotask.ReturnDatatableValue("Account", strWhere, "id")
                strAccountCode = Autotask.ReturnDatatableValue("Account", strWhere, "AccountNumber").ToUpper.Trim.Replace(" ", "")
                strAccountOwner = ReplaceFields("[AccountOwner]", row)
                ' Department and analysis codes are tag templates from settings, expanded against
                ' each row.
                strDepartmentCode = ReplaceFields(Settings.DepartmentCode, row)
                strAnalysis1 = ReplaceFields(Settings.Analysis1, row)
                ' BillingCode in this output holds the raw allocation code ID, whereas the class
                ' path stores the allocation code name.
                strBillingCode = row("AllocationCodeID").ToString
                strInvoiceID = row("InvoiceID").ToString
                'Get the rows from invoices (NB made more complex by the need to import to Sage in a particular format
                strWhere = "id=" & row("InvoiceID").ToString
                strOrder = Autotask.ReturnDatatableValue("Invoice", strWhere, "OrderNumber")
                strInv = Autotask.ReturnDatatableValue("Invoice", strWhere, "InvoiceNumber")
                strDate = Autotask.ReturnDatatableValue("Invoice", strWhere, "InvoiceDateTime")
                ' Same payment-term resolution as the class path; intPaymentDueInDays briefly
                ' holds the term ID before it is replaced by the day count, or by 30 when either
                ' value is not numeric.
                If IsNumeric(Autotask.ReturnDatatableValue("Invoice", strWhere, "PaymentTerm")) = True Then
                    intPaymentDueInDays = CInt(Autotask.ReturnDatatableValue("Invoice", strWhere, "PaymentTerm"))
                    If IsNumeric(Autotask.ReturnDatatableValue("PaymentTerm", "id=" & intPaymentDueInDays, "PaymentDueInDays")) = True Then
                        intPaymentDueInDays = Autotask.ReturnDatatableValue("PaymentTerm", "id=" & intPaymentDueInDays, "PaymentDueInDays")
                    Else
                        intPaymentDueInDays = 30
                    End If
                Else
                    intPaymentDueInDays = 30
                End If

                strTax = 1
                strNominalCode = ReturnNominalCode(row("AllocationCodeID").ToString)
                strOrderNo = ReplaceFields(Settings.OrderNo, row)
                ' The expanded order number is cut to its first 7 characters.
                If strOrderNo.Length > 7 Then strOrderNo = Mid(strOrderNo, 1, 7)

                ' Parent-account details are used when the setting is on and a parent exists;
                ' strInvoiceDescription then holds the parent's name.
                If Autotask.ReturnDatatableValue("Account", "id=" & row("AccountID").ToString, "ParentAccountID").ToString <> "" And Settings.InvoiceParent = True Then
                    strWhere = "id=" & Autotask.ReturnDatatableValue("Account", "id=" & row("AccountID").ToString, "ParentAccountID").ToString
                    strAccountID = Autotask.ReturnDatatableValue("Account", strWhere, "id")
                    strAccountCode = Autotask.ReturnDatatableValue("Account", strWhere, "AccountNumber").ToUpper.Trim.Replace(" ", "")
                    strInvoiceDescription = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                    strCompanyName = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                    strAddress1 = Autotask.ReturnDatatableValue("Account", strWhere, "Address1")
                    strAddress2 = Autotask.ReturnDatatableValue("Account", strWhere, "Address2")
                    strTownCity = Autotask.ReturnDatatableValue("Account", strWhere, "City")
                    strCounty = Autotask.ReturnDatatableValue("Account", strWhere, "State")
                    strPostCode = Autotask.ReturnDatatableValue("Account", strWhere, "PostalCode")
                    strCountry = Autotask.ReturnDatatableValue("Account", strWhere, "Country")
                    If strCountry = "United Kingdom" Or strCountry = "UK" Then strCountry = "GB"
                    strTelephone = Autotask.ReturnDatatableValue("Account", strWhere, "Phone")
                    strFax = Autotask.ReturnDatatableValue("Account", strWhere, "Fax")
                End If
                ' When strInvoiceDescription is still empty, because no parent was used or the
                ' parent has no name, the customer comes from the account on the invoice record,
                ' overwriting the account ID and code read from the billing row.
                If strInvoiceDescription.ToString = "" Then
                    'Just in case they have not been set in invoices table, Autotask seems to miss out accountID sometimes
                    strWhere = "id=" & Autotask.ReturnDatatableValue("Invoice", "id=" & row("InvoiceID").ToString, "AccountID").ToString
                    strAccountID = Autotask.ReturnDatatableValue("Account", strWhere, "id")
                    strAccountCode = Autotask.ReturnDatatableValue("Account", strWhere, "AccountNumber").ToUpper.Trim.Replace(" ", "")
                    strInvoiceDescription = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                    strCompanyName = Autotask.ReturnDatatableValue("Account", strWhere, "AccountName")
                    strAddress1 = Autotask.ReturnDatatableValue("Account", strWhere, "Address1")
                    strAddress2 = Autotask.ReturnDatatableValue("Account", strWhere, "Address2")
                    strTownCity = Autotask.ReturnDatatableValue("Account", strWhere, "City")
                    strCounty = Autotask.ReturnDatatableValue("Account", strWhere, "State")
                    strPostCode = Autotask.ReturnDatatableValue("Account", strWhere, "PostalCode")
                    strCountry = Autotask.ReturnDatatableValue("Account", strWhere, "Country")
                    If strCountry = "United Kingdom" Or strCountry = "UK" Then strCountry = "GB"
                    strTelephone = Autotask.ReturnDatatableValue("Account", strWhere, "Phone")
                    strFax = Autotask.ReturnDatatableValue("Account", strWhere, "Fax")
                End If
                ' When the invoice description and the company name differ, each type branch adds
                ' a 'For <name>' note.
                blnUseParent = IIf(strInvoiceDescription <> strCompanyName, True, False)

                Select Case row("Type")
                    'Billing Item Type, billing item id if applicable

                    Case BillingItemType.Labour
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        ' With the labour item type enabled in options, its stored templates and
                        ' item type are used; otherwise built-in templates are trimmed according
                        ' to the ticket-title, ticket-number and summary-notes settings, and the
                        ' item type is 2.
                        If GetLineItemDetails(BillingItemType.Labour, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.Labour, "description")
                            strDet = GetLineItemDetails(BillingItemType.Labour, "details")
                            strC1 = GetLineItemDetails(BillingItemType.Labour, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.Labour, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.Labour, "sageitemtype")
                        Else
                            strDesc = "Labour - [CostName]"
                            strC1 = "Ticket # [TicketNumber] ( [ItemDate] )"
                            strC2 = "Project # [ProjectNumber] ( [ProjectName] )"
                            strDet = "Summary Notes: [SummaryNotes]" & vbNewLine & "Ticket # [TicketNumber] [ [ItemDate] ]"
                            ' Without the ticket-title setting the description is just 'Labour'.
                            If Settings.IncludeTicketTitleInLabour = False Then strDesc = Replace(strDesc, " - [CostName]", "")
                            ' In a single-line If every statement after Then is conditional, so
                            ' Comment1 is blanked and the details edited only when ticket numbers
                            ' are excluded.
                            If Settings.IncludeTicketNumber = False Then strC1 = "" : strDet = Replace(strDet, "Ticket # [TicketNumber] [ [ItemDate] ]" & vbNewLine, "")
                            ' Removes the summary-notes line and its line break from the start of
                            ' the details, leaving the ticket line.
                            If Settings.IncludeSummaryNotes = False Then strDet = Replace(strDet, "Summary Notes: [SummaryNotes]" & vbNewLine, "")
                            intItemType = 2
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "LAB"
                        If blnUseParent = True Then strDetails &= vbNewLine & "For " & strInvoiceDescription

                    Case BillingItemType.ProjectCost
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.ProjectCost, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.ProjectCost, "description")
                            strDet = GetLineItemDetails(BillingItemType.ProjectCost, "details")
                            strC1 = GetLineItemDetails(BillingItemType.ProjectCost, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.ProjectCost, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.ProjectCost, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "[CostDescription]"
                            strC2 = "Project # [ProjectNumber] ( [ProjectName] )"
                            strDet = "[CostDescription]" & vbNewLine & "Project # [ProjectNumber] ( [ProjectName] )"
                            intItemType = 1
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        If Settings.ProductCodeField = "MaterialCode" Then
                            strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            strProductCode = ReplaceFields("[ProductSKU]", row).ToUpper.Trim.Replace(" ", "")
                            If strProductCode = "" Then strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then strProductCode = Settings.ProductCodeField
                        End If
                        If strProductCode = "" Then strProductCode = "HARDWARE"
                        If blnUseParent = True Then strComment2 = "For " & strInvoiceDescription

                    Case BillingItemType.TicketCost
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.TicketCost, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.TicketCost, "description")
                            strDet = GetLineItemDetails(BillingItemType.TicketCost, "details")
                            strC1 = GetLineItemDetails(BillingItemType.TicketCost, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.TicketCost, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.TicketCost, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "[CostDescription]"
                            strC2 = "Ticket # [TicketNumber] ( [TicketTitle] )"
                            strDet = "[CostDescription]" & vbNewLine & "Ticket # [TicketNumber] ( [TicketTitle] )"
                            ' The title and ticket-number parts are removed from the built-in
                            ' templates before expansion, so their lookups are skipped as well.
                            If Settings.IncludeTicketTitleInProduct = False Then
                                strC2 = Replace(strC2, "( [TicketTitle] )", "").Trim
                                strDet = Replace(strDet, "( [TicketTitle] )", "").Trim
                            End If
                            If Settings.IncludeTicketNumber = False Then
                                strC2 = Replace(strC2, "Ticket # [TicketNumber]", "").Trim
                                strDet = Replace(strDet, "Ticket # [TicketNumber]", "").Trim
                            End If
                            intItemType = 1
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        If Settings.ProductCodeField = "MaterialCode" Then
                            strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            strProductCode = ReplaceFields("[ProductSKU]", row).ToUpper.Trim.Replace(" ", "")
                            If strProductCode = "" Then strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then strProductCode = Settings.ProductCodeField
                        End If
                        If strProductCode = "" Then strProductCode = "HARDWARE"
                        If blnUseParent = True Then strComment2 = "For " & strInvoiceDescription

                    ' Expenses always use built-in templates in this path, whereas
                    ' ConvertAutotaskDatasetToClass reads the expense type's configured templates.
                    Case BillingItemType.Expense
                        Dim strDesc As String = "[CostDescription] - [CostName]"
                        Dim strC1 As String = "Expense Date: [ItemDate]"
                        Dim strC2 As String = ""
                        Dim strDet As String = "Expense Date: [ItemDate]"
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        intItemType = 1
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "EXPENSE"
                        If blnUseParent = True Then strComment2 = "For " & strInvoiceDescription

                    Case BillingItemType.Subscription
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.Subscription, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.Subscription, "description")
                            strDet = GetLineItemDetails(BillingItemType.Subscription, "details")
                            strC1 = GetLineItemDetails(BillingItemType.Subscription, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.Subscription, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.Subscription, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "[CostDescription]"
                            strC2 = "Service Period: [SubscriptionServicePeriod]"
                            strDet = "[CostDescription]" & vbNewLine & "Service Period: [SubscriptionServicePeriod]"
                            intItemType = 1
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        If Settings.ProductCodeField = "MaterialCode" Then
                            strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            strProductCode = ReplaceFields("[ProductSKU]", row).ToUpper.Trim.Replace(" ", "")
                            If strProductCode = "" Then strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then strProductCode = Settings.ProductCodeField
                        End If
                        If strProductCode = "" Then strProductCode = "SUBSCRIPTION"
                        ' The parent note is appended directly after any existing Comment2 text,
                        ' unlike the cost branches, which replace Comment2.
                        If blnUseParent = True Then strComment2 &= "For " & strInvoiceDescription

                    Case BillingItemType.SetupFee
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.SetupFee, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.SetupFee, "description")
                            strDet = GetLineItemDetails(BillingItemType.SetupFee, "details")
                            strC1 = GetLineItemDetails(BillingItemType.SetupFee, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.SetupFee, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.SetupFee, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "[CostDescription]"
                            strC2 = ""
                            strDet = "[CostDescription]"
                            intItemType = 1
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "") 'this is pulled from the dataset pulled from Autotask
                        If strProductCode = "" Then strProductCode = "MANAGEDSERVICES"
                        If blnUseParent = True Then strComment2 = "For " & strInvoiceDescription

                    ' Adjustments share the RecurringService templates here, whereas the class
                    ' path reads the adjustment type's own templates.
                    Case BillingItemType.RecurringService, BillingItemType.RecurringServiceAdjustment
                        strDescription = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "description"), row)
                        strDetails = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "details"), row)
                        strComment1 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "comment1"), row)
                        strComment2 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringService, "comment2"), row)
                        intItemType = GetLineItemDetails(BillingItemType.RecurringService, "sageitemtype")
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "MANAGEDSERVICES"
                        If blnUseParent = True Then strComment2 &= "For " & strInvoiceDescription

                    ' Bundle adjustments reuse the RecurringServiceBundle templates and fallback
                    ' code.
                    Case BillingItemType.RecurringServiceBundle, BillingItemType.RecuringServiceBundleAdjustment
                        strDescription = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "description"), row)
                        strDetails = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "details"), row)
                        strComment1 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment1"), row)
                        strComment2 = ReplaceFields(GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment2"), row)
                        intItemType = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "sageitemtype")
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "MANAGEDSERVICES"
                        If blnUseParent = True Then strComment2 &= "For " & strInvoiceDescription

                    Case BillingItemType.Milestone
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.Milestone, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.Milestone, "description")
                            strDet = GetLineItemDetails(BillingItemType.Milestone, "details")
                            strC1 = GetLineItemDetails(BillingItemType.Milestone, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.Milestone, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.Milestone, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "Contract: [ContractName]"
                            strC2 = "[CostDescription]"
                            strDet = "Contract: [ContractName]" & vbNewLine & "[CostDescription]"
                            intItemType = 2
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "MILESTONE"
                        If blnUseParent = True Then
                            strComment2 = "For " & strInvoiceDescription.ToString
                            strDetails &= vbNewLine & "For " & strInvoiceDescription
                        End If

                    Case BillingItemType.ContractBlock
                        Dim strDesc As String = "", strC1 As String = "", strC2 As String = "", strDet As String = ""
                        If GetLineItemDetails(BillingItemType.ContractBlock, "Enable") = True Then
                            strDesc = GetLineItemDetails(BillingItemType.ContractBlock, "description")
                            strDet = GetLineItemDetails(BillingItemType.ContractBlock, "details")
                            strC1 = GetLineItemDetails(BillingItemType.ContractBlock, "comment1")
                            strC2 = GetLineItemDetails(BillingItemType.ContractBlock, "comment2")
                            intItemType = GetLineItemDetails(BillingItemType.ContractBlock, "sageitemtype")
                        Else
                            strDesc = "[CostName]"
                            strC1 = "[CostDescription]"
                            strC2 = ""
                            strDet = "[CostDescription]"
                            intItemType = 1
                        End If
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "CONTRACTBLOCK"
                        If blnUseParent = True Then
                            strComment2 = "For " & strInvoiceDescription.ToString
                            strDetails &= vbNewLine & "For " & strInvoiceDescription
                        End If

                    Case BillingItemType.ContractRetainer
                        Dim strDesc As String = "[CostName]"
                        Dim strC1 As String = "[CostDescription]"
                        Dim strC2 As String = ""
                        Dim strDet As String = "[CostDescription]"
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        intItemType = 1
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "CONTRACTRETAINER"
                        If blnUseParent = True Then
                            strComment2 = "For " & strInvoiceDescription.ToString
                            strDetails &= vbNewLine & "For " & strInvoiceDescription
                        End If

                    Case BillingItemType.ContractCost
                        Dim strDesc As String = "[CostName]"
                        Dim strC1 As String = "[CostDescription]"
                        Dim strC2 As String = ""
                        Dim strDet As String = "[CostDescription]"
                        strDescription = ReplaceFields(strDesc, row)
                        strDetails = ReplaceFields(strDet, row)
                        strComment1 = ReplaceFields(strC1, row)
                        strComment2 = ReplaceFields(strC2, row)
                        intItemType = 1
                        If Settings.ProductCodeField = "MaterialCode" Then
                            strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        ElseIf Settings.ProductCodeField = "ProductSKU" Then
                            strProductCode = ReplaceFields("[ProductSKU]", row).ToUpper.Trim.Replace(" ", "")
                            If strProductCode = "" Then strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        Else
                            If Settings.ProductCodeField.Length > 0 Then strProductCode = Settings.ProductCodeField
                        End If
                        If strProductCode = "" Then strProductCode = "HARDWARE"
                        If blnUseParent = True Then
                            strComment2 = "For " & strInvoiceDescription.ToString
                            strDetails &= vbNewLine & "For " & strInvoiceDescription
                        End If

                    ' Any type not listed above, such as ContractIncident, uses the row's own name
                    ' and description with S1 as the fallback product code.
                    Case Else
                        'Default for time entry etc.
                        strDescription = ReplaceFields("[CostName]", row)
                        strComment1 = ReplaceFields("[CostDescription]", row)
                        strDetails = ReplaceFields("[CostDescription]", row)

                        intItemType = 1 'StockItemType.NonStockItem
                        strProductCode = ReplaceFields("[BillingCode]", row).ToUpper.Trim.Replace(" ", "")
                        If strProductCode = "" Then strProductCode = "S1"
                        If blnUseParent = True Then
                            strComment2 = "For " & strInvoiceDescription
                            strDetails &= vbNewLine & "For " & strInvoiceDescription
                        End If
                End Select

                ' Texts are trimmed before the empty-comment check and truncation, so leading or
                ' trailing spaces left by empty tags do not count.
                strDescription = strDescription.Trim
                strDetails = strDetails.Trim
                strComment1 = strComment1.Trim
                strComment2 = strComment2.Trim
                If strComment1 = "" Then strComment1 = strComment2 : strComment2 = "" 'comment1 should always have a comment by this point, comment 2 can be empty.

                ' Description and both comments are limited to 60 characters, with 57 kept plus
                ' '...'; Details is not limited.
                If strDescription.Length > 60 Then strDescription = strDescription.Substring(0, 57) & "..."
                If strComment1.Length > 60 Then strComment1 = strComment1.Substring(0, 57) & "..."
                If strComment2.Length > 60 Then strComment2 = strComment2.Substring(0, 57) & "..."

                ' A recognised LineItemType setting overrides whatever item type the branch chose:
                ' Service Item gives 2, Stock Item 0 and Non-Stock Item 1; any other value keeps
                ' the branch's choice.
                If Settings.LineItemType = "Service Item" Then
                    intItemType = 2
                ElseIf Settings.LineItemType = "Stock Item" Then
                    intItemType = 0
                ElseIf Settings.LineItemType = "Non-Stock Item" Then
                    intItemType = 1
                End If

                ' The invoice ID is stored as id, which the final sort and the view use to keep an
                ' invoice's lines together.
                newRow("id") = strInvoiceID
                newRow("ToInclude") = True
                newRow("SageInvoiceNumber") = strInv
                newRow("AccountID") = strAccountID
                newRow("AccountCode") = strAccountCode
                newRow("CompanyName") = Replace(strCompanyName.ToString, "&amp;", "&")
                newRow("ContactName") = strContactName.ToString
                newRow("Address1") = strAddress1.ToString
                newRow("Address2") = strAddress2.ToString
                newRow("Town") = strTownCity.ToString
                newRow("County") = strCounty.ToString
                newRow("PostCode") = strPostCode.ToString
                newRow("CountryCode") = strCountry.ToString
                newRow("Telephone") = strTelephone.ToString
                newRow("Fax") = strFax.ToString
                newRow("Email") = strEmail.ToString
                newRow("OrderID") = strOrder.ToString
                newRow("OrderNo") = strOrderNo.ToString
                newRow("DepartmentCode") = strDepartmentCode.ToString
                newRow("Analysis1") = strAnalysis1.ToString
                If strPeriodStart <> "" Then
                    newRow("OrderDate") = strPeriodStart
                Else
                    newRow("OrderDate") = ""
                End If
                If strDate <> "" Then
                    newRow("InvoiceDate") = strDate
                Else
                    newRow("InvoiceDate") = ""
                End If
                newRow("PaymentDueInDays") = intPaymentDueInDays
                ' The literal ProductCodeField override applies here too, after the per-type
                ' choice.
                If Settings.ProductCodeField <> "MaterialCode" And Settings.ProductCodeField <> "ProductSKU" Then
                    If Settings.ProductCodeField.Length > 0 Then strProductCode = Settings.ProductCodeField
                End If
                newRow("ProductCode") = strProductCode.ToString
                newRow("Description") = strDescription.ToString
                newRow("Details") = strDetails.ToString
                newRow("Comment1") = strComment1.ToString
                newRow("Comment2") = strComment2.ToString
                newRow("Quantity") = dblQty
                newRow("Price") = dblPrice
                newRow("Cost") = dblCost
                ' Profit is per unit: the unit price minus the unit cost.
                newRow("Profit") = dblPrice - dblCost
                newRow("TaxCode") = strTax
                newRow("NominalCode") = strNominalCode
                newRow("ItemType") = intItemType
                newRow("AccountOwner") = strAccountOwner
                newRow("TicketNumber") = strTicketNumber
                newRow("ContractID") = strContractID
                newRow("BillingCode") = strBillingCode
                dtOutput.Rows.Add(newRow)
            End If
        Next
        ' The table returned by AlphabeticSort replaces dtOutput, and the view over it is sorted
        ' by id.
        dtOutput = AlphabeticSort(dtOutput, ComponentModel.ListSortDirection.Ascending, "id", ComponentModel.ListSortDirection.Ascending, "TicketNumber")
        dvOutput = dtOutput.DefaultView
        dvOutput.Sort = "id ASC"
    End Sub

    ''' <summary>
    ''' Builds dtOutput from the CSV rows in dtInvoices by fixed column positions: column 19 names
    ''' the charge type, and each type reads its own quantity, amount and text columns. Customer
    ''' details come straight from the row without lookups, and every line's order date is
    ''' datInvoiceDate. Returns True on completion; exceptions, such as non-numeric text reaching
    ''' CDbl, propagate to the caller.
    ''' </summary>
    Public Function ConvertCSVDataset() As Boolean
        Dim blnReturn As Boolean = False
        'Converts CSV invoice data into format required to import to Sage
        'Layout of output file is a standard Sage CSV import file
        Dim strAccountID As String = ""
        Dim strAccountCode As String = ""
        Dim strCompanyName As String = ""
        Dim strContactName As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strTownCity As String = ""
        Dim strCounty As String = ""
        Dim strPostCode As String = ""
        Dim strCountry As String = ""
        Dim strTelephone As String = ""
        Dim strFax As String = ""
        Dim strEmail As String = ""
        Dim strOrderNo As String = ""
        Dim strDate As String = "" 'Field is used for both order date and invoice date
        Dim strProductCode As String = ""
        Dim strDescription As String = ""
        Dim strDetails As String = ""
        Dim dblQty As Double = 0
        Dim dblPrice As Double = 0
        Dim strTax As String = ""
        Dim strNominalCode As String = ""
        Dim strAccountName As String = ""
        Dim intItemType As Integer = 1
        Dim strComment1 As String = ""
        Dim strComment2 As String = ""
        Dim blnParentLine As Boolean
        ' dtInvoices must already hold the loaded CSV rows, since its row count is read here.
        LogInfo("Begin ConvertCSVDataset(), dtInvoices Rows=" & dtInvoices.Rows.Count)
        'Define DataTable
        dtOutput = New DataTable
        dtOutput.Columns.Add("id")
        dtOutput.Columns.Add("SageInvoiceNumber")
        'Customer Details
        dtOutput.Columns.Add("ToInclude")
        dtOutput.Columns.Add("AccountID")
        dtOutput.Columns.Add("AccountCode")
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
        'Invoice Details
        dtOutput.Columns.Add("OrderID")
        dtOutput.Columns.Add("OrderDate")
        dtOutput.Columns.Add("ProductCode")
        dtOutput.Columns.Add("Description")
        dtOutput.Columns.Add("Details")
        dtOutput.Columns.Add("Comment1")
        dtOutput.Columns.Add("Comment2")
        dtOutput.Columns.Add("Quantity")
        dtOutput.Columns.Add("Price")
        dtOutput.Columns.Add("Cost").DefaultValue = 0
        dtOutput.Columns.Add("TaxCode")
        dtOutput.Columns.Add("NominalCode")
        dtOutput.Columns.Add("ItemType")
        dtOutput.Columns.Add("InvoiceDate")
        'Optional Fields
        dtOutput.Columns.Add("ForeignCurrencySymbol")
        dtOutput.Columns.Add("ForeignCurrencyName")
        dtOutput.Columns.Add("ForeignCurrencyAmount")
        dtOutput.Columns.Add("ExchangeRate")

        ' Tables with one column or none produce no lines; the empty output is still sorted and
        ' True is returned.
        If dtInvoices.Columns.Count > 1 Then
            For Each row As DataRow In dtInvoices.Rows
                Dim strTicketCode As String
                Dim newRow As DataRow
                newRow = dtOutput.NewRow
                strTicketCode = ""
                strAccountID = ""
                strAccountCode = ""
                strCompanyName = ""
                strContactName = ""
                strAddress1 = ""
                strAddress2 = ""
                strTownCity = ""
                strCounty = ""
                strPostCode = ""
                strCountry = ""
                strTelephone = ""
                strFax = ""
                strEmail = ""
                strOrderNo = ""
                strDate = ""
                strProductCode = ""
                strDescription = ""
                strDetails = ""
                dblQty = 0
                dblPrice = 0
                strTax = ""
                strNominalCode = ""
                intItemType = 1
                strComment1 = ""
                strComment2 = ""

                ' Column 2 is the account ID and column 3 the account code, which falls back to
                ' the ID when blank.
                strAccountID = row(2).ToString
                If row(3).ToString <> "" Then
                    strAccountCode = row(3).ToString
                Else
                    strAccountCode = row(2).ToString
                End If
                ' Column 0 becomes the line's id, so lines sharing it sort together in the output.
                strTicketCode = row(0).ToString

                ' Company name and address come from columns 71 to 77 and the account name from
                ' column 9; differing names add a 'For <account name>' note to the line.
                strCompanyName = row(71).ToString
                strAccountName = row(9).ToString
                strAddress1 = row(72).ToString
                strAddress2 = row(73).ToString
                strTownCity = row(74).ToString
                strCounty = row(75).ToString
                strPostCode = row(76).ToString
                strCountry = row(77).ToString
                If strCountry = "United Kingdom" Or strCountry = "UK" Then strCountry = "GB"
                ' The same column 0 value, with its double quotes removed, is used as the order
                ' ID.
                strOrderNo = Replace(row(0).ToString, """", "")
                strTax = "1"
                ' Column 22 is the nominal code, replaced by the default after the Select Case
                ' when blank.
                strNominalCode = row(22).ToString
                strDate = Format(datInvoiceDate, "dd-MM-yyyy")
                blnParentLine = IIf(strAccountName <> strCompanyName, True, False)
                ' The charge type text is matched exactly, including the spelling 'Labor'; any
                ' other value shows a prompt for that row and still adds a line with zero quantity
                ' and price.
                Select Case row(19).ToString
                    Case "Labor"
                        If Settings.IncludeTicketTitleInLabour = True Then
                            strDescription = "Labour - " & row(11).ToString
                        Else
                            strDescription = "Labour"
                        End If
                        'not provided in this since 2.4 so reduced the details and comment lines
                        If Settings.IncludeSummaryNotes = True Then strDetails = "Summary Notes: " & row(24).ToString
                        If Settings.IncludeTicketNumber = True Then
                            strDetails = strDetails & vbNewLine & "Ticket # " & row(10).ToString
                            strDetails = strDetails & " [ " & row(8).ToString & " ]"
                        End If
                        ' Labour reads hours from column 46 and the total from column 47; zero
                        ' hours give a zero price instead of a division, and otherwise the price
                        ' is the total per hour, so 2 hours totalling 120 give 60.
                        dblQty = CDbl(row(46).ToString)
                        If dblQty = 0 Then
                            dblPrice = 0
                        Else
                            dblPrice = CDbl(row(47))
                            If dblQty < 0 Then
                                dblPrice = -(dblPrice / dblQty)
                            Else
                                dblPrice = dblPrice / dblQty
                            End If

                        End If
                        intItemType = 2 'StockItemType.ServiceItem
                        ' Column 7 supplies the labour product code, with LAB when it is empty;
                        ' the other types read column 5.
                        If row(7).ToString = "" Then strProductCode = "LAB" Else strProductCode = row(7).ToString
                        If blnParentLine = True Then strDetails = strDetails & vbNewLine & "For " & strAccountName
                    Case "Ticket Cost"
                        strDescription = row(49).ToString
                        If Settings.IncludeTicketNumber = True Then strComment1 = "Ticket # " & row(10).ToString
                        If Settings.IncludeTicketTitleInProduct = True Then strComment1 &= " (" & row(11).ToString & ")"
                        ' Ticket costs read quantity from column 30 and the total from column 47,
                        ' and the price is the total divided by the quantity.
                        dblQty = CDbl(row(30))
                        dblPrice = CDbl(row(47))
                        If dblQty < 0 Then
                            dblPrice = -(dblPrice / dblQty)
                        Else
                            dblPrice = dblPrice / dblQty
                        End If
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "HARDWARE" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    Case "Milestone"
                        strDescription = row(49).ToString
                        ' We do not give number of hours planned, so all in one line
                        If Settings.IncludeTicketNumber = True Then strComment1 = row(39).ToString
                        ' Milestones are one unit at the full column 47 amount.
                        dblQty = CDbl("1")
                        dblPrice = CDbl(row(47))
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "MILESTONE" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    Case "Recurring Service"
                        ' No Grouping Required
                        strDescription = row(21).ToString
                        ' Column 50 is appended to the service name when present;
                        ' GroupContractItems clears it on rows it processes.
                        If row(50).ToString <> "" Then
                            strDescription = strDescription & " - " & row(50).ToString
                        End If
                        ' The service period is built from columns 54 and 55 in short date format;
                        ' CDate throws if either is blank.
                        strComment1 = "Service Period: " & FormatDateTime(CDate(row(54).ToString), DateFormat.ShortDate) _
                        & " - " & FormatDateTime(CDate(row(55).ToString), DateFormat.ShortDate)
                        ' Recurring services take quantity from column 51 and the total from
                        ' column 53, the same columns GroupContractItems rewrites when merging.
                        dblQty = CDbl(row(51))
                        dblPrice = CDbl(row(53))
                        If dblQty < 0 Then
                            dblPrice = -(dblPrice / dblQty)
                        Else
                            dblPrice = dblPrice / dblQty
                        End If
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "MANAGED SERVICES" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    Case "Subscription"
                        strDescription = row(34).ToString
                        If row(35).ToString <> "" Then strDescription = strDescription & " - " & row(35).ToString
                        ' Subscriptions take their period from columns 36 and 37 and are always
                        ' one unit at the column 47 amount, so the sign test below always divides
                        ' by 1.
                        strComment1 = "Subscription Period: " & FormatDateTime(CDate(row(36).ToString), DateFormat.ShortDate) _
                            & " - " & FormatDateTime(CDate(row(37).ToString), DateFormat.ShortDate)

                        dblQty = 1
                        dblPrice = CDbl(row(47))
                        If dblQty < 0 Then
                            dblPrice = -(dblPrice / dblQty)
                        Else
                            dblPrice = dblPrice / dblQty
                        End If

                        intItemType = 1 ' StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "MANAGED SERVICES" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    ' Adjustments are built exactly like recurring services, from the same
                    ' columns.
                    Case "Recurring Service Adjustment"
                        ' No Grouping Required
                        strDescription = row(21).ToString
                        If row(50).ToString <> "" Then
                            strDescription = strDescription & " - " & row(50).ToString
                        End If
                        strComment1 = "Service Period: " & FormatDateTime(CDate(row(54).ToString), DateFormat.ShortDate) _
                        & " - " & FormatDateTime(CDate(row(55).ToString), DateFormat.ShortDate)
                        dblQty = CDbl(row(51))
                        dblPrice = CDbl(row(53))
                        If dblQty < 0 Then
                            dblPrice = -(dblPrice / dblQty)
                        Else
                            dblPrice = dblPrice / dblQty
                        End If
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "MANAGED SERVICES" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    Case "Contract Cost"
                        strDescription = row(21).ToString
                        strComment1 = row(50).ToString 'contract_item_name
                        ' Column 30 is used both as the quantity and, followed by ' hours', as
                        ' Comment2.
                        strComment2 = row(30).ToString & " hours" 'number of hours / fraction of
                        dblQty = CDbl(row(30))
                        dblPrice = CDbl(row(47))
                        If dblQty < 0 Then
                            dblPrice = -(dblPrice / dblQty)
                        Else
                            dblPrice = dblPrice / dblQty
                        End If
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "CONTRACT COST" Else strProductCode = row(5).ToString
                        ' Here the parent note is appended in brackets after the hours text
                        ' instead of replacing Comment2.
                        If blnParentLine = True Then strComment2 &= "(For " & strAccountName & ")"
                    Case "Service Setup Fee"
                        strDescription = "Service Setup Fee"
                        strComment1 = row(21).ToString 'service_item_name
                        dblQty = 1
                        ' Setup fees are one unit at the column 56 amount, with the service name
                        ' from column 21 as Comment1.
                        dblPrice = CDbl(row(56))
                        intItemType = 1 'StockItemType.NonStockItem
                        If row(5).ToString = "" Then strProductCode = "SETUP FEE" Else strProductCode = row(5).ToString
                        If blnParentLine = True Then strComment2 = "For " & strAccountName
                    Case Else 'not covered
                        If dblQty < 0 And dblPrice > 0 Then
                            dblPrice = -dblPrice
                        End If
                        LogInfo("Charge not covered, type=" & row(19).ToString)
                        MessagePrompt.DoMessage("charge type not covered" & vbNewLine & row(19).ToString & "Please contact Northwind Support to report", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                End Select
                ' Only the description and Comment1 are limited to 60 characters in this path.
                If strDescription.Length > 60 Then strDescription = strDescription.Substring(0, 57) & "..."
                If strComment1.Length > 60 Then strComment1 = strComment1.Substring(0, 57) & "..."

                If strNominalCode = "" Then strNominalCode = Settings.DefaultNominalCode

                ' Column 80, when present, supplies the invoice date; the order date stays
                ' datInvoiceDate.
                If dtInvoices.Columns.Count > 80 AndAlso row(80).ToString <> "" Then
                    newRow("InvoiceDate") = row(80)
                Else
                    newRow("InvoiceDate") = ""
                End If
                newRow("id") = strTicketCode
                newRow("ToInclude") = True
                newRow("AccountID") = strAccountID
                newRow("AccountCode") = strAccountCode
                newRow("CompanyName") = strCompanyName
                newRow("ContactName") = strContactName
                newRow("Address1") = strAddress1
                newRow("Address2") = strAddress2
                newRow("Town") = strTownCity
                newRow("County") = strCounty
                newRow("PostCode") = strPostCode
                newRow("CountryCode") = strCountry
                newRow("Telephone") = strTelephone
                newRow("Fax") = strFax
                newRow("Email") = strEmail
                newRow("OrderID") = strOrderNo
                newRow("OrderDate") = strDate
                newRow("ProductCode") = strProductCode
                newRow("Description") = strDescription
                newRow("Details") = strDetails
                newRow("Comment1") = strComment1
                newRow("Comment2") = strComment2
                newRow("Quantity") = dblQty
                newRow("Price") = dblPrice
                newRow("TaxCode") = strTax
                newRow("NominalCode") = strNominalCode
                newRow("ItemType") = intItemType
                dtOutput.Rows.Add(newRow)
            Next
        End If
        ' Sorted by id, the first column, with no secondary sort column given.
        dtOutput = AlphabeticSort(dtOutput, ComponentModel.ListSortDirection.Ascending, "id")
        dvOutput = dtOutput.DefaultView
        dvOutput.Sort = "id ASC"
        LogInfo("Exit ConvertCSVDataset()")
        blnReturn = True
        Return blnReturn
    End Function

#End Region

#Region "Autotask Functions"
    ''' <summary>
    ''' Merges recurring-service rows of the CSV table dtInvoices when
    ''' Settings.GroupRecurringServices is on. A row whose column 50 contains '*' is kept alone as
    ''' one unit with column 52 set to its column 53 total. Otherwise every later row with the same
    ''' account (column 2) and service name (column 21) adds its column 53 total to the first row
    ''' and is marked with id 999999. A final pass strips '*' markers, copies totals into column 52
    ''' and deletes the marked rows; errors are shown to the user and rethrown.
    ''' </summary>
    Public Sub GroupContractItems()
        'can only do this in invoiced select not while posting or exporting
        'need to iterate through the input data to then produce a grouped output rather than having two datasets to work on as you add rows.
        'NB If there is already "****" in a description this code will produce strange results, so will trap and return an warning message to the user to resolve
        Dim row As DataRow, row2 As DataRow
        Dim lineNumber, lineCounter As Integer
        Dim blnHasWrongLine As Boolean = False
        If Settings.GroupRecurringServices = True Then
            LogInfo("Start GroupContractItems")
            Try
                ' lineNumber counts outer rows and lineCounter inner rows, so the test lineNumber
                ' < lineCounter only pairs a row with rows after it, and a row already marked
                ' 999999 never absorbs others.
                For Each row In dtInvoices.Rows
                    lineCounter = 0
                    If row(19).ToString = "Recurring Service" Then
                        If InStr(row(50).ToString, "*") > 0 Then
                            row(51) = 1
                            row(52) = Val(row(53))
                            row(49) = Replace(row(49), "*", "")
                            row(50) = Replace(row(50), "*", "")
                        Else
                            For Each row2 In dtInvoices.Rows
                                If row(0) <> "999999" And lineNumber < lineCounter Then
                                    If row(2).ToString = row2(2).ToString And row(21).ToString = row2(21).ToString Then
                                        ' Example: two rows for one account and service with
                                        ' totals 40 and 60 leave the first at 100 with quantity 1
                                        ' and the second marked for deletion.
                                        row(51) = 1
                                        row(50) = "" 'Clear units column
                                        row2(0) = "999999" 'set to a value we can see and delete when grouping at the end
                                        ' Val treats non-numeric text as 0, so a blank total adds
                                        ' nothing to the sum.
                                        row(53) = Val(row(53)) + Val(row2(53).ToString)
                                    Else
                                        'row 2 is already marked for exclusion
                                        row(51) = 1
                                        ' Pairs that do not match still reset the first row to one
                                        ' unit with its column 50 text cleared.
                                        row(50) = ""
                                        row(53) = Val(row(53))

                                    End If
                                Else
                                    blnHasWrongLine = True ' Redundant? As shouldn't call function with a flawed database
                                End If
                                ' Column 50 is cleared after each inner step unless it contains
                                ' '*'.
                                If InStr(row(50).ToString, "*") > 0 Then
                                    'Do nothing
                                Else
                                    row(50) = ""
                                End If
                                lineCounter += 1
                            Next
                        End If
                    End If
                    lineNumber += 1
                Next
                ' For every row the '*' markers are removed from columns 49 and 50 and column 53
                ' is copied into 52; Delete marks the 999999 rows and AcceptChanges then removes
                ' them from the table.
                For Each row In dtInvoices.Rows
                    row(49) = Replace(row(49).ToString, "*", "")
                    row(50) = Replace(row(50).ToString, "*", "")
                    row(52) = row(53)
                    If row(0) = "999999" Then row.Delete()
                Next
                dtInvoices.AcceptChanges()
                LogInfo("Exit GroupContractItems()")
            Catch ex As Exception
                MessagePrompt.DoMessage("Error trying to GroupContractItems", MessageBoxIcon.Error, MessageBoxButtons.OK)
                Throw (ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reshapes and optionally merges recurring-service rows in a downloaded BillingItem table
    ''' before conversion. For RecurringService and RecurringServiceAdjustment rows the item name
    ''' loses any '(...)' suffix and moves to Description, while ItemName becomes the contract's
    ''' name. With Settings.GroupRecurringServices on, rows of those types on the same account, item
    ''' date and contract name are then merged into the earliest one, summing TotalAmount and
    ''' OurCost, and the absorbed rows are deleted.
    ''' </summary>
    Public Sub GroupDownloadedContractItems(ByVal ds As DataSet)
        'handles billing items already converted to a dataset, this is an interim measure until we move to a global object model (current June 2017)
        'can only do this in invoiced select not while posting or exporting
        'need to iterate through the input data to then produce a grouped output rather than having two datasets to work on as you add rows.
        'NB If there is already "****" in a description this code will produce strange results, so will trap and return an warning message to the user to resolve
        Dim row As DataRow, row2 As DataRow
        Dim lineNumber, lineCounter As Integer
        Dim blnHasWrongLine As Boolean = False

        If IsNothing(ds.Tables("BillingItem")) OrElse ds.Tables("BillingItem").Rows.Count <= 0 Then Exit Sub

        'The dataset has a description when we have a contract period relating in contracts.
        For Each row In ds.Tables("BillingItem").Rows
            If row("Type") = BillingItemType.RecurringService Or row("Type") = BillingItemType.RecurringServiceAdjustment Then
                Dim strContractName As String = Autotask.ReturnDatatableValue("Contract", "id=" & row("ContractID").ToString, "ContractName")
                ' Example: ItemName 'Backup (3 devices)' on a contract named 'Gold' becomes
                ' ItemName 'Gold' with Description 'Backup'; if the trimmed name equals the
                ' contract name, Description is cleared.
                If InStr(row("ItemName").ToString, "(") > 0 Then
                    row("ItemName") = Mid(row("ItemName"), 1, InStr(row("ItemName"), "(") - 1).Trim
                End If
                Dim strDescription As String = row("ItemName").ToString
                row("ItemName") = strContractName
                row("Description") = strDescription
                If row("Description").ToString = row("ItemName").ToString Then row("Description") = ""
            End If
        Next row

        If Settings.GroupRecurringServices = True Then
            For Each row In ds.Tables("BillingItem").Rows
                lineCounter = 0
                'lookup rows in invoices with same Id
                If (IsDBNull(row("Description")) = False AndAlso Not InStr(row("Description"), "*") > 0) And (row("Type").ToString = BillingItemType.RecurringService Or row("Type").ToString = BillingItemType.RecurringServiceAdjustment) Then
                    row("Quantity") = 1
                    ' Rate is set to the full total, matching the single unit.
                    row("Rate") = row("TotalAmount")
                    For Each row2 In ds.Tables("BillingItem").Rows
                        ' The index test limits the scan to rows after the current one, and a row
                        ' already absorbed is not used as a target.
                        If row("id") <> "999999" And lineNumber < lineCounter Then
                            If (IsDBNull(row2("Description")) = False AndAlso Not InStr(row2("Description"), "*") > 0) And (row2("Type").ToString = BillingItemType.RecurringService Or row2("Type").ToString = BillingItemType.RecurringServiceAdjustment) Then
                                ' Matching needs equal AccountID, equal ItemDate and equal
                                ' contract names, so two contracts sharing a name on the same
                                ' account and date are merged together; the names are looked up
                                ' once per side for every pair.
                                If row("AccountID") = row2("AccountID") And row("ItemDate") = row2("ItemDate") And Autotask.ReturnDatatableValue("Contract", "id=" & row("ContractID"), "ContractName") = Autotask.ReturnDatatableValue("Contract", "id=" & row2("ContractID"), "ContractName") Then
                                    Debug.Print("1.Billing Item ID=" & row("id") & " Invoice ID=" & row("InvoiceID") & " Amount=" & row("TotalAmount"))
                                    Debug.Print("2.Billing Item ID=" & row2("id") & " Invoice ID=" & row2("InvoiceID") & " Amount=" & row2("TotalAmount"))
                                    If row("InvoiceID") = "9789121" Or row2("InvoiceID") = "9789121" Then System.Diagnostics.Debugger.Break()
                                    If row("ID") = row2("ID") Then
                                        System.Diagnostics.Debugger.Break()
                                    Else
                                        ' Example: totals 40 and 60 leave the first row at 100
                                        ' with quantity 1 and rate 100, and the second row's id
                                        ' set to 999999.
                                        row("TotalAmount") = Val(row("TotalAmount")) + Val(row2("TotalAmount").ToString)
                                        row("OurCost") = Val(row("OurCost")) + Val(row2("OurCost"))
                                    End If

                                    row("Quantity") = 1
                                    row("Description") = "" 'Clear units column
                                    row2("id") = "999999" 'set to a value we can see and delete when grouping at the end
                                    row("Rate") = row("TotalAmount")
                                End If
                            End If
                        End If
                        lineCounter += 1
                    Next
                ElseIf (IsDBNull(row("Description")) = False AndAlso InStr(row("Description").ToString, "*") > 0) And (row("Type").ToString = "7" Or row("Type").ToString = "8") Then
                    row("Quantity") = 1
                    row("Rate") = row("TotalAmount")
                End If
                lineNumber += 1
            Next

            ' Delete duplicated Service Items
            Dim billingRows() As DataRow
            ' Select returns a snapshot array, so rows can be deleted while it is iterated without
            ' disturbing a live enumeration of the table; AcceptChanges then removes them.
            billingRows = ds.Tables("BillingItem").Select
            For x As Integer = 0 To billingRows.Length - 1
                row = billingRows(x)
                If row("id") = "999999" Then row.Delete()
            Next

            ds.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Merges labour rows (type 1) of a downloaded BillingItem table when Settings.GroupLabourItems
    ''' is on. Each later labour row with the same account, ticket, purchase order number and item
    ''' name is folded into the earliest one by adding quantity, total and cost and recomputing the
    ''' rate as total over quantity, and the folded rows are then deleted.
    ''' </summary>
    Public Sub GroupDownloadedLabourItems(ByVal ds As DataSet)
        'handles billing items already converted to a dataset, this is an interim measure until we move to a global object model (current June 2017)
        'can only do this in invoiced select not while posting or exporting
        'need to iterate through the input data to then produce a grouped output rather than having two datasets to work on as you add rows.
        'NB If there is already "****" in a description this code will produce strange results, so will trap and return an warning message to the user to resolve
        Dim row As DataRow, row2 As DataRow
        Dim lineNumber, lineCounter As Integer
        Dim blnHasWrongLine As Boolean = False

        If IsNothing(ds.Tables("BillingItem")) OrElse ds.Tables("BillingItem").Rows.Count <= 0 Then Exit Sub

        If Settings.GroupLabourItems = True Then
            For Each row In ds.Tables("BillingItem").Rows
                lineCounter = 0
                If row("Type").ToString = BillingItemType.Labour Then
                    For Each row2 In ds.Tables("BillingItem").Rows
                        If row("id") <> "999999" And lineNumber < lineCounter Then
                            If row2("Type").ToString = BillingItemType.Labour Then
                                ' TicketID and PurchaseOrderNumber are compared as text, so two
                                ' blank values match and labour without a ticket on the same
                                ' account and item name is merged too.
                                If row("AccountID") = row2("AccountID") AndAlso row("TicketID").ToString = row2("TicketID").ToString AndAlso row("PurchaseOrderNumber").ToString = row2("PurchaseOrderNumber").ToString Then
                                    If row("ItemName").ToString = row2("ItemName").ToString Then
                                        ' Example: 1.5 hours totalling 90 plus 0.5 hours totalling
                                        ' 30 give 2 hours totalling 120, so Rate becomes 60.
                                        row("Quantity") += row2("Quantity")
                                        row("Description") = "" 'Clear units column
                                        row2("id") = "999999" 'set to a value we can see and delete when grouping at the end
                                        row("TotalAmount") = Val(row("TotalAmount")) + Val(row2("TotalAmount").ToString)
                                        row("Rate") = row("TotalAmount") / row("Quantity")
                                        row("OurCost") = Val(row("OurCost")) + Val(row2("OurCost"))
                                    End If
                                End If
                            End If
                        End If
                        lineCounter += 1
                    Next
                End If
                lineNumber += 1
            Next
            ' Delete duplicated Labour Items
            Dim billingRows() As DataRow
            billingRows = ds.Tables("BillingItem").Select
            For x As Integer = 0 To billingRows.Length - 1
                row = billingRows(x)
                If row("id") = "999999" Then
                    Try
                        ' A failed delete is reported and the loop carries on with the next row.
                        row.Delete()
                    Catch ex As Exception
                        MessagePrompt.DoMessage("Error deleting BillingItem when trying to group Labour Items", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                    End Try

                End If
            Next

            ds.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Reads a whole comma-separated text file into a DataTable of text columns. bHasHeader says
    ''' whether the first line holds column names. A missing file or any read error is logged and
    ''' rethrown.
    ''' </summary>
    Public Function LoadCSVFile(ByVal strFilename As String, ByVal bHasHeader As Boolean) As DataTable
        'Generic CSV reader, reads file into a dataset and returns. Separate functions use the CSV data further
        'Sage 50 has native capability to use CSV as an import file
        'NB encoding is also important, we suggest Unicode (UTF-8)
        Try
            LogInfo("Start LoadCSVFile(" & strFilename & ")")
            If System.IO.File.Exists(strFilename) = False Then
                Throw New System.Exception("ERROR: File does not exist (or not enough rights) on the given location!")
            End If
            Dim dsReturn As New DataTable
            ' Read as text; without a header row the columns are named F1, F2 and so on.
            Using parser As New FileIO.TextFieldParser(strFilename)
                parser.SetDelimiters(",")
                Do Until parser.EndOfData
                    Dim fields As String() = parser.ReadFields()
                    If dsReturn.Columns.Count = 0 Then
                        For n As Integer = 1 To fields.Length
                            dsReturn.Columns.Add(If(bHasHeader, fields(n - 1), "F" & n))
                        Next
                        If bHasHeader Then Continue Do
                    End If
                    dsReturn.Rows.Add(fields)
                Loop
            End Using
            LogInfo("LoadCSVFile Completed OK, lines imported=" & dsReturn.Rows.Count)
            Return dsReturn
        Catch ex As Exception
            LogInfo(ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes a DataTable as comma-separated text with every field in double quotes. Instead of
    ''' escaping, commas inside values become periods and double quotes become single quotes, so
    ''' numbers written with a comma as decimal mark change too. The whole text is built in memory
    ''' first, and after an error the user is told and whatever was built is still written.
    ''' </summary>
    Public Sub ExportDatasetToCsv(ByVal blnIncludeHeaders As Boolean, ByVal strOutputFile As String, ByVal dt As DataTable)
        'Generic function to export datasets to CSV file
        'used as secondary export option, invoices already cancelled or recurring billing that has been skipped/void
        Dim strTemp As String = ""
        Dim blnFirstField As Boolean = True
        ' A StreamWriter opened on a path overwrites any existing file and writes UTF-8.
        Dim sw As IO.StreamWriter
        Try
            sw = New IO.StreamWriter(strOutputFile)
        Catch ex As Exception
            MessagePrompt.DoMessage("Error exporting to CSV" & vbNewLine & ex.Message, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
            Return
        End Try
        Try
            If blnIncludeHeaders = True Then
                blnFirstField = True
                For Each column As DataColumn In dt.Columns
                    ' blnFirstField is true before the first value of
                    ' each line, so no leading comma is written.
                    If blnFirstField = False Then strTemp &= ","
                    ' Header text uses each column's Caption, which is the column name unless a
                    ' caption was set.
                    strTemp &= """" & column.Caption.ToString & """"
                    blnFirstField = False
                Next
                strTemp &= Environment.NewLine 'add a new line to the output
            End If
            For Each row As DataRow In dt.Rows
                blnFirstField = True
                For Each item In row.ItemArray
                    If blnFirstField = False Then strTemp &= ","
                    ' Example: the value Cable, "Cat6" is written as "Cable. 'Cat6'".
                    strTemp &= """" & Replace(Replace(item.ToString, ",", "."), """", "'") & """"
                    blnFirstField = False
                Next
                strTemp &= Environment.NewLine
            Next
        Catch ex As Exception
            MessagePrompt.DoMessage("Error exporting to CSV" & vbNewLine & ex.Message, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
        End Try
        ' WriteLine adds one more line break after the last row's own, so the file ends with an
        ' empty line.
        sw.WriteLine(strTemp)
        sw.Close()
    End Sub

#End Region

End Module
