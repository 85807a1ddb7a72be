Partial Class frmMain
    Inherits ThemedForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadPurchaseOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToXeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvoiceSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvoiceUnSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvoiceUnSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInvoiceEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.SageInvoiceTemplateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsMarkInvoiced = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSageCompanies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpFeatures = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirewallTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutotaskTablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillingItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPOtableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegForm2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadInvoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdOutput = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnSelectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnSelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditInvoiceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbtnDownloadInvoices = New System.Windows.Forms.ToolStripButton()
        Me.tbtnDownloadPOs = New System.Windows.Forms.ToolStripButton()
        Me.tbtnAutoSync = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSendToSage = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSendToXero = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnOptions = New System.Windows.Forms.ToolStripButton()
        Me.tbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.tbtnAbout = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.dtInvoiceDate = New System.Windows.Forms.DateTimePicker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tpbProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.slblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblRegistered = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblExpires = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlValues = New System.Windows.Forms.Panel()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblSelectedCaption = New System.Windows.Forms.Label()
        Me.btnCreateAPIUser = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.lblItems = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotalProfit = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTotalCost = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTurnover = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblInvoices = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.tipCreateAPIUser = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnTestSageConnections = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrAutoSync = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "Download"
        Me.OpenFileDialog1.Filter = "CSV File|*.csv|DraraVik XML File|*.xml"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "Invoices"
        Me.SaveFileDialog1.Filter = "CSV File|*.csv|DraraVik XML File|*.xml"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuInvoice, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(959, 24)
        Me.mnuMain.TabIndex = 28
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileImport, Me.mnuFileDownload, Me.DownloadPurchaseOrdersToolStripMenuItem, Me.ToolStripMenuItem4, Me.mnuFileExport, Me.mnuFileSage, Me.ExportToXeroToolStripMenuItem, Me.ToolStripMenuItem3, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Image = My.Resources.Resources.folder
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.Size = New System.Drawing.Size(217, 22)
        Me.mnuFileImport.Text = "Import File"
        '
        'mnuFileDownload
        '
        Me.mnuFileDownload.Image = CType(resources.GetObject("mnuFileDownload.Image"), System.Drawing.Image)
        Me.mnuFileDownload.Name = "mnuFileDownload"
        Me.mnuFileDownload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuFileDownload.Size = New System.Drawing.Size(217, 22)
        Me.mnuFileDownload.Text = "Download Invoices"
        '
        'DownloadPurchaseOrdersToolStripMenuItem
        '
        Me.DownloadPurchaseOrdersToolStripMenuItem.Image = CType(resources.GetObject("DownloadPurchaseOrdersToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadPurchaseOrdersToolStripMenuItem.Name = "DownloadPurchaseOrdersToolStripMenuItem"
        Me.DownloadPurchaseOrdersToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.DownloadPurchaseOrdersToolStripMenuItem.Text = "Download Purchase Orders"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(214, 6)
        '
        'mnuFileExport
        '
        Me.mnuFileExport.Enabled = False
        Me.mnuFileExport.Image = My.Resources.Resources.save
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.Size = New System.Drawing.Size(217, 22)
        Me.mnuFileExport.Text = "Export File"
        '
        'mnuFileSage
        '
        Me.mnuFileSage.Enabled = False
        Me.mnuFileSage.Image = CType(resources.GetObject("mnuFileSage.Image"), System.Drawing.Image)
        Me.mnuFileSage.Name = "mnuFileSage"
        Me.mnuFileSage.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSage.Size = New System.Drawing.Size(217, 22)
        Me.mnuFileSage.Text = "Send to Sage"
        '
        'ExportToXeroToolStripMenuItem
        '
        Me.ExportToXeroToolStripMenuItem.Name = "ExportToXeroToolStripMenuItem"
        Me.ExportToXeroToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ExportToXeroToolStripMenuItem.Text = "Export For Xero"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(214, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(217, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuInvoice
        '
        Me.mnuInvoice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInvoiceSelect, Me.mnuImportSelectAll, Me.mnuInvoiceUnSelect, Me.mnuInvoiceUnSelectAll, Me.ToolStripMenuItem5, Me.mnuInvoiceEdit})
        Me.mnuInvoice.Name = "mnuInvoice"
        Me.mnuInvoice.Size = New System.Drawing.Size(57, 20)
        Me.mnuInvoice.Text = "Invoice"
        '
        'mnuInvoiceSelect
        '
        Me.mnuInvoiceSelect.Name = "mnuInvoiceSelect"
        Me.mnuInvoiceSelect.Size = New System.Drawing.Size(164, 22)
        Me.mnuInvoiceSelect.Text = "Select"
        '
        'mnuImportSelectAll
        '
        Me.mnuImportSelectAll.Name = "mnuImportSelectAll"
        Me.mnuImportSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuImportSelectAll.Size = New System.Drawing.Size(164, 22)
        Me.mnuImportSelectAll.Text = "Select All"
        '
        'mnuInvoiceUnSelect
        '
        Me.mnuInvoiceUnSelect.Name = "mnuInvoiceUnSelect"
        Me.mnuInvoiceUnSelect.Size = New System.Drawing.Size(164, 22)
        Me.mnuInvoiceUnSelect.Text = "Un-Select"
        '
        'mnuInvoiceUnSelectAll
        '
        Me.mnuInvoiceUnSelectAll.Name = "mnuInvoiceUnSelectAll"
        Me.mnuInvoiceUnSelectAll.Size = New System.Drawing.Size(164, 22)
        Me.mnuInvoiceUnSelectAll.Text = "Un-Select All"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(161, 6)
        '
        'mnuInvoiceEdit
        '
        Me.mnuInvoiceEdit.Image = My.Resources.Resources.invoice2
        Me.mnuInvoiceEdit.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.mnuInvoiceEdit.Name = "mnuInvoiceEdit"
        Me.mnuInvoiceEdit.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuInvoiceEdit.Size = New System.Drawing.Size(164, 22)
        Me.mnuInvoiceEdit.Text = "Edit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsSync, Me.SageInvoiceTemplateToolStripMenuItem1, Me.mnuToolsMarkInvoiced, Me.ToolStripMenuItem7, Me.BackupSettingsToolStripMenuItem, Me.RestoreSettingsToolStripMenuItem, Me.ToolStripMenuItem8, Me.mnuSageCompanies, Me.mnuToolsOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(47, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsSync
        '
        Me.mnuToolsSync.Name = "mnuToolsSync"
        Me.mnuToolsSync.Size = New System.Drawing.Size(217, 22)
        Me.mnuToolsSync.Text = "Sync Customers"
        '
        'SageInvoiceTemplateToolStripMenuItem1
        '
        Me.SageInvoiceTemplateToolStripMenuItem1.Name = "SageInvoiceTemplateToolStripMenuItem1"
        Me.SageInvoiceTemplateToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.SageInvoiceTemplateToolStripMenuItem1.Text = "Free Sage Invoice Template"
        '
        'mnuToolsMarkInvoiced
        '
        Me.mnuToolsMarkInvoiced.Name = "mnuToolsMarkInvoiced"
        Me.mnuToolsMarkInvoiced.Size = New System.Drawing.Size(217, 22)
        Me.mnuToolsMarkInvoiced.Text = "Mark Invoices As Invoiced"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(214, 6)
        '
        'BackupSettingsToolStripMenuItem
        '
        Me.BackupSettingsToolStripMenuItem.Name = "BackupSettingsToolStripMenuItem"
        Me.BackupSettingsToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.BackupSettingsToolStripMenuItem.Text = "Backup Settings"
        '
        'RestoreSettingsToolStripMenuItem
        '
        Me.RestoreSettingsToolStripMenuItem.Name = "RestoreSettingsToolStripMenuItem"
        Me.RestoreSettingsToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.RestoreSettingsToolStripMenuItem.Text = "Restore Settings"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(214, 6)
        '
        'mnuSageCompanies
        '
        Me.mnuSageCompanies.Name = "mnuSageCompanies"
        Me.mnuSageCompanies.Size = New System.Drawing.Size(217, 22)
        Me.mnuSageCompanies.Text = "Sage Companies"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Image = CType(resources.GetObject("mnuToolsOptions.Image"), System.Drawing.Image)
        Me.mnuToolsOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuToolsOptions.Name = "mnuToolsOptions"
        Me.mnuToolsOptions.Size = New System.Drawing.Size(217, 22)
        Me.mnuToolsOptions.Text = "Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp, Me.mnuHelpContact, Me.RemoteSupportToolStripMenuItem, Me.mnuHelpFeatures, Me.mnuHelpUpdate, Me.FirewallTestToolStripMenuItem, Me.mnuHelpAbout, Me.mnuDebug})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Image = CType(resources.GetObject("mnuHelpHelp.Image"), System.Drawing.Image)
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpHelp.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpHelp.Text = "Help"
        '
        'mnuHelpContact
        '
        Me.mnuHelpContact.Name = "mnuHelpContact"
        Me.mnuHelpContact.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpContact.Text = "Contact Brightline Software"
        '
        'RemoteSupportToolStripMenuItem
        '
        Me.RemoteSupportToolStripMenuItem.Name = "RemoteSupportToolStripMenuItem"
        Me.RemoteSupportToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RemoteSupportToolStripMenuItem.Text = "Remote Support"
        '
        'mnuHelpFeatures
        '
        Me.mnuHelpFeatures.Name = "mnuHelpFeatures"
        Me.mnuHelpFeatures.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpFeatures.Text = "Additional Features"
        '
        'mnuHelpUpdate
        '
        Me.mnuHelpUpdate.Image = CType(resources.GetObject("mnuHelpUpdate.Image"), System.Drawing.Image)
        Me.mnuHelpUpdate.Name = "mnuHelpUpdate"
        Me.mnuHelpUpdate.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpUpdate.Text = "Check For Update"
        '
        'FirewallTestToolStripMenuItem
        '
        Me.FirewallTestToolStripMenuItem.Name = "FirewallTestToolStripMenuItem"
        Me.FirewallTestToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FirewallTestToolStripMenuItem.Text = "Firewall Test"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Image = CType(resources.GetObject("mnuHelpAbout.Image"), System.Drawing.Image)
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpAbout.Text = "About"
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutotaskTablesToolStripMenuItem, Me.LoadPOtableToolStripMenuItem, Me.RegForm2ToolStripMenuItem, Me.AutoSyncToolStripMenuItem})
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Size = New System.Drawing.Size(176, 22)
        Me.mnuDebug.Text = "Debug"
        Me.mnuDebug.Visible = False
        '
        'AutotaskTablesToolStripMenuItem
        '
        Me.AutotaskTablesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountsToolStripMenuItem, Me.InvoicesToolStripMenuItem, Me.TicketsToolStripMenuItem, Me.BillingItemsToolStripMenuItem})
        Me.AutotaskTablesToolStripMenuItem.Name = "AutotaskTablesToolStripMenuItem"
        Me.AutotaskTablesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AutotaskTablesToolStripMenuItem.Text = "Autotask Tables"
        '
        'AccountsToolStripMenuItem
        '
        Me.AccountsToolStripMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AccountsToolStripMenuItem.Text = "Accounts"
        '
        'InvoicesToolStripMenuItem
        '
        Me.InvoicesToolStripMenuItem.Name = "InvoicesToolStripMenuItem"
        Me.InvoicesToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.InvoicesToolStripMenuItem.Text = "Invoices"
        '
        'TicketsToolStripMenuItem
        '
        Me.TicketsToolStripMenuItem.Name = "TicketsToolStripMenuItem"
        Me.TicketsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.TicketsToolStripMenuItem.Text = "Tickets"
        '
        'BillingItemsToolStripMenuItem
        '
        Me.BillingItemsToolStripMenuItem.Name = "BillingItemsToolStripMenuItem"
        Me.BillingItemsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BillingItemsToolStripMenuItem.Text = "BillingItems"
        '
        'LoadPOtableToolStripMenuItem
        '
        Me.LoadPOtableToolStripMenuItem.Name = "LoadPOtableToolStripMenuItem"
        Me.LoadPOtableToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.LoadPOtableToolStripMenuItem.Text = "Load POtable"
        '
        'RegForm2ToolStripMenuItem
        '
        Me.RegForm2ToolStripMenuItem.Name = "RegForm2ToolStripMenuItem"
        Me.RegForm2ToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.RegForm2ToolStripMenuItem.Text = "Reg Form2"
        '
        'AutoSyncToolStripMenuItem
        '
        Me.AutoSyncToolStripMenuItem.Name = "AutoSyncToolStripMenuItem"
        Me.AutoSyncToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AutoSyncToolStripMenuItem.Text = "AutoSync"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadInvoicesToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'DownloadInvoicesToolStripMenuItem
        '
        Me.DownloadInvoicesToolStripMenuItem.Name = "DownloadInvoicesToolStripMenuItem"
        Me.DownloadInvoicesToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.DownloadInvoicesToolStripMenuItem.Text = "Download Invoices"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(171, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHelpToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'grdOutput
        '
        Me.grdOutput.AllowUserToAddRows = False
        Me.grdOutput.AllowUserToDeleteRows = False
        Me.grdOutput.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdOutput.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOutput.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdOutput.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdOutput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdOutput.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdOutput.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.grdOutput.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOutput.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOutput.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOutput.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOutput.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOutput.GridColor = System.Drawing.SystemColors.Control
        Me.grdOutput.Location = New System.Drawing.Point(0, 67)
        Me.grdOutput.MultiSelect = False
        Me.grdOutput.Name = "grdOutput"
        Me.grdOutput.ReadOnly = True
        Me.grdOutput.RowHeadersVisible = False
        Me.grdOutput.RowHeadersWidth = 102
        Me.grdOutput.RowTemplate.Height = 32
        Me.grdOutput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOutput.Size = New System.Drawing.Size(959, 381)
        Me.grdOutput.TabIndex = 29
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectToolStripMenuItem1, Me.SelectAllToolStripMenuItem1, Me.UnSelectToolStripMenuItem1, Me.UnSelectAllToolStripMenuItem1, Me.ToolStripMenuItem6, Me.EditInvoiceToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(143, 120)
        '
        'SelectToolStripMenuItem1
        '
        Me.SelectToolStripMenuItem1.Name = "SelectToolStripMenuItem1"
        Me.SelectToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.SelectToolStripMenuItem1.Text = "Select"
        '
        'SelectAllToolStripMenuItem1
        '
        Me.SelectAllToolStripMenuItem1.Name = "SelectAllToolStripMenuItem1"
        Me.SelectAllToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.SelectAllToolStripMenuItem1.Text = "Select All"
        '
        'UnSelectToolStripMenuItem1
        '
        Me.UnSelectToolStripMenuItem1.Name = "UnSelectToolStripMenuItem1"
        Me.UnSelectToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.UnSelectToolStripMenuItem1.Text = "Un-Select"
        '
        'UnSelectAllToolStripMenuItem1
        '
        Me.UnSelectAllToolStripMenuItem1.Name = "UnSelectAllToolStripMenuItem1"
        Me.UnSelectAllToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.UnSelectAllToolStripMenuItem1.Text = "Un-Select All"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(139, 6)
        '
        'EditInvoiceToolStripMenuItem1
        '
        Me.EditInvoiceToolStripMenuItem1.Image = My.Resources.Resources.invoice2
        Me.EditInvoiceToolStripMenuItem1.Name = "EditInvoiceToolStripMenuItem1"
        Me.EditInvoiceToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.EditInvoiceToolStripMenuItem1.Text = "Edit"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnDownloadInvoices, Me.tbtnDownloadPOs, Me.tbtnAutoSync, Me.tbtnSendToSage, Me.tbtnSendToXero, Me.ToolStripSeparator2, Me.tbtnOptions, Me.tbtnHelp, Me.tbtnAbout, Me.ToolStripLabel1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(959, 43)
        Me.ToolStrip1.TabIndex = 53
        Me.ToolStrip1.Text = "Main"
        '
        'tbtnDownloadInvoices
        '
        Me.tbtnDownloadInvoices.Image = CType(resources.GetObject("tbtnDownloadInvoices.Image"), System.Drawing.Image)
        Me.tbtnDownloadInvoices.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnDownloadInvoices.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnDownloadInvoices.Name = "tbtnDownloadInvoices"
        Me.tbtnDownloadInvoices.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnDownloadInvoices.Size = New System.Drawing.Size(143, 37)
        Me.tbtnDownloadInvoices.Text = "Download Invoices"
        Me.tbtnDownloadInvoices.ToolTipText = "Download your invoices from Autotask"
        '
        'tbtnDownloadPOs
        '
        Me.tbtnDownloadPOs.Image = CType(resources.GetObject("tbtnDownloadPOs.Image"), System.Drawing.Image)
        Me.tbtnDownloadPOs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnDownloadPOs.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnDownloadPOs.Name = "tbtnDownloadPOs"
        Me.tbtnDownloadPOs.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnDownloadPOs.Size = New System.Drawing.Size(124, 37)
        Me.tbtnDownloadPOs.Text = "Download POs"
        Me.tbtnDownloadPOs.ToolTipText = "Download your Purchase Orders from Autotask"
        '
        'tbtnAutoSync
        '
        Me.tbtnAutoSync.CheckOnClick = True
        Me.tbtnAutoSync.Image = CType(resources.GetObject("tbtnAutoSync.Image"), System.Drawing.Image)
        Me.tbtnAutoSync.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnAutoSync.Name = "tbtnAutoSync"
        Me.tbtnAutoSync.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnAutoSync.Size = New System.Drawing.Size(97, 38)
        Me.tbtnAutoSync.Text = "Auto Sync"
        Me.tbtnAutoSync.ToolTipText = "Automatically download invoices and send them to Sage every 15 minutes. Auto Sync" &
    " cannot be stopped during a sync."
        '
        'tbtnSendToSage
        '
        Me.tbtnSendToSage.Enabled = False
        Me.tbtnSendToSage.Image = CType(resources.GetObject("tbtnSendToSage.Image"), System.Drawing.Image)
        Me.tbtnSendToSage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnSendToSage.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnSendToSage.Name = "tbtnSendToSage"
        Me.tbtnSendToSage.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnSendToSage.Size = New System.Drawing.Size(111, 37)
        Me.tbtnSendToSage.Text = "Send to Sage"
        Me.tbtnSendToSage.ToolTipText = "Send to Sage Accounts"
        '
        'tbtnSendToXero
        '
        Me.tbtnSendToXero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnSendToXero.Image = CType(resources.GetObject("tbtnSendToXero.Image"), System.Drawing.Image)
        Me.tbtnSendToXero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnSendToXero.Name = "tbtnSendToXero"
        Me.tbtnSendToXero.Padding = New System.Windows.Forms.Padding(5)
        Me.tbtnSendToXero.Size = New System.Drawing.Size(38, 38)
        Me.tbtnSendToXero.Text = "Send to Xero"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 41)
        '
        'tbtnOptions
        '
        Me.tbtnOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnOptions.Image = CType(resources.GetObject("tbtnOptions.Image"), System.Drawing.Image)
        Me.tbtnOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnOptions.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnOptions.Name = "tbtnOptions"
        Me.tbtnOptions.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnOptions.Size = New System.Drawing.Size(36, 37)
        Me.tbtnOptions.Text = "Options"
        '
        'tbtnHelp
        '
        Me.tbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnHelp.Image = CType(resources.GetObject("tbtnHelp.Image"), System.Drawing.Image)
        Me.tbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnHelp.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnHelp.Name = "tbtnHelp"
        Me.tbtnHelp.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnHelp.Size = New System.Drawing.Size(36, 37)
        Me.tbtnHelp.Text = "Help"
        '
        'tbtnAbout
        '
        Me.tbtnAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnAbout.Image = CType(resources.GetObject("tbtnAbout.Image"), System.Drawing.Image)
        Me.tbtnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnAbout.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnAbout.Name = "tbtnAbout"
        Me.tbtnAbout.Padding = New System.Windows.Forms.Padding(4)
        Me.tbtnAbout.Size = New System.Drawing.Size(36, 37)
        Me.tbtnAbout.Text = "About"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 1, 160, 2)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 38)
        Me.ToolStripLabel1.Text = "Invoice date"
        '
        'dtInvoiceDate
        '
        Me.dtInvoiceDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtInvoiceDate.Location = New System.Drawing.Point(803, 31)
        Me.dtInvoiceDate.Name = "dtInvoiceDate"
        Me.dtInvoiceDate.Size = New System.Drawing.Size(140, 22)
        Me.dtInvoiceDate.TabIndex = 54
        '
        'StatusStrip1
        '
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tpbProgress, Me.slblStatus, Me.slblVersion, Me.slblRegistered, Me.slblExpires})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 490)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(959, 26)
        Me.StatusStrip1.TabIndex = 55
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tpbProgress
        '
        Me.tpbProgress.Name = "tpbProgress"
        Me.tpbProgress.Size = New System.Drawing.Size(400, 36)
        Me.tpbProgress.Visible = False
        '
        'slblStatus
        '
        Me.slblStatus.Name = "slblStatus"
        Me.slblStatus.Size = New System.Drawing.Size(686, 21)
        Me.slblStatus.Spring = True
        Me.slblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'slblVersion
        '
        Me.slblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.slblVersion.Margin = New System.Windows.Forms.Padding(Me.UPDATE_CHECK_HOURS, 3, 0, 2)
        Me.slblVersion.Name = "slblVersion"
        Me.slblVersion.Padding = New System.Windows.Forms.Padding(10, 1, 10, 1)
        Me.slblVersion.Size = New System.Drawing.Size(72, 21)
        Me.slblVersion.Text = "Version:"
        '
        'slblRegistered
        '
        Me.slblRegistered.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.slblRegistered.Margin = New System.Windows.Forms.Padding(Me.UPDATE_CHECK_HOURS, 3, 0, 2)
        Me.slblRegistered.Name = "slblRegistered"
        Me.slblRegistered.Padding = New System.Windows.Forms.Padding(10, 1, 10, 1)
        Me.slblRegistered.Size = New System.Drawing.Size(186, 21)
        Me.slblRegistered.Text = "NO INTERNET CONNECTION"
        '
        'slblExpires
        '
        Me.slblExpires.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.slblExpires.Margin = New System.Windows.Forms.Padding(Me.UPDATE_CHECK_HOURS, 3, 0, 2)
        Me.slblExpires.Name = "slblExpires"
        Me.slblExpires.Size = New System.Drawing.Size(50, 21)
        Me.slblExpires.Text = "Expires:"
        Me.slblExpires.Visible = False
        '
        'pnlValues
        '
        Me.pnlValues.Controls.Add(Me.btnCreateAPIUser)
        Me.pnlValues.Controls.Add(Me.btnHelp)
        Me.pnlValues.Controls.Add(Me.lblSelectedCaption)
        Me.pnlValues.Controls.Add(Me.lblSelected)
        Me.pnlValues.Controls.Add(Me.lblItems)
        Me.pnlValues.Controls.Add(Me.Label4)
        Me.pnlValues.Controls.Add(Me.lblTotalProfit)
        Me.pnlValues.Controls.Add(Me.Label3)
        Me.pnlValues.Controls.Add(Me.lblTotalCost)
        Me.pnlValues.Controls.Add(Me.Label2)
        Me.pnlValues.Controls.Add(Me.lblTurnover)
        Me.pnlValues.Controls.Add(Me.Label7)
        Me.pnlValues.Controls.Add(Me.lblInvoices)
        Me.pnlValues.Controls.Add(Me.Label5)
        Me.pnlValues.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlValues.Location = New System.Drawing.Point(0, 448)
        Me.pnlValues.BackColor = System.Drawing.Color.White
        Me.pnlValues.Name = "pnlValues"
        Me.pnlValues.Size = New System.Drawing.Size(959, 64)
        Me.pnlValues.TabIndex = 58
        '
        'lblSelectedCaption
        '
        Me.lblSelectedCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedCaption.AutoSize = True
        Me.lblSelectedCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectedCaption.Text = "SELECTED"
        Me.lblSelectedCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblSelectedCaption.Location = New System.Drawing.Point(120, Me.UPDATE_CHECK_HOURS)
        Me.lblSelectedCaption.Name = "lblSelectedCaption"
        Me.lblSelectedCaption.TabIndex = 99
        '
        'lblSelected
        '
        Me.lblSelected.Text = "0"
        Me.lblSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.Transparent
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblSelected.Location = New System.Drawing.Point(118, 28)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.TabIndex = 99
        '
        'btnCreateAPIUser
        '
        Me.btnCreateAPIUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.btnCreateAPIUser.FlatAppearance.BorderSize = 0
        Me.btnCreateAPIUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateAPIUser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateAPIUser.ForeColor = System.Drawing.Color.White
        Me.btnCreateAPIUser.Location = New System.Drawing.Point(165, 6)
        Me.btnCreateAPIUser.Name = "btnCreateAPIUser"
        Me.btnCreateAPIUser.Size = New System.Drawing.Size(147, 29)
        Me.btnCreateAPIUser.TabIndex = 71
        Me.btnCreateAPIUser.Text = "Create API User"
        Me.btnCreateAPIUser.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.White
        Me.btnHelp.Location = New System.Drawing.Point(Me.UPDATE_CHECK_HOURS, 6)
        Me.btnHelp.Visible = False
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(147, 29)
        Me.btnHelp.TabIndex = 70
        Me.btnHelp.Text = "View Online Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'lblItems
        '
        Me.lblItems.AutoSize = True
        Me.lblItems.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblItems.Location = New System.Drawing.Point(238, 28)
        Me.lblItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblItems.BackColor = System.Drawing.Color.Transparent
        Me.lblItems.Name = "lblItems"
        Me.lblItems.Size = New System.Drawing.Size(13, 13)
        Me.lblItems.TabIndex = 68
        Me.lblItems.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(240, Me.UPDATE_CHECK_HOURS)
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "ITEMS"
        '
        'lblTotalProfit
        '
        Me.lblTotalProfit.AutoSize = True
        Me.lblTotalProfit.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalProfit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblTotalProfit.Location = New System.Drawing.Point(478, 28)
        Me.lblTotalProfit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalProfit.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalProfit.Name = "lblTotalProfit"
        Me.lblTotalProfit.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalProfit.TabIndex = 66
        Me.lblTotalProfit.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(480, Me.UPDATE_CHECK_HOURS)
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "GROSS PROFIT"
        '
        'lblTotalCost
        '
        Me.lblTotalCost.AutoSize = True
        Me.lblTotalCost.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblTotalCost.Location = New System.Drawing.Point(338, 28)
        Me.lblTotalCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalCost.TabIndex = 64
        Me.lblTotalCost.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(340, Me.UPDATE_CHECK_HOURS)
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "TOTAL COST"
        '
        'lblTurnover
        '
        Me.lblTurnover.Font = New System.Drawing.Font("Segoe UI Semibold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.lblTurnover.Location = New System.Drawing.Point(679, 24)
        Me.lblTurnover.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTurnover.AutoSize = False
        Me.lblTurnover.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnover.Name = "lblTurnover"
        Me.lblTurnover.Size = New System.Drawing.Size(260, 36)
        Me.lblTurnover.TabIndex = 62
        Me.lblTurnover.Text = "0.00"
        Me.lblTurnover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = False
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(719, 10)
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 15)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "TOTAL (EX. VAT)"
        '
        'lblInvoices
        '
        Me.lblInvoices.AutoSize = True
        Me.lblInvoices.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblInvoices.Location = New System.Drawing.Point(18, 28)
        Me.lblInvoices.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInvoices.BackColor = System.Drawing.Color.Transparent
        Me.lblInvoices.Name = "lblInvoices"
        Me.lblInvoices.Size = New System.Drawing.Size(13, 13)
        Me.lblInvoices.TabIndex = 60
        Me.lblInvoices.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(20, Me.UPDATE_CHECK_HOURS)
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "INVOICES"
        '
        'tipCreateAPIUser
        '
        Me.tipCreateAPIUser.AutomaticDelay = 250
        Me.tipCreateAPIUser.AutoPopDelay = 8000
        Me.tipCreateAPIUser.InitialDelay = 250
        Me.tipCreateAPIUser.ReshowDelay = 50
        Me.tipCreateAPIUser.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        Me.tipCreateAPIUser.ToolTipTitle = "Create API User"
        '
        'btnTestSageConnections
        '
        Me.btnTestSageConnections.Location = New System.Drawing.Point(636, Me.UPDATE_CHECK_HOURS)
        Me.btnTestSageConnections.Name = "btnTestSageConnections"
        Me.btnTestSageConnections.Size = New System.Drawing.Size(75, 23)
        Me.btnTestSageConnections.TabIndex = 59
        Me.btnTestSageConnections.Text = "Button1"
        Me.btnTestSageConnections.UseVisualStyleBackColor = True
        Me.btnTestSageConnections.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'tmrAutoSync
        '
        Me.tmrAutoSync.Interval = 900000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 516)
        Me.MinimumSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.btnTestSageConnections)
        Me.Controls.Add(Me.grdOutput)
        Me.Controls.Add(Me.pnlValues)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dtInvoiceDate)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "DraraVik from Brightline Software"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlValues.ResumeLayout(False)
        Me.pnlValues.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
