<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSageCompanys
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSageCompanys))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbtnAddCompany = New System.Windows.Forms.ToolStripButton()
        Me.tbtnDeleteCompany = New System.Windows.Forms.ToolStripButton()
        Me.grdSageCompanies = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdSageCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(501, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 29)
        Me.btnClose.TabIndex = 65
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(423, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 66
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnAddCompany, Me.tbtnDeleteCompany})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ToolStrip1.Size = New System.Drawing.Size(588, 45)
        Me.ToolStrip1.TabIndex = 67
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbtnAddCompany
        '
        Me.tbtnAddCompany.Image = CType(resources.GetObject("tbtnAddCompany.Image"), System.Drawing.Image)
        Me.tbtnAddCompany.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnAddCompany.Name = "tbtnAddCompany"
        Me.tbtnAddCompany.Padding = New System.Windows.Forms.Padding(5)
        Me.tbtnAddCompany.Size = New System.Drawing.Size(122, 38)
        Me.tbtnAddCompany.Text = "Add Company"
        Me.tbtnAddCompany.ToolTipText = "Add Sage Company"
        '
        'tbtnDeleteCompany
        '
        Me.tbtnDeleteCompany.Image = CType(resources.GetObject("tbtnDeleteCompany.Image"), System.Drawing.Image)
        Me.tbtnDeleteCompany.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnDeleteCompany.Name = "tbtnDeleteCompany"
        Me.tbtnDeleteCompany.Padding = New System.Windows.Forms.Padding(5)
        Me.tbtnDeleteCompany.Size = New System.Drawing.Size(133, 38)
        Me.tbtnDeleteCompany.Text = "Delete Company"
        Me.tbtnDeleteCompany.ToolTipText = "Delete Sage Company"
        '
        'grdSageCompanies
        '
        Me.grdSageCompanies.AllowUserToAddRows = False
        Me.grdSageCompanies.AllowUserToDeleteRows = False
        Me.grdSageCompanies.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdSageCompanies.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSageCompanies.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdSageCompanies.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdSageCompanies.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdSageCompanies.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdSageCompanies.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.grdSageCompanies.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSageCompanies.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSageCompanies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSageCompanies.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdSageCompanies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSageCompanies.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSageCompanies.GridColor = System.Drawing.SystemColors.Control
        Me.grdSageCompanies.Location = New System.Drawing.Point(0, 45)
        Me.grdSageCompanies.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.grdSageCompanies.MultiSelect = False
        Me.grdSageCompanies.Name = "grdSageCompanies"
        Me.grdSageCompanies.ReadOnly = True
        Me.grdSageCompanies.RowHeadersVisible = False
        Me.grdSageCompanies.RowHeadersWidth = 102
        Me.grdSageCompanies.RowTemplate.Height = 32
        Me.grdSageCompanies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSageCompanies.Size = New System.Drawing.Size(588, 321)
        Me.grdSageCompanies.TabIndex = 68
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 366)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 49)
        Me.Panel1.TabIndex = 69
        '
        'frmSageCompanys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 415)
        Me.Controls.Add(Me.grdSageCompanies)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.Name = "frmSageCompanys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Sage Company"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdSageCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnClose As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tbtnAddCompany As ToolStripButton
    Friend WithEvents tbtnDeleteCompany As ToolStripButton
    Friend WithEvents grdSageCompanies As DataGridView
    Friend WithEvents Panel1 As Panel
End Class
