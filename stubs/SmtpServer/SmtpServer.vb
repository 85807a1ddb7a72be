' Stand-in for the SMTP server that DraraVik's reports and messages go to (the SMTPServer and
' SMTPPort settings). It speaks enough SMTP for System.Net.Mail.SmtpClient (HELO/EHLO, AUTH
' accepted, MAIL, RCPT, DATA, RSET, NOOP, QUIT) and stores each message it receives as a .eml file
' in its folder. Start: SmtpServer.exe [port, default 2525] [folder, default ./mail].
Public Module SmtpServer

    Public Sub Main(args As String())
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 2525)
        Dim strFolder As String = If(args.Length > 1, args(1), "mail")
        Start(intPort, strFolder)
        Console.WriteLine("SMTP stand-in on port " & intPort & ", storing mail in " & IO.Path.GetFullPath(strFolder))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Answers on localhost:intPort in the background; Stop the listener to end.</summary>
    Public Function Start(intPort As Integer, strFolder As String) As Sockets.TcpListener
        IO.Directory.CreateDirectory(strFolder)
        Dim listener As New Sockets.TcpListener(Net.IPAddress.Loopback, intPort)
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                Try
                    While True
                        Dim client As Sockets.TcpClient = listener.AcceptTcpClient()
                        Threading.ThreadPool.QueueUserWorkItem(Sub() Converse(client, strFolder))
                    End While
                Catch ex As Exception
                End Try
            End Sub) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Converse(client As Sockets.TcpClient, strFolder As String)
        Using client
            Dim reader As New IO.StreamReader(client.GetStream())
            Dim writer As New IO.StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            writer.WriteLine("220 localhost SMTP stand-in")
            Dim strLine As String = reader.ReadLine()
            While strLine IsNot Nothing
                Dim strCommand As String = strLine.Split(" "c)(0).ToUpperInvariant
                Select Case strCommand
                    Case "EHLO" : writer.WriteLine("250-localhost") : writer.WriteLine("250 AUTH LOGIN PLAIN")
                    Case "AUTH"
                        ' Any user name and password are taken: LOGIN asks for both, PLAIN carries them.
                        If strLine.ToUpperInvariant.StartsWith("AUTH LOGIN") Then
                            writer.WriteLine("334 VXNlcm5hbWU6") : reader.ReadLine()
                            writer.WriteLine("334 UGFzc3dvcmQ6") : reader.ReadLine()
                        End If
                        writer.WriteLine("235 Authenticated")
                    Case "DATA"
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim message As New Text.StringBuilder
                        Dim strData As String = reader.ReadLine()
                        While strData IsNot Nothing AndAlso strData <> "."
                            message.AppendLine(If(strData.StartsWith(".."), strData.Substring(1), strData))
                            strData = reader.ReadLine()
                        End While
                        IO.File.WriteAllText(IO.Path.Combine(strFolder, Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid.ToString("N") & ".eml"), message.ToString)
                        writer.WriteLine("250 Stored")
                    Case "QUIT" : writer.WriteLine("221 Bye") : Exit While
                    Case "HELO", "MAIL", "RCPT", "RSET", "NOOP" : writer.WriteLine("250 OK")
                    Case Else : writer.WriteLine("502 Command not implemented")
                End Select
                strLine = reader.ReadLine()
            End While
        End Using
    End Sub

End Module
