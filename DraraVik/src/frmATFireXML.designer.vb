<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmATFireXML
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnFire = New System.Windows.Forms.Button()
        Me.txtXML = New System.Windows.Forms.TextBox()
        Me.grdOutput = New System.Windows.Forms.DataGridView()
        Me.cboEntity = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAccountUDFs = New System.Windows.Forms.Button()
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'btnFire
        '
        Me.btnFire.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnFire.Location = New System.Drawing.Point(577, 211)
        Me.btnFire.Name = "btnFire"
        Me.btnFire.Size = New System.Drawing.Size(75, 23)
        Me.btnFire.TabIndex = 0
        Me.btnFire.Text = "Fire"
        Me.btnFire.UseVisualStyleBackColor = true
        '
        'txtXML
        '
        Me.txtXML.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtXML.Location = New System.Drawing.Point(0, 0)
        Me.txtXML.Multiline = true
        Me.txtXML.Name = "txtXML"
        Me.txtXML.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtXML.Size = New System.Drawing.Size(664, 205)
        Me.txtXML.TabIndex = 1
        Me.txtXML.Text = "<condition>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<field>id"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<expression op="""&"GreaterThan"&"or"&"Equals"">1</expression>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</field"&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</cond"& _ 
    "ition>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        '
        'grdOutput
        '
        Me.grdOutput.AllowUserToAddRows = false
        Me.grdOutput.AllowUserToDeleteRows = false
        Me.grdOutput.AllowUserToOrderColumns = true
        Me.grdOutput.AllowUserToResizeRows = false
        Me.grdOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grdOutput.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdOutput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOutput.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOutput.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdOutput.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOutput.GridColor = System.Drawing.SystemColors.Control
        Me.grdOutput.Location = New System.Drawing.Point(2, 243)
        Me.grdOutput.MultiSelect = false
        Me.grdOutput.Name = "grdOutput"
        Me.grdOutput.ReadOnly = true
        Me.grdOutput.RowHeadersVisible = false
        Me.grdOutput.RowTemplate.Height = 28
        Me.grdOutput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOutput.Size = New System.Drawing.Size(662, 247)
        Me.grdOutput.TabIndex = 30
        '
        'cboEntity
        '
        Me.cboEntity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEntity.FormattingEnabled = true
        Me.cboEntity.Location = New System.Drawing.Point(55, 216)
        Me.cboEntity.Name = "cboEntity"
        Me.cboEntity.Size = New System.Drawing.Size(187, 21)
        Me.cboEntity.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(12, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Table:"
        '
        'btnAccountUDFs
        '
        Me.btnAccountUDFs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAccountUDFs.Location = New System.Drawing.Point(482, 209)
        Me.btnAccountUDFs.Name = "btnAccountUDFs"
        Me.btnAccountUDFs.Size = New System.Drawing.Size(75, 23)
        Me.btnAccountUDFs.TabIndex = 33
        Me.btnAccountUDFs.Text = "Fire"
        Me.btnAccountUDFs.UseVisualStyleBackColor = true
        '
        'frmATFireXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 487)
        Me.Controls.Add(Me.btnAccountUDFs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboEntity)
        Me.Controls.Add(Me.grdOutput)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.btnFire)
        Me.Name = "frmATFireXML"
        Me.Text = "Fire XML"
        CType(Me.grdOutput, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnFire As Button
    Friend WithEvents txtXML As TextBox
    Friend WithEvents grdOutput As DataGridView
    Friend WithEvents cboEntity As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnAccountUDFs As Button
End Class
