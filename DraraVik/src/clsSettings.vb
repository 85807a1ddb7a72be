' Keeps every option of the copy tool in one object, stores it as named key/value entries through
' clsAppSettings, and reads it back. LoadSettings builds the store, fills each property from it
' when the shared config file exists, then loads the code-mapping tables from xml files and tops
' up the item-type templates. SaveSettings writes the values back, encrypting the passwords, and
' writes each table to both the shared config folder and the user's application data folder.
' BackupSettings saves first and then zips the shared config folder. RestoreSettings extracts a
' zip into that folder and calls LoadSettings again. LoadSettings has to run first, because every
' other method reaches files through the AppSettings object it creates.
Imports System.IO
Imports Ionic.Zip
Public Class clsSettings

    ''' <summary>
    ''' Key/value store behind every setting, created only in LoadSettings; until then SaveSettings,
    ''' the xml import functions, BackupSettings and RestoreSettings fail because each calls
    ''' AppSettings.GetConfigPath.
    ''' </summary>
    Property AppSettings As clsAppSettings
    Dim blnAllowUseRegistry As Boolean = False
    ''' <summary>
    ''' Backing field for AutotaskAPI_URL; it stays an empty string until something assigns the
    ''' property.
    ''' </summary>
    Dim mAutotaskAPI_URL As String = ""
    Public Property AutotaskAPI_URL As String
        Get
            Return mAutotaskAPI_URL
        End Get
        Set(ByVal value As String)
            ' The setter also writes the application setting of that name, so that setting always
            ' matches the last URL assigned here.
            My.Settings.DraraVik_atws16_ATWS = value
            mAutotaskAPI_URL = value
        End Set
    End Property

    ' The zone-lookup URL that ConnectToAT asks first (settings key AutotaskZoneURL).
    Property AutotaskZoneURL As String = "https://webservices.autotask.net/atservices/1.6/atws.asmx"
    Property DebugXML As Boolean = False
    Property AutotaskUsername As String
    Property AutotaskPassword As String
    Property AutotaskAPIUserCreated As Boolean = False
    Property DownloadMarkedInvoices As Boolean
    Property SaveInvoiceNumbersToAutotask As Boolean
    Property UseSageInvoiceNumbers As Boolean
    Property UseAutotaskInvoiceAddress As Boolean
    Property InvoiceParent As Boolean
    Dim mUseAutotaskInvoiceDate As Boolean
    ''' <summary>
    ''' Assigning this flag also changes the main form's date picker, so even LoadSettings touches
    ''' frmMain when it sets it.
    ''' </summary>
    Public Property UseAutotaskInvoiceDate As Boolean
        Get
            Return mUseAutotaskInvoiceDate
        End Get
        Set(ByVal value As Boolean)
            mUseAutotaskInvoiceDate = value
            ' The manual invoice date can be edited only when the invoice date is not taken from
            ' the service-management system.
            frmMain.dtInvoiceDate.Enabled = Not mUseAutotaskInvoiceDate
        End Set
    End Property
    Property UseAutotaskInvoiceDueDate As Boolean
    Property UseAmericianDates As Boolean = False
    Property CreateMissingCustomers As Boolean
    Property CreateMissingSuppliers As Boolean
    Property CreateMissingSageProducts As Boolean
    Property UpdateSageCustomers As Boolean
    Property UpdateSageProducts As Boolean
    Property DefaultNominalCode As String = ""
    Property DefaultPONominalCode As String = ""
    Property SageDataPath As String = ""
    Property SageUsername As String = ""
    Property SagePassword As String = ""
    Property LineItemType As String = ""
    Property SkipZeroValueLines As Boolean
    Property UseMaterialCostCode As Boolean
    Property ProductCodeField As String = ""
    Property TermsAgreedForNewCustomers As Boolean
    Property AccountOwnersIntoAnalysis1 As Boolean
    Property AccountDefaultTaxCode As Boolean
    Property CreateCreditNotes As Boolean = True

    Property UseAutotaskPONumbers As Boolean = False
    Property SavePONumbersToAutotask As Boolean = False


    Property OrderNo As String = ""
    Property DepartmentCode As String = ""
    Property Analysis1 As String = ""
    Property MultiCurrency As Boolean = False
    Property IncludeTicketTitleInProduct As Boolean
    Property IncludeTicketTitleInLabour As Boolean
    Property IncludeTicketNumber As Boolean
    Property IncludeSummaryNotes As Boolean
    Property IncludeCustomContractDescription As Boolean
    Property GroupRecurringServices As Boolean
    Property GroupLabourItems As Boolean

    Property ImportCSVFilePath As String = ""
    ''' <summary>
    ''' Saved and loaded under the key "Configured", not under its own name.
    ''' </summary>
    Property Registered As Boolean
    Property RegKey As String = "REG_KEY_PLACEHOLDER"
    Property IncludeContractTitle As Boolean
    Property SerialCode As String
    Property LastNotification As Integer = 0
    Property TimeToDownload As String = ""
    Property DisplayReport As Boolean
    Property HTMLReportEmail As String = ""
    Property SMTPServer As String = ""
    Property SMTPUsername As String = ""
    Property SMTPPassword As String = ""
    Property SMTPPort As String = ""
    Property RequiresAuthentication As Boolean
    Property EmailFrom As String = ""
    Property EmailTo As String = ""
    Property EmailReport As Boolean
    ''' <summary>
    ''' These tables are not stored as key/value entries; SaveSettings writes them to xml files, and
    ''' the Import functions below read them back.
    ''' </summary>
    Property AllocationCodes As DataTable
    Property InvoiceNominalCodes As DataTable
    Property PONominalCodes As DataTable
    Property ItemTypes As DataTable
    Property BusinessDivisions As DataTable
    Property SageCompanies As DataTable
    ''' <summary>
    ''' The sync interval and flags below are saved under the keys "SyncMinutes", "SyncInvoices",
    ''' "SyncPOs" and "AutoSyncOnStartUp", and both save and load reach them through Settings rather
    ''' than through Me.
    ''' </summary>
    Property intMinutes As Integer = 15
    Property blnSyncInvoices As Boolean = True
    Property blnSyncPOs As Boolean = False
    Property SyncPOStatus As Integer = 0
    Property AutoSyncOnStartup As Boolean = False


    ''' <summary>
    ''' Writes every option as a key/value entry, then the lookup tables as xml. Each part has its
    ''' own Try, so a failure in the first part still lets the tables be written. Errors appear only
    ''' as message boxes, and the function returns True whatever happens.
    ''' </summary>
    Function SaveSettings() As Boolean
        ' clsEncrypt turns the three passwords and the machine entry into stored strings;
        ' LoadSettings reverses the passwords with decryptString.
        Dim clsE As New clsEncrypt
        Try

            ' The key name differs from both the property name and the application setting name,
            ' and LoadSettings must read the same key.
            AppSettings.SaveSetting("DraraVik_atws_ATWS", AutotaskAPI_URL.ToString)

            ' Entries are written one by one, so an exception here, such as .ToString on a
            ' password that is Nothing, jumps to the Catch and leaves every later key unwritten.
            AppSettings.SaveSetting("AutotaskPassword", clsE.encryptString(AutotaskPassword.ToString))
            AppSettings.SaveSetting("AutotaskAPIUserCreated", AutotaskAPIUserCreated)
            AppSettings.SaveSetting("AutotaskUsername", AutotaskUsername.ToString)
            AppSettings.SaveSetting("DownloadMarkedInvoices", DownloadMarkedInvoices)
            AppSettings.SaveSetting("SaveInvoiceNumbersToAutotask", SaveInvoiceNumbersToAutotask)
            AppSettings.SaveSetting("UseAutotaskInvoiceDate", UseAutotaskInvoiceDate)
            AppSettings.SaveSetting("UseAutotaskInvoiceDueDate", UseAutotaskInvoiceDueDate)
            AppSettings.SaveSetting("InvoiceParent", InvoiceParent)
            AppSettings.SaveSetting("UseAmericianDates", UseAmericianDates)
            AppSettings.SaveSetting("CreateMissingCustomers", CreateMissingCustomers)
            AppSettings.SaveSetting("CreateMissingSuppliers", CreateMissingSuppliers)
            AppSettings.SaveSetting("CreateMissingSageProducts", CreateMissingSageProducts)
            AppSettings.SaveSetting("DefaultNominalCode", DefaultNominalCode.ToString)
            AppSettings.SaveSetting("DefaultPONominalCode", DefaultPONominalCode.ToString)
            AppSettings.SaveSetting("SageDataPath", SageDataPath.ToString)
            AppSettings.SaveSetting("SagePassword", clsE.encryptString(SagePassword.ToString))
            AppSettings.SaveSetting("SageUsername", SageUsername.ToString)
            AppSettings.SaveSetting("UpdateSageCustomers", UpdateSageCustomers)
            AppSettings.SaveSetting("UpdateSageProducts", UpdateSageProducts)
            AppSettings.SaveSetting("UseSageInvoiceNumbers", UseSageInvoiceNumbers)
            AppSettings.SaveSetting("UseAutotaskInvoiceAddress", UseAutotaskInvoiceAddress)
            AppSettings.SaveSetting("LineItemType", LineItemType.ToString)
            AppSettings.SaveSetting("SkipZeroValueLines", SkipZeroValueLines)
            AppSettings.SaveSetting("UseMaterialCostCode", UseMaterialCostCode)
            AppSettings.SaveSetting("ProductCodeField", ProductCodeField)
            AppSettings.SaveSetting("TermsAgreedForNewCustomers", TermsAgreedForNewCustomers)
            AppSettings.SaveSetting("AccountOwnersIntoAnalysis1", AccountOwnersIntoAnalysis1)
            AppSettings.SaveSetting("AccountDefaultTaxCode", AccountDefaultTaxCode)

            AppSettings.SaveSetting("CreateCreditNotes", CreateCreditNotes)


            AppSettings.SaveSetting("UseAutotaskPONumbers", UseAutotaskPONumbers)
            AppSettings.SaveSetting("SavePONumbersToAutotask", SavePONumbersToAutotask)

            AppSettings.SaveSetting("TimeToDownload", TimeToDownload)
            AppSettings.SaveSetting("MultiCurrency", MultiCurrency)
            AppSettings.SaveSetting("OrderNo", OrderNo)
            AppSettings.SaveSetting("DepartmentCode", DepartmentCode)
            AppSettings.SaveSetting("Analysis1", Analysis1)
            AppSettings.SaveSetting("DisplayReport", DisplayReport.ToString)
            AppSettings.SaveSetting("RequiresAuthentication", RequiresAuthentication)
            AppSettings.SaveSetting("SMTPPassword", clsE.encryptString(SMTPPassword.ToString))
            AppSettings.SaveSetting("SMTPPort", SMTPPort.ToString)
            AppSettings.SaveSetting("SMTPServer", SMTPServer.ToString)
            AppSettings.SaveSetting("SMTPUsername", SMTPUsername.ToString)
            AppSettings.SaveSetting("EmailFrom", EmailFrom.ToString)
            AppSettings.SaveSetting("EmailReport", EmailReport.ToString)
            AppSettings.SaveSetting("EmailTo", EmailTo.ToString)
            AppSettings.SaveSetting("HTMLReportEmail", HTMLReportEmail.ToString)
            ' Stores the encrypted Autotask user name under "MachineID". LoadSettings does not
            ' read this entry back.
            AppSettings.SaveSetting("MachineID", clsE.encryptString(AutotaskUsername.ToString))
            AppSettings.SaveSetting("ImportCSVFilePath", ImportCSVFilePath.ToString)
            AppSettings.SaveSetting("GroupRecurringServices", GroupRecurringServices)
            AppSettings.SaveSetting("IncludeSummaryNotes", IncludeSummaryNotes)
            AppSettings.SaveSetting("IncludeTicketNumber", IncludeTicketNumber)
            AppSettings.SaveSetting("IncludeTicketTitleInLabour", IncludeTicketTitleInLabour)
            AppSettings.SaveSetting("IncludeTicketTitleInProduct", IncludeTicketTitleInProduct)
            AppSettings.SaveSetting("IncludeCustomContractDescription", IncludeCustomContractDescription)
            AppSettings.SaveSetting("Configured", Registered.ToString)
            AppSettings.SaveSetting("IncludeContractTitle", IncludeContractTitle)
            AppSettings.SaveSetting("SerialCode", SerialCode)
            AppSettings.SaveSetting("GroupLabourItems", GroupLabourItems)
            AppSettings.SaveSetting("LastNotification", LastNotification)

            ' These go through the Settings object, not this instance. They are the same values
            ' only when this instance is the one Settings refers to.
            AppSettings.SaveSetting("SyncPOStatus", Settings.SyncPOStatus)
            AppSettings.SaveSetting("SyncInvoices", Settings.blnSyncInvoices)
            AppSettings.SaveSetting("SyncPOs", Settings.blnSyncPOs)

            AppSettings.SaveSetting("SyncMinutes", Settings.intMinutes)
            AppSettings.SaveSetting("AutoSyncOnStartUp", Settings.AutoSyncOnStartup)


            ' Reached only when every save above succeeded in this run, so the marker follows a
            ' complete pass.
            AppSettings.SaveSetting("SettingsFileUpdated", "yes")
        Catch ex As Exception
            ' The True form of GetConfigPath gives the settings file itself. The False form, used
            ' for the xml files, gives the folder, with the file name appended straight onto it.
            MessagePrompt.DoMessage("There was an error saving your settings to " + AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, True) + ". Please check you have permissions to write to this file." + vbCrLf + "Error Message: " & ex.Message, MessageBoxIcon.Hand, MessageBoxButtons.OK)
        End Try

        Try
            ' Copies the current allocation code names into the nominal code rows, so the xml
            ' files carry names that match the allocation codes.
            CheckNominalCodesItemNames()
            ' The purchase order table is written inside this same check, so it is saved only when
            ' the invoice table exists.
            If Not IsNothing(Settings.InvoiceNominalCodes) Then
                ' The table name is written into the xml, and the Import functions set the same
                ' name before reading; ReadXml matches the stored table by that name.
                Settings.InvoiceNominalCodes.TableName = "NominalCodes"
                ' The same invoice table goes to two file names in each folder.
                ' ImportInvoiceNominalCodesXMLFileToDatatable reads only nominalcodes.xml, first
                ' from the shared folder and then from the user folder.
                Settings.InvoiceNominalCodes.WriteXml(Application.UserAppDataPath & "\nominalcodes.xml", True)
                Settings.InvoiceNominalCodes.WriteXml(Application.UserAppDataPath & "\invoicenominalcodes.xml", True)
                Settings.InvoiceNominalCodes.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "nominalcodes.xml")
                Settings.InvoiceNominalCodes.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "invoicenominalcodes.xml")
                Settings.PONominalCodes.TableName = "PurchaseOrderNominalCodes"
                Settings.PONominalCodes.WriteXml(Application.UserAppDataPath & "\purchaseordernominalcodes.xml", True)
                Settings.PONominalCodes.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "purchaseordernominalcodes.xml")
            End If
            ' The remaining tables are each written only when they exist. A table that is Nothing
            ' leaves any older file in place.
            If Not IsNothing(AllocationCodes) Then
                AllocationCodes.WriteXml(Application.UserAppDataPath & "\allocationcodes.xml", True)
                AllocationCodes.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "allocationcodes.xml")
            End If
            If Not IsNothing(BusinessDivisions) Then
                BusinessDivisions.WriteXml(Application.UserAppDataPath & "\businessdivisions.xml", True)
                BusinessDivisions.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "businessdivisions.xml")
            End If
            If Not IsNothing(SageCompanies) Then
                SageCompanies.WriteXml(Application.UserAppDataPath & "\sagecompanies.xml", True)
                SageCompanies.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "sagecompanies.xml")
            End If
            If Not IsNothing(ItemTypes) Then
                ItemTypes.WriteXml(Application.UserAppDataPath & "\itemtypes.xml", True)
                ItemTypes.WriteXml(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "itemtypes.xml")
            End If
        Catch ex As Exception
            MessagePrompt.DoMessage("There was an error saving your allocation and nominal codes to xml file" & vbCrLf & ex.Message, MessageBoxIcon.Hand, MessageBoxButtons.OK)
        End Try
        ' Callers cannot detect failure from the result; it is True even after both message boxes.
        Return True
    End Function

    ''' <summary>
    ''' Starts from a fresh AppSettings object each call, so a call after RestoreSettings reads the
    ''' files just extracted. Scalar values are read only when the settings file exists, but the
    ''' tables are always loaded and checked afterwards.
    ''' </summary>
    Sub LoadSettings()

        Dim clsE As New clsEncrypt
        ' Replaces any earlier store, so values read from here on come from the file as it is now
        ' on disk.
        AppSettings = New clsAppSettings(clsAppSettings.Config.SharedFile)

        ' Built-in HTML layout for the e-mail report. {date}, {customer_table} and {invoice_table}
        ' are placeholders for the report code to fill in.
        Dim dfEmailBodyTemplate As String = "<html><head><style type='text/css'>body {	font: 85% 'Lucida Grande', 'Lucida Sans Unicode', 'Trebuchet MS', sans-serif;}"
        dfEmailBodyTemplate &= "table {	padding: 0;	margin: 0;	border-collapse: collapse;	color: #333;	background: #F3F5F7;	width: 100%;}"
        dfEmailBodyTemplate &= "table a {	color: #3A4856;	text-decoration: none;	border-bottom: 1px solid #C6C8CB;}"
        dfEmailBodyTemplate &= "table a:visited {	color: #777;}"
        dfEmailBodyTemplate &= "table a:hover {	color: #000;}"
        dfEmailBodyTemplate &= "table caption {	text-transform: uppercase;	padding-bottom: 10px;	font: 150% 'Lucida Grande', 'Lucida Sans Unicode', 'Trebuchet MS', sans-serif;}"
        dfEmailBodyTemplate &= "table thead th {	background: #3A4856;	padding: 5px 8px;	color: #fff;	font-weight: normal;}"
        dfEmailBodyTemplate &= "table tbody, table thead {	border-left: 1px solid #EAECEE;	border-right: 1px solid #EAECEE;}"
        dfEmailBodyTemplate &= "table tbody {	border-bottom: 1px solid #EAECEE;}"
        dfEmailBodyTemplate &= "table tbody td, table tbody th {	padding: 5px;	border-bottom-width: 1px;	border-bottom-style: solid;	border-bottom-color: #E1E6EA;	border-top-style: solid;	border-top-color: #FFF;	border-top-width: 1px;	margin-top: 1px;	margin-bottom: 1px;}"
        dfEmailBodyTemplate &= "table tbody tr {	background: #F3F5F7;	text-align: left;}"
        dfEmailBodyTemplate &= "table tbody tr.odd {	background: #F0F2F4;}"
        dfEmailBodyTemplate &= ".currency {	color: #6D9200;	font-style: italic;	font-weight: normal;}"
        dfEmailBodyTemplate &= "table tbody tr:hover {	background: #EAECEE;	color: #111;}"
        dfEmailBodyTemplate &= "table tfoot td, table tfoot th, table tfoot tr {	font: 120% 'Lucida Grande', 'Lucida Sans Unicode', 'Trebuchet MS', sans-serif;	text-transform: uppercase;	background: #fff;	padding: 5px;}"
        dfEmailBodyTemplate &= "</style></head><body>"
        dfEmailBodyTemplate &= "<h1>DraraVik Report</h1><p>Date: {date}</p><h2>Customers</h2>"
        dfEmailBodyTemplate &= "{customer_table}<br /><h2>Invoices</h2>{invoice_table}<p>&nbsp;</p></body></html>"

        ' With no settings file, every property keeps its in-memory value, such as the
        ' initialisers above. Only the table loading below still runs.
        If File.Exists(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, True)) Then
            ' The second argument of each GetSetting is the value used when the key is missing, so
            ' a settings file from an older run still loads. Values are converted implicitly to
            ' each property's type.
            AutotaskAPI_URL = AppSettings.GetSetting("DraraVik_atws_ATWS", "https://webservices4.autotask.net/atservices/1.6/atws.asmx")
            AutotaskZoneURL = AppSettings.GetSetting("AutotaskZoneURL", AutotaskZoneURL)
            ' Stored passwords are encrypted by SaveSettings; a missing key yields an empty string
            ' passed to decryptString.
            AutotaskPassword = clsE.decryptString(AppSettings.GetSetting("AutotaskPassword", ""))
            AutotaskAPIUserCreated = AppSettings.GetSetting("AutotaskAPIUserCreated", False)
            AutotaskUsername = AppSettings.GetSetting("AutotaskUsername", "")
            DownloadMarkedInvoices = AppSettings.GetSetting("DownloadMarkedInvoices", False)
            SaveInvoiceNumbersToAutotask = AppSettings.GetSetting("SaveInvoiceNumbersToAutotask", True)
            UseAutotaskInvoiceDate = AppSettings.GetSetting("UseAutotaskInvoiceDate", False)
            UseAutotaskInvoiceDueDate = AppSettings.GetSetting("UseAutotaskInvoiceDueDate", False)
            InvoiceParent = AppSettings.GetSetting("InvoiceParent", True)
            UseAmericianDates = AppSettings.GetSetting("UseAmericianDates", False)
            CreateMissingCustomers = AppSettings.GetSetting("CreateMissingCustomers", False)
            CreateMissingSuppliers = AppSettings.GetSetting("CreateMissingSuppliers", False)
            CreateMissingSageProducts = AppSettings.GetSetting("CreateMissingSageProducts", True)
            DefaultNominalCode = AppSettings.GetSetting("DefaultNominalCode", "4000")
            DefaultPONominalCode = AppSettings.GetSetting("DefaultPONominalCode", "5000")
            SageDataPath = AppSettings.GetSetting("SageDataPath", "")
            SagePassword = clsE.decryptString(AppSettings.GetSetting("SagePassword", ""))
            SageUsername = AppSettings.GetSetting("SageUsername", "Manager")
            UpdateSageCustomers = AppSettings.GetSetting("UpdateSageCustomers", True)
            UpdateSageProducts = AppSettings.GetSetting("UpdateSageProducts", True)
            UseSageInvoiceNumbers = AppSettings.GetSetting("UseSageInvoiceNumbers", True)
            UseAutotaskInvoiceAddress = AppSettings.GetSetting("UseAutotaskInvoiceAddress", True)
            LineItemType = AppSettings.GetSetting("LineItemType", "Let DraraVik Choose")
            SkipZeroValueLines = AppSettings.GetSetting("SkipZeroValueLines", False)
            UseMaterialCostCode = AppSettings.GetSetting("UseMaterialCostCode", True)
            ProductCodeField = AppSettings.GetSetting("ProductCodeField", "MaterialCode")
            TermsAgreedForNewCustomers = AppSettings.GetSetting("TermsAgreedForNewCustomers", True)
            AccountOwnersIntoAnalysis1 = AppSettings.GetSetting("AccountOwnersIntoAnalysis1", False)
            AccountDefaultTaxCode = AppSettings.GetSetting("AccountDefaultTaxCode", False)
            CreateCreditNotes = AppSettings.GetSetting("CreateCreditNotes", False)

            UseAutotaskPONumbers = AppSettings.GetSetting("UseAutotaskPONumbers", False)
            SavePONumbersToAutotask = AppSettings.GetSetting("SavePONumbersToAutotask", False)

            MultiCurrency = AppSettings.GetSetting("MultiCurrency", False)
            OrderNo = AppSettings.GetSetting("OrderNo", "")
            DepartmentCode = AppSettings.GetSetting("DepartmentCode", "")
            Analysis1 = AppSettings.GetSetting("Analysis1", "")
            ' Turning off CreateMissingSageProducts is not kept. The flag is forced back to True
            ' and the product code field becomes "S1" instead. This overrides the value read at
            ' the ProductCodeField line above.
            If Not CreateMissingSageProducts Then
                ProductCodeField = "S1"
                CreateMissingSageProducts = True
            End If
            ' This must follow the Analysis1 read: when the flag is set, the stored Analysis1 is
            ' replaced by the [AccountOwner] placeholder.
            If AccountOwnersIntoAnalysis1 Then Analysis1 = "[AccountOwner]"
            DisplayReport = AppSettings.GetSetting("DisplayReport", True)
            EmailFrom = AppSettings.GetSetting("EmailFrom", "report@reports.example")
            EmailReport = AppSettings.GetSetting("EmailReport", False)
            EmailTo = AppSettings.GetSetting("EmailTo", "")
            HTMLReportEmail = AppSettings.GetSetting("HTMLReportEmail", dfEmailBodyTemplate)

            ' HTMLReportEmail always ends as the built-in template when the file exists; the
            ' stored value read on the line above does not survive.
            HTMLReportEmail = dfEmailBodyTemplate
            RequiresAuthentication = AppSettings.GetSetting("RequiresAuthentication", False)
            SMTPPassword = clsE.decryptString(AppSettings.GetSetting("SMTPPassword", ""))
            SMTPPort = AppSettings.GetSetting("SMTPPort", "25")
            SMTPServer = AppSettings.GetSetting("SMTPServer", "")
            SMTPUsername = AppSettings.GetSetting("SMTPUsername", "")

            GroupRecurringServices = AppSettings.GetSetting("GroupRecurringServices", False)
            ImportCSVFilePath = AppSettings.GetSetting("ImportCSVFilePath", "")
            IncludeSummaryNotes = AppSettings.GetSetting("IncludeSummaryNotes", True)
            IncludeTicketNumber = AppSettings.GetSetting("IncludeTicketNumber", True)
            IncludeTicketTitleInLabour = AppSettings.GetSetting("IncludeTicketTitleInLabour", True)
            IncludeTicketTitleInProduct = AppSettings.GetSetting("IncludeTicketTitleInProduct", True)
            IncludeCustomContractDescription = AppSettings.GetSetting("IncludeCustomContractDescription", False)

            Registered = AppSettings.GetSetting("Configured", False)
            IncludeContractTitle = AppSettings.GetSetting("IncludeContractTitle", True)
            SerialCode = AppSettings.GetSetting("SerialCode", "")
            GroupLabourItems = AppSettings.GetSetting("GroupLabourItems", False)
            LastNotification = AppSettings.GetSetting("LastNotification", 0)


            ' The order matters. A stored "MaterialCostCode" becomes "MaterialCode", and a stored
            ' "ProductCode" becomes "MaterialCostCode". With the two lines swapped, "ProductCode"
            ' would pass through both and end as "MaterialCode".
            If ProductCodeField = "MaterialCostCode" Then ProductCodeField = "MaterialCode"
            If ProductCodeField = "ProductCode" Then ProductCodeField = "MaterialCostCode"

            ' Read through Settings, as SaveSettings writes them, using the same keys.
            Settings.SyncPOStatus = AppSettings.GetSetting("SyncPOStatus", 0)
            Settings.blnSyncInvoices = AppSettings.GetSetting("SyncInvoices", True)
            Settings.blnSyncPOs = AppSettings.GetSetting("SyncPOs", False)

            Settings.intMinutes = AppSettings.GetSetting("SyncMinutes", 15)
            Settings.AutoSyncOnStartup = AppSettings.GetSetting("AutoSyncOnStartUp", False)

        End If
        ' Runs whether or not the file was read, so the application setting always receives
        ' whatever AutotaskAPI_URL holds at this point.
        My.Settings.DraraVik_atws16_ATWS = AutotaskAPI_URL
        ' The tables must be loaded before the two checks. CheckNominalCodesItemNames needs both
        ' the allocation codes and the nominal codes, and CheckItemTypes needs the loaded item
        ' types.
        AllocationCodes = ImportAllocationCodesXMLFileToDatatable()
        BusinessDivisions = ImportBusinessDivisionsXMLFileToDatatable()
        SageCompanies = ImportSageCompaniesXMLFileToDatatable()
        InvoiceNominalCodes = ImportInvoiceNominalCodesXMLFileToDatatable()
        PONominalCodes = ImportPONominalCodesXMLFileToDatatable()
        ItemTypes = ImportItemTypesXMLFileToDatatable()
        CheckNominalCodesItemNames()
        ' Runs last because its templates depend on the ticket-title, ticket-number, summary-note
        ' and contract-title options, which it reads through Settings.
        CheckItemTypes()

    End Sub
    ''' <summary>
    ''' Makes sure every billing item type has one enabled template row. Types that already have an
    ''' enabled row are kept. Rows with Enable False are deleted. Each type without an enabled row
    ''' then gets a default row, shaped by the current include options. For example, an enabled
    ''' Labour row is kept, while a disabled Expense row is removed and replaced by a fresh enabled
    ''' Expense default.
    ''' </summary>
    Private Sub CheckItemTypes()

        ' A missing or empty table is replaced by a new one with the full column set, so every
        ' type receives a default row below.
        If IsNothing(ItemTypes) OrElse ItemTypes.Rows.Count = 0 Then
            ItemTypes = New DataTable
            ItemTypes.TableName = "ItemTypes"
            ItemTypes.Columns.Add("ItemType")
            ItemTypes.Columns.Add("ItemTypeName")
            ItemTypes.Columns.Add("Description")
            ItemTypes.Columns.Add("Details")
            ItemTypes.Columns.Add("Comment1")
            ItemTypes.Columns.Add("Comment2")
            ItemTypes.Columns.Add("SageItemType")
            ItemTypes.Columns.Add("Enable")
            ItemTypes.Columns.Add("OrderNo")
            ItemTypes.Columns.Add("DepartmentCode")
            ItemTypes.Columns.Add("Analysis1")
        End If

        Dim allowContractBlock As Boolean = True
        Dim allowContractCost As Boolean = True
        Dim allowContractIncident As Boolean = True
        Dim allowProjectCost As Boolean = True
        Dim allowContractRetainer As Boolean = True
        Dim allowExpense As Boolean = True
        Dim allowLabour As Boolean = True
        Dim allowMilestone As Boolean = True
        Dim allowSetupFee As Boolean = True
        Dim allowRecurringServiceAdjustment As Boolean = True
        Dim allowRecurringService As Boolean = True
        Dim allowRecuringServiceBundleAdjustment As Boolean = True
        Dim allowRecuringServiceBundle As Boolean = True
        Dim allowSubscription As Boolean = True
        Dim allowTicketCost As Boolean = True

        ' Each row is compared with every enum member. A type counts as present only when its row
        ' also has Enable True; a row that matches but is disabled leaves that type's flag True.
        For Each dr As DataRow In ItemTypes.Rows
            If dr("ItemType") = modImportData.BillingItemType.ContractBlock And dr("Enable") = True Then allowContractBlock = False
            If dr("ItemType") = modImportData.BillingItemType.ContractCost And dr("Enable") = True Then allowContractCost = False
            If dr("ItemType") = modImportData.BillingItemType.ContractIncident And dr("Enable") = True Then allowContractIncident = False
            If dr("ItemType") = modImportData.BillingItemType.ContractRetainer And dr("Enable") = True Then allowContractRetainer = False
            If dr("ItemType") = modImportData.BillingItemType.Expense And dr("Enable") = True Then allowExpense = False
            If dr("ItemType") = modImportData.BillingItemType.Labour And dr("Enable") = True Then allowLabour = False
            If dr("ItemType") = modImportData.BillingItemType.Milestone And dr("Enable") = True Then allowMilestone = False
            If dr("ItemType") = modImportData.BillingItemType.ProjectCost And dr("Enable") = True Then allowProjectCost = False
            If dr("ItemType") = modImportData.BillingItemType.RecuringServiceBundleAdjustment And dr("Enable") = True Then allowRecuringServiceBundleAdjustment = False
            If dr("ItemType") = modImportData.BillingItemType.RecurringService And dr("Enable") = True Then allowRecurringService = False
            If dr("ItemType") = modImportData.BillingItemType.RecurringServiceAdjustment And dr("Enable") = True Then allowRecurringServiceAdjustment = False
            If dr("ItemType") = modImportData.BillingItemType.RecurringServiceBundle And dr("Enable") = True Then allowRecuringServiceBundle = False
            If dr("ItemType") = modImportData.BillingItemType.SetupFee And dr("Enable") = True Then allowSetupFee = False
            If dr("ItemType") = modImportData.BillingItemType.Subscription And dr("Enable") = True Then allowSubscription = False
            If dr("ItemType") = modImportData.BillingItemType.TicketCost And dr("Enable") = True Then allowTicketCost = False
        Next

        ' Deleting disabled rows here lets their types be re-added below as enabled defaults
        ' without two rows for one type.
        Dim drs = ItemTypes.Select("Enable = False")
        For Each dr As DataRow In drs
            dr.Delete()
        Next

        Dim it As DataRow = ItemTypes.NewRow
        ' Labour template. Example with IncludeTicketTitleInLabour, IncludeTicketNumber and
        ' IncludeSummaryNotes all False: Description "Labour - [CostName]" becomes "Labour",
        ' Comment1 becomes empty, and Details loses both the ticket line and the summary line,
        ' each with its own line break. That leaves "Project # [ProjectNumber] ( [ProjectName] )".
        If allowLabour Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 1
            it.Item("ItemTypeName") = BillingItemType.Labour
            it.Item("Description") = "Labour - [CostName]"
            it.Item("Details") = "Summary Notes: [SummaryNotes]" & vbCrLf & "Ticket # [TicketNumber] [ [ItemDate] ]" & vbCrLf & "Project # [ProjectNumber] ( [ProjectName] )"
            it.Item("Comment1") = "Ticket # [TicketNumber] ( [ItemDate] )"
            it.Item("Comment2") = "Project # [ProjectNumber] ( [ProjectName] )"
            it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            it.Item("Enable") = True

            If Settings.IncludeTicketTitleInLabour = False Then
                it.Item("Description") = Replace(it.Item("Description"), " - [CostName]", "")
            End If
            If Settings.IncludeTicketNumber = False Then
                it.Item("Comment1") = ""
                it.Item("Details") = Replace(it.Item("Details"), "Ticket # [TicketNumber] [ [ItemDate] ]" & vbCrLf, "")
            End If
            If Settings.IncludeSummaryNotes = False Then
                it.Item("Details") = Replace(it.Item("Details"), "Summary Notes: [SummaryNotes]" & vbCrLf, "")
            End If

            ' Added only after its text is trimmed. The recurring-service rows below are added
            ' first and edited afterwards, which works too, because `it` still refers to the row
            ' inside the table.
            ItemTypes.Rows.Add(it)
        End If

        ' Project cost template; no option changes it.
        If allowProjectCost Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 2
            it.Item("ItemTypeName") = BillingItemType.ProjectCost
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]" & vbCrLf & "Project # [ProjectNumber] ( [ProjectName] )"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = "Project # [ProjectNumber] ( [ProjectName] )"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        ' Ticket cost template. With IncludeTicketTitleInProduct and IncludeTicketNumber both
        ' False, Comment2 goes from "Ticket # [TicketNumber] ( [TicketTitle] )" to "Ticket #
        ' [TicketNumber]" and then to "". Details ends as "[CostDescription]", because Trim also
        ' strips the leftover line break.
        If allowTicketCost Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 3
            it.Item("ItemTypeName") = BillingItemType.TicketCost
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]" & vbCrLf & "Ticket # [TicketNumber] ( [TicketTitle] )"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = "Ticket # [TicketNumber] ( [TicketTitle] )"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True


            ' Trim matters here. Removing the title leaves a trailing space, and removing the
            ' number can leave a bare line break.
            If Settings.IncludeTicketTitleInProduct = False Then
                it.Item("Comment2") = Replace(it.Item("Comment2"), "( [TicketTitle] )", "").Trim
                it.Item("Details") = Replace(it.Item("Details"), "( [TicketTitle] )", "").Trim
            End If

            If Settings.IncludeTicketNumber = False Then
                it.Item("Comment2") = Replace(it.Item("Comment2"), "Ticket # [TicketNumber]", "").Trim
                it.Item("Details") = Replace(it.Item("Details"), "Ticket # [TicketNumber]", "").Trim
            End If

            ItemTypes.Rows.Add(it)
        End If

        ' Expense template: cost description and name, with the expense date as the detail.
        If allowExpense Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 4
            it.Item("ItemTypeName") = BillingItemType.Expense
            it.Item("Description") = "[CostDescription] - [CostName]"
            it.Item("Details") = "Expense Date: [ItemDate]"
            it.Item("Comment1") = "Expense Date: [ItemDate]"
            it.Item("Comment2") = ""
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        ' Setup fee, milestone, block, retainer and contract cost templates follow with fixed
        ' text; no option changes them.
        If allowSetupFee Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 6
            it.Item("ItemTypeName") = BillingItemType.SetupFee
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = ""
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        If allowMilestone Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 11
            it.Item("ItemTypeName") = BillingItemType.Milestone
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "Contract: [ContractName]" & vbCrLf & "[CostDescription]"
            it.Item("Comment1") = "Contract: [ContractName]"
            it.Item("Comment2") = "[CostDescription]"
            it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        If allowContractBlock Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 12
            it.Item("ItemTypeName") = BillingItemType.ContractBlock
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = ""
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        If allowContractRetainer Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 13
            it.Item("ItemTypeName") = BillingItemType.ContractRetainer
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = ""
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        If allowContractCost Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 14
            it.Item("ItemTypeName") = BillingItemType.ContractCost
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = ""
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        ' Subscription template, carrying the subscription service period placeholder.
        If allowSubscription Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 5
            it.Item("ItemTypeName") = BillingItemType.Subscription
            it.Item("Description") = "[CostName]"
            it.Item("Details") = "[CostDescription]" & vbCrLf & "Service Period: [SubscriptionServicePeriod]"
            it.Item("Comment1") = "[CostDescription]"
            it.Item("Comment2") = "Service Period: [SubscriptionServicePeriod]"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)
        End If

        ' Recurring service template; ItemType 7. The include options adjust it after it is added.
        If allowRecurringService Then
            'recurring service
            it = ItemTypes.NewRow
            it.Item("ItemType") = 7
            it.Item("ItemTypeName") = BillingItemType.RecurringService
            it.Item("Description") = "[ContractName]"
            it.Item("Details") = "[ServiceDescription]" & vbCrLf & "Service Period: [ServicePeriod]"
            it.Item("Comment1") = "[ServiceDescription]"
            it.Item("Comment2") = "Service Period: [ServicePeriod]"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)

            ' Without the contract title, the service description becomes the line description and
            ' only the period remains as detail.
            If Settings.IncludeContractTitle = False Then
                it.Item("Description") = "[ServiceDescription]"
                it.Item("Details") = "Service Period: [ServicePeriod]"
                it.Item("Comment1") = "Service Period: [ServicePeriod]"
                it.Item("Comment2") = ""
            End If

            ' This runs after the title replacement so the appended line survives. In the other
            ' order, the replacement would overwrite Details and lose it. The option also switches
            ' the accounting item type to ServiceItem.
            If Settings.IncludeCustomContractDescription Then
                it.Item("Details") &= vbCrLf & "[ContractServiceInvoiceDescription]"
                it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            End If
        End If


        ' Recurring service adjustment; same text and same option handling as the recurring
        ' service row.
        If allowRecurringServiceAdjustment Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 8
            it.Item("ItemTypeName") = BillingItemType.RecurringServiceAdjustment
            it.Item("Description") = "[ContractName]"
            it.Item("Details") = "[ServiceDescription]" & vbCrLf & "Service Period: [ServicePeriod]"
            it.Item("Comment1") = "[ServiceDescription]"
            it.Item("Comment2") = "Service Period: [ServicePeriod]"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)

            If Settings.IncludeContractTitle = False Then
                it.Item("Description") = "[ServiceDescription]"
                it.Item("Details") = "Service Period: [ServicePeriod]"
                it.Item("Comment1") = "Service Period: [ServicePeriod]"
                it.Item("Comment2") = ""
            End If

            If Settings.IncludeCustomContractDescription Then
                it.Item("Details") &= vbCrLf & "[ContractServiceInvoiceDescription]"
                it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            End If
        End If


        ' Recurring service bundle. Without the contract title, its period detail is the bare
        ' placeholder with no "Service Period:" label.
        If allowRecuringServiceBundle Then
            'recurring service bundle
            it = ItemTypes.NewRow
            it.Item("ItemType") = 9
            it.Item("ItemTypeName") = BillingItemType.RecurringServiceBundle
            it.Item("Description") = "[ContractName]"
            it.Item("Details") = "[ServiceDescription]" & vbCrLf & "Service Period: [ServiceBundlePeriod]"
            it.Item("Comment1") = "[ServiceDescription]"
            it.Item("Comment2") = "Service Period: [ServicePeriod]"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)

            If Settings.IncludeContractTitle = False Then
                it.Item("Description") = "[ServiceDescription]"
                it.Item("Details") = "[ServicePeriod]"
                it.Item("Comment1") = "[ServicePeriod]"
                it.Item("Comment2") = ""
            End If

            If Settings.IncludeCustomContractDescription Then
                it.Item("Details") &= vbCrLf & "[ContractServiceInvoiceDescription]"
                it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            End If
        End If

        ' Recurring service bundle adjustment; same text and handling as the bundle row.
        If allowRecuringServiceBundleAdjustment Then
            it = ItemTypes.NewRow
            it.Item("ItemType") = 10
            it.Item("ItemTypeName") = BillingItemType.RecuringServiceBundleAdjustment
            it.Item("Description") = "[ContractName]"
            it.Item("Details") = "[ServiceDescription]" & vbCrLf & "Service Period: [ServiceBundlePeriod]"
            it.Item("Comment1") = "[ServiceDescription]"
            it.Item("Comment2") = "Service Period: [ServicePeriod]"
            it.Item("SageItemType") = clsSage50.StockItemType.NonStockItem
            it.Item("Enable") = True
            ItemTypes.Rows.Add(it)

            If Settings.IncludeContractTitle = False Then
                it.Item("Description") = "[ServiceDescription]"
                it.Item("Details") = "[ServicePeriod]"
                it.Item("Comment1") = "[ServicePeriod]"
                it.Item("Comment2") = ""
            End If

            If Settings.IncludeCustomContractDescription Then
                it.Item("Details") &= vbCrLf & "[ContractServiceInvoiceDescription]"
                it.Item("SageItemType") = clsSage50.StockItemType.ServiceItem
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills AllocationCodeName in each nominal code row from the allocation code whose "id"
    ''' matches the row's AllocationCodeID. Both sides are compared as strings.
    ''' </summary>
    Private Sub CheckNominalCodesItemNames()
        If Not IsNothing(InvoiceNominalCodes) Or Not IsNothing(AllocationCodes) Then
            Dim iRows As Integer

            ' now set the allocation code names
            For iRows = 0 To InvoiceNominalCodes.Rows.Count - 1
                For iAlloc As Integer = 0 To AllocationCodes.Rows.Count - 1
                    ' Each nominal row is checked against every allocation row until the first
                    ' match. With duplicate ids, the first allocation row wins. A row with no
                    ' match keeps whatever name it already had.
                    If InvoiceNominalCodes.Rows(iRows)("AllocationCodeID").ToString = AllocationCodes.Rows(iAlloc)("id").ToString Then
                        ' this is a match
                        InvoiceNominalCodes.Rows(iRows)("AllocationCodeName") = AllocationCodes.Rows(iAlloc)("Name")
                        Exit For
                    End If
                Next iAlloc
            Next iRows
        End If

        ' Same copy for purchase order nominal codes, using the same allocation table.
        If Not IsNothing(PONominalCodes) Or Not IsNothing(AllocationCodes) Then
            Dim iRows As Integer

            ' now set the allocation code names
            For iRows = 0 To PONominalCodes.Rows.Count - 1
                For iAlloc As Integer = 0 To AllocationCodes.Rows.Count - 1
                    If PONominalCodes.Rows(iRows)("AllocationCodeID").ToString = AllocationCodes.Rows(iAlloc)("id").ToString Then
                        ' this is a match
                        PONominalCodes.Rows(iRows)("AllocationCodeName") = AllocationCodes.Rows(iAlloc)("Name")
                        Exit For
                    End If
                Next iAlloc
            Next iRows
        End If
    End Sub

    ''' <summary>
    ''' Loads the purchase order code mappings. It tries the shared folder first, then the user
    ''' application data copy that SaveSettings also writes.
    ''' </summary>
    Private Function ImportPONominalCodesXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "purchaseordernominalcodes.xml"
        Dim dt As New DataTable

        ' The fallback is chosen only by whether the shared file exists. A shared file that exists
        ' but cannot be read does not fall back; it goes to the Catch below.
        If Not File.Exists(strFile) Then
            strFile = Application.UserAppDataPath & "\purchaseordernominalcodes.xml"
        End If

        dt = New DataTable
        ' Set before reading, so the name matches the table name that SaveSettings writes into the
        ' file.
        dt.TableName = "PurchaseOrderNominalCodes"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                ' An unreadable file gives an empty table with the three expected columns, so
                ' later code that reads those columns still finds them.
                dt = New DataTable
                dt.TableName = "PurchaseOrderNominalCodes"
                dt.Columns.Add("AllocationCodeID")
                dt.Columns.Add("AllocationCodeName")
                dt.Columns.Add("NominalCode")
            End Try
        Else
            ' Without any file, the same empty three-column table is returned.
            dt.TableName = "PurchaseOrderNominalCodes"
            dt.Columns.Add("AllocationCodeID")
            dt.Columns.Add("AllocationCodeName")
            dt.Columns.Add("NominalCode")
        End If

        Return dt
    End Function
    ''' <summary>
    ''' Same procedure for the invoice nominal codes, read from nominalcodes.xml under the table
    ''' name "NominalCodes" that SaveSettings uses.
    ''' </summary>
    Private Function ImportInvoiceNominalCodesXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "nominalcodes.xml"
        Dim dt As New DataTable

        If Not File.Exists(strFile) Then
            strFile = Application.UserAppDataPath & "\nominalcodes.xml"
        End If

        dt = New DataTable
        dt.TableName = "NominalCodes"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                dt = New DataTable
                dt.TableName = "NominalCodes"
                dt.Columns.Add("AllocationCodeID")
                dt.Columns.Add("AllocationCodeName")
                dt.Columns.Add("NominalCode")
            End Try
        Else
            dt.TableName = "NominalCodes"
            dt.Columns.Add("AllocationCodeID")
            dt.Columns.Add("AllocationCodeName")
            dt.Columns.Add("NominalCode")
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Loads the allocation codes. With no file, this returns a table without columns. On a read
    ''' error, it logs the exception and returns whatever the table holds at that point.
    ''' </summary>
    Private Function ImportAllocationCodesXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "allocationcodes.xml"
        Dim dt As New DataTable

        If Not File.Exists(strFile) Then
            strFile = Application.UserAppDataPath & "\allocationcodes.xml"
        End If

        dt = New DataTable
        dt.TableName = "AllocationCodes"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                LogInfo(ex)
            End Try
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Business divisions load the same way as the allocation codes, with no default columns.
    ''' </summary>
    Private Function ImportBusinessDivisionsXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "businessdivisions.xml"
        Dim dt As New DataTable

        If Not File.Exists(strFile) Then
            strFile = Application.UserAppDataPath & "\businessdivisions.xml"
        End If

        dt = New DataTable
        dt.TableName = "BusinessDivisions"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                LogInfo(ex)
            End Try
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Loads the accounting company list. A missing or unreadable file gives an empty table with
    ''' Company, Username, Password and DataPath columns. The table name is lower case to match the
    ''' file SaveSettings writes.
    ''' </summary>
    Private Function ImportSageCompaniesXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "sagecompanies.xml"
        Dim dt As New DataTable

        If Not File.Exists(strFile) Then
            strFile = Application.UserAppDataPath & "\sagecompanies.xml"
        End If

        dt = New DataTable
        dt.TableName = "sagecompanies"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                dt = New DataTable
                dt.TableName = "sagecompanies"
                dt.Columns.Add("Company")
                dt.Columns.Add("Username")
                dt.Columns.Add("Password")
                dt.Columns.Add("DataPath")
            End Try
        Else
            dt.TableName = "sagecompanies"
            dt.Columns.Add("Company")
            dt.Columns.Add("Username")
            dt.Columns.Add("Password")
            dt.Columns.Add("DataPath")
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Item types are read only from the shared folder, with no user-folder fallback.
    ''' CheckItemTypes rebuilds the table when it comes back empty.
    ''' </summary>
    Private Function ImportItemTypesXMLFileToDatatable() As DataTable
        Dim strFile As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False) & "itemtypes.xml"
        Dim dt As New DataTable

        dt = New DataTable
        dt.TableName = "ItemTypes"

        If File.Exists(strFile) Then
            Try
                dt.ReadXmlSchema(strFile)
                dt.ReadXml(strFile)
            Catch ex As Exception
                LogInfo(ex)
            End Try
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Unpacks a backup zip into the shared config folder, overwriting files of the same name, then
    ''' reloads all settings from it. Errors from reading the zip are not caught here. The function
    ''' returns True whenever it finishes.
    ''' </summary>
    Public Function RestoreSettings(ByVal strFilePath As String) As Boolean

        ' extract backup
        Dim strConfigFolder As String = AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False)
        ' The zip is disposed by Using before LoadSettings runs.
        Using zip1 As ZipFile = ZipFile.Read(strFilePath)
            ' here, we extract every entry that belongs inside the config folder
            Dim e As ZipEntry
            For Each e In zip1
                ' Only entries whose resolved path lies inside the config folder are extracted;
                ' any other entry is skipped.
                If IsEntryInsideFolder(strConfigFolder, e.FileName) Then
                    e.Extract(strConfigFolder, ExtractExistingFileAction.OverwriteSilently)
                End If
            Next e
        End Using

        ' reload settings
        LoadSettings()

        ' Shown only after LoadSettings has finished, so the message follows the reload.
        MsgBox("Backup Restored", MsgBoxStyle.Information)

        Return True

    End Function
    ''' <summary>
    ''' Resolves the entry against the folder and checks that the full path still starts with the
    ''' folder's full path. For a base C:\cfg\, the entry "a\b.xml" resolves to C:\cfg\a\b.xml and
    ''' passes. The entry "..\x.txt" resolves to C:\x.txt and fails.
    ''' </summary>
    Private Shared Function IsEntryInsideFolder(ByVal strFolder As String, ByVal strEntryName As String) As Boolean
        ' An empty or missing folder name is taken as the current directory.
        Dim strBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(strFolder), ".", strFolder))
        ' The trailing separator stops a sibling folder such as C:\cfg2 from passing the prefix
        ' test for C:\cfg.
        If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then strBase &= Path.DirectorySeparatorChar.ToString()
        ' GetFullPath collapses ".." segments, so the prefix test compares the real target and not
        ' the raw entry name.
        Dim strTarget As String = Path.GetFullPath(Path.Combine(strBase, strEntryName))
        ' The prefix test ignores case, since Windows file names are not case sensitive.
        Return strTarget.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Saves the current settings first, so the zip reflects the values in memory, then zips the
    ''' whole shared config folder to the given path. Whatever errors SaveSettings met, the backup
    ''' still goes ahead.
    ''' </summary>
    Public Function BackupSettings(ByVal strFilePath As String) As Boolean

        ' save settings
        SaveSettings()

        ' backup configs folder
        Using zip As ZipFile = New ZipFile()
            ' Entries are stored with names relative to the config folder, which is the folder
            ' RestoreSettings extracts them back into.
            zip.AddDirectory(AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, False))
            ' Writes the archive to strFilePath. Exceptions here are not caught and reach the
            ' caller.
            zip.Save(strFilePath)
        End Using

        MsgBox("Backup Created", MsgBoxStyle.Information)

        Return True

    End Function

End Class
