' Checks and manages a product licence against a remote registration server over HTTPS GET
' requests that carry the key, machine ID, user ID and application name as escaped query values.
' Each server call goes through SendJSON, which routes the URL through ServerUrl, and the JSON
' replies are mapped to RegistrationType by ConvertRegistrationType. CheckRegistrationForMe is the
' main entry: it needs a machine ID and a passing ValidateConnection, then either asks
' CheckIfRegistered or opens the registration dialog. CheckIfRegistered calls GetExpiryDate, so
' one status check makes two requests, and ServicePointManager settings changed here apply to the
' whole process.
Imports System
Imports System.IO
Imports System.Net
Imports System.Management
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography
Imports System.Reflection

Public Class clsRegistration2


    ''' <summary>
    ''' Only SendJSON uses these three fields, overwriting them on every call.
    ''' </summary>
    Dim request As HttpWebRequest
    Dim response As HttpWebResponse = Nothing
    Dim reader As StreamReader

    ''' <summary>
    ''' ConvertRegistrationType yields only Failed, NotRegistered, Perpetual, Registered,
    ''' RegistrationExpired, Trial and TrialExpired; CouldNotAccessRegisterServer comes from
    ''' CheckIfRegistered and CheckRegistrationForMe.
    ''' </summary>
    Public Enum RegistrationType
        Failed
        NotRegistered
        Perpetual
        Registered
        RegistrationExpired
        Trial
        TrialExpired
        Cancelled
        CouldNotAccessRegisterServer
        YearExpired
        LicenseExpired
    End Enum

    'Base URL of the registration server (appSettings "RegistrationServerURL"); blank keeps the URLs as written
    Public Shared Property ServerBaseURL As String = System.Configuration.ConfigurationManager.AppSettings("RegistrationServerURL")

    ''' <summary>
    ''' Swaps the scheme and host of a hard-coded URL for the configured base and keeps path and
    ''' query; a trailing slash on the base is trimmed because PathAndQuery already starts with one.
    ''' strUrl must be an absolute URI or the Uri constructor throws.
    ''' </summary>
    Public Shared Function ServerUrl(strUrl As String) As String
        If String.IsNullOrWhiteSpace(ServerBaseURL) Then Return strUrl
        Return ServerBaseURL.TrimEnd("/"c) & New Uri(strUrl).PathAndQuery
    End Function

    Private mKey As String = ""
    Private mApplicationName As String = "" ' Application name as referenced on the registration server
    Private mMachineID As String = ""
    Private mUserID As String = ""
    Private mUserName As String = ""


    Public Property UserIDLabel As String = "Email"
    Public Property PurchaseURL As String = "https://www.vendor.example/draravik"

    Public ReadOnly Property MachineID() As String
        Get
            ' Cached after the first non-blank result; a blank ID is recomputed on each read.
            If mMachineID = "" Then
                mMachineID = GetMachineID()
            End If
            Return mMachineID.ToString
        End Get
    End Property

    Friend Property UserID() As String
        Get
            Return mUserID
        End Get
        Set(value As String)
            If InStr(value, "@") > 0 Then
                mUserID = Mid(value, value.IndexOf("@") + 1).ToLower
            Else
                mUserID = value
            End If

        End Set
    End Property

    Public ReadOnly Property Key() As String
        Get
            Return mKey
        End Get
    End Property

    Public ReadOnly Property ApplicationName() As String
        Get
            Return mApplicationName
        End Get
    End Property

    'Makes UserName the same as UserId.  Has to be like this due to a bug in the registration component
    Public Property UserName() As String
        Get
            Return mUserName.ToString
        End Get
        Set(value As String)
            mUserName = value
            ' Setting UserName also sets UserID through the rule above, so the two can differ.
            UserID = value
        End Set
    End Property

    Public Property Email As String

    ''' <summary>
    ''' Opens the functions dialog modally with a fresh instance sharing this application name and
    ''' key, seeded with the same user name and the cached machine ID.
    ''' </summary>
    Public Sub ShowFunctionWindow()
        Dim test As New frmFunctions
        test.reg = New clsRegistration2(ApplicationName, Key)
        test.reg.UserName = Me.UserName
        test.UserName = Me.UserName
        test.UserID = Me.UserName
        test.MachineID = Me.MachineID
        test.ShowDialog()
        test = Nothing
    End Sub

    ''' <summary>
    ''' Same as ShowFunctionWindow but for the second functions form.
    ''' </summary>
    Public Sub ShowFunctionWindow2()
        Dim form As New frmFunctions2
        form.reg2 = New clsRegistration2(ApplicationName, Key)
        form.reg2.UserName = Me.UserName
        form.UserName = Me.UserName
        form.UserID = Me.UserName
        form.MachineID = Me.MachineID
        form.ShowDialog()
        form = Nothing
    End Sub

    Public Function CheckConnection() As String
        Dim uri As String
        Dim response As String

        uri = "https://registration.vendor.example/json-checkconnection.php"

        ' Any network error from SendJSON reaches the caller uncaught.
        response = SendJSON(uri, "GET")

        Return response.ToString
    End Function

    Public Function SaveRun() As Boolean
        Dim uri As String
        Dim response As String

        uri = "https://registration.vendor.example/json-validateconnection.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(Me.MachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName)

        response = ""


        ' Only request failures are caught here; the reply text is converted to Boolean on return,
        ' so it must read as a Boolean or a number.
        Try
            response = SendJSON(uri, "GET")
        Catch ex As Exception
            Return False
        End Try

        Return response

    End Function
    Public Function ValidateConnection() As Boolean
        Dim uri As String
        Dim todayscode, validationcode As Integer

        uri = "https://registration.vendor.example/json-validateconnection.php"

        Try
            ' The expected code is (month + 2 × year) × 3.5 rounded into an Integer; the server
            ' reply is converted to Integer too, so a non-numeric reply throws and the catch
            ' returns False.
            todayscode = ((Now.Month + Now.Year) + Now.Year) * 3.5
            validationcode = SendJSON(uri, "GET")
        Catch ex As Exception
            Return False
        End Try
        If validationcode = todayscode Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function ActivateSerial(strSerial As String) As clsRegistration2.RegistrationType
        Dim uri As String
        Dim response As String

        uri = "https://registration.vendor.example/json-useserial.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(Me.MachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName) & "&serial=" & EncodeQueryValue(strSerial)
        ' The request goes out before the blank checks below, and errors from it or from
        ' JObject.Parse are not caught.
        response = SendJSON(uri, "GET")

        ' A blank serial or user ID gives Failed whatever the server replied.
        If String.IsNullOrWhiteSpace(strSerial) = True Or String.IsNullOrWhiteSpace(Me.UserID) = True Then
            Return RegistrationType.Failed
        Else
            If response.Length > 0 Then
                Dim jsondata As JObject = JObject.Parse(response)
                Dim _result As String = CType(jsondata.SelectToken("registered"), String)
                Return ConvertRegistrationType(_result)
            Else
                Return RegistrationType.Failed
            End If


        End If

    End Function
    ''' <summary>
    ''' Order matters: a blank machine ID stops first, then a failed ValidateConnection, and only
    ''' then is the user's state checked. Without a user ID the register dialog opens directly;
    ''' otherwise any CheckIfRegistered result other than Registered, Perpetual and Trial included,
    ''' closes the optional splash form and opens the dialog, whose Registered value becomes the
    ''' result.
    ''' </summary>
    Public Function CheckRegistrationForMe(Optional ByVal SplashScreen As Form = Nothing) As RegistrationType


        Dim frm As New frmRegister
        Dim intReturnValue As RegistrationType
        frm.reg = New clsRegistration2(ApplicationName, Key)

        frm.UserName = Me.UserName.ToString
        frm.MachineID = MachineID
        frm.PurchaseURL = "https://www.vendor.example/"
        If MachineID.Trim.Length = 0 Then
            MsgBox("There was an error trying to generate a Machine ID", MsgBoxStyle.Critical)
            intReturnValue = RegistrationType.Failed
        Else
            If ValidateConnection() = False Then
                MsgBox("There was an error connecting to the registration server", MsgBoxStyle.Critical)
                intReturnValue = RegistrationType.CouldNotAccessRegisterServer
            Else
                If String.IsNullOrWhiteSpace(UserID) = True Then
                    frm.ShowDialog()
                    intReturnValue = frm.Registered
                    ' Copies the name typed in the dialog back, which also resets UserID.
                    UserName = frm.UserName
                Else
                    Dim CPUInfo As New MachineInfo2
                    Dim Sum As String = CPUInfo.GetMachineId(False)

                    intReturnValue = CheckIfRegistered()
                    If intReturnValue <> RegistrationType.Registered Then
                        If intReturnValue = RegistrationType.RegistrationExpired Then
                            MsgBox("Your license has now expired.  Please click the Purchase button to renew your license", MsgBoxStyle.Exclamation)
                        ElseIf intReturnValue = RegistrationType.TrialExpired Then
                            MsgBox("Your trial has now expired.  Please click the Purchase button to purchase a license", MsgBoxStyle.Exclamation)
                        End If

                        If IsNothing(SplashScreen) = False Then SplashScreen.Close()
                        frm.ShowDialog()
                        intReturnValue = frm.Registered
                        UserName = frm.UserName
                    End If

                End If
            End If
        End If
        frm = Nothing
        Return intReturnValue


    End Function

    Public Function GetLastError() As Object
        Return "not configured "
    End Function

    Public Function CheckIfRegistered() As RegistrationType

        Dim uri As String
        Dim response As String
        Dim result As RegistrationType

        ' Both expiry checks below send one more request through GetExpiryDate.
        uri = "https://registration.vendor.example/json-checkregistered.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(Me.MachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName)
        Try
            response = SendJSON(uri, "GET")
            If response.Length > 0 Then
                Dim jsondata As JObject = JObject.Parse(response)
                Dim _result As String = CType(jsondata.SelectToken("registered"), String)
                result = ConvertRegistrationType(_result)
            Else
                result = RegistrationType.Failed
            End If

        Catch ex As WebException
            result = RegistrationType.CouldNotAccessRegisterServer
        Catch ex As Exception
            result = RegistrationType.Failed
        End Try

        ' Registered and Trial are downgraded when today is on or after the expiry date; Perpetual
        ' is never downgraded. If GetExpiryDate falls back to its past default, any current date
        ' meets it, so the result becomes expired.
        If result = RegistrationType.Registered Then
            If Now.Date >= GetExpiryDate() Then
                result = RegistrationType.RegistrationExpired
            End If
        End If
        If result = RegistrationType.Trial Then
            If Now.Date >= GetExpiryDate() Then
                result = RegistrationType.TrialExpired
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the fixed default unless all four identifiers are non-blank and the reply parses;
    ''' the first blank identifier found, in the order key, machine ID, user ID, application name,
    ''' shows one message and skips the request.
    ''' </summary>
    Public Function GetExpiryDate() As Date
        Dim result As Date = "01/01/2000"
        Dim uri As String

        uri = "https://registration.vendor.example/json-getexpirydate.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(Me.MachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName)


        Dim response As String = "nothing"

        If String.IsNullOrWhiteSpace(Me.Key) Then
            MsgBox("Key is missing from registration", MsgBoxStyle.Exclamation)

        ElseIf String.IsNullOrWhiteSpace(Me.MachineID) Then
            MsgBox("MachineID is missing from registration", MsgBoxStyle.Exclamation)
        ElseIf String.IsNullOrWhiteSpace(Me.UserID) Then
            MsgBox("User ID is missing from registration", MsgBoxStyle.Exclamation)
        ElseIf String.IsNullOrWhiteSpace(Me.ApplicationName) Then
            MsgBox("Application name is missing from registration", MsgBoxStyle.Exclamation)

        Else
            Try
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

                response = SendJSON(uri, "GET")
                ' The server returns a JSON string, so the double quotes are stripped before
                ' Date.Parse, which reads the text with the current culture.
                response = Replace(response, Chr(34), "")
                result = Date.Parse(response)


            Catch ex As Exception
                MsgBox("There was a problem checking your registration" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                MsgBox("The response from the server was:" & vbNewLine & response)

            End Try

        End If

        Return result

    End Function

    ''' <summary>
    ''' Sends the Email property along with the usual identifiers; without a user ID no request is
    ''' made and Failed is returned. Request and parse errors propagate.
    ''' </summary>
    Public Function CreateTrial() As RegistrationType
        Dim response As String
        Dim result As RegistrationType
        Dim uri As String

        uri = "https://registration.vendor.example/json-creattrial.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(Me.MachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName) & "&email=" & EncodeQueryValue(Me.Email)

        If String.IsNullOrWhiteSpace(Me.UserID) = False Then
            response = SendJSON(uri, "GET")
            Dim jsondata As JObject = JObject.Parse(response)
            Dim _result As String = CType(jsondata.SelectToken("registered"), String)
            result = ConvertRegistrationType(_result)

        Else
            Return RegistrationType.Failed
        End If

        Return result

    End Function

    Public Function UpdateMachineID(strNewMachineID As String, strOldMachineID As String) As Boolean

        Dim uri As String
        Dim response As String

        ' The old ID goes in the machineid parameter the server uses to find the record, the new
        ' one in newmachineid.
        uri = "https://registration.vendor.example/json-updatemachineid.php?key=" & EncodeQueryValue(Me.Key) & "&machineid=" & EncodeQueryValue(strOldMachineID) & "&newmachineid=" & EncodeQueryValue(strNewMachineID) & "&userid=" & EncodeQueryValue(Me.UserID) & "&application=" & EncodeQueryValue(Me.ApplicationName)
        If String.IsNullOrWhiteSpace(Me.UserID) = False Then
            response = SendJSON(uri, "GET")
            Dim jsondata As JObject = JObject.Parse(response)
            response = CType(jsondata.SelectToken("true"), String)
            ' True is returned whenever the reply parses as JSON, whatever it contains; network
            ' and parse errors propagate.
            Return True
        End If
        Return False
    End Function

    Public Function CheckDBConnection() As Boolean
        Dim uri As String
        Dim response As String

        uri = "https://registration.vendor.example/json-checkdbconnection.php"

        response = SendJSON(uri, "GET")
        If response.Length > 0 Then
            Dim jsondata As JObject = JObject.Parse(response)
            ' Reads the "connection" member of the reply as a Boolean; an empty reply gives False
            ' without parsing.
            Dim _result As Boolean = CType(jsondata.SelectToken("connection"), Boolean)
            Return _result
        Else
            Return False
        End If

    End Function

    Sub New(strApplication As String, strKey As String)
        ' Process-wide setting; SendJSON sets it back to True before every request.
        ServicePointManager.Expect100Continue = False
        mApplicationName = strApplication
        mKey = strKey
    End Sub

    Private Function GetMachineID() As String
        Dim CPUInfo As New MachineInfo2
        Dim Sum As String
        Dim debug As String
        ' Only the non-debug ID is returned.
        Sum = CPUInfo.GetMachineId(False)
        debug = CPUInfo.GetMachineIdWithDebug(False)

        Return Sum

    End Function

    Private Sub CloseTheSplash(frmSplash As Form)
        frmSplash.Close()
    End Sub

    Private Function EncodeQueryValue(value As String) As String
        ' Escapes each query value so characters such as "&", "=" or "@" cannot split the query;
        ' Nothing becomes an empty value.
        Return System.Uri.EscapeDataString(If(value, ""))
    End Function

    Private Function ConvertRegistrationType(strRegistration As String) As RegistrationType

        ' Matching is case-insensitive because the reply is lowered first; unknown text maps to
        ' Failed, and Nothing throws at ToLower.
        Select Case strRegistration.ToLower
            Case "failed"
                Return RegistrationType.Failed
            Case "not registered"
                Return RegistrationType.NotRegistered
            Case "perpetual"
                Return RegistrationType.Perpetual
            Case "registered"
                Return RegistrationType.Registered
            Case "registration expired"
                Return RegistrationType.RegistrationExpired
            Case "trial"
                Return RegistrationType.Trial
            Case "trial expired"
                Return RegistrationType.TrialExpired
            Case Else
                Return RegistrationType.Failed
        End Select

    End Function

    Private Function UserAgent() As String

        Dim appName As String = If(String.IsNullOrWhiteSpace(mApplicationName), "SmartRegister", mApplicationName.Replace(" ", ""))
        Dim appVersion As String = "1.0"
        Try
            Dim ass As Assembly = Assembly.GetEntryAssembly()
            If ass IsNot Nothing Then
                appVersion = ass.GetName().Version.ToString()
            End If
        Catch ex As Exception
        End Try

        Return appName & "/" & appVersion & " (SmartRegister; Windows NT " & Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor & ")"

    End Function

    ''' <summary>
    ''' Sends a body with an explicit Content-Length and returns the reply text; the URI is used as
    ''' given, without ServerUrl.
    ''' </summary>
    Private Function SendRequest(uri As Uri, jsonDataBytes As Byte(), contentType As String, method As String) As String

        ' Create a Web Request
        Dim request As HttpWebRequest = WebRequest.Create(uri)
        request.UserAgent = UserAgent()
        request.ContentType = contentType
        request.Method = method
        request.ContentLength = jsonDataBytes.Length

        ' Write JSON byte[] into a Stream
        Dim stream As Stream = request.GetRequestStream()
        stream.Write(jsonDataBytes, 0, jsonDataBytes.Length)
        stream.Close()

        ' Read and return the response
        stream = request.GetResponse.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(stream)
        Dim res As String = reader.ReadToEnd()
        reader.Close()
        stream.Close()
        Return res

    End Function

    Private Function SendJSON(uri As String, Optional method As String = "GET", Optional SendPrettyJSON As Boolean = False) As String
        ServicePointManager.Expect100Continue = True
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        ' Every request is rewritten through ServerUrl, so setting ServerBaseURL redirects all
        ' endpoints at once.
        request = WebRequest.Create(ServerUrl(uri))
        request.UserAgent = UserAgent()
        request.ContentType = "application/json"
        request.Method = method

        ' A non-success HTTP status or network failure throws a WebException here, which each
        ' caller handles or passes on.
        response = request.GetResponse
        reader = New StreamReader(response.GetResponseStream)

        Dim originalString As String = reader.ReadToEnd

        reader.Close()
        response.Close()

        ' When requested, the reply is parsed and re-serialised indented, so a non-JSON reply
        ' throws instead of being returned.
        If SendPrettyJSON Then
            Dim prettyJson As String = JToken.Parse(originalString).ToString(Formatting.Indented)

            Return prettyJson
        Else
            Return originalString.ToString
        End If

    End Function

End Class
