' Collects new customers and invoices during a run, then renders them into an HTML report. The
' report is built from the Settings.HTMLReportEmail template by replacing {customer_table},
' {invoice_table} and {date}. Callers add entries with AddNewCustomer and AddInvoice first, and
' HTMLBody or SaveHTMLReport then builds both tables from the collected data.
' DisplayReportIfNeeded and EmailReportIfNeeded work only from report.html under
' Application.UserAppDataPath, so they show or send a report only when it was saved there.
Option Strict On
Imports System.Collections.Specialized
Imports System.IO
Imports System.Net.Mail

Public Class clsHTMLReport
    ''' <summary>
    ''' The customer name is both key and value, and NameValueCollection keys compare
    ''' case-insensitively, so names that differ only in case count as one.
    ''' </summary>
    Private colCustomers As New NameValueCollection
    ''' <summary>
    ''' Each invoice number keys four values in a fixed order (description, lines, items, amount),
    ''' as AddInvoice writes them and ReturnInvoiceTable reads them.
    ''' </summary>
    Private colInvoices As New NameValueCollection
    Private strHeader As String

    Public Function SaveHTMLReport(strFileName As String) As Boolean
        ' The report is built before the Try, so a failure in the template or tables reaches the
        ' caller instead of the message box.
        Dim strBody As String = GenerateHTMLReport()
        Try
            Dim objFile As New StreamWriter(strFileName)
            objFile.WriteLine(strBody)
            objFile.Close()
            Return True
        Catch ex As Exception
            MsgBox("Error trying to save report to " & strFileName & vbCrLf & ex.Message)
            Return False
        End Try

    End Function
    Private Function GenerateHTMLReport() As String
        Dim strBody As String = Settings.HTMLReportEmail

        ' Both table methods run even when the template lacks their placeholder, since Replace
        ' receives their results as arguments.
        strBody = Replace(strBody, "{customer_table}", ReturnCustomerTable)
        strBody = Replace(strBody, "{invoice_table}", ReturnInvoiceTable)
        strBody = Replace(strBody, "{date}", CStr(Now.Date))

        'Return the whole HTML report
        Return strbody
    End Function
    ''' <summary>
    ''' Returns the same text that GenerateHTMLReport builds, for callers that need the HTML without
    ''' a file.
    ''' </summary>
    Public Function HTMLBody() As String
        Dim strBody As String = Settings.HTMLReportEmail

        strBody = Replace(strBody, "{customer_table}", ReturnCustomerTable)
        strBody = Replace(strBody, "{invoice_table}", ReturnInvoiceTable)
        strBody = Replace(strBody, "{date}", CStr(Now.Date))

        'Return the whole HTML report
        Return strbody
    End Function
    Private Function ReturnCustomerTable() As String
        Dim strBody As String = ""

        strBody = "<table>" & vbCrLf
        strBody &= "<thead>" & vbCrLf
        strBody &= "<tr>" & vbCrLf
        strBody &= "<th align='left' colspan='2'>New Customers Created</th>" & vbCrLf
        strBody &= "</tr>" & vbCrLf
        strBody &= "</thead>" & vbCrLf
        strBody &= "<tbody>" & vbCrLf


        ' Enumerating a NameValueCollection yields its keys, which here equal the stored customer
        ' names.
        For Each item In colCustomers
            Dim strAccountCode As String = CStr(item)
            strBody &= "<tr>" & vbCrLf
            strBody &= "<td align='left' colspan='2'>" & strAccountCode & "</td>" & vbCrLf
            strBody &= "</tr>" & vbCrLf
        Next

        strBody &= "</tbody>" & vbCrLf
        strBody &= "  <tfoot>" & vbCrLf

        strBody &= "<tr>" & vbCrLf
        strBody &= "<th align='right'>Total</th>" & vbCrLf
        strBody &= "<td align='right'>" & CStr(colCustomers.Count) & "</td>" & vbCrLf
        strBody &= "</tr>" & vbCrLf
        strBody &= "</tfoot>" & vbCrLf
        strBody &= "</table>" & vbCrLf

        Return strBody

    End Function

    Private Function ReturnInvoiceTable() As String
        Dim strBody As String = ""


        Dim dblSubTotal As Double = 0
        Dim dblLines As Double = 0
        Dim intInvoices As Integer = 0
        strBody = "<table>" & vbCrLf
        strBody &= "<thead>" & vbCrLf
        strBody &= "<tr>" & vbCrLf
        strBody &= "<th align='left'>Invoice No.</th>" & vbCrLf
        strBody &= "<th align='left'>Customer</th>" & vbCrLf
        strBody &= "<th align='right'>Lines</th>" & vbCrLf
        strBody &= "<th align='right'>Items</th>" & vbCrLf
        strBody &= "<th align='right'>Total</th>" & vbCrLf
        strBody &= "</tr>" & vbCrLf
        strBody &= "</thead>" & vbCrLf
        strBody &= "<tbody>" & vbCrLf


        For i = 0 To colInvoices.Count - 1

            strBody &= "<tr>" & vbCrLf
            strBody &= "<th align='left'>" & colInvoices.GetKey(i) & "</th>" & vbCrLf
            ' Index 0 is the description, which may already contain markup for the
            ' foreign-currency note.
            strBody &= "<th align='left'>" & colInvoices.GetValues(i)(0) & "</th>" & vbCrLf
            strBody &= "<td align='right'>" & colInvoices.GetValues(i)(1) & "</td>" & vbCrLf
            strBody &= "<td align='right'>" & colInvoices.GetValues(i)(2) & "</td>" & vbCrLf
            strBody &= "<td align='right'>&pound;" & FormatNumber(colInvoices.GetValues(i)(3), 2) & "</td>" & vbCrLf

            strBody &= "</tr>" & vbCrLf

            intInvoices += 1
            ' dblLines sums the third value, the items figure, while intInvoices counts rows, and
            ' the footer shows them in that order after the Total label. For amounts "12.5" and
            ' "7.25", the last footer cell reads £19.75.
            dblLines += CDbl(colInvoices.GetValues(i)(2))
            dblSubTotal += CDbl(colInvoices.GetValues(i)(3))

        Next

        strBody &= "</tbody>" & vbCrLf
        strBody &= "<tfoot>" & vbCrLf
        strBody &= "<tr>" & vbCrLf
        strBody &= "<th align='right' colspan='2'>Total</th>" & vbCrLf
        strBody &= "<td align='right'>" & CStr(intInvoices) & "</td>" & vbCrLf
        strBody &= "<td align='right'>" & CStr(dblLines) & "</td>" & vbCrLf
        strBody &= "<td align='right'>&pound;" & FormatNumber(dblSubTotal, 2) & "</td>" & vbCrLf
        strBody &= "</tr>" & vbCrLf
        strBody &= "</tfoot>" & vbCrLf
        strBody &= "</table>" & vbCrLf

        Return strBody
    End Function

    Public Function AddNewCustomer(strCustomerName As String) As Boolean
        Dim result As Boolean = False
        ' Item returns Nothing only when the name is absent, so a repeat returns False and adds
        ' nothing.
        If colCustomers.Item(strCustomerName) Is Nothing Then
            colCustomers.Add(strCustomerName, strCustomerName)
            result = True
        Else
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns a Boolean inside an Object: True when the invoice number is new, or False for a
    ''' duplicate, which leaves the stored values unchanged.
    ''' </summary>
    Public Function AddInvoice(strInvoiceNumber As String, strCustomerName As String, strAccountCode As String, intLines As Integer, dblItems As Double, dblAmount As Double, Optional strCurrencySymbol As String = "", Optional strCurrencyName As String = "", Optional dblForeignAmount As Double = 0) As Object
        Dim result As Boolean = False
        If colInvoices.Item(strInvoiceNumber) Is Nothing Then
            Dim strDescription As String = strCustomerName & " (" & strAccountCode.Trim & ")"
            If Not String.IsNullOrWhiteSpace(strCurrencyName) Then
                ' Only a non-blank currency name adds the note, and the foreign amount is
                ' converted to text without number formatting.
                strDescription &= "<br /><i><span class='currency'>Amount in " & strCurrencyName & " = " & strCurrencySymbol & dblForeignAmount & "</span></i>"
            End If
            ' Repeated Add calls with one key append to that key's value list, so this order must
            ' stay in step with ReturnInvoiceTable. For 3 lines, 5 items and 120.5, the values are
            ' the description, "3", "5" and "120.5".
            colInvoices.Add(strInvoiceNumber, strDescription)
            colInvoices.Add(strInvoiceNumber, CStr(intLines))
            colInvoices.Add(strInvoiceNumber, CStr(dblItems))
            colInvoices.Add(strInvoiceNumber, CStr(dblAmount))
            result = True
        Else
            result = False
        End If
        Return result
    End Function

    Public Sub DisplayReportIfNeeded()
        If Settings.DisplayReport Then
            If System.IO.File.Exists(Application.UserAppDataPath & "\report.html") Then
                Try
                    System.Diagnostics.Process.Start("file:///" & Application.UserAppDataPath & "\report.html")
                Catch ex As Exception
                    MsgBox("Problem displaying report from temporary files" & vbCrLf & "Report may have been deleted due to system clean up" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    Public Sub EmailReportIfNeeded()
        If Settings.EmailReport Then
            Try
                ' Errors while sending are caught inside SendHTMLEmail, so this handler mainly
                ' covers reading the file.
                If System.IO.File.Exists(Application.UserAppDataPath & "\report.html") Then
                    Dim strBody As String = System.IO.File.ReadAllText(Application.UserAppDataPath & "\report.html")
                    SendHTMLEmail(strBody)
                End If
            Catch ex As Exception
                LogInfo(ex)
                MsgBox("Error emailing report" & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    Private Sub SendHTMLEmail(strBody As String)
        LogInfo("Begin SendHTMLEmail to " & Settings.EmailTo)
        Try
            Using objMessage As New MailMessage
                objMessage.From = New MailAddress(Settings.EmailFrom)
                ' Settings.EmailTo may hold several addresses separated by commas, since the
                ' collection's Add parses a list.
                objMessage.To.Add(Settings.EmailTo)
                objMessage.Subject = "DraraVik Report"


                objMessage.Body = strBody
                objMessage.IsBodyHtml = True

                Using SmtpMail As New SmtpClient(Settings.SMTPServer)
                    SmtpMail.Port = CInt(Settings.SMTPPort)
                    ' Credentials are set only when authentication is required, and both Using
                    ' blocks dispose the client and the message even if Send throws.
                    If Settings.RequiresAuthentication Then SmtpMail.Credentials = New System.Net.NetworkCredential(Settings.SMTPUsername, Settings.SMTPPassword)

                    SmtpMail.Send(objMessage)
                End Using
            End Using
        Catch ex As Exception
            MsgBox("There was an error sending the email" & ControlChars.CrLf & ex.Message.ToString)
            LogInfo(ex)
        End Try
    End Sub
End Class
