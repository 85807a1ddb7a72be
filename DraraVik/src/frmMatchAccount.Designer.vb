<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatchAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMatchAccount))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optCreateAccount = New System.Windows.Forms.RadioButton()
        Me.optMatchAccount = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAccountCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboSageAccounts = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.chkUpdateAutotask = New System.Windows.Forms.CheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.cboContact = New System.Windows.Forms.ComboBox()
        Me.chkBillingContact = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(82, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "I could not find a matching Account Code within Sage, what would you like me to d" & _
    "o?"
        '
        'optCreateAccount
        '
        Me.optCreateAccount.AutoSize = True
        Me.optCreateAccount.Checked = True
        Me.optCreateAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCreateAccount.Location = New System.Drawing.Point(85, 103)
        Me.optCreateAccount.Name = "optCreateAccount"
        Me.optCreateAccount.Size = New System.Drawing.Size(136, 17)
        Me.optCreateAccount.TabIndex = 0
        Me.optCreateAccount.TabStop = True
        Me.optCreateAccount.Text = "Create a new account"
        Me.optCreateAccount.UseVisualStyleBackColor = True
        '
        'optMatchAccount
        '
        Me.optMatchAccount.AutoSize = True
        Me.optMatchAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMatchAccount.Location = New System.Drawing.Point(85, 188)
        Me.optMatchAccount.Name = "optMatchAccount"
        Me.optMatchAccount.Size = New System.Drawing.Size(138, 17)
        Me.optMatchAccount.TabIndex = 3
        Me.optMatchAccount.Text = "Match to this account"
        Me.optMatchAccount.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(101, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Account Code:"
        '
        'txtAccountCode
        '
        Me.txtAccountCode.Location = New System.Drawing.Point(241, 126)
        Me.txtAccountCode.MaxLength = 8
        Me.txtAccountCode.Name = "txtAccountCode"
        Me.txtAccountCode.Size = New System.Drawing.Size(170, 22)
        Me.txtAccountCode.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(101, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Sage Account:"
        '
        'cboSageAccounts
        '
        Me.cboSageAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSageAccounts.Enabled = False
        Me.cboSageAccounts.FormattingEnabled = True
        Me.cboSageAccounts.Location = New System.Drawing.Point(199, 211)
        Me.cboSageAccounts.Name = "cboSageAccounts"
        Me.cboSageAccounts.Size = New System.Drawing.Size(212, 21)
        Me.cboSageAccounts.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(336, 300)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(82, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Account Name:"
        '
        'lblAccountName
        '
        Me.lblAccountName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountName.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAccountName.Location = New System.Drawing.Point(169, 66)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(242, 13)
        Me.lblAccountName.TabIndex = 9
        Me.lblAccountName.Text = "Account Name"
        '
        'chkUpdateAutotask
        '
        Me.chkUpdateAutotask.AutoSize = True
        Me.chkUpdateAutotask.Checked = True
        Me.chkUpdateAutotask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateAutotask.Location = New System.Drawing.Point(85, 261)
        Me.chkUpdateAutotask.Name = "chkUpdateAutotask"
        Me.chkUpdateAutotask.Size = New System.Drawing.Size(242, 17)
        Me.chkUpdateAutotask.TabIndex = 6
        Me.chkUpdateAutotask.Text = "Update Autotask with Sage Account Code"
        Me.chkUpdateAutotask.UseVisualStyleBackColor = True
        '
        'picIcon
        '
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(23, 26)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 11
        Me.picIcon.TabStop = False
        '
        'btnSkip
        '
        Me.btnSkip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSkip.Location = New System.Drawing.Point(255, 300)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(75, 29)
        Me.btnSkip.TabIndex = 8
        Me.btnSkip.Text = "&Skip"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'cboContact
        '
        Me.cboContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContact.Enabled = False
        Me.cboContact.FormattingEnabled = True
        Me.cboContact.Items.AddRange(New Object() {"None"})
        Me.cboContact.Location = New System.Drawing.Point(241, 152)
        Me.cboContact.Name = "cboContact"
        Me.cboContact.Size = New System.Drawing.Size(170, 21)
        Me.cboContact.TabIndex = 13
        Me.cboContact.Visible = False
        '
        'chkBillingContact
        '
        Me.chkBillingContact.AutoSize = True
        Me.chkBillingContact.Location = New System.Drawing.Point(105, 152)
        Me.chkBillingContact.Name = "chkBillingContact"
        Me.chkBillingContact.Size = New System.Drawing.Size(141, 17)
        Me.chkBillingContact.TabIndex = 14
        Me.chkBillingContact.Text = "Create Billing Contact:"
        Me.chkBillingContact.UseVisualStyleBackColor = True
        Me.chkBillingContact.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(23, 300)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 29)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(174, 300)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 29)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmMatchAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkBillingContact)
        Me.Controls.Add(Me.cboContact)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.chkUpdateAutotask)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboSageAccounts)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAccountCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.optMatchAccount)
        Me.Controls.Add(Me.optCreateAccount)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmMatchAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Match / Create Account"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optCreateAccount As System.Windows.Forms.RadioButton
    Friend WithEvents optMatchAccount As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAccountCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSageAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents chkUpdateAutotask As System.Windows.Forms.CheckBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents cboContact As System.Windows.Forms.ComboBox
    Friend WithEvents chkBillingContact As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
