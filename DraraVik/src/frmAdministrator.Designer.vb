<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministrator
    Inherits DraraVik.ThemedForm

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
        Me.pnlHide = New System.Windows.Forms.Panel()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnAutotaskTableNames = New System.Windows.Forms.Button()
        Me.btnAutotaskTables = New System.Windows.Forms.Button()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnFireXML = New System.Windows.Forms.Button()
        Me.chkDebugXML = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnShowDownload = New System.Windows.Forms.Button()
        Me.pnlHide.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHide
        '
        Me.pnlHide.Controls.Add(Me.btnLogin)
        Me.pnlHide.Controls.Add(Me.txtPassword)
        Me.pnlHide.Location = New System.Drawing.Point(24, 234)
        Me.pnlHide.Name = "pnlHide"
        Me.pnlHide.Size = New System.Drawing.Size(277, 51)
        Me.pnlHide.TabIndex = 2
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(163, 17)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 1
        Me.btnLogin.Text = "login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(15, 17)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(142, 20)
        Me.txtPassword.TabIndex = 0
        '
        'btnAutotaskTableNames
        '
        Me.btnAutotaskTableNames.Location = New System.Drawing.Point(234, 28)
        Me.btnAutotaskTableNames.Name = "btnAutotaskTableNames"
        Me.btnAutotaskTableNames.Size = New System.Drawing.Size(96, 66)
        Me.btnAutotaskTableNames.TabIndex = 3
        Me.btnAutotaskTableNames.Text = "Autotask Table Names"
        Me.btnAutotaskTableNames.UseVisualStyleBackColor = True
        '
        'btnAutotaskTables
        '
        Me.btnAutotaskTables.Location = New System.Drawing.Point(24, 127)
        Me.btnAutotaskTables.Name = "btnAutotaskTables"
        Me.btnAutotaskTables.Size = New System.Drawing.Size(99, 66)
        Me.btnAutotaskTables.TabIndex = 4
        Me.btnAutotaskTables.Text = "Autotask Tables"
        Me.btnAutotaskTables.UseVisualStyleBackColor = True
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(20, 208)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(363, 97)
        Me.txtMsg.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(129, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(155, 27)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "New Function Form"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnFireXML
        '
        Me.btnFireXML.Location = New System.Drawing.Point(130, 28)
        Me.btnFireXML.Name = "btnFireXML"
        Me.btnFireXML.Size = New System.Drawing.Size(99, 66)
        Me.btnFireXML.TabIndex = 9
        Me.btnFireXML.Text = "Fire XML"
        Me.btnFireXML.UseVisualStyleBackColor = True
        '
        'chkDebugXML
        '
        Me.chkDebugXML.AutoSize = True
        Me.chkDebugXML.Location = New System.Drawing.Point(346, 77)
        Me.chkDebugXML.Name = "chkDebugXML"
        Me.chkDebugXML.Size = New System.Drawing.Size(83, 17)
        Me.chkDebugXML.TabIndex = 11
        Me.chkDebugXML.Text = "Debug XML"
        Me.chkDebugXML.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(129, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(155, 28)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "New Function Form 2"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnShowDownload
        '
        Me.btnShowDownload.Location = New System.Drawing.Point(24, 28)
        Me.btnShowDownload.Name = "btnShowDownload"
        Me.btnShowDownload.Size = New System.Drawing.Size(100, 66)
        Me.btnShowDownload.TabIndex = 13
        Me.btnShowDownload.Text = "Show dsAutotask"
        Me.btnShowDownload.UseVisualStyleBackColor = True
        '
        'frmAdministrator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 317)
        Me.Controls.Add(Me.pnlHide)
        Me.Controls.Add(Me.btnShowDownload)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.btnAutotaskTables)
        Me.Controls.Add(Me.btnAutotaskTableNames)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnFireXML)
        Me.Controls.Add(Me.chkDebugXML)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmAdministrator"
        Me.Text = "BelbeTra Administrator"
        Me.pnlHide.ResumeLayout(False)
        Me.pnlHide.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents pnlHide As Panel
    Friend WithEvents btnLogin As Button
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents btnAutotaskTableNames As Button
    Friend WithEvents btnAutotaskTables As Button
    Friend WithEvents txtMsg As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents btnFireXML As Button
    Friend WithEvents chkDebugXML As CheckBox
    Friend WithEvents Button3 As Button
    Friend WithEvents btnShowDownload As Button
End Class
