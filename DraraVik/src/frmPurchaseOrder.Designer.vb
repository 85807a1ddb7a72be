<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPurchaseOrder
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
        Me.components = New System.ComponentModel.Container()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlAccent = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblSubtitle = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPONumber = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboPODate = New System.Windows.Forms.DateTimePicker()
        Me.pnlHeaderLine = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlFooterLine = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBody = New System.Windows.Forms.Panel()
        Me.tblTop = New System.Windows.Forms.TableLayoutPanel()
        Me.cardCustomer = New ctrlCard()
        Me.cardAddress = New ctrlCard()
        Me.lblCustomerSection = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblAddressSection = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCounty = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.pnlSpacer1 = New System.Windows.Forms.Panel()
        Me.pnlLinesHeader = New System.Windows.Forms.Panel()
        Me.lblLinesSection = New System.Windows.Forms.Label()
        Me.lblLinesHint = New System.Windows.Forms.Label()
        Me.btnEditLine = New System.Windows.Forms.Button()
        Me.btnDeleteLine = New System.Windows.Forms.Button()
        Me.tblBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.cardOrder = New ctrlCard()
        Me.cardTotals = New ctrlCard()
        Me.lblOrderSection = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblLines = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblItems = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTurnover = New System.Windows.Forms.Label()
        Me.cardLines = New ctrlCard()
        Me.grdItems = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        Me.tblTop.SuspendLayout()
        Me.cardCustomer.SuspendLayout()
        Me.cardAddress.SuspendLayout()
        Me.pnlLinesHeader.SuspendLayout()
        Me.tblBottom.SuspendLayout()
        Me.cardOrder.SuspendLayout()
        Me.cardTotals.SuspendLayout()
        Me.cardLines.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.pnlHeaderLine)
        Me.pnlHeader.Controls.Add(Me.cboPODate)
        Me.pnlHeader.Controls.Add(Me.Label18)
        Me.pnlHeader.Controls.Add(Me.txtPONumber)
        Me.pnlHeader.Controls.Add(Me.Label19)
        Me.pnlHeader.Controls.Add(Me.lblSubtitle)
        Me.pnlHeader.Controls.Add(Me.Label15)
        Me.pnlHeader.Controls.Add(Me.PictureBox1)
        Me.pnlHeader.Controls.Add(Me.pnlAccent)
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Size = New System.Drawing.Size(900, 84)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.TabIndex = 0
        '
        'pnlAccent
        '
        Me.pnlAccent.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlAccent.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAccent.Size = New System.Drawing.Size(900, 4)
        Me.pnlAccent.Name = "pnlAccent"
        Me.pnlAccent.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.invoice2
        Me.PictureBox1.Location = New System.Drawing.Point(22, 22)
        Me.PictureBox1.Size = New System.Drawing.Size(44, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(76, 16)
        Me.Label15.Text = "Purchase Order"
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 2
        '
        'lblSubtitle
        '
        Me.lblSubtitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblSubtitle.AutoSize = False
        Me.lblSubtitle.AutoEllipsis = True
        Me.lblSubtitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubtitle.Size = New System.Drawing.Size(471, 18)
        Me.lblSubtitle.Location = New System.Drawing.Point(79, 50)
        Me.lblSubtitle.Text = "Check the details below before sending to Sage."
        Me.lblSubtitle.Name = "lblSubtitle"
        Me.lblSubtitle.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(563, 20)
        Me.Label19.Text = "PO number"
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 4
        '
        'txtPONumber
        '
        Me.txtPONumber.MaxLength = 255
        Me.txtPONumber.ReadOnly = True
        Me.txtPONumber.TabStop = False
        Me.txtPONumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPONumber.Location = New System.Drawing.Point(566, 40)
        Me.txtPONumber.Size = New System.Drawing.Size(150, 23)
        Me.txtPONumber.Name = "txtPONumber"
        Me.txtPONumber.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(727, 20)
        Me.Label18.Text = "PO date"
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 6
        '
        'cboPODate
        '
        Me.cboPODate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPODate.Location = New System.Drawing.Point(730, 40)
        Me.cboPODate.Size = New System.Drawing.Size(150, 23)
        Me.cboPODate.Name = "cboPODate"
        Me.cboPODate.TabIndex = 7
        '
        'pnlHeaderLine
        '
        Me.pnlHeaderLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.pnlHeaderLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHeaderLine.Size = New System.Drawing.Size(900, 1)
        Me.pnlHeaderLine.Name = "pnlHeaderLine"
        Me.pnlHeaderLine.TabIndex = 8
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Controls.Add(Me.btnHelp)
        Me.pnlFooter.Controls.Add(Me.pnlFooterLine)
        Me.pnlFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Size = New System.Drawing.Size(900, 60)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.TabIndex = 1
        '
        'pnlFooterLine
        '
        Me.pnlFooterLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.pnlFooterLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFooterLine.Size = New System.Drawing.Size(900, 1)
        Me.pnlFooterLine.Name = "pnlFooterLine"
        Me.pnlFooterLine.TabIndex = 0
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(20, 14)
        Me.btnHelp.Size = New System.Drawing.Size(90, 32)
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(672, 14)
        Me.btnCancel.Size = New System.Drawing.Size(100, 32)
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(780, 14)
        Me.btnOK.Size = New System.Drawing.Size(100, 32)
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 3
        '
        'pnlBody
        '
        Me.pnlBody.Controls.Add(Me.cardLines)
        Me.pnlBody.Controls.Add(Me.tblBottom)
        Me.pnlBody.Controls.Add(Me.pnlLinesHeader)
        Me.pnlBody.Controls.Add(Me.pnlSpacer1)
        Me.pnlBody.Controls.Add(Me.tblTop)
        Me.pnlBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBody.Location = New System.Drawing.Point(0, 84)
        Me.pnlBody.Size = New System.Drawing.Size(900, 616)
        Me.pnlBody.Padding = New System.Windows.Forms.Padding(20, 16, 20, 16)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.TabIndex = 2
        '
        'tblTop
        '
        Me.tblTop.Controls.Add(Me.cardCustomer, 0, 0)
        Me.tblTop.Controls.Add(Me.cardAddress, 1, 0)
        Me.tblTop.ColumnCount = 2
        Me.tblTop.RowCount = 1
        Me.tblTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.tblTop.Size = New System.Drawing.Size(860, 216)
        Me.tblTop.Name = "tblTop"
        Me.tblTop.TabIndex = 0
        Me.tblTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'cardCustomer
        '
        Me.cardCustomer.Controls.Add(Me.txtEmail)
        Me.cardCustomer.Controls.Add(Me.Label12)
        Me.cardCustomer.Controls.Add(Me.txtFax)
        Me.cardCustomer.Controls.Add(Me.Label5)
        Me.cardCustomer.Controls.Add(Me.txtPhone)
        Me.cardCustomer.Controls.Add(Me.Label4)
        Me.cardCustomer.Controls.Add(Me.txtContactName)
        Me.cardCustomer.Controls.Add(Me.Label3)
        Me.cardCustomer.Controls.Add(Me.txtAccountNumber)
        Me.cardCustomer.Controls.Add(Me.Label2)
        Me.cardCustomer.Controls.Add(Me.txtAccountName)
        Me.cardCustomer.Controls.Add(Me.Label1)
        Me.cardCustomer.Controls.Add(Me.lblCustomerSection)
        Me.cardCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cardCustomer.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.cardCustomer.Size = New System.Drawing.Size(424, 216)
        Me.cardCustomer.Name = "cardCustomer"
        Me.cardCustomer.TabIndex = 0
        '
        'cardAddress
        '
        Me.cardAddress.Controls.Add(Me.txtCountryCode)
        Me.cardAddress.Controls.Add(Me.Label11)
        Me.cardAddress.Controls.Add(Me.txtPostCode)
        Me.cardAddress.Controls.Add(Me.Label10)
        Me.cardAddress.Controls.Add(Me.txtCounty)
        Me.cardAddress.Controls.Add(Me.Label8)
        Me.cardAddress.Controls.Add(Me.txtTown)
        Me.cardAddress.Controls.Add(Me.Label9)
        Me.cardAddress.Controls.Add(Me.txtAddress2)
        Me.cardAddress.Controls.Add(Me.txtAddress1)
        Me.cardAddress.Controls.Add(Me.Label7)
        Me.cardAddress.Controls.Add(Me.lblAddressSection)
        Me.cardAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cardAddress.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.cardAddress.Size = New System.Drawing.Size(424, 216)
        Me.cardAddress.Name = "cardAddress"
        Me.cardAddress.TabIndex = 1
        '
        'lblCustomerSection
        '
        Me.lblCustomerSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblCustomerSection.AutoSize = True
        Me.lblCustomerSection.Location = New System.Drawing.Point(14, 12)
        Me.lblCustomerSection.Text = "SUPPLIER"
        Me.lblCustomerSection.Name = "lblCustomerSection"
        Me.lblCustomerSection.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 41)
        Me.Label1.Text = "Company name"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        '
        'txtAccountName
        '
        Me.txtAccountName.MaxLength = 255
        Me.txtAccountName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountName.Location = New System.Drawing.Point(136, 38)
        Me.txtAccountName.Size = New System.Drawing.Size(272, 23)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 70)
        Me.Label2.Text = "Account number"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.MaxLength = 8
        Me.txtAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccountNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAccountNumber.Location = New System.Drawing.Point(136, 67)
        Me.txtAccountNumber.Size = New System.Drawing.Size(130, 23)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 99)
        Me.Label3.Text = "Contact name"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        '
        'txtContactName
        '
        Me.txtContactName.MaxLength = 255
        Me.txtContactName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContactName.Location = New System.Drawing.Point(136, 96)
        Me.txtContactName.Size = New System.Drawing.Size(272, 23)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 128)
        Me.Label4.Text = "Telephone"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        '
        'txtPhone
        '
        Me.txtPhone.MaxLength = 255
        Me.txtPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhone.Location = New System.Drawing.Point(136, 125)
        Me.txtPhone.Size = New System.Drawing.Size(272, 23)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 157)
        Me.Label5.Text = "Fax"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        '
        'txtFax
        '
        Me.txtFax.MaxLength = 255
        Me.txtFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFax.Location = New System.Drawing.Point(136, 154)
        Me.txtFax.Size = New System.Drawing.Size(272, 23)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 186)
        Me.Label12.Text = "Email"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 11
        '
        'txtEmail
        '
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.Location = New System.Drawing.Point(136, 183)
        Me.txtEmail.Size = New System.Drawing.Size(272, 23)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 12
        '
        'lblAddressSection
        '
        Me.lblAddressSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddressSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblAddressSection.AutoSize = True
        Me.lblAddressSection.Location = New System.Drawing.Point(14, 12)
        Me.lblAddressSection.Text = "ADDRESS"
        Me.lblAddressSection.Name = "lblAddressSection"
        Me.lblAddressSection.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 41)
        Me.Label7.Text = "Address"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 1
        '
        'txtAddress1
        '
        Me.txtAddress1.MaxLength = 255
        Me.txtAddress1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress1.Location = New System.Drawing.Point(136, 38)
        Me.txtAddress1.Size = New System.Drawing.Size(272, 23)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.TabIndex = 2
        '
        'txtAddress2
        '
        Me.txtAddress2.MaxLength = 255
        Me.txtAddress2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress2.Location = New System.Drawing.Point(136, 67)
        Me.txtAddress2.Size = New System.Drawing.Size(272, 23)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 99)
        Me.Label9.Text = "Town"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 4
        '
        'txtTown
        '
        Me.txtTown.MaxLength = 255
        Me.txtTown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTown.Location = New System.Drawing.Point(136, 96)
        Me.txtTown.Size = New System.Drawing.Size(272, 23)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 128)
        Me.Label8.Text = "County"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 6
        '
        'txtCounty
        '
        Me.txtCounty.MaxLength = 255
        Me.txtCounty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCounty.Location = New System.Drawing.Point(136, 125)
        Me.txtCounty.Size = New System.Drawing.Size(272, 23)
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 157)
        Me.Label10.Text = "Post code"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 8
        '
        'txtPostCode
        '
        Me.txtPostCode.MaxLength = 255
        Me.txtPostCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPostCode.Location = New System.Drawing.Point(136, 154)
        Me.txtPostCode.Size = New System.Drawing.Size(120, 23)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 186)
        Me.Label11.Text = "Country code"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 10
        '
        'txtCountryCode
        '
        Me.txtCountryCode.MaxLength = 255
        Me.txtCountryCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCountryCode.Location = New System.Drawing.Point(136, 183)
        Me.txtCountryCode.Size = New System.Drawing.Size(120, 23)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.TabIndex = 11
        '
        'pnlSpacer1
        '
        Me.pnlSpacer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSpacer1.Size = New System.Drawing.Size(860, 14)
        Me.pnlSpacer1.Name = "pnlSpacer1"
        Me.pnlSpacer1.TabIndex = 1
        '
        'pnlLinesHeader
        '
        Me.pnlLinesHeader.Controls.Add(Me.btnDeleteLine)
        Me.pnlLinesHeader.Controls.Add(Me.btnEditLine)
        Me.pnlLinesHeader.Controls.Add(Me.lblLinesHint)
        Me.pnlLinesHeader.Controls.Add(Me.lblLinesSection)
        Me.pnlLinesHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLinesHeader.Size = New System.Drawing.Size(860, 36)
        Me.pnlLinesHeader.Name = "pnlLinesHeader"
        Me.pnlLinesHeader.TabIndex = 2
        '
        'lblLinesSection
        '
        Me.lblLinesSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinesSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblLinesSection.AutoSize = True
        Me.lblLinesSection.Location = New System.Drawing.Point(0, 12)
        Me.lblLinesSection.Text = "LINE ITEMS"
        Me.lblLinesSection.Name = "lblLinesSection"
        Me.lblLinesSection.TabIndex = 0
        '
        'lblLinesHint
        '
        Me.lblLinesHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblLinesHint.AutoSize = True
        Me.lblLinesHint.Location = New System.Drawing.Point(84, 10)
        Me.lblLinesHint.Text = "Double-click a line to edit it."
        Me.lblLinesHint.Name = "lblLinesHint"
        Me.lblLinesHint.TabIndex = 1
        '
        'btnEditLine
        '
        Me.btnEditLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditLine.Location = New System.Drawing.Point(674, 2)
        Me.btnEditLine.Size = New System.Drawing.Size(90, 28)
        Me.btnEditLine.Text = "Edit line..."
        Me.btnEditLine.UseVisualStyleBackColor = True
        Me.btnEditLine.Name = "btnEditLine"
        Me.btnEditLine.TabIndex = 2
        '
        'btnDeleteLine
        '
        Me.btnDeleteLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteLine.Location = New System.Drawing.Point(770, 2)
        Me.btnDeleteLine.Size = New System.Drawing.Size(90, 28)
        Me.btnDeleteLine.Text = "Remove line"
        Me.btnDeleteLine.UseVisualStyleBackColor = True
        Me.btnDeleteLine.Name = "btnDeleteLine"
        Me.btnDeleteLine.TabIndex = 3
        '
        'tblBottom
        '
        Me.tblBottom.Controls.Add(Me.cardOrder, 0, 0)
        Me.tblBottom.Controls.Add(Me.cardTotals, 1, 0)
        Me.tblBottom.ColumnCount = 2
        Me.tblBottom.RowCount = 1
        Me.tblBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblBottom.Padding = New System.Windows.Forms.Padding(0, 14, 0, 0)
        Me.tblBottom.Size = New System.Drawing.Size(860, 122)
        Me.tblBottom.Name = "tblBottom"
        Me.tblBottom.TabIndex = 3
        Me.tblBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'cardOrder
        '
        Me.cardOrder.Controls.Add(Me.lblItems)
        Me.cardOrder.Controls.Add(Me.Label6)
        Me.cardOrder.Controls.Add(Me.lblLines)
        Me.cardOrder.Controls.Add(Me.Label17)
        Me.cardOrder.Controls.Add(Me.lblOrderSection)
        Me.cardOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cardOrder.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.cardOrder.Size = New System.Drawing.Size(424, 108)
        Me.cardOrder.Name = "cardOrder"
        Me.cardOrder.TabIndex = 0
        '
        'cardTotals
        '
        Me.cardTotals.Controls.Add(Me.lblTurnover)
        Me.cardTotals.Controls.Add(Me.Label16)
        Me.cardTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cardTotals.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.cardTotals.Size = New System.Drawing.Size(424, 108)
        Me.cardTotals.Name = "cardTotals"
        Me.cardTotals.TabIndex = 1
        '
        'lblOrderSection
        '
        Me.lblOrderSection.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.lblOrderSection.AutoSize = True
        Me.lblOrderSection.Location = New System.Drawing.Point(14, 12)
        Me.lblOrderSection.Text = "SUMMARY"
        Me.lblOrderSection.Name = "lblOrderSection"
        Me.lblOrderSection.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 38)
        Me.Label17.Text = "Lines"
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 1
        '
        'lblLines
        '
        Me.lblLines.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLines.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblLines.AutoSize = True
        Me.lblLines.Location = New System.Drawing.Point(60, 38)
        Me.lblLines.Text = "0"
        Me.lblLines.Name = "lblLines"
        Me.lblLines.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 62)
        Me.Label6.Text = "Items"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 3
        '
        'lblItems
        '
        Me.lblItems.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblItems.AutoSize = True
        Me.lblItems.Location = New System.Drawing.Point(60, 62)
        Me.lblItems.Text = "0"
        Me.lblItems.Name = "lblItems"
        Me.lblItems.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = False
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(260, 12)
        Me.Label16.Size = New System.Drawing.Size(150, 15)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label16.Text = "TOTAL (EX. VAT)"
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 0
        '
        'lblTurnover
        '
        Me.lblTurnover.AutoSize = False
        Me.lblTurnover.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTurnover.Font = New System.Drawing.Font("Segoe UI Semibold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblTurnover.Location = New System.Drawing.Point(260, 32)
        Me.lblTurnover.Size = New System.Drawing.Size(150, 40)
        Me.lblTurnover.AutoEllipsis = False
        Me.lblTurnover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTurnover.Text = "0.00"
        Me.lblTurnover.Name = "lblTurnover"
        Me.lblTurnover.TabIndex = 1
        '
        'cardLines
        '
        Me.cardLines.Controls.Add(Me.grdItems)
        Me.cardLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cardLines.Size = New System.Drawing.Size(860, 196)
        Me.cardLines.Padding = New System.Windows.Forms.Padding(1)
        Me.cardLines.Name = "cardLines"
        Me.cardLines.TabIndex = 4
        '
        'grdItems
        '
        Me.grdItems.AllowUserToAddRows = False
        Me.grdItems.AllowUserToDeleteRows = False
        Me.grdItems.AllowUserToResizeRows = False
        Me.grdItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdItems.BackgroundColor = System.Drawing.Color.White
        Me.grdItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.grdItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdItems.ColumnHeadersHeight = 32
        Me.grdItems.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItems.MultiSelect = False
        Me.grdItems.ReadOnly = True
        Me.grdItems.RowHeadersVisible = False
        Me.grdItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItems.Name = "grdItems"
        Me.grdItems.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem})
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.EditToolStripMenuItem.Text = "&Edit line..."
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.DeleteToolStripMenuItem.Text = "&Remove line"
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        '
        'frmPurchaseOrder
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(900, 760)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(916, 700)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Purchase Order Details"
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmPurchaseOrder"
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cardLines.ResumeLayout(False)
        Me.cardLines.PerformLayout()
        Me.cardTotals.ResumeLayout(False)
        Me.cardTotals.PerformLayout()
        Me.cardOrder.ResumeLayout(False)
        Me.cardOrder.PerformLayout()
        Me.tblBottom.ResumeLayout(False)
        Me.tblBottom.PerformLayout()
        Me.pnlLinesHeader.ResumeLayout(False)
        Me.pnlLinesHeader.PerformLayout()
        Me.cardAddress.ResumeLayout(False)
        Me.cardAddress.PerformLayout()
        Me.cardCustomer.ResumeLayout(False)
        Me.cardCustomer.PerformLayout()
        Me.tblTop.ResumeLayout(False)
        Me.tblTop.PerformLayout()
        Me.pnlBody.ResumeLayout(False)
        Me.pnlBody.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlFooter.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlAccent As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblSubtitle As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPONumber As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboPODate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlHeaderLine As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents pnlFooterLine As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlBody As System.Windows.Forms.Panel
    Friend WithEvents tblTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cardCustomer As ctrlCard
    Friend WithEvents cardAddress As ctrlCard
    Friend WithEvents lblCustomerSection As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContactName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblAddressSection As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTown As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents pnlSpacer1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLinesHeader As System.Windows.Forms.Panel
    Friend WithEvents lblLinesSection As System.Windows.Forms.Label
    Friend WithEvents lblLinesHint As System.Windows.Forms.Label
    Friend WithEvents btnEditLine As System.Windows.Forms.Button
    Friend WithEvents btnDeleteLine As System.Windows.Forms.Button
    Friend WithEvents tblBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cardOrder As ctrlCard
    Friend WithEvents cardTotals As ctrlCard
    Friend WithEvents lblOrderSection As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblLines As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblItems As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblTurnover As System.Windows.Forms.Label
    Friend WithEvents cardLines As ctrlCard
    Friend WithEvents grdItems As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
