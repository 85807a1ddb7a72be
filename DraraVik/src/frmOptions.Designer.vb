Partial Class frmOptions
    Inherits ThemedForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.hdrSyncWhat = New System.Windows.Forms.Label()
        Me.hdrSyncSchedule = New System.Windows.Forms.Label()
        Me.hdrEmailSettings = New System.Windows.Forms.Label()
        Me.hdrATDownloading = New System.Windows.Forms.Label()
        Me.hdrSageSending = New System.Windows.Forms.Label()
        Me.hdrSageConnection = New System.Windows.Forms.Label()
        Me.hdrLineSage = New System.Windows.Forms.Label()
        Me.hdrLineGrouping = New System.Windows.Forms.Label()
        Me.tabLineItems2 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDepartmentCode = New System.Windows.Forms.TextBox()
        Me.txtCustomProductCode = New System.Windows.Forms.TextBox()
        Me.optCustomProductCode = New System.Windows.Forms.RadioButton()
        Me.optProductSKU = New System.Windows.Forms.RadioButton()
        Me.optMaterialCode = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrderNo = New System.Windows.Forms.TextBox()
        Me.grpLineItemDesigner = New System.Windows.Forms.GroupBox()
        Me.lineSubscription = New DraraVik.ctrlLineItem()
        Me.lineRecurringServiceBundle = New DraraVik.ctrlLineItem()
        Me.lineRecurringService = New DraraVik.ctrlLineItem()
        Me.lstItemTypes = New System.Windows.Forms.ListBox()
        Me.lineLabour = New DraraVik.ctrlLineItem()
        Me.lineProjectCost = New DraraVik.ctrlLineItem()
        Me.lineTicketCost = New DraraVik.ctrlLineItem()
        Me.lineContractBlock = New DraraVik.ctrlLineItem()
        Me.lineSetupFee = New DraraVik.ctrlLineItem()
        Me.lineMilestone = New DraraVik.ctrlLineItem()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkGroupLabourItems = New System.Windows.Forms.CheckBox()
        Me.chkGroupRecurring = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tabSage = New System.Windows.Forms.TabPage()
        Me.chkMultiCurrency = New System.Windows.Forms.CheckBox()
        Me.chkCreateCreditNotes = New System.Windows.Forms.CheckBox()
        Me.txtAnalysis1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.optAccountsTaxCode = New System.Windows.Forms.RadioButton()
        Me.optProductsTaxCode = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optAutotaskPONumbers = New System.Windows.Forms.RadioButton()
        Me.chkSavePONumbers = New System.Windows.Forms.CheckBox()
        Me.optSagePONumbers = New System.Windows.Forms.RadioButton()
        Me.chkUpdateSageProducts = New System.Windows.Forms.CheckBox()
        Me.chkTermsAsAgreed = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optAutotaskInvoiceNumbers = New System.Windows.Forms.RadioButton()
        Me.chkSaveInvoiceNumbers = New System.Windows.Forms.CheckBox()
        Me.optSageInvoiceNumbers = New System.Windows.Forms.RadioButton()
        Me.chkUpdateSageCustomers = New System.Windows.Forms.CheckBox()
        Me.chkCreateCustomers = New System.Windows.Forms.CheckBox()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.txtSagePassword = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSageUsername = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSageDataPath = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnBrowseDataPath = New System.Windows.Forms.Button()
        Me.tabAutotask = New System.Windows.Forms.TabPage()
        Me.chkUseAutotaskInvoiceAddress = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblAPIUser = New System.Windows.Forms.LinkLabel()
        Me.chkUseAutotaskInvoiceDueDate = New System.Windows.Forms.CheckBox()
        Me.chkInvoiceParent = New System.Windows.Forms.CheckBox()
        Me.chkSkipZeroValueLines = New System.Windows.Forms.CheckBox()
        Me.chkUseAutotaskInvoiceDate = New System.Windows.Forms.CheckBox()
        Me.chkDownloadInvoiced = New System.Windows.Forms.CheckBox()
        Me.btnTestAutotask = New System.Windows.Forms.Button()
        Me.txtATPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtATUsername = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tabEmail = New System.Windows.Forms.TabPage()
        Me.chkDisplayReport = New System.Windows.Forms.CheckBox()
        Me.btnSendTestEmail = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmailFrom = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmailTo = New System.Windows.Forms.TextBox()
        Me.chkRequiresAuthentication = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSMTPPassword = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSMTPUsername = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSMTPPort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSMTPServer = New System.Windows.Forms.TextBox()
        Me.chkEmailReport = New System.Windows.Forms.CheckBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.tabNominalCodes = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdInvoiceNominalCodes = New System.Windows.Forms.DataGridView()
        Me.cboAllocationCodes = New System.Windows.Forms.ComboBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDownloadAllocationCodeNames = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNominalCodes = New System.Windows.Forms.TextBox()
        Me.txtDefaultNominalCode = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grdPONominalCodes = New System.Windows.Forms.DataGridView()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboPOAllocationCodes = New System.Windows.Forms.ComboBox()
        Me.btnAddPONominalCode = New System.Windows.Forms.Button()
        Me.txtDefaultPONominalCode = New System.Windows.Forms.TextBox()
        Me.btnDownloadAllocationCodes2 = New System.Windows.Forms.Button()
        Me.txtPONominalCode = New System.Windows.Forms.TextBox()
        Me.btnDeletePONominalCode = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkAutosyncOnStartup = New System.Windows.Forms.CheckBox()
        Me.btnAutoSyncShortcut = New System.Windows.Forms.Button()
        Me.chkAutoSyncPOs = New System.Windows.Forms.CheckBox()
        Me.chkAutoSyncInvoices = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboAutoSyncMinutes = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboAutoSyncPOStatus = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tabMain.SuspendLayout()
        Me.tabLineItems2.SuspendLayout()
        Me.grpLineItemDesigner.SuspendLayout()
        Me.tabSage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAutotask.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEmail.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNominalCodes.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grdInvoiceNominalCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdPONominalCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tabLineItems2)
        Me.tabMain.Controls.Add(Me.tabSage)
        Me.tabMain.Controls.Add(Me.tabAutotask)
        Me.tabMain.Controls.Add(Me.tabEmail)
        Me.tabMain.Controls.Add(Me.tabNominalCodes)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.HotTrack = True
        Me.tabMain.Location = New System.Drawing.Point(12, 12)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(576, 488)
        Me.tabMain.TabIndex = 0
        Me.tabMain.Tag = "general"
        '
        'hdrSyncWhat
        '
        Me.hdrSyncWhat.AutoSize = True
        Me.hdrSyncWhat.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrSyncWhat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrSyncWhat.Location = New System.Drawing.Point(20, 176)
        Me.hdrSyncWhat.Name = "hdrSyncWhat"
        Me.hdrSyncWhat.TabIndex = 99
        Me.hdrSyncWhat.Text = "WHAT TO SYNC"
        '
        'hdrSyncSchedule
        '
        Me.hdrSyncSchedule.AutoSize = True
        Me.hdrSyncSchedule.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrSyncSchedule.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrSyncSchedule.Location = New System.Drawing.Point(20, 82)
        Me.hdrSyncSchedule.Name = "hdrSyncSchedule"
        Me.hdrSyncSchedule.TabIndex = 99
        Me.hdrSyncSchedule.Text = "SCHEDULE"
        '
        'hdrEmailSettings
        '
        Me.hdrEmailSettings.AutoSize = True
        Me.hdrEmailSettings.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrEmailSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrEmailSettings.Location = New System.Drawing.Point(20, 82)
        Me.hdrEmailSettings.Name = "hdrEmailSettings"
        Me.hdrEmailSettings.TabIndex = 99
        Me.hdrEmailSettings.Text = "EMAIL SETTINGS"
        '
        'hdrATDownloading
        '
        Me.hdrATDownloading.AutoSize = True
        Me.hdrATDownloading.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrATDownloading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrATDownloading.Location = New System.Drawing.Point(20, 142)
        Me.hdrATDownloading.Name = "hdrATDownloading"
        Me.hdrATDownloading.TabIndex = 99
        Me.hdrATDownloading.Text = "DOWNLOADING INVOICES"
        '
        'hdrSageSending
        '
        Me.hdrSageSending.AutoSize = True
        Me.hdrSageSending.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrSageSending.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrSageSending.Location = New System.Drawing.Point(20, 142)
        Me.hdrSageSending.Name = "hdrSageSending"
        Me.hdrSageSending.TabIndex = 99
        Me.hdrSageSending.Text = "WHEN SENDING TO SAGE"
        '
        'hdrSageConnection
        '
        Me.hdrSageConnection.AutoSize = True
        Me.hdrSageConnection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrSageConnection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrSageConnection.Location = New System.Drawing.Point(64, 18)
        Me.hdrSageConnection.Name = "hdrSageConnection"
        Me.hdrSageConnection.TabIndex = 99
        Me.hdrSageConnection.Text = "SAGE COMPANY"
        '
        'hdrLineSage
        '
        Me.hdrLineSage.AutoSize = True
        Me.hdrLineSage.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrLineSage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrLineSage.Location = New System.Drawing.Point(20, 142)
        Me.hdrLineSage.Name = "hdrLineSage"
        Me.hdrLineSage.TabIndex = 99
        Me.hdrLineSage.Text = "SAGE FIELDS"
        '
        'hdrLineGrouping
        '
        Me.hdrLineGrouping.AutoSize = True
        Me.hdrLineGrouping.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdrLineGrouping.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.hdrLineGrouping.Location = New System.Drawing.Point(20, 58)
        Me.hdrLineGrouping.Name = "hdrLineGrouping"
        Me.hdrLineGrouping.TabIndex = 99
        Me.hdrLineGrouping.Text = "GROUPING"
        '
        'tabLineItems2
        '
        Me.tabLineItems2.Controls.Add(Me.hdrLineSage)
        Me.tabLineItems2.Controls.Add(Me.hdrLineGrouping)
        Me.tabLineItems2.Controls.Add(Me.Label14)
        Me.tabLineItems2.Controls.Add(Me.txtDepartmentCode)
        Me.tabLineItems2.Controls.Add(Me.txtCustomProductCode)
        Me.tabLineItems2.Controls.Add(Me.optCustomProductCode)
        Me.tabLineItems2.Controls.Add(Me.optProductSKU)
        Me.tabLineItems2.Controls.Add(Me.optMaterialCode)
        Me.tabLineItems2.Controls.Add(Me.Label4)
        Me.tabLineItems2.Controls.Add(Me.txtOrderNo)
        Me.tabLineItems2.Controls.Add(Me.grpLineItemDesigner)
        Me.tabLineItems2.Controls.Add(Me.Label18)
        Me.tabLineItems2.Controls.Add(Me.chkGroupLabourItems)
        Me.tabLineItems2.Controls.Add(Me.chkGroupRecurring)
        Me.tabLineItems2.Controls.Add(Me.Label21)
        Me.tabLineItems2.Location = New System.Drawing.Point(4, 22)
        Me.tabLineItems2.Name = "tabLineItems2"
        Me.tabLineItems2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLineItems2.Size = New System.Drawing.Size(568, 462)
        Me.tabLineItems2.TabIndex = 5
        Me.tabLineItems2.Tag = "lineitem"
        Me.tabLineItems2.Text = "Line Items"
        Me.tabLineItems2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Department code"
        '
        'txtDepartmentCode
        '
        Me.txtDepartmentCode.Location = New System.Drawing.Point(130, 192)
        Me.txtDepartmentCode.MaxLength = 200
        Me.txtDepartmentCode.Name = "txtDepartmentCode"
        Me.txtDepartmentCode.Size = New System.Drawing.Size(150, 22)
        Me.txtDepartmentCode.TabIndex = 81
        '
        'txtCustomProductCode
        '
        Me.txtCustomProductCode.Enabled = False
        Me.txtCustomProductCode.Location = New System.Drawing.Point(318, 152)
        Me.txtCustomProductCode.Name = "txtCustomProductCode"
        Me.txtCustomProductCode.Size = New System.Drawing.Size(230, 22)
        Me.txtCustomProductCode.TabIndex = 79
        '
        'optCustomProductCode
        '
        Me.optCustomProductCode.AutoSize = True
        Me.optCustomProductCode.Location = New System.Drawing.Point(300, 128)
        Me.optCustomProductCode.Name = "optCustomProductCode"
        Me.optCustomProductCode.Size = New System.Drawing.Size(192, 17)
        Me.optCustomProductCode.TabIndex = 78
        Me.optCustomProductCode.TabStop = True
        Me.optCustomProductCode.Text = "Use this product code:"
        Me.optCustomProductCode.UseVisualStyleBackColor = True
        '
        'optProductSKU
        '
        Me.optProductSKU.AutoSize = True
        Me.optProductSKU.Location = New System.Drawing.Point(300, 104)
        Me.optProductSKU.Name = "optProductSKU"
        Me.optProductSKU.Size = New System.Drawing.Size(88, 17)
        Me.optProductSKU.TabIndex = 77
        Me.optProductSKU.TabStop = True
        Me.optProductSKU.Text = "Product SKU"
        Me.optProductSKU.UseVisualStyleBackColor = True
        '
        'optMaterialCode
        '
        Me.optMaterialCode.AutoSize = True
        Me.optMaterialCode.Location = New System.Drawing.Point(300, 80)
        Me.optMaterialCode.Name = "optMaterialCode"
        Me.optMaterialCode.Size = New System.Drawing.Size(97, 17)
        Me.optMaterialCode.TabIndex = 76
        Me.optMaterialCode.TabStop = True
        Me.optMaterialCode.Text = "Material Code"
        Me.optMaterialCode.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 167)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Order no."
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Location = New System.Drawing.Point(130, 164)
        Me.txtOrderNo.MaxLength = 200
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(150, 22)
        Me.txtOrderNo.TabIndex = 75
        '
        'grpLineItemDesigner
        '
        Me.grpLineItemDesigner.Controls.Add(Me.lineSubscription)
        Me.grpLineItemDesigner.Controls.Add(Me.lineRecurringServiceBundle)
        Me.grpLineItemDesigner.Controls.Add(Me.lineRecurringService)
        Me.grpLineItemDesigner.Controls.Add(Me.lstItemTypes)
        Me.grpLineItemDesigner.Controls.Add(Me.lineLabour)
        Me.grpLineItemDesigner.Controls.Add(Me.lineProjectCost)
        Me.grpLineItemDesigner.Controls.Add(Me.lineTicketCost)
        Me.grpLineItemDesigner.Controls.Add(Me.lineContractBlock)
        Me.grpLineItemDesigner.Controls.Add(Me.lineSetupFee)
        Me.grpLineItemDesigner.Controls.Add(Me.lineMilestone)
        Me.grpLineItemDesigner.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLineItemDesigner.Location = New System.Drawing.Point(20, 232)
        Me.grpLineItemDesigner.Name = "grpLineItemDesigner"
        Me.grpLineItemDesigner.Size = New System.Drawing.Size(528, 214)
        Me.grpLineItemDesigner.TabIndex = 73
        Me.grpLineItemDesigner.TabStop = False
        Me.grpLineItemDesigner.Text = "Line Item Designer"
        '
        'lineSubscription
        '
        Me.lineSubscription.Comment1 = ""
        Me.lineSubscription.Comment2 = ""
        Me.lineSubscription.Description = ""
        Me.lineSubscription.Details = ""
        Me.lineSubscription.Location = New System.Drawing.Point(302, 52)
        Me.lineSubscription.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineSubscription.Name = "lineSubscription"
        Me.lineSubscription.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineSubscription.Size = New System.Drawing.Size(122, 21)
        Me.lineSubscription.TabIndex = 55
        Me.lineSubscription.Visible = False
        '
        'lineRecurringServiceBundle
        '
        Me.lineRecurringServiceBundle.Comment1 = ""
        Me.lineRecurringServiceBundle.Comment2 = ""
        Me.lineRecurringServiceBundle.Description = ""
        Me.lineRecurringServiceBundle.Details = ""
        Me.lineRecurringServiceBundle.Location = New System.Drawing.Point(302, 27)
        Me.lineRecurringServiceBundle.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineRecurringServiceBundle.Name = "lineRecurringServiceBundle"
        Me.lineRecurringServiceBundle.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineRecurringServiceBundle.Size = New System.Drawing.Size(122, 19)
        Me.lineRecurringServiceBundle.TabIndex = 54
        Me.lineRecurringServiceBundle.Visible = False
        '
        'lineRecurringService
        '
        Me.lineRecurringService.Comment1 = ""
        Me.lineRecurringService.Comment2 = ""
        Me.lineRecurringService.Description = ""
        Me.lineRecurringService.Details = ""
        Me.lineRecurringService.Location = New System.Drawing.Point(164, 170)
        Me.lineRecurringService.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineRecurringService.Name = "lineRecurringService"
        Me.lineRecurringService.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineRecurringService.Size = New System.Drawing.Size(122, 19)
        Me.lineRecurringService.TabIndex = 53
        Me.lineRecurringService.Visible = False
        '
        'lstItemTypes
        '
        Me.lstItemTypes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstItemTypes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstItemTypes.FormattingEnabled = True
        Me.lstItemTypes.ItemHeight = 15
        Me.lstItemTypes.Items.AddRange(New Object() {"Labour", "Project Cost", "Ticket Cost", "Setup Fee", "Milestone", "Contract Block", "Recurring Service", "Recurring Service Bundle", "Subscription"})
        Me.lstItemTypes.Location = New System.Drawing.Point(14, 26)
        Me.lstItemTypes.Name = "lstItemTypes"
        Me.lstItemTypes.Size = New System.Drawing.Size(160, 176)
        Me.lstItemTypes.TabIndex = 4
        '
        'lineLabour
        '
        Me.lineLabour.Comment1 = ""
        Me.lineLabour.Comment2 = ""
        Me.lineLabour.Description = ""
        Me.lineLabour.Details = ""
        Me.lineLabour.Location = New System.Drawing.Point(164, 21)
        Me.lineLabour.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineLabour.Name = "lineLabour"
        Me.lineLabour.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineLabour.Size = New System.Drawing.Size(122, 19)
        Me.lineLabour.TabIndex = 47
        Me.lineLabour.Visible = False
        '
        'lineProjectCost
        '
        Me.lineProjectCost.Comment1 = ""
        Me.lineProjectCost.Comment2 = ""
        Me.lineProjectCost.Description = ""
        Me.lineProjectCost.Details = ""
        Me.lineProjectCost.Location = New System.Drawing.Point(164, 46)
        Me.lineProjectCost.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineProjectCost.Name = "lineProjectCost"
        Me.lineProjectCost.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineProjectCost.Size = New System.Drawing.Size(122, 19)
        Me.lineProjectCost.TabIndex = 48
        Me.lineProjectCost.Visible = False
        '
        'lineTicketCost
        '
        Me.lineTicketCost.Comment1 = ""
        Me.lineTicketCost.Comment2 = ""
        Me.lineTicketCost.Description = ""
        Me.lineTicketCost.Details = ""
        Me.lineTicketCost.Location = New System.Drawing.Point(164, 71)
        Me.lineTicketCost.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineTicketCost.Name = "lineTicketCost"
        Me.lineTicketCost.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineTicketCost.Size = New System.Drawing.Size(122, 19)
        Me.lineTicketCost.TabIndex = 49
        Me.lineTicketCost.Visible = False
        '
        'lineContractBlock
        '
        Me.lineContractBlock.Comment1 = ""
        Me.lineContractBlock.Comment2 = ""
        Me.lineContractBlock.Description = ""
        Me.lineContractBlock.Details = ""
        Me.lineContractBlock.Location = New System.Drawing.Point(164, 144)
        Me.lineContractBlock.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineContractBlock.Name = "lineContractBlock"
        Me.lineContractBlock.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineContractBlock.Size = New System.Drawing.Size(122, 19)
        Me.lineContractBlock.TabIndex = 52
        Me.lineContractBlock.Visible = False
        '
        'lineSetupFee
        '
        Me.lineSetupFee.Comment1 = ""
        Me.lineSetupFee.Comment2 = ""
        Me.lineSetupFee.Description = ""
        Me.lineSetupFee.Details = ""
        Me.lineSetupFee.Location = New System.Drawing.Point(164, 96)
        Me.lineSetupFee.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineSetupFee.Name = "lineSetupFee"
        Me.lineSetupFee.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineSetupFee.Size = New System.Drawing.Size(122, 19)
        Me.lineSetupFee.TabIndex = 50
        Me.lineSetupFee.Visible = False
        '
        'lineMilestone
        '
        Me.lineMilestone.Comment1 = ""
        Me.lineMilestone.Comment2 = ""
        Me.lineMilestone.Description = ""
        Me.lineMilestone.Details = ""
        Me.lineMilestone.Location = New System.Drawing.Point(164, 121)
        Me.lineMilestone.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.lineMilestone.Name = "lineMilestone"
        Me.lineMilestone.SageItemType = clsSage50.StockItemType.StockItem
        Me.lineMilestone.Size = New System.Drawing.Size(122, 19)
        Me.lineMilestone.TabIndex = 51
        Me.lineMilestone.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(300, 58)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(213, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "PRODUCT CODE"
        '
        'chkGroupLabourItems
        '
        Me.chkGroupLabourItems.AutoSize = True
        Me.chkGroupLabourItems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroupLabourItems.Location = New System.Drawing.Point(20, 104)
        Me.chkGroupLabourItems.Name = "chkGroupLabourItems"
        Me.chkGroupLabourItems.Size = New System.Drawing.Size(183, 17)
        Me.chkGroupLabourItems.TabIndex = 48
        Me.chkGroupLabourItems.Text = "Group Labour Items on Tickets"
        Me.chkGroupLabourItems.UseVisualStyleBackColor = True
        '
        'chkGroupRecurring
        '
        Me.chkGroupRecurring.AutoSize = True
        Me.chkGroupRecurring.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroupRecurring.Location = New System.Drawing.Point(20, 80)
        Me.chkGroupRecurring.Name = "chkGroupRecurring"
        Me.chkGroupRecurring.Size = New System.Drawing.Size(155, 17)
        Me.chkGroupRecurring.TabIndex = 5
        Me.chkGroupRecurring.Text = "Group Recurring Services"
        Me.chkGroupRecurring.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(20, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(528, 34)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Any changes you make here will not take effect until you Import/Download your invo" &
    "ices again."
        '
        'tabSage
        '
        Me.tabSage.Controls.Add(Me.hdrSageSending)
        Me.tabSage.Controls.Add(Me.hdrSageConnection)
        Me.tabSage.Controls.Add(Me.chkMultiCurrency)
        Me.tabSage.Controls.Add(Me.chkCreateCreditNotes)
        Me.tabSage.Controls.Add(Me.txtAnalysis1)
        Me.tabSage.Controls.Add(Me.Label22)
        Me.tabSage.Controls.Add(Me.Label19)
        Me.tabSage.Controls.Add(Me.optAccountsTaxCode)
        Me.tabSage.Controls.Add(Me.optProductsTaxCode)
        Me.tabSage.Controls.Add(Me.GroupBox3)
        Me.tabSage.Controls.Add(Me.chkUpdateSageProducts)
        Me.tabSage.Controls.Add(Me.chkTermsAsAgreed)
        Me.tabSage.Controls.Add(Me.GroupBox2)
        Me.tabSage.Controls.Add(Me.chkUpdateSageCustomers)
        Me.tabSage.Controls.Add(Me.chkCreateCustomers)
        Me.tabSage.Controls.Add(Me.btnTestConnection)
        Me.tabSage.Controls.Add(Me.txtSagePassword)
        Me.tabSage.Controls.Add(Me.Label11)
        Me.tabSage.Controls.Add(Me.txtSageUsername)
        Me.tabSage.Controls.Add(Me.Label10)
        Me.tabSage.Controls.Add(Me.txtSageDataPath)
        Me.tabSage.Controls.Add(Me.Label8)
        Me.tabSage.Controls.Add(Me.PictureBox1)
        Me.tabSage.Controls.Add(Me.btnBrowseDataPath)
        Me.tabSage.Location = New System.Drawing.Point(4, 22)
        Me.tabSage.Name = "tabSage"
        Me.tabSage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSage.Size = New System.Drawing.Size(568, 462)
        Me.tabSage.TabIndex = 1
        Me.tabSage.Tag = "sage"
        Me.tabSage.Text = "Sage"
        Me.tabSage.UseVisualStyleBackColor = True
        '
        'chkMultiCurrency
        '
        Me.chkMultiCurrency.AutoSize = True
        Me.chkMultiCurrency.Location = New System.Drawing.Point(20, 284)
        Me.chkMultiCurrency.Name = "chkMultiCurrency"
        Me.chkMultiCurrency.Size = New System.Drawing.Size(140, 17)
        Me.chkMultiCurrency.TabIndex = 80
        Me.chkMultiCurrency.Text = "Enable Multi-Currency"
        Me.chkMultiCurrency.UseVisualStyleBackColor = True
        '
        'chkCreateCreditNotes
        '
        Me.chkCreateCreditNotes.AutoSize = True
        Me.chkCreateCreditNotes.Location = New System.Drawing.Point(20, 260)
        Me.chkCreateCreditNotes.Name = "chkCreateCreditNotes"
        Me.chkCreateCreditNotes.Size = New System.Drawing.Size(126, 17)
        Me.chkCreateCreditNotes.TabIndex = 79
        Me.chkCreateCreditNotes.Text = "Create Credit Notes"
        Me.chkCreateCreditNotes.UseVisualStyleBackColor = True
        '
        'txtAnalysis1
        '
        Me.txtAnalysis1.Location = New System.Drawing.Point(300, 244)
        Me.txtAnalysis1.MaxLength = 50
        Me.txtAnalysis1.Name = "txtAnalysis1"
        Me.txtAnalysis1.Size = New System.Drawing.Size(200, 22)
        Me.txtAnalysis1.TabIndex = 77
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 78
        Me.Label22.Text = "Insert into Analysis 1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(300, 142)
        Me.Label19.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(122, 13)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "TAX CODE"
        '
        'optAccountsTaxCode
        '
        Me.optAccountsTaxCode.AutoSize = True
        Me.optAccountsTaxCode.Location = New System.Drawing.Point(300, 164)
        Me.optAccountsTaxCode.Name = "optAccountsTaxCode"
        Me.optAccountsTaxCode.Size = New System.Drawing.Size(162, 17)
        Me.optAccountsTaxCode.TabIndex = 75
        Me.optAccountsTaxCode.Text = "Accounts Default Tax Code"
        Me.optAccountsTaxCode.UseVisualStyleBackColor = True
        '
        'optProductsTaxCode
        '
        Me.optProductsTaxCode.AutoSize = True
        Me.optProductsTaxCode.Checked = True
        Me.optProductsTaxCode.Location = New System.Drawing.Point(300, 188)
        Me.optProductsTaxCode.Name = "optProductsTaxCode"
        Me.optProductsTaxCode.Size = New System.Drawing.Size(160, 17)
        Me.optProductsTaxCode.TabIndex = 74
        Me.optProductsTaxCode.TabStop = True
        Me.optProductsTaxCode.Text = "Products Default Tax Code"
        Me.optProductsTaxCode.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optAutotaskPONumbers)
        Me.GroupBox3.Controls.Add(Me.chkSavePONumbers)
        Me.GroupBox3.Controls.Add(Me.optSagePONumbers)
        Me.GroupBox3.Location = New System.Drawing.Point(290, 320)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(258, 100)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Purchase Order Numbers"
        '
        'optAutotaskPONumbers
        '
        Me.optAutotaskPONumbers.AutoSize = True
        Me.optAutotaskPONumbers.Location = New System.Drawing.Point(12, 23)
        Me.optAutotaskPONumbers.Name = "optAutotaskPONumbers"
        Me.optAutotaskPONumbers.Size = New System.Drawing.Size(160, 17)
        Me.optAutotaskPONumbers.TabIndex = 1
        Me.optAutotaskPONumbers.Text = "Use Autotask PO Numbers"
        Me.optAutotaskPONumbers.UseVisualStyleBackColor = True
        '
        'chkSavePONumbers
        '
        Me.chkSavePONumbers.AutoSize = True
        Me.chkSavePONumbers.Checked = True
        Me.chkSavePONumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSavePONumbers.Location = New System.Drawing.Point(32, 69)
        Me.chkSavePONumbers.Name = "chkSavePONumbers"
        Me.chkSavePONumbers.Size = New System.Drawing.Size(168, 17)
        Me.chkSavePONumbers.TabIndex = 64
        Me.chkSavePONumbers.Text = "Save them back to Autotask"
        Me.chkSavePONumbers.UseVisualStyleBackColor = True
        '
        'optSagePONumbers
        '
        Me.optSagePONumbers.AutoSize = True
        Me.optSagePONumbers.Checked = True
        Me.optSagePONumbers.Location = New System.Drawing.Point(12, 46)
        Me.optSagePONumbers.Name = "optSagePONumbers"
        Me.optSagePONumbers.Size = New System.Drawing.Size(139, 17)
        Me.optSagePONumbers.TabIndex = 0
        Me.optSagePONumbers.TabStop = True
        Me.optSagePONumbers.Text = "Use Sage PO Numbers"
        Me.optSagePONumbers.UseVisualStyleBackColor = True
        '
        'chkUpdateSageProducts
        '
        Me.chkUpdateSageProducts.AutoSize = True
        Me.chkUpdateSageProducts.Location = New System.Drawing.Point(20, 212)
        Me.chkUpdateSageProducts.Name = "chkUpdateSageProducts"
        Me.chkUpdateSageProducts.Size = New System.Drawing.Size(140, 17)
        Me.chkUpdateSageProducts.TabIndex = 70
        Me.chkUpdateSageProducts.Text = "Update Sage Products"
        Me.chkUpdateSageProducts.UseVisualStyleBackColor = True
        '
        'chkTermsAsAgreed
        '
        Me.chkTermsAsAgreed.AutoSize = True
        Me.chkTermsAsAgreed.Checked = True
        Me.chkTermsAsAgreed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTermsAsAgreed.Location = New System.Drawing.Point(20, 236)
        Me.chkTermsAsAgreed.Name = "chkTermsAsAgreed"
        Me.chkTermsAsAgreed.Size = New System.Drawing.Size(138, 17)
        Me.chkTermsAsAgreed.TabIndex = 68
        Me.chkTermsAsAgreed.Text = "Mark Terms as Agreed"
        Me.chkTermsAsAgreed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optAutotaskInvoiceNumbers)
        Me.GroupBox2.Controls.Add(Me.chkSaveInvoiceNumbers)
        Me.GroupBox2.Controls.Add(Me.optSageInvoiceNumbers)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 320)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 100)
        Me.GroupBox2.TabIndex = 65
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Invoice Numbers"
        '
        'optAutotaskInvoiceNumbers
        '
        Me.optAutotaskInvoiceNumbers.AutoSize = True
        Me.optAutotaskInvoiceNumbers.Location = New System.Drawing.Point(12, 23)
        Me.optAutotaskInvoiceNumbers.Name = "optAutotaskInvoiceNumbers"
        Me.optAutotaskInvoiceNumbers.Size = New System.Drawing.Size(181, 17)
        Me.optAutotaskInvoiceNumbers.TabIndex = 1
        Me.optAutotaskInvoiceNumbers.Text = "Use Autotask Invoice Numbers"
        Me.optAutotaskInvoiceNumbers.UseVisualStyleBackColor = True
        '
        'chkSaveInvoiceNumbers
        '
        Me.chkSaveInvoiceNumbers.AutoSize = True
        Me.chkSaveInvoiceNumbers.Checked = True
        Me.chkSaveInvoiceNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveInvoiceNumbers.Location = New System.Drawing.Point(32, 69)
        Me.chkSaveInvoiceNumbers.Name = "chkSaveInvoiceNumbers"
        Me.chkSaveInvoiceNumbers.Size = New System.Drawing.Size(168, 17)
        Me.chkSaveInvoiceNumbers.TabIndex = 64
        Me.chkSaveInvoiceNumbers.Text = "Save them back to Autotask"
        Me.chkSaveInvoiceNumbers.UseVisualStyleBackColor = True
        '
        'optSageInvoiceNumbers
        '
        Me.optSageInvoiceNumbers.AutoSize = True
        Me.optSageInvoiceNumbers.Checked = True
        Me.optSageInvoiceNumbers.Location = New System.Drawing.Point(12, 46)
        Me.optSageInvoiceNumbers.Name = "optSageInvoiceNumbers"
        Me.optSageInvoiceNumbers.Size = New System.Drawing.Size(160, 17)
        Me.optSageInvoiceNumbers.TabIndex = 0
        Me.optSageInvoiceNumbers.TabStop = True
        Me.optSageInvoiceNumbers.Text = "Use Sage Invoice Numbers"
        Me.optSageInvoiceNumbers.UseVisualStyleBackColor = True
        '
        'chkUpdateSageCustomers
        '
        Me.chkUpdateSageCustomers.AutoSize = True
        Me.chkUpdateSageCustomers.Checked = True
        Me.chkUpdateSageCustomers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateSageCustomers.Location = New System.Drawing.Point(20, 188)
        Me.chkUpdateSageCustomers.Name = "chkUpdateSageCustomers"
        Me.chkUpdateSageCustomers.Size = New System.Drawing.Size(149, 17)
        Me.chkUpdateSageCustomers.TabIndex = 6
        Me.chkUpdateSageCustomers.Text = "Update Sage Customers"
        Me.chkUpdateSageCustomers.UseVisualStyleBackColor = True
        '
        'chkCreateCustomers
        '
        Me.chkCreateCustomers.AutoSize = True
        Me.chkCreateCustomers.Checked = True
        Me.chkCreateCustomers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateCustomers.Location = New System.Drawing.Point(20, 164)
        Me.chkCreateCustomers.Name = "chkCreateCustomers"
        Me.chkCreateCustomers.Size = New System.Drawing.Size(159, 17)
        Me.chkCreateCustomers.TabIndex = 5
        Me.chkCreateCustomers.Text = "Create Missing Customers"
        Me.chkCreateCustomers.UseVisualStyleBackColor = True
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Location = New System.Drawing.Point(350, 71)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(150, 50)
        Me.btnTestConnection.TabIndex = 4
        Me.btnTestConnection.Text = "Test Connection"
        Me.btnTestConnection.UseVisualStyleBackColor = True
        '
        'txtSagePassword
        '
        Me.txtSagePassword.Location = New System.Drawing.Point(160, 99)
        Me.txtSagePassword.MaxLength = 50
        Me.txtSagePassword.Name = "txtSagePassword"
        Me.txtSagePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSagePassword.Size = New System.Drawing.Size(180, 22)
        Me.txtSagePassword.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(64, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "Password"
        '
        'txtSageUsername
        '
        Me.txtSageUsername.Location = New System.Drawing.Point(160, 71)
        Me.txtSageUsername.MaxLength = 50
        Me.txtSageUsername.Name = "txtSageUsername"
        Me.txtSageUsername.Size = New System.Drawing.Size(180, 22)
        Me.txtSageUsername.TabIndex = 2
        Me.txtSageUsername.Text = "Manager"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(64, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Username"
        '
        'txtSageDataPath
        '
        Me.txtSageDataPath.Location = New System.Drawing.Point(160, 43)
        Me.txtSageDataPath.Name = "txtSageDataPath"
        Me.txtSageDataPath.ReadOnly = True
        Me.txtSageDataPath.Size = New System.Drawing.Size(300, 22)
        Me.txtSageDataPath.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(64, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Data path"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'btnBrowseDataPath
        '
        Me.btnBrowseDataPath.Image = My.Resources.Resources.folder2
        Me.btnBrowseDataPath.Location = New System.Drawing.Point(466, 42)
        Me.btnBrowseDataPath.Name = "btnBrowseDataPath"
        Me.btnBrowseDataPath.Size = New System.Drawing.Size(34, 25)
        Me.btnBrowseDataPath.TabIndex = 1
        Me.btnBrowseDataPath.UseVisualStyleBackColor = True
        '
        'tabAutotask
        '
        Me.tabAutotask.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabAutotask.Controls.Add(Me.hdrATDownloading)
        Me.tabAutotask.Controls.Add(Me.chkUseAutotaskInvoiceAddress)
        Me.tabAutotask.Controls.Add(Me.Label3)
        Me.tabAutotask.Controls.Add(Me.lblAPIUser)
        Me.tabAutotask.Controls.Add(Me.chkUseAutotaskInvoiceDueDate)
        Me.tabAutotask.Controls.Add(Me.chkInvoiceParent)
        Me.tabAutotask.Controls.Add(Me.chkSkipZeroValueLines)
        Me.tabAutotask.Controls.Add(Me.chkUseAutotaskInvoiceDate)
        Me.tabAutotask.Controls.Add(Me.chkDownloadInvoiced)
        Me.tabAutotask.Controls.Add(Me.btnTestAutotask)
        Me.tabAutotask.Controls.Add(Me.txtATPassword)
        Me.tabAutotask.Controls.Add(Me.Label2)
        Me.tabAutotask.Controls.Add(Me.txtATUsername)
        Me.tabAutotask.Controls.Add(Me.Label1)
        Me.tabAutotask.Controls.Add(Me.PictureBox2)
        Me.tabAutotask.Location = New System.Drawing.Point(4, 22)
        Me.tabAutotask.Name = "tabAutotask"
        Me.tabAutotask.Size = New System.Drawing.Size(568, 462)
        Me.tabAutotask.TabIndex = 2
        Me.tabAutotask.Tag = "autotask"
        Me.tabAutotask.Text = "Autotask"
        Me.tabAutotask.UseVisualStyleBackColor = True
        '
        'chkUseAutotaskInvoiceAddress
        '
        Me.chkUseAutotaskInvoiceAddress.AutoSize = True
        Me.chkUseAutotaskInvoiceAddress.Location = New System.Drawing.Point(20, 236)
        Me.chkUseAutotaskInvoiceAddress.Name = "chkUseAutotaskInvoiceAddress"
        Me.chkUseAutotaskInvoiceAddress.Size = New System.Drawing.Size(243, 17)
        Me.chkUseAutotaskInvoiceAddress.TabIndex = 73
        Me.chkUseAutotaskInvoiceAddress.Text = "Use Invoice Address from Autotask Invoice"
        Me.chkUseAutotaskInvoiceAddress.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 17)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Autotask API user"
        '
        'lblAPIUser
        '
        Me.lblAPIUser.AutoSize = True
        Me.lblAPIUser.Location = New System.Drawing.Point(64, 38)
        Me.lblAPIUser.Name = "lblAPIUser"
        Me.lblAPIUser.Size = New System.Drawing.Size(206, 13)
        Me.lblAPIUser.TabIndex = 71
        Me.lblAPIUser.TabStop = True
        Me.lblAPIUser.Text = "Click here for help creating an API user"
        '
        'chkUseAutotaskInvoiceDueDate
        '
        Me.chkUseAutotaskInvoiceDueDate.AutoSize = True
        Me.chkUseAutotaskInvoiceDueDate.Location = New System.Drawing.Point(20, 212)
        Me.chkUseAutotaskInvoiceDueDate.Name = "chkUseAutotaskInvoiceDueDate"
        Me.chkUseAutotaskInvoiceDueDate.Size = New System.Drawing.Size(211, 17)
        Me.chkUseAutotaskInvoiceDueDate.TabIndex = 70
        Me.chkUseAutotaskInvoiceDueDate.Text = "Use Invoice Due Date from Autotask"
        Me.chkUseAutotaskInvoiceDueDate.UseVisualStyleBackColor = True
        '
        'chkInvoiceParent
        '
        Me.chkInvoiceParent.AutoSize = True
        Me.chkInvoiceParent.Location = New System.Drawing.Point(20, 260)
        Me.chkInvoiceParent.Name = "chkInvoiceParent"
        Me.chkInvoiceParent.Size = New System.Drawing.Size(149, 17)
        Me.chkInvoiceParent.TabIndex = 68
        Me.chkInvoiceParent.Text = "Invoice Parent Company"
        Me.chkInvoiceParent.UseVisualStyleBackColor = True
        '
        'chkSkipZeroValueLines
        '
        Me.chkSkipZeroValueLines.AutoSize = True
        Me.chkSkipZeroValueLines.Location = New System.Drawing.Point(20, 284)
        Me.chkSkipZeroValueLines.Name = "chkSkipZeroValueLines"
        Me.chkSkipZeroValueLines.Size = New System.Drawing.Size(134, 17)
        Me.chkSkipZeroValueLines.TabIndex = 67
        Me.chkSkipZeroValueLines.Text = "Skip Zero Value Lines"
        Me.chkSkipZeroValueLines.UseVisualStyleBackColor = True
        '
        'chkUseAutotaskInvoiceDate
        '
        Me.chkUseAutotaskInvoiceDate.AutoSize = True
        Me.chkUseAutotaskInvoiceDate.Location = New System.Drawing.Point(20, 188)
        Me.chkUseAutotaskInvoiceDate.Name = "chkUseAutotaskInvoiceDate"
        Me.chkUseAutotaskInvoiceDate.Size = New System.Drawing.Size(187, 17)
        Me.chkUseAutotaskInvoiceDate.TabIndex = 63
        Me.chkUseAutotaskInvoiceDate.Text = "Use Invoice Date from Autotask"
        Me.chkUseAutotaskInvoiceDate.UseVisualStyleBackColor = True
        '
        'chkDownloadInvoiced
        '
        Me.chkDownloadInvoiced.AutoSize = True
        Me.chkDownloadInvoiced.Location = New System.Drawing.Point(20, 164)
        Me.chkDownloadInvoiced.Name = "chkDownloadInvoiced"
        Me.chkDownloadInvoiced.Size = New System.Drawing.Size(225, 17)
        Me.chkDownloadInvoiced.TabIndex = 4
        Me.chkDownloadInvoiced.Text = "Download invoices marked as invoiced"
        Me.chkDownloadInvoiced.UseVisualStyleBackColor = True
        '
        'btnTestAutotask
        '
        Me.btnTestAutotask.Location = New System.Drawing.Point(350, 71)
        Me.btnTestAutotask.Name = "btnTestAutotask"
        Me.btnTestAutotask.Size = New System.Drawing.Size(150, 50)
        Me.btnTestAutotask.TabIndex = 3
        Me.btnTestAutotask.Text = "Test Connection"
        Me.btnTestAutotask.UseVisualStyleBackColor = True
        '
        'txtATPassword
        '
        Me.txtATPassword.Location = New System.Drawing.Point(160, 99)
        Me.txtATPassword.MaxLength = 100
        Me.txtATPassword.Name = "txtATPassword"
        Me.txtATPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtATPassword.Size = New System.Drawing.Size(180, 22)
        Me.txtATPassword.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        '
        'txtATUsername
        '
        Me.txtATUsername.Location = New System.Drawing.Point(160, 71)
        Me.txtATUsername.MaxLength = 100
        Me.txtATUsername.Name = "txtATUsername"
        Me.txtATUsername.Size = New System.Drawing.Size(180, 22)
        Me.txtATUsername.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Username"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(20, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 61
        Me.PictureBox2.TabStop = False
        '
        'tabEmail
        '
        Me.tabEmail.Controls.Add(Me.hdrEmailSettings)
        Me.tabEmail.Controls.Add(Me.chkDisplayReport)
        Me.tabEmail.Controls.Add(Me.btnSendTestEmail)
        Me.tabEmail.Controls.Add(Me.Label13)
        Me.tabEmail.Controls.Add(Me.txtEmailFrom)
        Me.tabEmail.Controls.Add(Me.Label12)
        Me.tabEmail.Controls.Add(Me.txtEmailTo)
        Me.tabEmail.Controls.Add(Me.chkRequiresAuthentication)
        Me.tabEmail.Controls.Add(Me.Label7)
        Me.tabEmail.Controls.Add(Me.txtSMTPPassword)
        Me.tabEmail.Controls.Add(Me.Label9)
        Me.tabEmail.Controls.Add(Me.txtSMTPUsername)
        Me.tabEmail.Controls.Add(Me.Label6)
        Me.tabEmail.Controls.Add(Me.txtSMTPPort)
        Me.tabEmail.Controls.Add(Me.Label5)
        Me.tabEmail.Controls.Add(Me.txtSMTPServer)
        Me.tabEmail.Controls.Add(Me.chkEmailReport)
        Me.tabEmail.Controls.Add(Me.PictureBox3)
        Me.tabEmail.Location = New System.Drawing.Point(4, 22)
        Me.tabEmail.Name = "tabEmail"
        Me.tabEmail.Size = New System.Drawing.Size(568, 462)
        Me.tabEmail.TabIndex = 3
        Me.tabEmail.Tag = "email"
        Me.tabEmail.Text = "Report"
        Me.tabEmail.UseVisualStyleBackColor = True
        '
        'chkDisplayReport
        '
        Me.chkDisplayReport.AutoSize = True
        Me.chkDisplayReport.Location = New System.Drawing.Point(64, 18)
        Me.chkDisplayReport.Name = "chkDisplayReport"
        Me.chkDisplayReport.Size = New System.Drawing.Size(200, 17)
        Me.chkDisplayReport.TabIndex = 15
        Me.chkDisplayReport.Text = "Display Report after Send To Sage"
        Me.chkDisplayReport.UseVisualStyleBackColor = True
        '
        'btnSendTestEmail
        '
        Me.btnSendTestEmail.Location = New System.Drawing.Point(130, 286)
        Me.btnSendTestEmail.Name = "btnSendTestEmail"
        Me.btnSendTestEmail.Size = New System.Drawing.Size(140, 30)
        Me.btnSendTestEmail.TabIndex = 8
        Me.btnSendTestEmail.Text = "Send Test Email"
        Me.btnSendTestEmail.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Email from"
        '
        'txtEmailFrom
        '
        Me.txtEmailFrom.Location = New System.Drawing.Point(130, 132)
        Me.txtEmailFrom.MaxLength = 300
        Me.txtEmailFrom.Name = "txtEmailFrom"
        Me.txtEmailFrom.Size = New System.Drawing.Size(326, 22)
        Me.txtEmailFrom.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Email to"
        '
        'txtEmailTo
        '
        Me.txtEmailTo.Location = New System.Drawing.Point(130, 104)
        Me.txtEmailTo.MaxLength = 300
        Me.txtEmailTo.Name = "txtEmailTo"
        Me.txtEmailTo.Size = New System.Drawing.Size(326, 22)
        Me.txtEmailTo.TabIndex = 1
        '
        'chkRequiresAuthentication
        '
        Me.chkRequiresAuthentication.AutoSize = True
        Me.chkRequiresAuthentication.Location = New System.Drawing.Point(130, 192)
        Me.chkRequiresAuthentication.Name = "chkRequiresAuthentication"
        Me.chkRequiresAuthentication.Size = New System.Drawing.Size(151, 17)
        Me.chkRequiresAuthentication.TabIndex = 5
        Me.chkRequiresAuthentication.Text = "Requires Authentication"
        Me.chkRequiresAuthentication.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 251)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Password"
        '
        'txtSMTPPassword
        '
        Me.txtSMTPPassword.Location = New System.Drawing.Point(130, 248)
        Me.txtSMTPPassword.MaxLength = 100
        Me.txtSMTPPassword.Name = "txtSMTPPassword"
        Me.txtSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSMTPPassword.Size = New System.Drawing.Size(220, 22)
        Me.txtSMTPPassword.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Username"
        '
        'txtSMTPUsername
        '
        Me.txtSMTPUsername.Location = New System.Drawing.Point(130, 220)
        Me.txtSMTPUsername.MaxLength = 100
        Me.txtSMTPUsername.Name = "txtSMTPUsername"
        Me.txtSMTPUsername.Size = New System.Drawing.Size(220, 22)
        Me.txtSMTPUsername.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(360, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Port"
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.Location = New System.Drawing.Point(396, 160)
        Me.txtSMTPPort.MaxLength = 8
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.Size = New System.Drawing.Size(60, 22)
        Me.txtSMTPPort.TabIndex = 4
        Me.txtSMTPPort.Text = "25"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "SMTP server"
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.Location = New System.Drawing.Point(130, 160)
        Me.txtSMTPServer.MaxLength = 200
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(220, 22)
        Me.txtSMTPServer.TabIndex = 3
        '
        'chkEmailReport
        '
        Me.chkEmailReport.AutoSize = True
        Me.chkEmailReport.Location = New System.Drawing.Point(64, 42)
        Me.chkEmailReport.Name = "chkEmailReport"
        Me.chkEmailReport.Size = New System.Drawing.Size(246, 17)
        Me.chkEmailReport.TabIndex = 0
        Me.chkEmailReport.Text = "Email report after sending invoices to Sage"
        Me.chkEmailReport.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(20, 16)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 12
        Me.PictureBox3.TabStop = False
        '
        'tabNominalCodes
        '
        Me.tabNominalCodes.Controls.Add(Me.TabControl1)
        Me.tabNominalCodes.Location = New System.Drawing.Point(4, 22)
        Me.tabNominalCodes.Name = "tabNominalCodes"
        Me.tabNominalCodes.Size = New System.Drawing.Size(568, 462)
        Me.tabNominalCodes.TabIndex = 4
        Me.tabNominalCodes.Tag = "nominal"
        Me.tabNominalCodes.Text = "Nominal Codes"
        Me.tabNominalCodes.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(544, 438)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdInvoiceNominalCodes)
        Me.TabPage1.Controls.Add(Me.cboAllocationCodes)
        Me.TabPage1.Controls.Add(Me.btnAdd)
        Me.TabPage1.Controls.Add(Me.btnDownloadAllocationCodeNames)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtNominalCodes)
        Me.TabPage1.Controls.Add(Me.txtDefaultNominalCode)
        Me.TabPage1.Controls.Add(Me.btnDelete)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(536, 410)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Invoices"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grdInvoiceNominalCodes
        '
        Me.grdInvoiceNominalCodes.AllowUserToAddRows = False
        Me.grdInvoiceNominalCodes.AllowUserToDeleteRows = False
        Me.grdInvoiceNominalCodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdInvoiceNominalCodes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdInvoiceNominalCodes.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdInvoiceNominalCodes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdInvoiceNominalCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInvoiceNominalCodes.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdInvoiceNominalCodes.GridColor = System.Drawing.SystemColors.ControlLight
        Me.grdInvoiceNominalCodes.Location = New System.Drawing.Point(8, 62)
        Me.grdInvoiceNominalCodes.MultiSelect = False
        Me.grdInvoiceNominalCodes.Name = "grdInvoiceNominalCodes"
        Me.grdInvoiceNominalCodes.ReadOnly = True
        Me.grdInvoiceNominalCodes.RowHeadersVisible = False
        Me.grdInvoiceNominalCodes.RowHeadersWidth = 102
        Me.grdInvoiceNominalCodes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdInvoiceNominalCodes.Size = New System.Drawing.Size(520, 298)
        Me.grdInvoiceNominalCodes.TabIndex = 0
        '
        'cboAllocationCodes
        '
        Me.cboAllocationCodes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboAllocationCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllocationCodes.FormattingEnabled = True
        Me.cboAllocationCodes.Location = New System.Drawing.Point(8, 28)
        Me.cboAllocationCodes.Name = "cboAllocationCodes"
        Me.cboAllocationCodes.Size = New System.Drawing.Size(300, 23)
        Me.cboAllocationCodes.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(404, 27)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(56, 25)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDownloadAllocationCodeNames
        '
        Me.btnDownloadAllocationCodeNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDownloadAllocationCodeNames.Location = New System.Drawing.Point(8, 370)
        Me.btnDownloadAllocationCodeNames.Name = "btnDownloadAllocationCodeNames"
        Me.btnDownloadAllocationCodeNames.Size = New System.Drawing.Size(180, 28)
        Me.btnDownloadAllocationCodeNames.TabIndex = 5
        Me.btnDownloadAllocationCodeNames.Text = "Download Billing Codes"
        Me.btnDownloadAllocationCodeNames.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(340, 376)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Default nominal code"
        '
        'txtNominalCodes
        '
        Me.txtNominalCodes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNominalCodes.Location = New System.Drawing.Point(318, 28)
        Me.txtNominalCodes.MaxLength = 10
        Me.txtNominalCodes.Name = "txtNominalCodes"
        Me.txtNominalCodes.Size = New System.Drawing.Size(80, 22)
        Me.txtNominalCodes.TabIndex = 1
        '
        'txtDefaultNominalCode
        '
        Me.txtDefaultNominalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDefaultNominalCode.Location = New System.Drawing.Point(470, 373)
        Me.txtDefaultNominalCode.MaxLength = 10
        Me.txtDefaultNominalCode.Name = "txtDefaultNominalCode"
        Me.txtDefaultNominalCode.Size = New System.Drawing.Size(58, 22)
        Me.txtDefaultNominalCode.TabIndex = 6
        Me.txtDefaultNominalCode.Text = "4000"
        Me.txtDefaultNominalCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(466, 27)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 25)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Billing code"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(318, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Nominal code"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdPONominalCodes)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.cboPOAllocationCodes)
        Me.TabPage2.Controls.Add(Me.btnAddPONominalCode)
        Me.TabPage2.Controls.Add(Me.txtDefaultPONominalCode)
        Me.TabPage2.Controls.Add(Me.btnDownloadAllocationCodes2)
        Me.TabPage2.Controls.Add(Me.txtPONominalCode)
        Me.TabPage2.Controls.Add(Me.btnDeletePONominalCode)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(536, 410)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Purchase Orders"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grdPONominalCodes
        '
        Me.grdPONominalCodes.AllowUserToAddRows = False
        Me.grdPONominalCodes.AllowUserToDeleteRows = False
        Me.grdPONominalCodes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPONominalCodes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdPONominalCodes.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdPONominalCodes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdPONominalCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPONominalCodes.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdPONominalCodes.GridColor = System.Drawing.SystemColors.ControlLight
        Me.grdPONominalCodes.Location = New System.Drawing.Point(8, 62)
        Me.grdPONominalCodes.MultiSelect = False
        Me.grdPONominalCodes.Name = "grdPONominalCodes"
        Me.grdPONominalCodes.ReadOnly = True
        Me.grdPONominalCodes.RowHeadersVisible = False
        Me.grdPONominalCodes.RowHeadersWidth = 102
        Me.grdPONominalCodes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPONominalCodes.Size = New System.Drawing.Size(520, 298)
        Me.grdPONominalCodes.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(320, 376)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(142, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Default PO nominal code"
        '
        'cboPOAllocationCodes
        '
        Me.cboPOAllocationCodes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboPOAllocationCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPOAllocationCodes.FormattingEnabled = True
        Me.cboPOAllocationCodes.Location = New System.Drawing.Point(8, 28)
        Me.cboPOAllocationCodes.Name = "cboPOAllocationCodes"
        Me.cboPOAllocationCodes.Size = New System.Drawing.Size(300, 23)
        Me.cboPOAllocationCodes.TabIndex = 12
        '
        'btnAddPONominalCode
        '
        Me.btnAddPONominalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddPONominalCode.Location = New System.Drawing.Point(404, 27)
        Me.btnAddPONominalCode.Name = "btnAddPONominalCode"
        Me.btnAddPONominalCode.Size = New System.Drawing.Size(56, 25)
        Me.btnAddPONominalCode.TabIndex = 14
        Me.btnAddPONominalCode.Text = "Add"
        Me.btnAddPONominalCode.UseVisualStyleBackColor = True
        '
        'txtDefaultPONominalCode
        '
        Me.txtDefaultPONominalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDefaultPONominalCode.Location = New System.Drawing.Point(470, 373)
        Me.txtDefaultPONominalCode.MaxLength = 10
        Me.txtDefaultPONominalCode.Name = "txtDefaultPONominalCode"
        Me.txtDefaultPONominalCode.Size = New System.Drawing.Size(58, 22)
        Me.txtDefaultPONominalCode.TabIndex = 9
        Me.txtDefaultPONominalCode.Text = "5000"
        Me.txtDefaultPONominalCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDownloadAllocationCodes2
        '
        Me.btnDownloadAllocationCodes2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDownloadAllocationCodes2.Location = New System.Drawing.Point(8, 370)
        Me.btnDownloadAllocationCodes2.Name = "btnDownloadAllocationCodes2"
        Me.btnDownloadAllocationCodes2.Size = New System.Drawing.Size(180, 28)
        Me.btnDownloadAllocationCodes2.TabIndex = 16
        Me.btnDownloadAllocationCodes2.Text = "Download Billing Codes"
        Me.btnDownloadAllocationCodes2.UseVisualStyleBackColor = True
        '
        'txtPONominalCode
        '
        Me.txtPONominalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPONominalCode.Location = New System.Drawing.Point(318, 28)
        Me.txtPONominalCode.MaxLength = 10
        Me.txtPONominalCode.Name = "txtPONominalCode"
        Me.txtPONominalCode.Size = New System.Drawing.Size(80, 22)
        Me.txtPONominalCode.TabIndex = 13
        '
        'btnDeletePONominalCode
        '
        Me.btnDeletePONominalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeletePONominalCode.Location = New System.Drawing.Point(466, 27)
        Me.btnDeletePONominalCode.Name = "btnDeletePONominalCode"
        Me.btnDeletePONominalCode.Size = New System.Drawing.Size(62, 25)
        Me.btnDeletePONominalCode.TabIndex = 15
        Me.btnDeletePONominalCode.Text = "Delete"
        Me.btnDeletePONominalCode.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Billing code"
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(318, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Nominal code"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.hdrSyncWhat)
        Me.TabPage3.Controls.Add(Me.hdrSyncSchedule)
        Me.TabPage3.Controls.Add(Me.chkAutosyncOnStartup)
        Me.TabPage3.Controls.Add(Me.btnAutoSyncShortcut)
        Me.TabPage3.Controls.Add(Me.chkAutoSyncPOs)
        Me.TabPage3.Controls.Add(Me.chkAutoSyncInvoices)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.cboAutoSyncMinutes)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.cboAutoSyncPOStatus)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.PictureBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(568, 462)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "Auto Sync"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkAutosyncOnStartup
        '
        Me.chkAutosyncOnStartup.AutoSize = True
        Me.chkAutosyncOnStartup.Location = New System.Drawing.Point(20, 136)
        Me.chkAutosyncOnStartup.Name = "chkAutosyncOnStartup"
        Me.chkAutosyncOnStartup.Size = New System.Drawing.Size(139, 17)
        Me.chkAutosyncOnStartup.TabIndex = 64
        Me.chkAutosyncOnStartup.Text = "Start Auto Sync when DraraVik opens"
        Me.chkAutosyncOnStartup.UseVisualStyleBackColor = True
        '
        'btnAutoSyncShortcut
        '
        Me.btnAutoSyncShortcut.Location = New System.Drawing.Point(20, 296)
        Me.btnAutoSyncShortcut.Name = "btnAutoSyncShortcut"
        Me.btnAutoSyncShortcut.Size = New System.Drawing.Size(270, 32)
        Me.btnAutoSyncShortcut.TabIndex = 63
        Me.btnAutoSyncShortcut.Text = "Start DraraVik when Windows starts"
        Me.btnAutoSyncShortcut.UseVisualStyleBackColor = True
        '
        'chkAutoSyncPOs
        '
        Me.chkAutoSyncPOs.AutoSize = True
        Me.chkAutoSyncPOs.Location = New System.Drawing.Point(20, 222)
        Me.chkAutoSyncPOs.Name = "chkAutoSyncPOs"
        Me.chkAutoSyncPOs.Size = New System.Drawing.Size(136, 17)
        Me.chkAutoSyncPOs.TabIndex = 62
        Me.chkAutoSyncPOs.Text = "Sync Purchase Orders"
        Me.chkAutoSyncPOs.UseVisualStyleBackColor = True
        '
        'chkAutoSyncInvoices
        '
        Me.chkAutoSyncInvoices.AutoSize = True
        Me.chkAutoSyncInvoices.Location = New System.Drawing.Point(20, 198)
        Me.chkAutoSyncInvoices.Name = "chkAutoSyncInvoices"
        Me.chkAutoSyncInvoices.Size = New System.Drawing.Size(93, 17)
        Me.chkAutoSyncInvoices.TabIndex = 61
        Me.chkAutoSyncInvoices.Text = "Sync Invoices"
        Me.chkAutoSyncInvoices.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(216, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 13)
        Me.Label28.TabIndex = 60
        Me.Label28.Text = "minutes"
        '
        'cboAutoSyncMinutes
        '
        Me.cboAutoSyncMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAutoSyncMinutes.FormattingEnabled = True
        Me.cboAutoSyncMinutes.Items.AddRange(New Object() {"15", "30", "60", "240"})
        Me.cboAutoSyncMinutes.Location = New System.Drawing.Point(130, 104)
        Me.cboAutoSyncMinutes.Name = "cboAutoSyncMinutes"
        Me.cboAutoSyncMinutes.Size = New System.Drawing.Size(80, 21)
        Me.cboAutoSyncMinutes.TabIndex = 59
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(20, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "Sync every"
        '
        'cboAutoSyncPOStatus
        '
        Me.cboAutoSyncPOStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAutoSyncPOStatus.FormattingEnabled = True
        Me.cboAutoSyncPOStatus.Items.AddRange(New Object() {"All", "New", "Submitted", "Received Full", "Received Partial"})
        Me.cboAutoSyncPOStatus.Location = New System.Drawing.Point(130, 250)
        Me.cboAutoSyncPOStatus.Name = "cboAutoSyncPOStatus"
        Me.cboAutoSyncPOStatus.Size = New System.Drawing.Size(200, 21)
        Me.cboAutoSyncPOStatus.TabIndex = 57
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(40, 253)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 13)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "PO status"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(64, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(484, 50)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "The Auto Sync function will download invoices and/or purchase orders on a schedul" &
    "e and send these to Sage Accounts.  All invoices/purchase orders will be marked " &
    "as posted in Autotask."
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(20, 16)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 13
        Me.PictureBox4.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(488, 514)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 32)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(380, 514)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 32)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "DraraVik Backup Files|*.xml"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.White
        Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHelp.Location = New System.Drawing.Point(12, 514)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(96, 32)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 560)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.tabMain.ResumeLayout(False)
        Me.tabLineItems2.ResumeLayout(False)
        Me.tabLineItems2.PerformLayout()
        Me.grpLineItemDesigner.ResumeLayout(False)
        Me.tabSage.ResumeLayout(False)
        Me.tabSage.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAutotask.ResumeLayout(False)
        Me.tabAutotask.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEmail.ResumeLayout(False)
        Me.tabEmail.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNominalCodes.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.grdInvoiceNominalCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.grdPONominalCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
