' Moves option values in both directions between the shared Settings object and this dialog's
' controls. The load handler copies each setting into its control, binds the allocation-code lists
' and nominal-code grids, lays out the line-item template editors and fills them through
' GetLineItemDetails. The OK handler checks a few fields, copies control values back into
' Settings, writes the templates through SetLineItemDetails and finishes with
' Settings.SaveSettings. The two handlers must stay mirror images, because strings such as
' "MaterialCode", the template field names and the purchase-order status captions are written by
' one and matched by the other.
Partial Public Class frmOptions
    Inherits DraraVik.ThemedForm

#Region " Windows Form Designer generated code "

	''' <summary>
	''' Reads every control into Settings in one pass and persists it with the single SaveSettings
	''' call at the end, so a setting added to the form must be copied here and also loaded in
	''' frmOptions_Load.
	''' </summary>
	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

		' An empty nominal code is accepted; only non-empty text is checked. VB's IsNumeric also
		' accepts decimal text, so "4000" and "4000.5" pass while "40A0" shows the warning.
		If txtDefaultNominalCode.Text <> "" Then
			If Not IsNumeric(txtDefaultNominalCode.Text) Then
				MsgBox("Default Invoice Nominal Code must be a number", MsgBoxStyle.Exclamation)
				' Setting the form's DialogResult to None inside the click handler overrides the
				' OK button's result, so Windows Forms keeps the dialog open for the user to
				' correct the value.
				Me.DialogResult = System.Windows.Forms.DialogResult.None
				Exit Sub
			End If
		End If

		If txtDefaultPONominalCode.Text <> "" Then
			If Not IsNumeric(txtDefaultPONominalCode.Text) Then
				MsgBox("Default PO Nominal Code must be a number", MsgBoxStyle.Exclamation)
				Me.DialogResult = System.Windows.Forms.DialogResult.None
				Exit Sub
			End If
		End If


		' The custom product code is checked only after trimming, so a box holding only spaces
		' counts as empty.
		If optCustomProductCode.Checked And txtCustomProductCode.Text.Trim.Length = 0 Then
			MsgBox("Product Code required", MsgBoxStyle.Exclamation)
			Me.DialogResult = System.Windows.Forms.DialogResult.None
			Exit Sub
		End If

		Settings.GroupRecurringServices = chkGroupRecurring.Checked
		Settings.CreateMissingCustomers = chkCreateCustomers.Checked
		Settings.UpdateSageCustomers = chkUpdateSageCustomers.Checked
		Settings.SageDataPath = txtSageDataPath.Text
		Settings.SageUsername = txtSageUsername.Text
		Settings.SagePassword = txtSagePassword.Text
		Settings.AutotaskUsername = txtATUsername.Text
		Settings.AutotaskPassword = txtATPassword.Text
		Settings.MultiCurrency = chkMultiCurrency.Checked

		Settings.DownloadMarkedInvoices = chkDownloadInvoiced.Checked

		Settings.SaveInvoiceNumbersToAutotask = chkSaveInvoiceNumbers.Checked
		' UseSageInvoiceNumbers comes straight from the Sage option. Because the two numbering
		' options exclude each other, choosing Autotask numbers overrides the save-back checkbox
		' below.
		Settings.UseSageInvoiceNumbers = optSageInvoiceNumbers.Checked
		If optAutotaskInvoiceNumbers.Checked Then
			' Writing numbers back to Autotask only applies when Sage generates them; with
			' Autotask numbering this is forced to False whatever the checkbox shows.
			Settings.SaveInvoiceNumbersToAutotask = False
		End If
		Settings.CreateCreditNotes = chkCreateCreditNotes.Checked

		Settings.UseAutotaskPONumbers = optAutotaskPONumbers.Checked
		Settings.SavePONumbersToAutotask = chkSavePONumbers.Checked


		Settings.SkipZeroValueLines = chkSkipZeroValueLines.Checked

		' Whichever product-code option is checked decides the stored field name. For example, a
		' custom entry of "  PartNo " is stored as "PartNo", while the two fixed options store the
		' literal strings matched again in frmOptions_Load.
		If optCustomProductCode.Checked Then
			Settings.ProductCodeField = txtCustomProductCode.Text.Trim
		End If

		If optMaterialCode.Checked Then
			Settings.ProductCodeField = "MaterialCode"
		End If

		If optProductSKU.Checked Then
			Settings.ProductCodeField = "ProductSKU"
		End If

		Settings.GroupLabourItems = chkGroupLabourItems.Checked
		Settings.TermsAgreedForNewCustomers = chkTermsAsAgreed.Checked
		' One Boolean stores the two tax-code radio options: True means the account's default tax
		' code and False the product's, as restored on load.
		Settings.AccountDefaultTaxCode = optAccountsTaxCode.Checked
		Settings.InvoiceParent = chkInvoiceParent.Checked
		Settings.UseAutotaskInvoiceDate = chkUseAutotaskInvoiceDate.Checked
		Settings.UseAutotaskInvoiceDueDate = chkUseAutotaskInvoiceDueDate.Checked
		Settings.UseAutotaskInvoiceAddress = chkUseAutotaskInvoiceAddress.Checked


		' Stored as entered, including empty text, after the numeric check above.
		Settings.DefaultNominalCode = txtDefaultNominalCode.Text
		Settings.DefaultPONominalCode = txtDefaultPONominalCode.Text
		Settings.DisplayReport = chkDisplayReport.Checked
		Settings.UpdateSageProducts = chkUpdateSageProducts.Checked
		Settings.SMTPServer = txtSMTPServer.Text
		Settings.SMTPUsername = txtSMTPUsername.Text
		Settings.SMTPPassword = txtSMTPPassword.Text
		Settings.SMTPPort = txtSMTPPort.Text
		Settings.RequiresAuthentication = chkRequiresAuthentication.Checked
		Settings.EmailFrom = txtEmailFrom.Text
		Settings.EmailTo = txtEmailTo.Text
		Settings.EmailReport = chkEmailReport.Checked

		' These three header values are trimmed before saving, unlike the SMTP and e-mail fields
		' above.
		Settings.OrderNo = txtOrderNo.Text.Trim
		Settings.DepartmentCode = txtDepartmentCode.Text.Trim
		Settings.Analysis1 = txtAnalysis1.Text.Trim


		' Each billing item type stores five template values under the keys "details",
		' "description", "comment1", "comment2" and "sageitemtype". GetLineItemDetails in the load
		' handler reads the same keys, so any spelling change must be made on both sides.
		SetLineItemDetails(BillingItemType.Labour, "details", lineLabour.Details.ToString)
		SetLineItemDetails(BillingItemType.Labour, "description", lineLabour.Description.ToString)
		SetLineItemDetails(BillingItemType.Labour, "comment1", lineLabour.Comment1.ToString)
		SetLineItemDetails(BillingItemType.Labour, "comment2", lineLabour.Comment2.ToString)
		' SageItemType is passed as it is, while the four text templates go through ToString.
		SetLineItemDetails(BillingItemType.Labour, "sageitemtype", lineLabour.SageItemType)

		SetLineItemDetails(BillingItemType.Milestone, "details", lineMilestone.Details.ToString)
		SetLineItemDetails(BillingItemType.Milestone, "description", lineMilestone.Description.ToString)
		SetLineItemDetails(BillingItemType.Milestone, "comment1", lineMilestone.Comment1.ToString)
		SetLineItemDetails(BillingItemType.Milestone, "comment2", lineMilestone.Comment2.ToString)
		SetLineItemDetails(BillingItemType.Milestone, "sageitemtype", lineMilestone.SageItemType)

		SetLineItemDetails(BillingItemType.SetupFee, "details", lineSetupFee.Details.ToString)
		SetLineItemDetails(BillingItemType.SetupFee, "description", lineSetupFee.Description.ToString)
		SetLineItemDetails(BillingItemType.SetupFee, "comment1", lineSetupFee.Comment1.ToString)
		SetLineItemDetails(BillingItemType.SetupFee, "comment2", lineSetupFee.Comment2.ToString)
		SetLineItemDetails(BillingItemType.SetupFee, "sageitemtype", lineSetupFee.SageItemType)

		SetLineItemDetails(BillingItemType.TicketCost, "details", lineTicketCost.Details.ToString)
		SetLineItemDetails(BillingItemType.TicketCost, "description", lineTicketCost.Description.ToString)
		SetLineItemDetails(BillingItemType.TicketCost, "comment1", lineTicketCost.Comment1.ToString)
		SetLineItemDetails(BillingItemType.TicketCost, "comment2", lineTicketCost.Comment2.ToString)
		SetLineItemDetails(BillingItemType.TicketCost, "sageitemtype", lineTicketCost.SageItemType)

		SetLineItemDetails(BillingItemType.ProjectCost, "details", lineProjectCost.Details.ToString)
		SetLineItemDetails(BillingItemType.ProjectCost, "description", lineProjectCost.Description.ToString)
		SetLineItemDetails(BillingItemType.ProjectCost, "comment1", lineProjectCost.Comment1.ToString)
		SetLineItemDetails(BillingItemType.ProjectCost, "comment2", lineProjectCost.Comment2.ToString)
		SetLineItemDetails(BillingItemType.ProjectCost, "sageitemtype", lineProjectCost.SageItemType)

		SetLineItemDetails(BillingItemType.ContractBlock, "details", lineContractBlock.Details.ToString)
		SetLineItemDetails(BillingItemType.ContractBlock, "description", lineContractBlock.Description.ToString)
		SetLineItemDetails(BillingItemType.ContractBlock, "comment1", lineContractBlock.Comment1.ToString)
		SetLineItemDetails(BillingItemType.ContractBlock, "comment2", lineContractBlock.Comment2.ToString)
		SetLineItemDetails(BillingItemType.ContractBlock, "sageitemtype", lineContractBlock.SageItemType)

		SetLineItemDetails(BillingItemType.RecurringService, "details", lineRecurringService.Details.ToString)
		SetLineItemDetails(BillingItemType.RecurringService, "description", lineRecurringService.Description.ToString)
		SetLineItemDetails(BillingItemType.RecurringService, "comment1", lineRecurringService.Comment1.ToString)
		SetLineItemDetails(BillingItemType.RecurringService, "comment2", lineRecurringService.Comment2.ToString)
		SetLineItemDetails(BillingItemType.RecurringService, "sageitemtype", lineRecurringService.SageItemType)

		SetLineItemDetails(BillingItemType.RecurringServiceBundle, "details", lineRecurringServiceBundle.Details.ToString)
		SetLineItemDetails(BillingItemType.RecurringServiceBundle, "description", lineRecurringServiceBundle.Description.ToString)
		SetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment1", lineRecurringServiceBundle.Comment1.ToString)
		SetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment2", lineRecurringServiceBundle.Comment2.ToString)
		SetLineItemDetails(BillingItemType.RecurringServiceBundle, "sageitemtype", lineRecurringServiceBundle.SageItemType)

		SetLineItemDetails(BillingItemType.Subscription, "details", lineSubscription.Details.ToString)
		SetLineItemDetails(BillingItemType.Subscription, "description", lineSubscription.Description.ToString)
		SetLineItemDetails(BillingItemType.Subscription, "comment1", lineSubscription.Comment1.ToString)
		SetLineItemDetails(BillingItemType.Subscription, "comment2", lineSubscription.Comment2.ToString)
		SetLineItemDetails(BillingItemType.Subscription, "sageitemtype", lineSubscription.SageItemType)

		' The auto-sync interval comes from the combo's text and is converted with CInt;
		' frmOptions_Load writes the integer back into the same text.
		Settings.intMinutes = CInt(cboAutoSyncMinutes.Text)
		Settings.blnSyncInvoices = chkAutoSyncInvoices.Checked
		Settings.blnSyncPOs = chkAutoSyncPOs.Checked
		Settings.AutoSyncOnStartup = chkAutosyncOnStartup.Checked

		' Each caption maps to one PurchaseOrderStatuses value. Text matching none of the five
		' cases leaves Settings.SyncPOStatus at its previous value.
		Select Case cboAutoSyncPOStatus.Text
			Case "All"
				Settings.SyncPOStatus = clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus
			Case "New"
				Settings.SyncPOStatus = clsAutotaskDownloadTables.PurchaseOrderStatus.NewStatus
			Case "Submitted"
				Settings.SyncPOStatus = clsAutotaskDownloadTables.PurchaseOrderStatus.SubmittedStatus
			Case "Received Partial"
				Settings.SyncPOStatus = clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedPartialStatus
			Case "Received Full"
				Settings.SyncPOStatus = clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedFullStats
		End Select

		' Nothing set above is persisted until this call.
		Settings.SaveSettings()
	End Sub



	''' <summary>
	''' Fills every control from Settings. Dependent enabled states are set after their controlling
	''' values are loaded, so the form opens matching the stored choices.
	''' </summary>
	Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		chkGroupRecurring.Checked = Settings.GroupRecurringServices
		chkCreateCustomers.Checked = Settings.CreateMissingCustomers
		chkUpdateSageCustomers.Checked = Settings.UpdateSageCustomers
		txtSageDataPath.Text = Settings.SageDataPath
		txtSageUsername.Text = Settings.SageUsername
		txtSagePassword.Text = Settings.SagePassword
		txtATUsername.Text = Settings.AutotaskUsername
		txtATPassword.Text = Settings.AutotaskPassword


		chkDownloadInvoiced.Checked = Settings.DownloadMarkedInvoices

		chkGroupLabourItems.Checked = Settings.GroupLabourItems
		chkSkipZeroValueLines.Checked = Settings.SkipZeroValueLines
		chkTermsAsAgreed.Checked = Settings.TermsAgreedForNewCustomers
		optAccountsTaxCode.Checked = Settings.AccountDefaultTaxCode
		' Both tax options are set from the one stored Boolean, so exactly one of them appears
		' checked.
		optProductsTaxCode.Checked = Not Settings.AccountDefaultTaxCode
		chkInvoiceParent.Checked = Settings.InvoiceParent
		chkMultiCurrency.Checked = Settings.MultiCurrency
		chkCreateCreditNotes.Checked = Settings.CreateCreditNotes

		optAutotaskPONumbers.Checked = Settings.UseAutotaskPONumbers
		chkSavePONumbers.Checked = Settings.SavePONumbersToAutotask

		chkSaveInvoiceNumbers.Checked = Settings.SaveInvoiceNumbersToAutotask
		' The save-back checkbox is usable only when Sage numbering is stored, matching the rule
		' in btnOK_Click that forces it off under Autotask numbering.
		chkSaveInvoiceNumbers.Enabled = Settings.UseSageInvoiceNumbers
		optAutotaskInvoiceNumbers.Checked = Not Settings.UseSageInvoiceNumbers
		optSageInvoiceNumbers.Checked = Settings.UseSageInvoiceNumbers


		' Only the two fixed strings select their own options; any other value, empty included, is
		' shown as a custom code. A custom code stored as exactly "MaterialCode" or "ProductSKU"
		' therefore reloads as that fixed option.
		Select Case Settings.ProductCodeField
			Case "MaterialCode"
				optMaterialCode.Checked = True
			Case "ProductSKU"
				optProductSKU.Checked = True
			Case Else
				optCustomProductCode.Checked = True
				txtCustomProductCode.Text = Settings.ProductCodeField.Trim
		End Select

		chkUseAutotaskInvoiceDate.Checked = Settings.UseAutotaskInvoiceDate
		chkUseAutotaskInvoiceDueDate.Checked = Settings.UseAutotaskInvoiceDueDate
		chkUseAutotaskInvoiceAddress.Checked = Settings.UseAutotaskInvoiceAddress
		txtDefaultNominalCode.Text = Settings.DefaultNominalCode
		txtDefaultPONominalCode.Text = Settings.DefaultPONominalCode
		chkDisplayReport.Checked = Settings.DisplayReport
		chkUpdateSageProducts.Checked = Settings.UpdateSageProducts
		txtSMTPServer.Text = Settings.SMTPServer
		txtSMTPUsername.Text = Settings.SMTPUsername
		txtSMTPPassword.Text = Settings.SMTPPassword
		txtSMTPPort.Text = Settings.SMTPPort
		txtEmailFrom.Text = Settings.EmailFrom
		txtEmailTo.Text = Settings.EmailTo
		chkRequiresAuthentication.Checked = Settings.RequiresAuthentication
		chkEmailReport.Checked = Settings.EmailReport

		' The SMTP credentials can be edited only when authentication is ticked; this reflects the
		' stored setting at load time.
		txtSMTPPassword.Enabled = chkRequiresAuthentication.Checked
		txtSMTPUsername.Enabled = chkRequiresAuthentication.Checked

		' The allocation-code combos are bound only when codes exist. Any error while binding is
		' caught and ignored, leaving that combo unbound.
		If Settings.AllocationCodes.Rows.Count > 0 Then
			Try
				dvInvoiceAllocationCodes = Settings.AllocationCodes.DefaultView
				' Sorting on "Name" and binding with "id" and "Name" require the allocation-code
				' table to have columns with those names.
				dvInvoiceAllocationCodes.Sort = "Name ASC"

				cboAllocationCodes.DataSource = dvInvoiceAllocationCodes
				cboAllocationCodes.ValueMember = "id"
				cboAllocationCodes.DisplayMember = "Name"
			Catch ex As Exception
				' check that allocation codes have been imported - otherwise error is thrown when opening Options
			End Try

			Try
				dvPOAllocationCodes = New DataView(Settings.AllocationCodes)
				dvPOAllocationCodes.Sort = "Name ASC"

				cboPOAllocationCodes.DataSource = dvPOAllocationCodes
				cboPOAllocationCodes.ValueMember = "id"
				cboPOAllocationCodes.DisplayMember = "Name"
			Catch ex As Exception
				' check that allocation codes have been imported - otherwise error is thrown when opening Options
			End Try
		End If

		' The nominal-code grids bind directly to the Settings tables, and their internal
		' AllocationCodeID column is hidden from view.
		grdInvoiceNominalCodes.DataSource = Settings.InvoiceNominalCodes
		grdInvoiceNominalCodes.Columns("AllocationCodeID").Visible = False

		grdPONominalCodes.DataSource = Settings.PONominalCodes
		grdPONominalCodes.Columns("AllocationCodeID").Visible = False

		' Positions every template editor in the same place, to the right of the item-type list.
		' For example, a list at Left 10, Width 150 gives Left 160, and a group 600 wide gives
		' Width 600 − 160 − 10 = 430.
		For Each c As Control In grpLineItemDesigner.Controls
			If TypeOf c Is ctrlLineItem Then
				c.Top = lstItemTypes.Top
				' The height is the larger of the list's height and the space left to the group's
				' bottom. With Top 20, a list 200 high and a display bottom of 300, this gives
				' Max(200, 280) = 280.
				c.Height = System.Math.Max(lstItemTypes.Height, grpLineItemDesigner.DisplayRectangle.Bottom - c.Top)
				c.Left = lstItemTypes.Left + lstItemTypes.Width
				c.Width = grpLineItemDesigner.Width - c.Left - 10
			End If
		Next


		txtOrderNo.Text = Settings.OrderNo
		txtDepartmentCode.Text = Settings.DepartmentCode
		txtAnalysis1.Text = Settings.Analysis1

		' Reads back the same five keys per item type that btnOK_Click writes through
		' SetLineItemDetails.
		lineLabour.Description = GetLineItemDetails(BillingItemType.Labour, "description")
		lineLabour.Details = GetLineItemDetails(BillingItemType.Labour, "details")
		lineLabour.Comment1 = GetLineItemDetails(BillingItemType.Labour, "comment1")
		lineLabour.Comment2 = GetLineItemDetails(BillingItemType.Labour, "comment2")
		lineLabour.SageItemType = GetLineItemDetails(BillingItemType.Labour, "sageitemtype")

		lineMilestone.Description = GetLineItemDetails(BillingItemType.Milestone, "description")
		lineMilestone.Details = GetLineItemDetails(BillingItemType.Milestone, "details")
		lineMilestone.Comment1 = GetLineItemDetails(BillingItemType.Milestone, "comment1")
		lineMilestone.Comment2 = GetLineItemDetails(BillingItemType.Milestone, "comment2")
		lineMilestone.SageItemType = GetLineItemDetails(BillingItemType.Milestone, "sageitemtype")

		lineProjectCost.Description = GetLineItemDetails(BillingItemType.ProjectCost, "description")
		lineProjectCost.Details = GetLineItemDetails(BillingItemType.ProjectCost, "details")
		lineProjectCost.Comment1 = GetLineItemDetails(BillingItemType.ProjectCost, "comment1")
		lineProjectCost.Comment2 = GetLineItemDetails(BillingItemType.ProjectCost, "comment2")
		lineProjectCost.SageItemType = GetLineItemDetails(BillingItemType.ProjectCost, "sageitemtype")

		lineTicketCost.Description = GetLineItemDetails(BillingItemType.TicketCost, "description")
		lineTicketCost.Details = GetLineItemDetails(BillingItemType.TicketCost, "details")
		lineTicketCost.Comment1 = GetLineItemDetails(BillingItemType.TicketCost, "comment1")
		lineTicketCost.Comment2 = GetLineItemDetails(BillingItemType.TicketCost, "comment2")
		lineTicketCost.SageItemType = GetLineItemDetails(BillingItemType.TicketCost, "sageitemtype")

		lineSetupFee.Description = GetLineItemDetails(BillingItemType.SetupFee, "description")
		lineSetupFee.Details = GetLineItemDetails(BillingItemType.SetupFee, "details")
		lineSetupFee.Comment1 = GetLineItemDetails(BillingItemType.SetupFee, "comment1")
		lineSetupFee.Comment2 = GetLineItemDetails(BillingItemType.SetupFee, "comment2")
		lineSetupFee.SageItemType = GetLineItemDetails(BillingItemType.SetupFee, "sageitemtype")

		lineContractBlock.Description = GetLineItemDetails(BillingItemType.ContractBlock, "description")
		lineContractBlock.Details = GetLineItemDetails(BillingItemType.ContractBlock, "details")
		lineContractBlock.Comment1 = GetLineItemDetails(BillingItemType.ContractBlock, "comment1")
		lineContractBlock.Comment2 = GetLineItemDetails(BillingItemType.ContractBlock, "comment2")
		lineContractBlock.SageItemType = GetLineItemDetails(BillingItemType.ContractBlock, "sageitemtype")

		lineRecurringService.Description = GetLineItemDetails(BillingItemType.RecurringService, "description")
		lineRecurringService.Details = GetLineItemDetails(BillingItemType.RecurringService, "details")
		lineRecurringService.Comment1 = GetLineItemDetails(BillingItemType.RecurringService, "comment1")
		lineRecurringService.Comment2 = GetLineItemDetails(BillingItemType.RecurringService, "comment2")
		lineRecurringService.SageItemType = GetLineItemDetails(BillingItemType.RecurringService, "sageitemtype")

		lineRecurringServiceBundle.Description = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "description")
		lineRecurringServiceBundle.Details = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "details")
		lineRecurringServiceBundle.Comment1 = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment1")
		lineRecurringServiceBundle.Comment2 = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "comment2")
		lineRecurringServiceBundle.SageItemType = GetLineItemDetails(BillingItemType.RecurringServiceBundle, "sageitemtype")

		lineSubscription.Description = GetLineItemDetails(BillingItemType.Subscription, "description")
		lineSubscription.Details = GetLineItemDetails(BillingItemType.Subscription, "details")
		lineSubscription.Comment1 = GetLineItemDetails(BillingItemType.Subscription, "comment1")
		lineSubscription.Comment2 = GetLineItemDetails(BillingItemType.Subscription, "comment2")
		lineSubscription.SageItemType = GetLineItemDetails(BillingItemType.Subscription, "sageitemtype")


		' The stored integer becomes the combo's text and is converted back with CInt when OK is
		' clicked.
		cboAutoSyncMinutes.Text = Settings.intMinutes
		chkAutoSyncInvoices.Checked = Settings.blnSyncInvoices
		chkAutoSyncPOs.Checked = Settings.blnSyncPOs
		chkAutosyncOnStartup.Checked = Settings.AutoSyncOnStartup

		' The reverse of the caption mapping in btnOK_Click; a stored value outside these five
		' cases leaves the combo's text unchanged.
		Select Case Settings.SyncPOStatus
			Case clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus
				cboAutoSyncPOStatus.Text = "All"
			Case clsAutotaskDownloadTables.PurchaseOrderStatus.NewStatus
				cboAutoSyncPOStatus.Text = "New"
			Case clsAutotaskDownloadTables.PurchaseOrderStatus.SubmittedStatus
				cboAutoSyncPOStatus.Text = "Submitted"
			Case clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedPartialStatus
				cboAutoSyncPOStatus.Text = "Received Partial"
			Case clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedFullStats
				cboAutoSyncPOStatus.Text = "Received Full"
		End Select

		' The purchase-order status filter can be edited only when automatic purchase-order sync
		' is ticked.
		cboAutoSyncPOStatus.Enabled = chkAutoSyncPOs.Checked

	End Sub

#End Region
End Class
