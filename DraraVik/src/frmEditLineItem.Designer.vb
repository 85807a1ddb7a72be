<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditLineItem
    Inherits ThemedForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblSubtitle = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlHeaderLine = New System.Windows.Forms.Panel()
        Me.cardProduct = New ctrlCard()
        Me.lblProductSection = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboItemType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProductCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.cardPricing = New ctrlCard()
        Me.lblPricingSection = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNominalCode = New System.Windows.Forms.TextBox()
        Me.lblLineTotalCaption = New System.Windows.Forms.Label()
        Me.lblLineTotal = New System.Windows.Forms.Label()
        Me.cardDetails = New ctrlCard()
        Me.lblDetailsSection = New System.Windows.Forms.Label()
        Me.pnlService = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.pnlStock = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtComment1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtComment2 = New System.Windows.Forms.TextBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlFooterLine = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        Me.cardProduct.SuspendLayout()
        Me.cardPricing.SuspendLayout()
        Me.cardDetails.SuspendLayout()
        Me.pnlService.SuspendLayout()
        Me.pnlStock.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.Controls.Add(Me.lblSubtitle)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Controls.Add(Me.pnlHeaderLine)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(520, 64)
        Me.pnlHeader.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(18, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Edit line item"
        '
        'lblSubtitle
        '
        Me.lblSubtitle.AutoEllipsis = True
        Me.lblSubtitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblSubtitle.Location = New System.Drawing.Point(20, 38)
        Me.lblSubtitle.Name = "lblSubtitle"
        Me.lblSubtitle.Size = New System.Drawing.Size(480, 18)
        Me.lblSubtitle.TabIndex = 1
        Me.lblSubtitle.Text = "Changes only apply to this invoice - Autotask is not updated."
        '
        'pnlHeaderLine
        '
        Me.pnlHeaderLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.pnlHeaderLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHeaderLine.Location = New System.Drawing.Point(0, 63)
        Me.pnlHeaderLine.Name = "pnlHeaderLine"
        Me.pnlHeaderLine.Size = New System.Drawing.Size(520, 1)
        Me.pnlHeaderLine.TabIndex = 2
        '
        'cardProduct
        '
        Me.cardProduct.Controls.Add(Me.txtDescription)
        Me.cardProduct.Controls.Add(Me.Label2)
        Me.cardProduct.Controls.Add(Me.txtProductCode)
        Me.cardProduct.Controls.Add(Me.Label1)
        Me.cardProduct.Controls.Add(Me.cboItemType)
        Me.cardProduct.Controls.Add(Me.Label9)
        Me.cardProduct.Controls.Add(Me.lblProductSection)
        Me.cardProduct.Location = New System.Drawing.Point(16, 80)
        Me.cardProduct.Name = "cardProduct"
        Me.cardProduct.Size = New System.Drawing.Size(488, 130)
        Me.cardProduct.TabIndex = 1
        '
        'lblProductSection
        '
        Me.lblProductSection.AutoSize = True
        Me.lblProductSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblProductSection.Location = New System.Drawing.Point(14, 12)
        Me.lblProductSection.Name = "lblProductSection"
        Me.lblProductSection.TabIndex = 0
        Me.lblProductSection.Text = "PRODUCT"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Item type"
        '
        'cboItemType
        '
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Items.AddRange(New Object() {"Non-Stock Item", "Stock Item", "Service Item"})
        Me.cboItemType.Location = New System.Drawing.Point(120, 36)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(180, 23)
        Me.cboItemType.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Product code"
        '
        'txtProductCode
        '
        Me.txtProductCode.Location = New System.Drawing.Point(120, 65)
        Me.txtProductCode.MaxLength = 30
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(180, 23)
        Me.txtProductCode.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(120, 94)
        Me.txtDescription.MaxLength = 60
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(354, 23)
        Me.txtDescription.TabIndex = 6
        '
        'cardPricing
        '
        Me.cardPricing.Controls.Add(Me.lblLineTotal)
        Me.cardPricing.Controls.Add(Me.lblLineTotalCaption)
        Me.cardPricing.Controls.Add(Me.txtNominalCode)
        Me.cardPricing.Controls.Add(Me.Label8)
        Me.cardPricing.Controls.Add(Me.txtPrice)
        Me.cardPricing.Controls.Add(Me.Label7)
        Me.cardPricing.Controls.Add(Me.txtQty)
        Me.cardPricing.Controls.Add(Me.Label6)
        Me.cardPricing.Controls.Add(Me.lblPricingSection)
        Me.cardPricing.Location = New System.Drawing.Point(16, 222)
        Me.cardPricing.Name = "cardPricing"
        Me.cardPricing.Size = New System.Drawing.Size(488, 101)
        Me.cardPricing.TabIndex = 2
        '
        'lblPricingSection
        '
        Me.lblPricingSection.AutoSize = True
        Me.lblPricingSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPricingSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblPricingSection.Location = New System.Drawing.Point(14, 12)
        Me.lblPricingSection.Name = "lblPricingSection"
        Me.lblPricingSection.TabIndex = 0
        Me.lblPricingSection.Text = "PRICING"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Quantity"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(120, 36)
        Me.txtQty.MaxLength = 11
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(90, 23)
        Me.txtQty.TabIndex = 2
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(262, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Unit price"
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(354, 36)
        Me.txtPrice.MaxLength = 11
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(120, 23)
        Me.txtPrice.TabIndex = 4
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Nominal code"
        '
        'txtNominalCode
        '
        Me.txtNominalCode.Location = New System.Drawing.Point(120, 65)
        Me.txtNominalCode.MaxLength = 8
        Me.txtNominalCode.Name = "txtNominalCode"
        Me.txtNominalCode.Size = New System.Drawing.Size(90, 23)
        Me.txtNominalCode.TabIndex = 6
        '
        'lblLineTotalCaption
        '
        Me.lblLineTotalCaption.AutoSize = True
        Me.lblLineTotalCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblLineTotalCaption.Location = New System.Drawing.Point(262, 68)
        Me.lblLineTotalCaption.Name = "lblLineTotalCaption"
        Me.lblLineTotalCaption.TabIndex = 7
        Me.lblLineTotalCaption.Text = "Line total"
        '
        'lblLineTotal
        '
        Me.lblLineTotal.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblLineTotal.Location = New System.Drawing.Point(354, 65)
        Me.lblLineTotal.Name = "lblLineTotal"
        Me.lblLineTotal.Size = New System.Drawing.Size(120, 23)
        Me.lblLineTotal.TabIndex = 8
        Me.lblLineTotal.Text = "-"
        Me.lblLineTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cardDetails
        '
        Me.cardDetails.Controls.Add(Me.pnlStock)
        Me.cardDetails.Controls.Add(Me.pnlService)
        Me.cardDetails.Controls.Add(Me.lblDetailsSection)
        Me.cardDetails.Location = New System.Drawing.Point(16, 335)
        Me.cardDetails.Name = "cardDetails"
        Me.cardDetails.Size = New System.Drawing.Size(488, 140)
        Me.cardDetails.TabIndex = 3
        '
        'lblDetailsSection
        '
        Me.lblDetailsSection.AutoSize = True
        Me.lblDetailsSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetailsSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblDetailsSection.Location = New System.Drawing.Point(14, 12)
        Me.lblDetailsSection.Name = "lblDetailsSection"
        Me.lblDetailsSection.TabIndex = 0
        Me.lblDetailsSection.Text = "DETAILS"
        '
        'pnlService
        '
        Me.pnlService.BackColor = System.Drawing.Color.White
        Me.pnlService.Controls.Add(Me.txtDetails)
        Me.pnlService.Controls.Add(Me.Label3)
        Me.pnlService.Location = New System.Drawing.Point(1, 36)
        Me.pnlService.Name = "pnlService"
        Me.pnlService.Size = New System.Drawing.Size(486, 100)
        Me.pnlService.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Details"
        '
        'txtDetails
        '
        Me.txtDetails.Location = New System.Drawing.Point(119, 0)
        Me.txtDetails.MaxLength = 500
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(354, 90)
        Me.txtDetails.TabIndex = 1
        '
        'pnlStock
        '
        Me.pnlStock.BackColor = System.Drawing.Color.White
        Me.pnlStock.Controls.Add(Me.txtComment2)
        Me.pnlStock.Controls.Add(Me.Label5)
        Me.pnlStock.Controls.Add(Me.txtComment1)
        Me.pnlStock.Controls.Add(Me.Label4)
        Me.pnlStock.Location = New System.Drawing.Point(1, 36)
        Me.pnlStock.Name = "pnlStock"
        Me.pnlStock.Size = New System.Drawing.Size(486, 100)
        Me.pnlStock.TabIndex = 2
        Me.pnlStock.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Comment 1"
        '
        'txtComment1
        '
        Me.txtComment1.Location = New System.Drawing.Point(119, 0)
        Me.txtComment1.MaxLength = 60
        Me.txtComment1.Name = "txtComment1"
        Me.txtComment1.Size = New System.Drawing.Size(354, 23)
        Me.txtComment1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Comment 2"
        '
        'txtComment2
        '
        Me.txtComment2.Location = New System.Drawing.Point(119, 29)
        Me.txtComment2.MaxLength = 60
        Me.txtComment2.Name = "txtComment2"
        Me.txtComment2.Size = New System.Drawing.Size(354, 23)
        Me.txtComment2.TabIndex = 3
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Controls.Add(Me.pnlFooterLine)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 491)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(520, 60)
        Me.pnlFooter.TabIndex = 4
        '
        'pnlFooterLine
        '
        Me.pnlFooterLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.pnlFooterLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFooterLine.Location = New System.Drawing.Point(0, 0)
        Me.pnlFooterLine.Name = "pnlFooterLine"
        Me.pnlFooterLine.Size = New System.Drawing.Size(520, 1)
        Me.pnlFooterLine.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(296, 14)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 32)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(404, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 32)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmEditLineItem
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(520, 551)
        Me.Controls.Add(Me.cardDetails)
        Me.Controls.Add(Me.cardPricing)
        Me.Controls.Add(Me.cardProduct)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditLineItem"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Line Item"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.cardProduct.ResumeLayout(False)
        Me.cardProduct.PerformLayout()
        Me.cardPricing.ResumeLayout(False)
        Me.cardPricing.PerformLayout()
        Me.cardDetails.ResumeLayout(False)
        Me.cardDetails.PerformLayout()
        Me.pnlService.ResumeLayout(False)
        Me.pnlService.PerformLayout()
        Me.pnlStock.ResumeLayout(False)
        Me.pnlStock.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblSubtitle As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlHeaderLine As System.Windows.Forms.Panel
    Friend WithEvents cardProduct As ctrlCard
    Friend WithEvents lblProductSection As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cardPricing As ctrlCard
    Friend WithEvents lblPricingSection As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNominalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblLineTotalCaption As System.Windows.Forms.Label
    Friend WithEvents lblLineTotal As System.Windows.Forms.Label
    Friend WithEvents cardDetails As ctrlCard
    Friend WithEvents lblDetailsSection As System.Windows.Forms.Label
    Friend WithEvents pnlService As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents pnlStock As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComment1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtComment2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents pnlFooterLine As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
