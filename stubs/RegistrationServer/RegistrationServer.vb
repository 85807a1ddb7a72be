' Stand-in for the registration server that clsRegistration2 (json-*.php), frmMain (down.php,
' firewall-test.php) and CheckIsOkToRun (block.txt) call. It answers each call in the form its
' caller parses and always refuses the licence: no serial, trial or registration is ever granted,
' the expiry date lies in the past, and down.php answers "no". Start it with the base URL to
' listen on (default http://localhost:8091/) and point the RegistrationServerURL setting at it.
Public Module RegistrationServer

    Public Sub Main(args As String())
        Dim strPrefix As String = If(args.Length > 0, args(0), "http://localhost:8091/")
        Start(strPrefix)
        Console.WriteLine("Registration server stand-in listening on " & strPrefix)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts answering on the base URL in the background; Stop the listener to end.</summary>
    Public Function Start(strPrefix As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add(strPrefix)
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        Reply(listener.GetContext())
                    Catch ex As Exception When Not listener.IsListening OrElse TypeOf ex Is HttpListenerException
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Public Function Answer(strPath As String) As String
        Select Case IO.Path.GetFileName(strPath).ToLowerInvariant
            Case "json-checkconnection.php" : Return """connected"""
            Case "json-validateconnection.php" : Return CInt(((Now.Month + Now.Year) + Now.Year) * 3.5).ToString
            Case "json-useserial.php", "json-checkregistered.php", "json-creattrial.php" : Return "{""registered"":""not registered""}"
            Case "json-getexpirydate.php" : Return """2000-01-01"""
            Case "json-updatemachineid.php" : Return "{""true"":false}"
            Case "json-checkdbconnection.php" : Return "{""connection"":true}"
            Case "down.php" : Return "no"
            Case "firewall-test.php" : Return "Test successful"
            Case "block.txt" : Return ""
        End Select
        Return Nothing
    End Function

    Private Sub Reply(context As HttpListenerContext)
        Dim strAnswer As String = Answer(context.Request.Url.AbsolutePath)
        Console.WriteLine(context.Request.Url.PathAndQuery & " -> " & If(strAnswer, "404"))
        If strAnswer Is Nothing Then context.Response.StatusCode = 404
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(If(strAnswer, "Not found"))
        context.Response.ContentType = "text/plain; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

End Module
