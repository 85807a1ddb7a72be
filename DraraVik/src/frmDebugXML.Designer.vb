<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDebugXML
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
        Me.txtXML = New System.Windows.Forms.TextBox()
        Me.chkDebugXML = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtXML
        '
        Me.txtXML.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtXML.Location = New System.Drawing.Point(12, 12)
        Me.txtXML.Multiline = True
        Me.txtXML.Name = "txtXML"
        Me.txtXML.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtXML.Size = New System.Drawing.Size(649, 429)
        Me.txtXML.TabIndex = 0
        '
        'chkDebugXML
        '
        Me.chkDebugXML.AutoSize = True
        Me.chkDebugXML.Location = New System.Drawing.Point(12, 452)
        Me.chkDebugXML.Name = "chkDebugXML"
        Me.chkDebugXML.Size = New System.Drawing.Size(83, 17)
        Me.chkDebugXML.TabIndex = 12
        Me.chkDebugXML.Text = "Debug XML"
        Me.chkDebugXML.UseVisualStyleBackColor = True
        '
        'frmDebugXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 481)
        Me.Controls.Add(Me.chkDebugXML)
        Me.Controls.Add(Me.txtXML)
        Me.Name = "frmDebugXML"
        Me.Text = "Debug XML"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtXML As TextBox
    Friend WithEvents chkDebugXML As CheckBox
End Class
