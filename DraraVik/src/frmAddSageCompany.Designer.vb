<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSageCompany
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
        btnTestConnection = New Button()
        txtSagePassword = New TextBox()
        Label11 = New Label()
        txtSageUsername = New TextBox()
        Label10 = New Label()
        txtSageDataPath = New TextBox()
        Label8 = New Label()
        btnBrowseDataPath = New Button()
        btnSave = New Button()
        btnCancel = New Button()
        Label1 = New Label()
        txtCompany = New TextBox()
        SuspendLayout()
        ' 
        ' btnTestConnection
        ' 
        btnTestConnection.Location = New Point(215, 86)
        btnTestConnection.Margin = New Padding(1, 1, 1, 1)
        btnTestConnection.Name = "btnTestConnection"
        btnTestConnection.Size = New Size(109, 48)
        btnTestConnection.TabIndex = 4
        btnTestConnection.Text = "Test Connection"
        btnTestConnection.UseVisualStyleBackColor = True
        ' 
        ' txtSagePassword
        ' 
        txtSagePassword.Location = New Point(89, 114)
        txtSagePassword.Margin = New Padding(1, 1, 1, 1)
        txtSagePassword.MaxLength = 50
        txtSagePassword.Name = "txtSagePassword"
        txtSagePassword.PasswordChar = "●"c
        txtSagePassword.Size = New Size(122, 20)
        txtSagePassword.TabIndex = 3
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(18, 115)
        Label11.Margin = New Padding(1, 0, 1, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(56, 13)
        Label11.TabIndex = 54
        Label11.Text = "Password:"
        ' 
        ' txtSageUsername
        ' 
        txtSageUsername.Location = New Point(89, 86)
        txtSageUsername.Margin = New Padding(1, 1, 1, 1)
        txtSageUsername.MaxLength = 50
        txtSageUsername.Name = "txtSageUsername"
        txtSageUsername.Size = New Size(122, 20)
        txtSageUsername.TabIndex = 2
        txtSageUsername.Text = "Manager"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(18, 87)
        Label10.Margin = New Padding(1, 0, 1, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(58, 13)
        Label10.TabIndex = 52
        Label10.Text = "Username:"
        ' 
        ' txtSageDataPath
        ' 
        txtSageDataPath.Location = New Point(89, 57)
        txtSageDataPath.Margin = New Padding(1, 1, 1, 1)
        txtSageDataPath.Name = "txtSageDataPath"
        txtSageDataPath.ReadOnly = True
        txtSageDataPath.Size = New Size(212, 20)
        txtSageDataPath.TabIndex = 0
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(18, 59)
        Label8.Margin = New Padding(1, 0, 1, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(58, 13)
        Label8.TabIndex = 50
        Label8.Text = "Data Path:"
        ' 
        ' btnBrowseDataPath
        ' 
        btnBrowseDataPath.Image = My.Resources.Resources.folder2
        btnBrowseDataPath.Location = New Point(302, 57)
        btnBrowseDataPath.Margin = New Padding(1, 1, 1, 1)
        btnBrowseDataPath.Name = "btnBrowseDataPath"
        btnBrowseDataPath.Size = New Size(22, 20)
        btnBrowseDataPath.TabIndex = 1
        btnBrowseDataPath.UseVisualStyleBackColor = True
        ' 
        ' btnSave
        ' 
        btnSave.Location = New Point(175, 155)
        btnSave.Name = "btnSave"
        btnSave.Size = New Size(75, 29)
        btnSave.TabIndex = 68
        btnSave.Text = "Save"
        btnSave.UseVisualStyleBackColor = True
        ' 
        ' btnCancel
        ' 
        btnCancel.Location = New Point(253, 155)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(75, 29)
        btnCancel.TabIndex = 67
        btnCancel.Text = "Cancel"
        btnCancel.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(18, 31)
        Label1.Margin = New Padding(1, 0, 1, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(54, 13)
        Label1.TabIndex = 70
        Label1.Text = "Company:"
        ' 
        ' txtCompany
        ' 
        txtCompany.Location = New Point(89, 29)
        txtCompany.Margin = New Padding(1, 1, 1, 1)
        txtCompany.MaxLength = 100
        txtCompany.Name = "txtCompany"
        txtCompany.Size = New Size(235, 20)
        txtCompany.TabIndex = 69
        ' 
        ' frmAddSageCompany
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(346, 196)
        ControlBox = False
        Controls.Add(Label1)
        Controls.Add(txtCompany)
        Controls.Add(btnSave)
        Controls.Add(btnCancel)
        Controls.Add(txtSageDataPath)
        Controls.Add(btnBrowseDataPath)
        Controls.Add(Label8)
        Controls.Add(Label10)
        Controls.Add(txtSageUsername)
        Controls.Add(Label11)
        Controls.Add(txtSagePassword)
        Controls.Add(btnTestConnection)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Margin = New Padding(1, 1, 1, 1)
        Name = "frmAddSageCompany"
        StartPosition = FormStartPosition.CenterParent
        Text = "Add Sage Company"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents btnTestConnection As Button
    Friend WithEvents txtSagePassword As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtSageUsername As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtSageDataPath As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents btnBrowseDataPath As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCompany As TextBox
End Class
