<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelectSageAccount
    Inherits ThemedForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmSelectSageAccount))
        picIcon = New PictureBox()
        lblIntro = New Label()
        Label3 = New Label()
        cboSageAccounts = New ComboBox()
        Label1 = New Label()
        txtAccountNumber = New TextBox()
        pnlFooter = New Panel()
        pnlFooterLine = New Panel()
        btnCancel = New Button()
        btnOK = New Button()
        CType(picIcon, ComponentModel.ISupportInitialize).BeginInit()
        pnlFooter.SuspendLayout()
        SuspendLayout()
        ' 
        ' picIcon
        ' 
        picIcon.Image = CType(resources.GetObject("picIcon.Image"), Image)
        picIcon.Location = New Point(20, 18)
        picIcon.Name = "picIcon"
        picIcon.Size = New Size(39, 37)
        picIcon.SizeMode = PictureBoxSizeMode.Zoom
        picIcon.TabIndex = 0
        picIcon.TabStop = False
        ' 
        ' lblIntro
        ' 
        lblIntro.ForeColor = Color.FromArgb(CByte(96), CByte(96), CByte(96))
        lblIntro.Location = New Point(72, 20)
        lblIntro.Name = "lblIntro"
        lblIntro.Size = New Size(330, 36)
        lblIntro.TabIndex = 1
        lblIntro.Text = "Choose the Sage account to use. Start typing a name to search the list."
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(20, 77)
        Label3.Name = "Label3"
        Label3.TabIndex = 2
        Label3.Text = "Sage account"
        ' 
        ' cboSageAccounts
        ' 
        cboSageAccounts.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cboSageAccounts.AutoCompleteSource = AutoCompleteSource.ListItems
        cboSageAccounts.FormattingEnabled = True
        cboSageAccounts.Location = New Point(122, 74)
        cboSageAccounts.Name = "cboSageAccounts"
        cboSageAccounts.Size = New Size(280, 23)
        cboSageAccounts.TabIndex = 3
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(20, 111)
        Label1.Name = "Label1"
        Label1.TabIndex = 4
        Label1.Text = "Account code"
        ' 
        ' txtAccountNumber
        ' 
        txtAccountNumber.Location = New Point(122, 108)
        txtAccountNumber.Name = "txtAccountNumber"
        txtAccountNumber.ReadOnly = True
        txtAccountNumber.Size = New Size(120, 23)
        txtAccountNumber.TabIndex = 5
        txtAccountNumber.TabStop = False
        ' 
        ' pnlFooter
        ' 
        pnlFooter.BackColor = Color.FromArgb(CByte(243), CByte(243), CByte(243))
        pnlFooter.Controls.Add(btnOK)
        pnlFooter.Controls.Add(btnCancel)
        pnlFooter.Controls.Add(pnlFooterLine)
        pnlFooter.Dock = DockStyle.Bottom
        pnlFooter.Location = New Point(0, 150)
        pnlFooter.Name = "pnlFooter"
        pnlFooter.Size = New Size(422, 60)
        pnlFooter.TabIndex = 6
        ' 
        ' pnlFooterLine
        ' 
        pnlFooterLine.BackColor = Color.FromArgb(CByte(229), CByte(229), CByte(229))
        pnlFooterLine.Dock = DockStyle.Top
        pnlFooterLine.Location = New Point(0, 0)
        pnlFooterLine.Name = "pnlFooterLine"
        pnlFooterLine.Size = New Size(422, 1)
        pnlFooterLine.TabIndex = 2
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.Location = New Point(194, 14)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(100, 32)
        btnCancel.TabIndex = 1
        btnCancel.Text = "Cancel"
        btnCancel.UseVisualStyleBackColor = True
        ' 
        ' btnOK
        ' 
        btnOK.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnOK.Location = New Point(302, 14)
        btnOK.Name = "btnOK"
        btnOK.Size = New Size(100, 32)
        btnOK.TabIndex = 0
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = True
        ' 
        ' frmSelectSageAccount
        ' 
        AcceptButton = btnOK
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = btnCancel
        ClientSize = New Size(422, 210)
        Controls.Add(pnlFooter)
        Controls.Add(txtAccountNumber)
        Controls.Add(Label1)
        Controls.Add(cboSageAccounts)
        Controls.Add(Label3)
        Controls.Add(lblIntro)
        Controls.Add(picIcon)
        Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmSelectSageAccount"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Select Sage Account"
        CType(picIcon, ComponentModel.ISupportInitialize).EndInit()
        pnlFooter.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents lblIntro As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cboSageAccounts As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtAccountNumber As TextBox
    Friend WithEvents pnlFooter As Panel
    Friend WithEvents pnlFooterLine As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
End Class
