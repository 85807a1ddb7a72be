<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlLineItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.txtComment1 = New System.Windows.Forms.TextBox()
        Me.lblComment1 = New System.Windows.Forms.Label()
        Me.txtComment2 = New System.Windows.Forms.TextBox()
        Me.lblComment2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboSageItemType = New System.Windows.Forms.ComboBox()
        Me.pnlService = New System.Windows.Forms.Panel()
        Me.pnlStock = New System.Windows.Forms.Panel()
        Me.pnlService.SuspendLayout()
        Me.pnlStock.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(9, 56)
        Me.txtDescription.MaxLength = 120
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(332, 20)
        Me.txtDescription.TabIndex = 1
        '
        'txtDetails
        '
        Me.txtDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetails.Location = New System.Drawing.Point(9, 22)
        Me.txtDetails.MaxLength = 3000
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(332, 61)
        Me.txtDetails.TabIndex = 3
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(6, 6)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(39, 13)
        Me.lblDetails.TabIndex = 2
        Me.lblDetails.Text = "Details"
        '
        'txtComment1
        '
        Me.txtComment1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment1.Location = New System.Drawing.Point(9, 25)
        Me.txtComment1.MaxLength = 120
        Me.txtComment1.Name = "txtComment1"
        Me.txtComment1.Size = New System.Drawing.Size(332, 20)
        Me.txtComment1.TabIndex = 5
        '
        'lblComment1
        '
        Me.lblComment1.AutoSize = True
        Me.lblComment1.Location = New System.Drawing.Point(6, 8)
        Me.lblComment1.Name = "lblComment1"
        Me.lblComment1.Size = New System.Drawing.Size(57, 13)
        Me.lblComment1.TabIndex = 4
        Me.lblComment1.Text = "Comment1"
        '
        'txtComment2
        '
        Me.txtComment2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment2.Location = New System.Drawing.Point(9, 70)
        Me.txtComment2.MaxLength = 120
        Me.txtComment2.Name = "txtComment2"
        Me.txtComment2.Size = New System.Drawing.Size(332, 20)
        Me.txtComment2.TabIndex = 7
        '
        'lblComment2
        '
        Me.lblComment2.AutoSize = True
        Me.lblComment2.Location = New System.Drawing.Point(6, 54)
        Me.lblComment2.Name = "lblComment2"
        Me.lblComment2.Size = New System.Drawing.Size(57, 13)
        Me.lblComment2.TabIndex = 6
        Me.lblComment2.Text = "Comment2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Sage Item Type"
        '
        'cboSageItemType
        '
        Me.cboSageItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSageItemType.FormattingEnabled = True
        Me.cboSageItemType.Items.AddRange(New Object() {"Stock Item", "Non-Stock Item", "Service Item"})
        Me.cboSageItemType.Location = New System.Drawing.Point(93, 8)
        Me.cboSageItemType.Name = "cboSageItemType"
        Me.cboSageItemType.Size = New System.Drawing.Size(121, 21)
        Me.cboSageItemType.TabIndex = 9
        '
        'pnlService
        '
        Me.pnlService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlService.Controls.Add(Me.txtDetails)
        Me.pnlService.Controls.Add(Me.lblDetails)
        Me.pnlService.Location = New System.Drawing.Point(0, 82)
        Me.pnlService.Name = "pnlService"
        Me.pnlService.Size = New System.Drawing.Size(344, 86)
        Me.pnlService.TabIndex = 10
        '
        'pnlStock
        '
        Me.pnlStock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStock.Controls.Add(Me.txtComment2)
        Me.pnlStock.Controls.Add(Me.lblComment1)
        Me.pnlStock.Controls.Add(Me.txtComment1)
        Me.pnlStock.Controls.Add(Me.lblComment2)
        Me.pnlStock.Location = New System.Drawing.Point(0, 174)
        Me.pnlStock.Name = "pnlStock"
        Me.pnlStock.Size = New System.Drawing.Size(344, 107)
        Me.pnlStock.TabIndex = 11
        '
        'ctrlLineItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlStock)
        Me.Controls.Add(Me.pnlService)
        Me.Controls.Add(Me.cboSageItemType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ctrlLineItem"
        Me.Size = New System.Drawing.Size(344, 310)
        Me.pnlService.ResumeLayout(False)
        Me.pnlService.PerformLayout()
        Me.pnlStock.ResumeLayout(False)
        Me.pnlStock.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtComment1 As System.Windows.Forms.TextBox
    Friend WithEvents lblComment1 As System.Windows.Forms.Label
    Friend WithEvents txtComment2 As System.Windows.Forms.TextBox
    Friend WithEvents lblComment2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSageItemType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlService As System.Windows.Forms.Panel
    Friend WithEvents pnlStock As System.Windows.Forms.Panel

End Class
