' Drives the registration dialog whose controls the designer partial class builds. On load it
' fills the email boxes, captions and machine ID from properties the caller sets beforehand, along
' with the reg object that does the licence work. Activate checks email and serial and passes them
' to reg.ActivateSerial. Activate later checks only the email, then checks for or creates a trial
' through reg. Both handlers write the outcome to Registered, which the caller reads after the
' form closes.
Imports System.Text.RegularExpressions

Friend Class frmRegister

    Private intFailCount As Integer = 0
    Private Function EmailAddressCheck(emailAddress As String) As Boolean
        Dim strRegex As String
        Dim myMatch As Match
        strRegex = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        myMatch = Regex.Match(emailAddress, strRegex)
        If myMatch.Success Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' PurchaseURL has no default, so the caller must set it before this button or the link is
    ''' clicked.
    ''' </summary>
    Private Sub btnPurchase_Click(sender As Object, e As EventArgs) Handles btnPurchase.Click
        Process.Start(PurchaseURL)
    End Sub

    ''' <summary>
    ''' Both boxes get the same value, so a name passed in by the caller already passes the match
    ''' check.
    ''' </summary>
    Private Sub frmRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEmail.Text = UserName.ToString
        txtRetypeEmail.Text = UserName.ToString
        lblUsername.Text = UserNameLabel
        lblUsername2.Text = "Retype " & UserNameLabel
        ' If this throws, the box stays empty and the Copy button then does nothing.
        Try
            txtMachineID.Text = MachineID
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click
        Dim blnTrial As Boolean = False
        Dim datExpiry As DateTime
        Dim emailAddress As String = txtEmail.Text.Trim

        ' The boxes are compared untrimmed, while only the trimmed first box is validated, so a
        ' stray space in one box counts as a mismatch.
        If txtEmail.Text <> txtRetypeEmail.Text Then
            MsgBox("Emails do not match, please check", vbExclamation)
            Exit Sub
        ElseIf EmailAddressCheck(emailAddress) = False Then
            MsgBox("Email is not valid", vbExclamation)
            Exit Sub
        ElseIf String.IsNullOrWhiteSpace(txtSerial.Text) Then
            MsgBox("Please enter your serial code", vbExclamation)
            Exit Sub
        End If

        ' save the emailaddress to the .UserName of reg
        reg.UserName = emailAddress
        ' get user id
        emailAddress = Mid(emailAddress, emailAddress.IndexOf("@") + 1)
        emailAddress = emailAddress.ToLower
        reg.UserID = emailAddress

        ' reg must already be assigned. Its UserName is read back into UserName after the call.
        Dim rt As clsRegistration2.RegistrationType = reg.ActivateSerial(txtSerial.Text.Trim())
        Registered = rt
        UserName = reg.UserName

        If rt = clsRegistration2.RegistrationType.Trial Or rt = clsRegistration2.RegistrationType.Registered Then
            ' trial is OK or registration is OK so Allow Program To Run
            Try
                ' If GetExpiryDate throws, datExpiry keeps DateTime's default value, and the
                ' message below shows that date.
                datExpiry = reg.GetExpiryDate
            Catch ex As Exception
            End Try
            ' The handler still runs to the end after Close, so the success message below is
            ' shown.
            Close() ' close the form
        Else
            ' trial is expired or registration is expired
            intFailCount += 1
            ' The counter lasts for the form's lifetime, so the first three failed results leave
            ' the form open and the fourth closes it. The failure message still follows.
            If intFailCount > 3 Then
                Close() ' too many bad responses - close the window
            End If
        End If

        ' NotRegistered has no case here, so that result shows no message.
        Select Case rt
            Case clsRegistration2.RegistrationType.Trial
                MsgBox("Trial has been activated" & vbCrLf & "Your trial will expire on " & datExpiry.ToShortDateString, MsgBoxStyle.Information)

            Case clsRegistration2.RegistrationType.Registered
                MsgBox("Product has been registered" & vbCrLf & "Your registration will expire on " & datExpiry.ToShortDateString, MsgBoxStyle.Information)

            Case clsRegistration2.RegistrationType.TrialExpired
                MsgBox("Trial has expired", MsgBoxStyle.Exclamation)

            Case clsRegistration2.RegistrationType.RegistrationExpired
                MsgBox("Product has expired", MsgBoxStyle.Exclamation)

            Case clsRegistration2.RegistrationType.Failed
                MsgBox("There was an error trying to register this product", MsgBoxStyle.Critical)
        End Select

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(PurchaseURL)
    End Sub

    ''' <summary>
    ''' No serial is needed here, and reg.UserID gets the full trimmed address, not the part from
    ''' the @ on.
    ''' </summary>
    Private Sub btnActivateLater_Click(sender As Object, e As EventArgs) Handles btnActivateLater.Click
        Dim blnTrial As Boolean = False
        Dim datExpiry As DateTime

        Dim emailAddress As String = txtEmail.Text.Trim

        If txtEmail.Text <> txtRetypeEmail.Text Then
            MsgBox("Emails do not match, please check", vbExclamation)
            Exit Sub
        ElseIf EmailAddressCheck(emailAddress) = False Then
            MsgBox("Email is not valid", vbExclamation)
            Exit Sub
        End If

        UserName = emailAddress
        reg.UserID = emailAddress
        reg.Email = txtEmail.Text.Trim()

        ' An existing trial or registration closes the form silently. An expired one shows a
        ' message and leaves the form open so a serial can be entered.
        Dim rt As clsRegistration2.RegistrationType = reg.CheckIfRegistered()
        Registered = rt
        Select Case rt
            Case clsRegistration2.RegistrationType.Trial
                Close()
                Exit Select

            Case clsRegistration2.RegistrationType.TrialExpired
                MsgBox("Your trial has now expired", MsgBoxStyle.Exclamation)
                Exit Select

            Case clsRegistration2.RegistrationType.Registered
                Close()
                Exit Select

            Case clsRegistration2.RegistrationType.RegistrationExpired
                MsgBox("Your registration has now expired", MsgBoxStyle.Exclamation)
                Exit Select

            Case clsRegistration2.RegistrationType.NotRegistered
                ' Every outcome of CreateTrial closes the form, and Registered is set to match.
                ' Anything unexpected is recorded as NotRegistered after reg's error text is
                ' shown.
                Dim rt1 As clsRegistration2.RegistrationType = reg.CreateTrial()
                If rt1 = clsRegistration2.RegistrationType.Trial Then
                    Registered = clsRegistration2.RegistrationType.Trial
                    Close()
                ElseIf rt1 = clsRegistration2.RegistrationType.Registered Then
                    Registered = clsRegistration2.RegistrationType.Registered
                    Close()
                ElseIf rt1 = clsRegistration2.RegistrationType.RegistrationExpired Then
                    Registered = clsRegistration2.RegistrationType.RegistrationExpired
                    MsgBox("Your registration has now expired", MsgBoxStyle.Exclamation)
                    Close()
                ElseIf rt1 = clsRegistration2.RegistrationType.TrialExpired Then
                    Registered = clsRegistration2.RegistrationType.TrialExpired
                    MsgBox("Your trial has now expired", MsgBoxStyle.Exclamation)
                    Close()
                Else
                    MsgBox("There was an error with your registration. Please contact Northwind Support for assistance.", MsgBoxStyle.Exclamation)
                    Registered = clsRegistration2.RegistrationType.NotRegistered
                    MsgBox(reg.GetLastError())
                    Close()
                End If
                Exit Select

            Case clsRegistration2.RegistrationType.Failed
                MsgBox("There was an error with your registration. Please contact Northwind Support for assistance.", MsgBoxStyle.Exclamation)
                Close()
                Exit Select
        End Select

    End Sub

    Private Sub btnCopyMachineID_Click(sender As Object, e As EventArgs) Handles btnCopyMachineID.Click
        ' Blank text exits early. The "Copied" caption is never reset, and clipboard errors are
        ' swallowed.
        If txtMachineID.Text.Trim = "" Then Exit Sub
        Try
            Clipboard.SetText(txtMachineID.Text.Trim)
            btnCopyMachineID.Text = "Copied"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler is shared by both white panels. DrawRectangle covers Width plus one pixels, so
    ''' subtracting one keeps the right and bottom edges inside the panel.
    ''' </summary>
    Private Sub Card_Paint(sender As Object, e As PaintEventArgs) Handles pnlCard.Paint, pnlInfo.Paint
        Dim panel = DirectCast(sender, Panel)
        Using pen As New Pen(Color.FromArgb(222, 222, 222))
            e.Graphics.DrawRectangle(pen, 0, 0, panel.Width - 1, panel.Height - 1)
        End Using
    End Sub

    Private Sub pnlHeader_Paint(sender As Object, e As PaintEventArgs) Handles pnlHeader.Paint
        Using pen As New Pen(Color.FromArgb(229, 229, 229))
            ' Height - 1 is the last visible pixel row, so this draws a bottom divider.
            e.Graphics.DrawLine(pen, 0, pnlHeader.Height - 1, pnlHeader.Width, pnlHeader.Height - 1)
        End Using
    End Sub

    Private Sub pnlFooter_Paint(sender As Object, e As PaintEventArgs) Handles pnlFooter.Paint
        Using pen As New Pen(Color.FromArgb(229, 229, 229))
            e.Graphics.DrawLine(pen, 0, 0, pnlFooter.Width, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Starts as Failed, so if the form closes before any handler sets it, the caller sees Failed.
    ''' </summary>
    Public Property Registered As clsRegistration2.RegistrationType = clsRegistration2.RegistrationType.Failed
    Public Property AllowTrial As Boolean = False
    Public Property UserName As String = ""
    Public Property UserID As String = ""
    Public Property UserNameLabel As String = "Email"

    Public Property PurchaseURL As String
    Public Property MachineID As String = ""

    ''' <summary>
    ''' The caller must assign this before either activate button is used, because the form uses it
    ''' but never creates it.
    ''' </summary>
    Public reg As clsRegistration2

End Class
