<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutotaskApiURLs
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grdURLs = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataCenter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AutotaskAPIURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdURLs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(456, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 32)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(365, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 32)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grdURLs
        '
        Me.grdURLs.AllowUserToAddRows = False
        Me.grdURLs.AllowUserToDeleteRows = False
        Me.grdURLs.AllowUserToOrderColumns = True
        Me.grdURLs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdURLs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdURLs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdURLs.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdURLs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdURLs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdURLs.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdURLs.ColumnHeadersHeight = 32
        Me.grdURLs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdURLs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataCenter, Me.AutotaskAPIURL})
        Me.grdURLs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdURLs.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grdURLs.Location = New System.Drawing.Point(0, 0)
        Me.grdURLs.MultiSelect = False
        Me.grdURLs.Name = "grdURLs"
        Me.grdURLs.ReadOnly = True
        Me.grdURLs.RowTemplate.Height = 28
        Me.grdURLs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdURLs.ShowEditingIcon = False
        Me.grdURLs.Size = New System.Drawing.Size(553, 359)
        Me.grdURLs.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 359)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(553, 56)
        Me.Panel1.TabIndex = 12
        '
        'DataCenter
        '
        Me.DataCenter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataCenter.HeaderText = "Data Center"
        Me.DataCenter.Name = "DataCenter"
        Me.DataCenter.ReadOnly = True
        Me.DataCenter.Width = 82
        '
        'AutotaskAPIURL
        '
        Me.AutotaskAPIURL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AutotaskAPIURL.HeaderText = "Autotask API URL"
        Me.AutotaskAPIURL.Name = "AutotaskAPIURL"
        Me.AutotaskAPIURL.ReadOnly = True
        '
        'frmAutotaskApiURLs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 415)
        Me.Controls.Add(Me.grdURLs)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAutotaskApiURLs"
        Me.ShowIcon = False
        Me.Text = "Autotask API URL's"
        CType(Me.grdURLs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grdURLs As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataCenter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutotaskAPIURL As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
