<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadATTable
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
        Me.grdOutput = New System.Windows.Forms.DataGridView()
        Me.cboEntity = New System.Windows.Forms.ComboBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cboDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.cboDateTo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdOutput
        '
        Me.grdOutput.AllowUserToAddRows = False
        Me.grdOutput.AllowUserToDeleteRows = False
        Me.grdOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOutput.Location = New System.Drawing.Point(12, 39)
        Me.grdOutput.Name = "grdOutput"
        Me.grdOutput.ReadOnly = True
        Me.grdOutput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOutput.Size = New System.Drawing.Size(966, 517)
        Me.grdOutput.TabIndex = 0
        '
        'cboEntity
        '
        Me.cboEntity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEntity.FormattingEnabled = True
        Me.cboEntity.Items.AddRange(New Object() {"AllocationCode", "Resource", "Invoice", "BillingItem", "TimeEntry", "Contract", "Ticket", "Account", "Product"})
        Me.cboEntity.Location = New System.Drawing.Point(54, 12)
        Me.cboEntity.Name = "cboEntity"
        Me.cboEntity.Size = New System.Drawing.Size(121, 21)
        Me.cboEntity.TabIndex = 1
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(181, 10)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 2
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(274, 10)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAs.TabIndex = 3
        Me.btnSaveAs.Text = "Save As"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'cboDateFrom
        '
        Me.cboDateFrom.Location = New System.Drawing.Point(436, 13)
        Me.cboDateFrom.Name = "cboDateFrom"
        Me.cboDateFrom.Size = New System.Drawing.Size(138, 20)
        Me.cboDateFrom.TabIndex = 4
        '
        'cboDateTo
        '
        Me.cboDateTo.Location = New System.Drawing.Point(677, 13)
        Me.cboDateTo.Name = "cboDateTo"
        Me.cboDateTo.Size = New System.Drawing.Size(142, 20)
        Me.cboDateTo.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(371, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Date From:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(622, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Date To:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Entity:"
        '
        'frmDownloadATTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 568)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboDateTo)
        Me.Controls.Add(Me.cboDateFrom)
        Me.Controls.Add(Me.btnSaveAs)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.cboEntity)
        Me.Controls.Add(Me.grdOutput)
        Me.Name = "frmDownloadATTable"
        Me.Text = "Download Autotask Tables"
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdOutput As DataGridView
    Friend WithEvents cboEntity As ComboBox
    Friend WithEvents btnDownload As Button
    Friend WithEvents btnSaveAs As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents cboDateFrom As DateTimePicker
    Friend WithEvents cboDateTo As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
End Class
