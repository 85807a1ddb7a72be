Public NotInheritable Class frmAbout
    Inherits ThemedForm

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the title of the form.
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        'Initialize the label containing the version number.
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

        Dim version As String = ""

        version = GetAppVersion()


        ' The label finally shows whatever GetAppVersion returns, replacing the text set above.
        LabelVersion.Text = version



        ' The range starts at a fixed 20 and ends at SageInvoices.intSageMaxVersion, so a maximum
        ' of 29 reads "Version 20 - 29".
        lblSageVersion.Text = "For Sage Accounts 50 Version 20 - " & SageInvoices.intSageMaxVersion

        Label5.Text = "Copyright 2010 - " & Now().Year & ", Example Software Ltd."

        ' Any exception is swallowed, so the boxes stay blank but the dialog still opens; if the
        ' machine code read throws, the expiry read is skipped.
        Try

            txtMachineCode.Text = frmMain.reg.MachineID
            txtExpiryDate.Text = frmMain.reg.GetExpiryDate()
        Catch Ex As Exception

        End Try


    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub llblWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblWebsite.LinkClicked
        System.Diagnostics.Process.Start("https://www.vendor.example")
    End Sub

    Private Sub llblEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblEmail.LinkClicked
        System.Diagnostics.Process.Start("mailto:sales@vendor.example")
    End Sub

    Private Sub OKButton_Click_1(sender As Object, e As EventArgs) Handles OKButton.Click

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

  
End Class
