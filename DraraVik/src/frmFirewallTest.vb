' Backs the Firewall Test window: Test loads the typed address into the embedded browser, while
' Ping resolves the host, sends four echo requests and appends each result to the console-style
' text box. All output goes through ScrollToBottom, which keeps the newest text visible while the
' click handler runs.
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Threading

Public Class frmFirewallTest

    Private Sub btnTest_Click(sender As System.Object, e As System.EventArgs) Handles btnTest.Click
        WebBrowser1.Navigate(cboURL.Text.Trim)
    End Sub

    Private Sub btnPing_Click(sender As System.Object, e As System.EventArgs) Handles btnPing.Click
        ' Blank or whitespace-only input is ignored and writes nothing.
        If cboPingURL.Text.Trim.Length > 0 Then
            Try
                Dim strTarget As String = cboPingURL.Text.Trim
                Using ping As New Net.NetworkInformation.Ping
                    Dim Reply As PingReply
                    Dim blnAnswered As Boolean = False
                    Dim hostentry As IPHostEntry = Dns.GetHostEntry(cboPingURL.Text.Trim)
                    ScrollToBottom("Pinging " & strTarget & vbNewLine)
                    ' Only the first address returned by DNS is shown.
                    ScrollToBottom("Resolved " & strTarget & " to " & hostentry.AddressList(0).ToString & vbNewLine)
                    ' The four half-second pauses run on the UI thread, so each run freezes the window
                    ' for at least two seconds.
                    For intAttempt As Integer = 1 To 4
                        Thread.Sleep(500)
                        Reply = ping.Send(strTarget, 1000)
                        ShowReply(Reply)
                        If Reply.Status = IPStatus.Success Then blnAnswered = True
                    Next
                    If blnAnswered Then ScrollToBottom("Ping successful." & vbNewLine)
                End Using
            Catch ex As Exception
                ' No newline here, so any inner exception message continues on the same line.
                ScrollToBottom("Ping failed Error: " & ex.Message)
                If Not IsNothing(ex.InnerException) Then
                    ScrollToBottom(" " & ex.InnerException.Message & vbNewLine)
                End If
            End Try
            ScrollToBottom(vbNewLine)
        End If
    End Sub
    Private Sub ShowReply(ByVal Reply As PingReply)
        If Reply.Status <> IPStatus.Success Then
            ScrollToBottom("Request failed: " & Reply.Status.ToString & vbNewLine)
        ElseIf Reply.Options Is Nothing Then
            ScrollToBottom("Reply From " & Reply.Address.ToString & ": time=" & Reply.RoundtripTime & vbNewLine)
        Else
            ScrollToBottom("Reply From " & Reply.Address.ToString & ": time=" & Reply.RoundtripTime & " TTL=" & Reply.Options.Ttl & vbNewLine)
        End If
    End Sub
    Private Sub ScrollToBottom(ByVal txtOutput As String)
        txtPing.Text += txtOutput
        txtPing.SelectionStart = txtPing.Text.Length
        txtPing.ScrollToCaret()
        ' Refresh forces a repaint because the ping handler blocks the message loop until it
        ' returns.
        txtPing.Refresh()
    End Sub
End Class
