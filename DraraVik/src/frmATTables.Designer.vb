<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmATTables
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
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.txtTableNames = New System.Windows.Forms.TextBox()
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdOutput
        '
        Me.grdOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOutput.Location = New System.Drawing.Point(215, 43)
        Me.grdOutput.MultiSelect = False
        Me.grdOutput.Name = "grdOutput"
        Me.grdOutput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOutput.Size = New System.Drawing.Size(604, 366)
        Me.grdOutput.TabIndex = 1
        '
        'cboEntity
        '
        Me.cboEntity.FormattingEnabled = True
        Me.cboEntity.Location = New System.Drawing.Point(12, 16)
        Me.cboEntity.Name = "cboEntity"
        Me.cboEntity.Size = New System.Drawing.Size(170, 21)
        Me.cboEntity.TabIndex = 2
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(190, 13)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'txtTableNames
        '
        Me.txtTableNames.Location = New System.Drawing.Point(12, 43)
        Me.txtTableNames.Multiline = True
        Me.txtTableNames.Name = "txtTableNames"
        Me.txtTableNames.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTableNames.Size = New System.Drawing.Size(197, 366)
        Me.txtTableNames.TabIndex = 4
        '
        'frmATTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 421)
        Me.Controls.Add(Me.txtTableNames)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.cboEntity)
        Me.Controls.Add(Me.grdOutput)
        Me.Name = "frmATTables"
        Me.Text = "Autotask Tables"
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdOutput As System.Windows.Forms.DataGridView
    Friend WithEvents cboEntity As ComboBox
    Friend WithEvents btnLoad As Button
    Friend WithEvents txtTableNames As TextBox
End Class
