' Provides three independent helpers that share only the Settings values. The first is a message
' sink that shows a message box or mails the text through SMTP, depending on SendEmail. The second
' is a string cipher that turns text into Base64 DES ciphertext and back with one fixed key and
' IV. The third is a connectivity check that asks wininet and falls back to the .NET
' network-availability test. Callers set SendEmail before DoMessage, and a round trip needs
' encryptString and decryptString to use the same key field.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Security.Cryptography
Public Class clsDisplayOrEmailMessage
    ''' <summary>
    ''' False by default, so DoMessage shows a message box until a caller sets it to True.
    ''' </summary>
    Public Property SendEmail As Boolean = False
    Public Function DoMessage(strMessage As String, Optional icon As MessageBoxIcon = MessageBoxIcon.Warning, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK)
        If SendEmail = False Then
            MsgBox(strMessage, buttons + icon)
        Else
            Try
                Using objSMTPClient As New SmtpClient, objmail As New MailMessage
                    If Settings.RequiresAuthentication Then
                        objSMTPClient.Credentials = New System.Net.NetworkCredential(Settings.SMTPUsername, Settings.SMTPPassword)
                    End If

                    objSMTPClient.Port = Settings.SMTPPort
                    objSMTPClient.Host = Settings.SMTPServer


                    objmail.From = New MailAddress(Settings.EmailFrom)
                    objmail.To.Add(Settings.EmailTo)
                    objmail.Subject = "DraraVik Message"
                    objmail.Body = strMessage
                    objSMTPClient.Send(objmail)
                End Using
            Catch ex As Exception
                'do nothing
            End Try

        End If
        ' True is returned whether the message was shown, mailed or the mail failed, so the result
        ' says nothing about delivery.
        Return True
    End Function
End Class
Public Class clsEncrypt
    ''' <summary>
    ''' Only the first eight characters of this key are used, because both Encrypt and Decrypt cut
    ''' it with Left(…, 8) before building the DES key.
    ''' </summary>
    Protected key As String = "ENCRYPTION_KEY"
    Public Function encryptString(ByVal strtext As String) As String
        Return Encrypt(strtext, key)
    End Function
    Public Function decryptString(ByVal strtext As String) As String
        Return Decrypt(strtext, key)
    End Function
    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String

        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try

            ' Empty input returns an empty string without touching DES, which matches Decrypt
            ' mapping empty or Nothing back to empty.
            If strText.Length = 0 Then
                Encrypt = ""
                Exit Function
            End If

            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider

            Dim inputByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(strText)

            Dim ms As New System.IO.MemoryStream

            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block, and without it the memory stream would
            ' miss the tail. With the default PKCS7 padding, 5 bytes of text become 8 bytes, which
            ' Base64 encodes as 12 characters.
            cs.FlushFinalBlock()

            Encrypt = Convert.ToBase64String(ms.ToArray)

        Catch ex As Exception
            ' On any failure the exception message is returned in place of ciphertext, so callers
            ' cannot tell the two apart by type.
            Encrypt = ex.Message
        End Try

    End Function
    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String

        If strText Is Nothing Or strText = "" Then
            Decrypt = ""
            Exit Function
        End If

        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))

            Dim des As New DESCryptoServiceProvider

            ' Text that is not valid Base64 throws here, and the catch below returns the exception
            ' message as the result.
            inputByteArray = Convert.FromBase64String(strText)

            Dim ms As New System.IO.MemoryStream

            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()

            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            Decrypt = encoding.GetString(ms.ToArray)

        Catch ex As Exception
            Decrypt = ex.Message
        End Try

    End Function
End Class
Public Class clsInternetConnected
    <FlagsAttribute()>
    Public Enum InternetConnectionState As Integer
        INTERNET_CONNECTION_MODEM = 1
        INTERNET_CONNECTION_LAN = 2
        INTERNET_CONNECTION_PROXY = 4
        INTERNET_RAS_INSTALLED = 16
        INTERNET_CONNECTION_OFFLINE = 32
        INTERNET_CONNECTION_CONFIGURED = 64
    End Enum

    <System.Runtime.InteropServices.DllImport("WININET",
    EntryPoint:="InternetGetConnectedState", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function InternetGetConnectedState(ByRef lpdwFlags As InternetConnectionState, ByVal dwReserved As Integer) As Boolean
    End Function

    Public Shared Function IsInternetConnected() As Boolean

        Dim lpdwFlags As New InternetConnectionState
        Dim isConnected As Boolean
        Try
            ' Nothing is passed as the reserved argument, which marshals as zero; the flags are
            ' filled in, but only the Boolean result is used.
            isConnected = InternetGetConnectedState(lpdwFlags, Nothing)
            If isConnected = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As DllNotFoundException
            ' Without wininet (Mono), a network interface that is up counts as connected.
            Return System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
        Catch ex As Exception
            Throw ex
        Finally
            lpdwFlags = Nothing
        End Try
    End Function

End Class
