' Connects to Sage 50 through the SDO engine that matches the data version, then uses the open
' workspace to read and write sales ledger, purchase ledger, stock and department records. Connect
' must succeed first: it reads the data version from SETUP.DTA, creates the matching engine and
' workspace, and stores them in oSDO and oWS, which the ledger and stock methods use through
' CreateObject. The account methods take DataTables from the caller and fill in or clean account
' codes with SuggestNewAccountCode and MakeSafeSageAccountCode. When a code is not in the ledger
' they ask the user through frmMatchAccount, then create or edit the ledger record and write tax
' codes and currency details back into the rows. AddProductsToSage does the same for stock records
' keyed by product code, and failures are shown through MessagePrompt and summed up in each sync
' method's Boolean result.
Imports SageDataObject260
Imports System.Diagnostics
Imports System.IO
Imports System.Security.Principal
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Threading

Public Class clsSage50
    ''' <summary>
    ''' SDO engine for the version that is being tried or last connected; Connect sets it to Nothing
    ''' and recreates it on every pass of its version loop, while Disconnect leaves it assigned.
    ''' </summary>
    Friend oSDO As ISDOEngine
    ''' <summary>
    ''' Workspace opened on oSDO; every SalesRecord, PurchaseRecord, StockRecord, CurrencyData and
    ''' DepartmentData object is created from it, so those methods need a successful Connect before
    ''' they are called.
    ''' </summary>
    Friend oWS As IWorkSpace
    ''' <summary>
    ''' Set True only after oWS.Connect reports success and set False by Disconnect; Connect returns
    ''' at once while it is True, and ReturnSageAccounts2 and FindDepartmentNumbersFromNames refuse
    ''' to work while it is False.
    ''' </summary>
    Public blnAreWeConnectedToSage As Boolean = False
    ''' <summary>
    ''' Version that last logged on; once it is non-zero, later Connect calls start their search
    ''' from it instead of reading SETUP.DTA again.
    ''' </summary>
    Friend intSageVersion As Integer
    Private intSageMinVersion As Integer = 18
    ''' <summary>
    ''' Upper limit of the version search: Connect's loop stops with a False result once the version
    ''' passes it, and the unsupported-version message quotes it.
    ''' </summary>
    Friend intSageMaxVersion As Integer = 35

    Private strInvoiceType As String = "Product Invoice"

    ''' <summary>
    ''' Report that AddCustomersToSage adds new customer names to; nothing in this class creates it,
    ''' so the caller must assign it before any customer can be created.
    ''' </summary>
    Public htmlReport As clsHTMLReport

    ''' <summary>
    ''' Values held in the stock record's ITEM_TYPE field and in the product rows' ItemType column;
    ''' AddProductsToSage compares the two through this enum to decide whether the stored type may
    ''' be overwritten.
    ''' </summary>
    Enum StockItemType
        ServiceItem = 2
        NonStockItem = 1
        StockItem = 0
    End Enum

    ''' <summary>
    ''' Takes the first byte of SETUP.DTA in the given folder as the data version number and returns
    ''' it. A missing file gives 0, which Connect treats as a cue to try the Accdata subfolder. The
    ''' file is opened with FileShare.ReadWrite so the read does not fail when another process
    ''' already has it open for writing.
    ''' </summary>
    Public Function FindSageVersion(strDataPath As String) As Integer
        Dim strSetupFile As String = "SETUP.DTA"
        Dim strPath As String
        Dim intSetupSize As Integer
        strPath = Path.Combine(strDataPath, strSetupFile)
        intSetupSize = 0
        If File.Exists(strPath) = True Then
            Dim fStream As FileStream = File.Open(strPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' ReadByte yields a value from 0 to 255, or -1 when the file is empty.
            intSetupSize = fStream.ReadByte
        Else
            Return 0
        End If
        Return intSetupSize
    End Function


    ''' <summary>
    ''' Opens the workspace and returns True on success, or returns True straight away when already
    ''' connected. It normalises the data path, checks that it exists and holds SETUP.DTA, works out
    ''' the data version, then loops creating the SDO engine for that version and logging on. The
    ''' version goes up by one whenever its engine file is missing or the log-on reports error 26,
    ''' and the search ends with False once it passes intSageMaxVersion. blnPerformConnetionTest
    ''' only adds confirmation messages for versions 29 and up.
    ''' </summary>
    Public Function Connect(ByVal blnPerformConnetionTest As Boolean, Optional blnSilent As Boolean = False)
        Dim blnReturn As Boolean = True
        If blnAreWeConnectedToSage = True Then
            Return True
        End If
        Dim intLoops As Integer = 0

        ' A path that does not mention accdata in any letter case is pointed at its Accdata
        ' subfolder when one exists, so C:\Data becomes C:\Data\Accdata and the change is saved in
        ' the setting.
        If InStr(Settings.SageDataPath.ToLower, "accdata") = 0 Then
            If IO.Directory.Exists(Settings.SageDataPath & "\Accdata") Then
                Settings.SageDataPath = Settings.SageDataPath & "\Accdata"
            End If
        End If

        ' Path and username must both be present; the password may be empty. Each failed check in
        ' this chain shows a message and leaves blnReturn False without touching the engine.
        If Settings.SageDataPath.Length = 0 Or Settings.SageUsername.Length = 0 Then
            MessagePrompt.DoMessage("Program cannot continue without the correct Sage Data Path, Username and Password", MessageBoxIcon.Exclamation)
            blnReturn = False
        Else
            ' Check we have a valid looking data path
            If Not IO.Directory.Exists(Settings.SageDataPath) Then
                MessagePrompt.DoMessage("There is a problem with your Sage Data Path, please check", MessageBoxIcon.Exclamation)
                blnReturn = False
            Else
                If Not IO.File.Exists(Path.Combine(Settings.SageDataPath, "SETUP.DTA")) Then
                    MessagePrompt.DoMessage("Sage datapath Not valid, could not locate file SETUP.DTA please check datapath", MessageBoxIcon.Exclamation)
                    blnReturn = False
                Else
                    ' Any earlier workspace is closed and both objects are dropped, so the loop
                    ' below always starts from a fresh engine and workspace.
                    If Not IsNothing(oWS) Then
                        oWS.Disconnect()
                    End If
                    oSDO = Nothing
                    oWS = Nothing

                    ' check if we've got a data path
                    If Settings.SageDataPath.Trim <> "" Then
                        Dim blnTryAgain As Object = True

                        Dim intMinversion As Integer = intSageMinVersion
                        Dim intAuthenticateAttempts As Integer = 0
                        Dim intFindVersion As Integer
                        'check for version  
                        If intSageVersion > 0 Then
                            ' If we've connected once then just use the last successful version
                            intFindVersion = intSageVersion
                        Else
                            intFindVersion = intSageMinVersion
                            intFindVersion = FindSageVersion(Settings.SageDataPath)
                            ' A result of 0 means SETUP.DTA was not found in the folder, so the
                            ' Accdata subfolder is tried next and the path setting is switched to
                            ' it when that folder exists.
                            If intFindVersion = 0 Then
                                If IO.Directory.Exists(Settings.SageDataPath & "\Accdata") Then
                                    Settings.SageDataPath = Settings.SageDataPath & "\Accdata"
                                    intFindVersion = FindSageVersion(Settings.SageDataPath)
                                End If
                            End If
                            ' Checked again because the Accdata fallback may have changed the
                            ' path; a missing file here ends Connect with False before any engine
                            ' is created.
                            If Not IO.File.Exists(Path.Combine(Settings.SageDataPath, "SETUP.DTA")) Then
                                MessagePrompt.DoMessage("Sage datapath Not valid, could not locate file SETUP.DTA please check datapath", MessageBoxIcon.Exclamation)
                                Return False
                            Else
                                ' This check only warns and the loop still runs: a version of 12
                                ' warns and is then raised one step per pass until an engine is
                                ' found, while a version above intSageMaxVersion makes the loop
                                ' exit at once with False.
                                If (intFindVersion < 17 And intFindVersion > 5) Or intFindVersion > intSageMaxVersion Then
                                    MessagePrompt.DoMessage("Currenty Sage Accounts 50 version not supported. DraraVik only supports Sage Accounts 50 versions 18 to " & intSageMaxVersion, MessageBoxIcon.Exclamation)
                                End If
                            End If
                        End If
                        ' Each pass tries one version. When no engine can be made for it, because
                        ' there is no Case or its DLL file is absent, the version goes up by one
                        ' and the loop repeats; versions below 24 have no Case, so a data version
                        ' of 18 is walked through 19 to 23 before 24 is tried. blnTryAgain keeps
                        ' the loop going only on those misses, on error 26 and on retried password
                        ' failures.
                        Do
                            If intFindVersion > intSageMaxVersion Then
                                blnReturn = False
                                Exit Do
                            End If
                            ' Runs on each pass while the version is below 23, but prompts only
                            ' once, because it switches the setting on.
                            If intFindVersion < 23 And Settings.CreateCreditNotes = False Then
                                MessagePrompt.DoMessage("Sage version 22 and under cannot support negative values on an invoice, therefore Credit Notes must be enabled in options." & vbNewLine & "We have enabled Credit Notes for you", MessageBoxIcon.Exclamation)
                                Settings.CreateCreditNotes = True
                            End If
                            ' Cleared at the top of every pass so an engine from an earlier
                            ' attempt is never reused and the Is Nothing test below reflects only
                            ' the version being tried now.
                            oSDO = Nothing
                            oWS = Nothing
                            ' Each version has its own SDO interop type and its own place where
                            ' the engine DLL is looked for: versions 24 to 26 look in the Windows
                            ' system folder, later ones in the SDO folders under Program Files.
                            ' The engine is only created when that file is present; otherwise oSDO
                            ' stays Nothing.
                            Select Case intFindVersion
                                Case 24
                                    If System.IO.File.Exists(System.Environment.SystemDirectory & "\sg50SdoEngine240.dll") Then
                                        oSDO = New SageDataObject240.SDOEngine
                                    End If
                                Case 25
                                    If System.IO.File.Exists(System.Environment.SystemDirectory & "\sg50SdoEngine250.dll") Then
                                        oSDO = New SageDataObject250.SDOEngine
                                    End If
                                Case 26
                                    If System.IO.File.Exists(System.Environment.SystemDirectory & "\sg50SdoEngine260.dll") Then
                                        oSDO = New SageDataObject260.SDOEngine
                                    End If
                                Case 27
                                    If System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2021\sg50SdoEngine270.dll") Then
                                        oSDO = New SageDataObject270.SDOEngine
                                    End If
                                Case 28
                                    If System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2022\sg50SdoEngine280.dll") Then
                                        oSDO = New SageDataObject280.SDOEngine
                                    End If
                                Case 29
                                    If System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2023\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject290.SDOEngine
                                        ' The confirmation is the only thing
                                        ' blnPerformConnetionTest changes; the engine and log-on
                                        ' are made the same way with or without it.
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine290 OK (v29).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 30
                                    ' From version 30 onward both the 64-bit and the 32-bit
                                    ' Program Files folders are checked, and either one is enough.
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\2024\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2024\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject300.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine300 OK (v30).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 31
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\2025\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2025\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject310.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine310 OK (v31).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 32
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\2026\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2026\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject320.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine320 OK (v32).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 33
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\V33\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2027\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject330.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine330 OK (v33).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 34
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\V34\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2028\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject340.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine340 OK (v34).", MessageBoxIcon.Asterisk)
                                    End If
                                Case 35
                                    If System.IO.File.Exists("C:\Program Files\Sage\Accounts\SDO\V35\sg50SdoEngine.dll") OrElse System.IO.File.Exists("C:\Program Files (x86)\Sage\Accounts\SDO\2029\sg50SdoEngine.dll") Then
                                        oSDO = New SageDataObject350.SDOEngine
                                        If blnPerformConnetionTest Then MessagePrompt.DoMessage("Created SDOEngine350 OK (v35).", MessageBoxIcon.Asterisk)
                                    End If
                            End Select
                            ' A missing engine is treated as a version mismatch: the next version
                            ' is tried on the following pass until the version passes
                            ' intSageMaxVersion.
                            If oSDO Is Nothing Then
                                Debug.WriteLine("Created SDOEngine" & intFindVersion & " fail")
                                intFindVersion += 1
                                blnTryAgain = True
                            Else
                                Debug.WriteLine("Created SDOEngine" & intFindVersion & " OK")
                                Try
                                    Dim strMachineName As String = System.Environment.MachineName
                                    ' The workspace is named after this machine and UI is set
                                    ' False before logging on with the saved path, username and
                                    ' password, passing SystemInformation.ComputerName as the last
                                    ' argument.
                                    oWS = oSDO.Workspaces.Add(strMachineName)
                                    oWS.UI = False
                                    Dim blnConnected As Boolean = oWS.Connect(Settings.SageDataPath, Settings.SageUsername, Settings.SagePassword, SystemInformation.ComputerName)
                                    ' Success stores the version in intSageVersion, so after a
                                    ' Disconnect the next Connect skips reading SETUP.DTA and
                                    ' starts from this version.
                                    If blnConnected = True Then
                                        Debug.WriteLine("Connected to Sage")
                                        blnAreWeConnectedToSage = True
                                        intSageVersion = intFindVersion
                                        blnTryAgain = False
                                        blnReturn = True
                                    Else
                                        Debug.WriteLine("Failed to connect to Sage")
                                        blnReturn = False
                                        ' it might be the wrong version so lets go up a version and try again if that doesn't work then we can provide instructions to the user
                                        Dim connectErrorCode As Integer = -1
                                        Dim connectErrorText As String = ""
                                        Try
                                            connectErrorCode = CType(oSDO.LastError.Code, Integer)
                                            connectErrorText = oSDO.LastError.Text
                                        Catch
                                        End Try
                                        ' Only code 26 leads to another pass here; any other code,
                                        ' including an unreadable one left at -1, ends the loop
                                        ' with a log-on failure message quoting the SDO text.
                                        If connectErrorCode = 26 Then
                                            intFindVersion += 1
                                            blnTryAgain = True
                                        Else
                                            MessagePrompt.DoMessage("Logon failed." & vbNewLine & "SDO Error: " & connectErrorText, MessageBoxIcon.Exclamation)
                                            blnTryAgain = False
                                        End If
                                    End If
                                Catch ex As Exception
                                    ' Any exception stops the loop unless the SDO error code
                                    ' examined below asks for a retry.
                                    blnTryAgain = False
                                    blnReturn = False
                                    If oSDO Is Nothing Then
                                        MessagePrompt.DoMessage("Failed before the Sage SDO engine was created." & vbNewLine & vbNewLine &
                                            "Exception Type: " & ex.GetType().FullName & vbNewLine &
                                            "Message: " & ex.Message, MessageBoxIcon.Error)
                                    Else
                                        Dim errorCode As Integer = -1
                                        Dim sdoMessage As String = ""
                                        Try
                                            ' Read the same guarded way as above; if LastError
                                            ' cannot be read the code stays -1, which falls to
                                            ' Case Else and shows the exception message alongside
                                            ' an empty SDO text.
                                            errorCode = CType(oSDO.LastError.Code, Integer)
                                            sdoMessage = oSDO.LastError.Text
                                        Catch
                                        End Try
                                        ' Only codes 22 and 26 set blnTryAgain again; every other
                                        ' code shows its message and leaves Connect returning
                                        ' False.
                                        Select Case errorCode
                                            Case 31
                                                MessagePrompt.DoMessage("Sage 3rd party integration (SDO) is not activated. " & vbNewLine &
                                                                        "Open Sage > Tools > Activation > Enable Third Party Integration.", MessageBoxIcon.Exclamation)
                                            Case 22
                                                ' A code 22 failure is retried up to three times
                                                ' with a three second pause, so a wrong password
                                                ' costs four log-on attempts and nine seconds before
                                                ' the message appears; each retry builds a new
                                                ' engine for the same version.
                                                If intAuthenticateAttempts < 3 Then
                                                    intAuthenticateAttempts += 1
                                                    Thread.Sleep(3000)
                                                    blnTryAgain = True
                                                Else
                                                    MessagePrompt.DoMessage("Logon failed due to an invalid username or password." & vbNewLine & sdoMessage, MessageBoxIcon.Exclamation)
                                                End If
                                            Case 23
                                                MessagePrompt.DoMessage("Error connecting to Sage – the username is already in use.", MessageBoxIcon.Exclamation)
                                            Case 24
                                                MessagePrompt.DoMessage("Sage is currently in exclusive mode (File Maintenance)." & vbNewLine & sdoMessage, MessageBoxIcon.Exclamation)
                                            Case 25
                                                MessagePrompt.DoMessage("Invalid Sage data path." & vbNewLine & sdoMessage, MessageBoxIcon.Exclamation)
                                            Case 26
                                                intFindVersion += 1
                                                blnTryAgain = True
                                            Case Else
                                                MessagePrompt.DoMessage("There was an error connecting to Sage." & vbNewLine & vbNewLine &
                                                    "SDO Error: " & sdoMessage & vbNewLine &
                                                    "Exception: " & ex.Message, MessageBoxIcon.Error)
                                        End Select
                                    End If
                                End Try
                            End If
                        Loop While blnTryAgain
                    End If
                End If
            End If
        End If
        ' blnReturn is True here after a successful log-on and False after each of the failure
        ' paths above.
        Return blnReturn

    End Function

    ''' <summary>
    ''' Logs off the workspace, ignoring any error from it, clears the connected flag and always
    ''' returns True. oSDO and oWS stay assigned; the next Connect disconnects and discards them
    ''' before creating new ones. The one second pause runs even when no workspace was open.
    ''' </summary>
    Public Function Disconnect() As Boolean
        If Not oWS Is Nothing Then
            Try
                oWS.Disconnect()
            Catch
            End Try
        End If

        blnAreWeConnectedToSage = False
        System.Threading.Thread.Sleep(1000)
        Return True
    End Function

    ''' <summary>
    ''' Replaces department names in the rows' DepartmentCode column with their department
    ''' references, editing the rows in place. Blank and numeric values are left alone. A name with
    ''' no exact match keeps its text, and the method returns False only when not connected.
    ''' </summary>
    Friend Function FindDepartmentNumbersFromNames(ByRef dt As DataTable) As Boolean
        Dim dtDepartments As New DataTable
        dtDepartments.Columns.Add("NAME")
        dtDepartments.Columns.Add("DEPT_REF")
        Dim oDept As IDepartmentData
        Dim dr As DataRow

        If blnAreWeConnectedToSage Then
            For Each drToProcess As DataRow In dt.Rows
                If drToProcess.Item("DepartmentCode").ToString.Trim.Length > 0 Then
                    If IsNumeric(drToProcess.Item("DepartmentCode")) Then
                        ' doesn't need a change
                    Else
                        ' Loaded lazily: the list stays empty until the first non-numeric code is
                        ' seen, then department records 1 to 1000 are read once, leaving out those
                        ' with an empty NAME, and the list is reused for the remaining rows.
                        If dtDepartments.Rows.Count = 0 Then
                            ' get department codes
                            oDept = DirectCast(oWS.CreateObject("DepartmentData"), IDepartmentData)
                            For X = 1 To 1000
                                oDept.Read(X)
                                If oDept.Fields.Item("NAME").Value <> "" Then
                                    dr = dtDepartments.NewRow
                                    dr("NAME") = oDept.Fields.Item("NAME").Value
                                    dr("DEPT_REF") = oDept.Fields.Item("DEPT_REF").Value
                                    dtDepartments.Rows.Add(dr)
                                End If
                            Next
                            oDept = Nothing
                        End If
                        ' The first department with an equal name wins; for example a row holding
                        ' Sales, whose department record has DEPT_REF 3, ends up holding 3.
                        For Each drFind As DataRow In dtDepartments.Rows
                            If drFind.Item("NAME") = drToProcess.Item("DepartmentCode") Then
                                drToProcess.Item("DepartmentCode") = drFind.Item("DEPT_REF")
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lists every account in the purchase ledger when blnSuppliers is True, otherwise in the sales
    ''' ledger, as Name and AccountCode rows. Returns Nothing after a message when not connected; an
    ''' SDO error part way through shows a message and returns the rows read up to that point.
    ''' </summary>
    Public Function ReturnSageAccounts2(Optional blnSuppliers As Boolean = False) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("AccountCode", GetType(String))

        If blnAreWeConnectedToSage = False Then
            MessagePrompt.DoMessage("Failed to connect to Sage Accounts", MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        Dim dr As DataRow

        Try
            If blnSuppliers = True Then
                Dim oPRE As IPurchaseRecord = DirectCast(oWS.CreateObject("PurchaseRecord"), IPurchaseRecord)
                ' The walk is driven by Count rather than an end-of-data test: MoveFirst once,
                ' then one MoveNext after each row is added.
                oPRE.MoveFirst()
                For X As Integer = 1 To oPRE.Count
                    dr = dt.NewRow
                    dr("Name") = CStr(oPRE.Fields.Item("NAME").Value)
                    dr("AccountCode") = CStr(oPRE.Fields.Item("ACCOUNT_REF").Value)
                    dt.Rows.Add(dr)
                    oPRE.MoveNext()
                Next
                oPRE = Nothing
            Else
                Dim oSRE As ISalesRecord = DirectCast(oWS.CreateObject("SalesRecord"), ISalesRecord)
                oSRE.MoveFirst()
                For X As Integer = 1 To oSRE.Count
                    dr = dt.NewRow
                    dr("Name") = CStr(oSRE.Fields.Item("NAME").Value)
                    dr("AccountCode") = CStr(oSRE.Fields.Item("ACCOUNT_REF").Value)
                    dt.Rows.Add(dr)
                    oSRE.MoveNext()
                Next
                oSRE = Nothing
            End If

        Catch ex As Exception
            MessagePrompt.DoMessage("The SDO generated the following error: " & ex.Message, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Pushes customer rows keyed by AccountNumber into the sales ledger. Blank numbers get a
    ''' suggested code, and a code that is not found opens frmMatchAccount so the user can match,
    ''' create, skip or cancel. Each customer still in play then has its name, address and phone
    ''' details written, with lengths capped by TrimString. Returns False only when the user cancels
    ''' or a new record cannot be added or saved; other failures show a message and carry on with
    ''' the next row.
    ''' </summary>
    Public Function SyncCustomersToSage2(ByVal dt As DataTable) As Boolean
        Dim strLastAccountID As String = ""
        Dim blnFatalError As Boolean = False

        Dim strAccountCodeToUse As String
        Dim blnSkipCustomer As Boolean = False

        Dim oSRE As ISalesRecord

        For Each drAccount As DataRow In dt.Rows
            Try
                blnSkipCustomer = False
                ' Want to automatically create account codes for accounts with a blank account number
                If drAccount.Item("AccountNumber").ToString.Trim = "" Then
                    ' A blank number gets a code made from the company name by
                    ' SuggestNewAccountCode; when the table is keyed by id and AccountNumber,
                    ' every row with this id then carries that code, so later rows of the same
                    ' account reuse it instead of getting another suggestion.
                    strAccountCodeToUse = SuggestNewAccountCode(drAccount.Item("AccountName"))
                    ' need to reflect the account number in dt as updates SyncSuccess
                    dt = UpdateAccountIDsWithNewAccountCode(drAccount.Item("id"), strAccountCodeToUse, dt)
                Else
                    strAccountCodeToUse = drAccount.Item("AccountNumber").ToString
                End If

                ' see if customer exists
                oSRE = DirectCast(oWS.CreateObject("SalesRecord"), ISalesRecord)
                ' References are looked up padded with spaces to eight characters, while new
                ' records are given the unpadded code.
                oSRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse.PadRight(8, " ")
                ' A code that is not in the ledger opens frmMatchAccount, prefilled with the code
                ' and with the name cut to 60 characters, so the user can skip this row, cancel
                ' the run, or confirm a code and optionally have it created.
                If oSRE.Find = False Then
                    ' Offer to create account if doesn't exist
                    Dim frmMatchAcct As New frmMatchAccount
                    frmMatchAcct.AccountCode = strAccountCodeToUse
                    frmMatchAcct.AccountName = TrimString(drAccount.Item("AccountName"), 60)
                    frmMatchAcct.ShowDialog()
                    If frmMatchAcct.SkipCustomer = True Then
                        blnSkipCustomer = True
                    Else
                        If frmMatchAcct.CancelProcess = True Then
                            blnFatalError = True
                            Exit For
                        Else
                            ' Whatever code the dialog returns is cleaned and cut to eight
                            ' characters before use, so acme ltd becomes ACMELTD.
                            strAccountCodeToUse = MakeSafeSageAccountCode(frmMatchAcct.AccountCode.Trim)
                            If frmMatchAcct.CreateNew = True Then
                                ' AddNew is called on the record whose Find just failed; only the
                                ' reference and name are set here, and the remaining details are
                                ' filled in by the edit further down.
                                If oSRE.AddNew Then
                                    oSRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse
                                    oSRE.Fields.Item("NAME").Value = TrimString(drAccount.Item("AccountName"), 60)
                                    If oSRE.Update Then
                                        ' Newly created OK

                                    Else
                                        blnFatalError = True
                                        MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                    End If
                                Else
                                    blnFatalError = True
                                    MessagePrompt.DoMessage("Error adding new customer " & drAccount.Item("AccountName").ToString, MessageBoxIcon.Exclamation)
                                End If
                            End If
                            ' Runs whether or not a new record was created, and only for rows that
                            ' have an id.
                            If frmMatchAcct.chkUpdateAutotask.Checked And Not drAccount.Item("id").ToString = "" Then
                                If Autotask.UpdateAutotaskAccountNumber(drAccount.Item("id"), strAccountCodeToUse) = False Then
                                    MessagePrompt.DoMessage("There was an error updating account " & drAccount.Item("AccountName") & " on Autotask", MessageBoxIcon.Error)
                                End If
                            End If
                        End If
                    End If
                End If
                ' The account is looked up again under the final code; if it is still not in the
                ' ledger, for example because the user confirmed a code without asking for it to
                ' be created, nothing is written for this row.
                If blnSkipCustomer = False Then
                    oSRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse.PadRight(8, " ")
                    If oSRE.Find = True Then

                        If oSRE.Edit Then
                            oSRE.Fields.Item("NAME").Value = TrimString(drAccount.Item("AccountName").ToString, 60)
                            oSRE.Fields.Item("ADDRESS_1").Value = TrimString(drAccount.Item("Address1").ToString, 60)
                            oSRE.Fields.Item("ADDRESS_2").Value = (TrimString(drAccount.Item("Address2").ToString, 60))
                            oSRE.Fields.Item("ADDRESS_3").Value = TrimString(drAccount.Item("City").ToString, 60)
                            oSRE.Fields.Item("ADDRESS_4").Value = TrimString(drAccount.Item("State").ToString, 60)
                            oSRE.Fields.Item("ADDRESS_5").Value = TrimString(drAccount.Item("PostalCode").ToString, 60)
                            Try
                                ' Only two-letter country values are copied; anything else leaves
                                ' the record's country code as it was, and an error while setting
                                ' it is ignored.
                                If drAccount.Item("Country").ToString.Length = 2 Then
                                    oSRE.Fields.Item("COUNTRY_CODE").Value = drAccount.Item("Country").ToString
                                End If
                            Catch ex As Exception

                            End Try
                            ' Blank phone and fax values leave the stored numbers untouched,
                            ' whereas the five address lines are always overwritten, blanks
                            ' included.
                            If drAccount.Item("Phone").ToString <> "" Then oSRE.Fields.Item("TELEPHONE").Value = TrimString(drAccount.Item("Phone").ToString, 30)
                            If drAccount.Item("Fax").ToString <> "" Then oSRE.Fields.Item("FAX").Value = TrimString(drAccount.Item("Fax").ToString, 30)
                            ' Need terms agreed to be true, else can't save invoices to customer
                            oSRE.Fields.Item("TERMS_AGREED_FLAG").Value = Settings.TermsAgreedForNewCustomers

                            ' A failed save only shows a message and does not change the returned
                            ' result.
                            If Not oSRE.Update Then
                                MessagePrompt.DoMessage("Error adding new customer", MessageBoxIcon.Error)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' An exception abandons just the current row; the loop moves on and the result is
                ' unchanged.
                MessagePrompt.DoMessage("Error processing account " & drAccount.Item("AccountName").ToString & vbNewLine & "This account will be skipped" & vbNewLine & "Error: " & ex.Message, MessageBoxIcon.Error)
                blnSkipCustomer = True
            End Try
        Next
        oSRE = Nothing
        Return Not blnFatalError
    End Function

    ''' <summary>
    ''' Cuts a string to at most intLength characters, so ABCDEFG with 3 gives ABC; shorter strings
    ''' come back as they are, and a Nothing value throws when its Length is read.
    ''' </summary>
    Private Function TrimString(strValue As String, intLength As Integer) As String
        If strValue.Length > intLength Then
            Return strValue.ToString.Substring(0, intLength)
        Else
            Return strValue.ToString
        End If
    End Function

    ''' <summary>
    ''' Turns any text into a usable account code: it is upper-cased and trimmed, every character
    ''' other than ASCII letters, digits and hyphens is removed, and only the first eight characters
    ''' are kept. For example Acme &amp; Sons Ltd. becomes ACME &amp; SONS LTD., then ACMESONSLTD,
    ''' then ACMESONS.
    ''' </summary>
    Public Function MakeSafeSageAccountCode(strAccountCode As String) As String
        Dim newString As String
        strAccountCode = strAccountCode.ToUpper.Trim
        newString = System.Text.RegularExpressions.Regex.Replace(strAccountCode, "[^0-9a-zA-Z-]+?", "")
        If newString.Length > 8 Then
            newString = Mid(newString, 1, 8)
        End If

        Return newString
    End Function

    ''' <summary>
    ''' Builds a code from the first six characters of the cleaned company name and, while that code
    ''' exists in the ledger chosen by blnSupplier, tries it again with a counter appended. For
    ''' example Acme &amp; Sons gives ACMESO; if ACMESO exists ACMESO1 is tried, then ACMESO2, and
    ''' the first free code is returned. Only the ledger is checked, not codes handed out earlier in
    ''' the same run, and an open workspace is required.
    ''' </summary>
    Public Function SuggestNewAccountCode(strCompanyName As String, Optional blnSupplier As Boolean = False) As String
        Dim intLoops As Integer = 1
        Dim blnAgain As Boolean = False
        Dim strFoundCode As String = MakeSafeSageAccountCode(strCompanyName.ToUpper.Trim)
        strFoundCode = Mid(strFoundCode, 1, 6)
        Dim strReturnCode As String = strFoundCode
        Dim oSRE As ISalesRecord
        Dim oPRE As IPurchaseRecord

        If blnSupplier = True Then

            oPRE = DirectCast(oWS.CreateObject("PurchaseRecord"), IPurchaseRecord)
            Do
                ' Probes are padded to eight characters in the same way as lookups elsewhere in
                ' this class.
                oPRE.Fields.Item("ACCOUNT_REF").Value = strReturnCode.PadRight(8, " ")
                If oPRE.Find = True Then
                    blnAgain = True
                    strReturnCode = strFoundCode & intLoops
                    intLoops += 1
                Else
                    blnAgain = False
                    Exit Do
                End If
            Loop While blnAgain = True
        Else
            oSRE = DirectCast(oWS.CreateObject("SalesRecord"), ISalesRecord)
            Do
                oSRE.Fields.Item("ACCOUNT_REF").Value = strReturnCode.PadRight(8, " ")
                If oSRE.Find = True Then
                    blnAgain = True
                    strReturnCode = strFoundCode & intLoops
                    intLoops += 1
                Else
                    blnAgain = False
                    Exit Do
                End If
            Loop While blnAgain = True
        End If
        Return strReturnCode
    End Function

    ''' <summary>
    ''' Copies a new account code onto every row with the given account id and returns the same
    ''' table. The column pair depends on the table's shape: AccountID and AccountCode when an
    ''' AccountID column exists, otherwise id and AccountNumber. An empty id or an empty code leaves
    ''' the table unchanged.
    ''' </summary>
    Private Function UpdateAccountIDsWithNewAccountCode(strAccountID As String, strAccountCode As String, ByVal dt As DataTable) As DataTable
        ' Want to update the datatable for all entires with that ID with the new account code
        Dim strAccountIDField As String
        Dim strAccountCodeField As String
        ' Handle contacts from Autotask
        If strAccountID <> "" And strAccountCode <> "" Then
            If dt.Columns.Contains("AccountID") Then
                strAccountIDField = "AccountID"
                strAccountCodeField = "AccountCode"
            Else
                strAccountIDField = "id"
                strAccountCodeField = "AccountNumber"
            End If
            For Each dr As DataRow In dt.Rows
                If dr.Item(strAccountIDField) = strAccountID Then
                    dr.Item(strAccountCodeField) = strAccountCode
                End If
            Next
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Gives each included row with a blank AccountCode a suggested code and copies it to all rows
    ''' with the same AccountID, so one account ends up with one code. Rows that already have a
    ''' code, and excluded rows, instead have their code cleaned by MakeSafeSageAccountCode. Later
    ''' rows of an account that was just filled take the cleaning branch, and the same table is
    ''' returned.
    ''' </summary>
    Private Function AddMissingAccountCodes(ByVal dt As DataTable) As DataTable
        For Each dr As DataRow In dt.Rows
            If dr.Item("AccountCode").ToString.Trim = "" And dr.Item("ToInclude") = True Then
                ' Don't want to change the code for customers which already exist
                dr.Item("AccountCode") = SuggestNewAccountCode(dr.Item("CompanyName").ToString)
                ' Need to fix all the duplicates as well
                For Each drdup As DataRow In dt.Rows
                    If drdup.Item("AccountID") = dr.Item("AccountID") Then
                        drdup.Item("AccountCode") = dr.Item("AccountCode")
                    End If
                Next
            Else
                dr.Item("AccountCode") = MakeSafeSageAccountCode(dr.Item("AccountCode"))
            End If
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Supplier counterpart of AddMissingAccountCodes, keyed by SupplierID and SupplierCode and
    ''' suggesting codes from the purchase ledger. It does not look at ToInclude, so excluded rows
    ''' with a blank code also receive a suggestion.
    ''' </summary>
    Private Function AddMissingSupplierCodes(ByVal dt As DataTable) As DataTable
        For Each dr As DataRow In dt.Rows
            If dr.Item("SupplierCode").ToString.Trim = "" Then
                dr.Item("SupplierCode") = SuggestNewAccountCode(dr.Item("CompanyName").ToString, True)
                ' Need to fix all the duplicates as well
                For Each drdup As DataRow In dt.Rows
                    If drdup.Item("SupplierID") = dr.Item("SupplierID") Then
                        drdup.Item("SupplierCode") = dr.Item("SupplierCode")
                    End If
                Next
            Else
                dr.Item("SupplierCode") = MakeSafeSageAccountCode(dr.Item("SupplierCode"))
            End If
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Renames an account code across the table: every row whose AccountCode equals the old code
    ''' takes the new one. Either code being empty makes it a no-op, and the same table is returned.
    ''' </summary>
    Private Function UpdateCustomerAccountID(strOldAccountCode As String, strNewAccountCode As String, ByVal dt As DataTable) As DataTable
        If strOldAccountCode <> "" And strNewAccountCode <> "" Then
            For Each dr As DataRow In dt.Rows
                If dr.Item("AccountCode") = strOldAccountCode Then
                    dr.Item("AccountCode") = strNewAccountCode
                End If
            Next
        End If
        Return dt
    End Function


    ''' <summary>
    ''' Creates or updates a sales ledger customer for each included row, advancing pbProgressBar
    ''' one step per row after AddMissingAccountCodes has filled in the codes. A code not in the
    ''' ledger is created directly when CreateMissingCustomers is set or blnSilent is True;
    ''' otherwise frmMatchAccount decides. Found accounts pass their default tax code and, in
    ''' multi-currency mode, their currency details back into the row. Returns False when the user
    ''' cancels or a create, final lookup or save reports failure; caught exceptions only show a
    ''' message.
    ''' </summary>
    Friend Function AddCustomersToSage(dt As DataTable, pbProgressBar As ToolStripProgressBar,
                                       Optional blnSilent As Boolean = False) As Boolean
        Dim strLastAccountID As String = ""
        Dim blnError As Boolean = False
        Dim strAccountCodeToUse As String
        Dim blnSkipCustomer As Boolean = False
        Dim blnNewAccount As Boolean = False
        ' Maximum is the row count, so the bar fills as rows are visited, excluded rows included.
        pbProgressBar.Value = 0
        pbProgressBar.Visible = True
        pbProgressBar.Maximum = dt.Rows.Count()

        Dim oCDE As ICurrencyData
        Dim oSRE As ISalesRecord

        ' Need to loop through and make sure all rows have account codes (create if they don't and they're going to be included in upload)
        dt = AddMissingAccountCodes(dt)
        For Each drAccount As DataRow In dt.Rows
            pbProgressBar.Value += 1
            blnNewAccount = False
            blnSkipCustomer = False
            ' Rows with ToInclude False, including those cleared by a skip earlier in this run,
            ' move the progress bar but are otherwise ignored.
            If drAccount.Item("ToInclude") Then
                If drAccount.Item("AccountID").ToString <> strLastAccountID Then
                    oSRE = DirectCast(oWS.CreateObject("SalesRecord"), ISalesRecord)
                    ' A new SalesRecord and CurrencyData are created for each account that is
                    ' processed.
                    oCDE = DirectCast(oWS.CreateObject("CurrencyData"), ICurrencyData)
                    ' see if customer exists
                    oSRE.Fields.Item("ACCOUNT_REF").Value = drAccount.Item("AccountCode").ToString.PadRight(8, " ")
                    ' Rows of one account share a code after AddMissingAccountCodes, so the first
                    ' included row of an account decides whether it is created, matched or
                    ' skipped.
                    If oSRE.Find = False Then
                        ' create customer
                        If Settings.CreateMissingCustomers Or blnSilent Then
                            If oSRE.AddNew Then
                                oSRE.Fields.Item("ACCOUNT_REF").Value = drAccount.Item("AccountCode").ToString
                                oSRE.Fields.Item("NAME").Value = drAccount.Item("CompanyName").ToString
                                blnNewAccount = True
                                htmlReport.AddNewCustomer(drAccount.Item("CompanyName").ToString)
                                If oSRE.Update Then
                                    ' Newly created OK

                                Else
                                    blnError = True
                                    MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                End If
                            Else
                                blnError = True
                                MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)

                            End If

                        Else
                            ' Offer to create account if doesn't exist
                            Dim frmMatchAcct As New frmMatchAccount
                            ' Remember the account reference for this account incase it's updated (when creating from the dialog)
                            Dim strAcctCodeOriginal As String = drAccount.Item("AccountCode").ToString
                            ' The AccountID is kept so the skip and rename loops below can reach
                            ' every row of this account.
                            Dim strAccountID As String = drAccount.Item("AccountID").ToString
                            frmMatchAcct.AccountCode = drAccount.Item("AccountCode").ToString
                            frmMatchAcct.AccountName = drAccount.Item("CompanyName").ToString
                            frmMatchAcct.ShowDialog()
                            If frmMatchAcct.SkipCustomer = True Then
                                ' Need to set toinclude to false for all accounts with this accountID to avoid further messages and possible multiple accounts
                                blnSkipCustomer = True
                                For Each drFix As DataRow In dt.Rows
                                    If drFix.Item("AccountID").ToString = strAccountID Then
                                        drFix.Item("ToInclude") = False

                                    End If
                                Next
                            Else
                                ' Cancel stops the whole run at once: later rows are not visited
                                ' and the method returns False.
                                If frmMatchAcct.CancelProcess = True Then
                                    blnError = True
                                    Exit For
                                Else
                                    ' The confirmed code is cleaned, optionally sent through
                                    ' Autotask.UpdateAutotaskAccountNumber, and then copied to
                                    ' every row of this AccountID so both the lookup below and
                                    ' later rows use it.
                                    strAccountCodeToUse = MakeSafeSageAccountCode(frmMatchAcct.AccountCode)
                                    If frmMatchAcct.chkUpdateAutotask.Checked Then
                                        If Autotask.UpdateAutotaskAccountNumber(drAccount.Item("AccountID").ToString, strAccountCodeToUse) = False Then
                                            MessagePrompt.DoMessage("There was an error updating account " & drAccount.Item("CompanyName") & " on Autotask", MessageBoxIcon.Error)
                                        End If
                                    End If
                                    Try
                                        For Each dr As DataRow In dt.Rows
                                            If dr.Item("AccountID").ToString = strAccountID Then
                                                dr.Item("AccountCode") = strAccountCodeToUse
                                            End If
                                        Next
                                    Catch ex As Exception
                                        MessagePrompt.DoMessage("Error updating Account Code in AddCustomersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                    End Try
                                    Try
                                        If frmMatchAcct.CreateNew = True Then
                                            ' Creation happens only when the confirmed code is
                                            ' still free; if it already exists, the row is simply
                                            ' matched to that customer. A fresh SalesRecord is
                                            ' used for AddNew after the failed Find.
                                            oSRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse.PadRight(8, " ")
                                            If oSRE.Find = False Then
                                                oSRE = DirectCast(oWS.CreateObject("SalesRecord"), ISalesRecord)

                                                If oSRE.AddNew Then
                                                    oSRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse
                                                    oSRE.Fields.Item("NAME").Value = drAccount.Item("CompanyName").ToString
                                                    If oSRE.Update Then
                                                        ' Newly created OK
                                                        blnNewAccount = True
                                                        htmlReport.AddNewCustomer(drAccount.Item("CompanyName").ToString)
                                                    Else
                                                        blnError = True
                                                        MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                                    End If
                                                Else
                                                    blnError = True
                                                    MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString & vbNewLine & "With Account Code " & strAccountCodeToUse, MessageBoxIcon.Error)
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        MessagePrompt.DoMessage("Error creating new customer in AddCustomersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                    End Try

                                End If
                            End If
                        End If
                        ' Don't deal with multiple currencies here, if includes currencies then it's the first account in its kind created, read in the default values to keep it simple
                        drAccount.Item("ForeignCurrencySymbol") = ""
                        drAccount.Item("ForeignCurrencyName") = ""
                        drAccount.Item("ForeignCurrencyAmount") = 0.00
                        drAccount.Item("ExchangeRate") = 0.00

                    Else
                        ' find currency if multi currency mode on

                        If Settings.MultiCurrency Then
                            ' The account's CURRENCY value plus one is the currency record read,
                            ' so CURRENCY 2 reads record 3; the value must fit in a byte for the
                            ' conversion to succeed.
                            oCDE.Read(Convert.ToByte(oSRE.Fields.Item("CURRENCY").Value) + 1)

                            ' A CURRENCY of 0 leaves the row with blank currency fields and a zero
                            ' rate; any other value copies the symbol, name and rate, the rate
                            ' converted to Double, and resets ForeignCurrencyAmount to zero.
                            If oSRE.Fields.Item("CURRENCY").Value > 0 Then
                                drAccount.Item("ForeignCurrencySymbol") = oCDE.Fields.Item("SYMBOL").Value.ToString
                                drAccount.Item("ForeignCurrencyName") = oCDE.Fields.Item("NAME").Value
                                drAccount.Item("ForeignCurrencyAmount") = 0.00
                                drAccount.Item("ExchangeRate") = CDbl(oCDE.Fields.Item("EXCHANGE_RATE").Value)
                                ' Need to check for the same account reference elsewhere in the table as the currency will be the same
                                For Each drFind As DataRow In dt.Rows
                                    If drFind.Item("AccountID").ToString = drAccount.Item("AccountID") Then
                                        drAccount.Item("ForeignCurrencySymbol") = oCDE.Fields.Item("SYMBOL").Value.ToString
                                        drAccount.Item("ForeignCurrencyName") = oCDE.Fields.Item("NAME").Value
                                        drAccount.Item("ForeignCurrencyAmount") = 0.00
                                        drAccount.Item("ExchangeRate") = CDbl(oCDE.Fields.Item("EXCHANGE_RATE").Value)
                                    End If
                                Next
                            Else
                                drAccount.Item("ForeignCurrencySymbol") = ""
                                drAccount.Item("ForeignCurrencyName") = ""
                                drAccount.Item("ForeignCurrencyAmount") = 0.00
                                drAccount.Item("ExchangeRate") = 0.00
                            End If
                        Else
                            drAccount.Item("ForeignCurrencySymbol") = ""
                            drAccount.Item("ForeignCurrencyName") = ""
                            drAccount.Item("ForeignCurrencyAmount") = 0.00
                            drAccount.Item("ExchangeRate") = 0.00
                        End If
                    End If
                    Try
                        If blnSkipCustomer = False Then
                            ' Looked up again by the row's current AccountCode, which the dialog
                            ' may have changed; this also covers accounts that were found on the
                            ' first try.
                            oSRE.Fields.Item("ACCOUNT_REF").Value = drAccount.Item("AccountCode").ToString.PadRight(8, " ")
                            If oSRE.Find = True Then
                                ' Need to get the default tax code so we can use it in the invoice, export it to the drast file
                                If Settings.AccountDefaultTaxCode Then
                                    Dim strTaxCode As String = oSRE.Fields.Item("DEF_TAX_CODE").Value.ToString
                                    If IsNumeric(strTaxCode) Then
                                        drAccount.Item("TaxCode") = strTaxCode
                                    Else
                                        MessagePrompt.DoMessage("Could not find default tax code for Account Code: " & drAccount.Item("AccountCode").ToString &
                                            vbNewLine & "Account Name: " & oSRE.Fields.Item("NAME").Value.ToString, MessageBoxIcon.Exclamation)
                                    End If
                                End If
                                ' Existing customers are overwritten only when UpdateSageCustomers
                                ' is set, while newly created ones are always filled in.
                                If Settings.UpdateSageCustomers Or blnNewAccount Then
                                    If oSRE.Edit Then
                                        oSRE.Fields.Item("NAME").Value = drAccount.Item("CompanyName").ToString
                                        Try
                                            ' Contact and address columns are optional and copied
                                            ' only when the table has them, blanks included.
                                            ' Telephone, Fax and Email are read without a column
                                            ' check, so a table lacking one throws into the catch
                                            ' below, which shows a message and still lets the
                                            ' record be saved with the fields set so far.
                                            If drAccount.Table.Columns.Contains("ContactName") Then
                                                If drAccount.Item("ContactName").ToString.Length > 0 Then
                                                    oSRE.Fields.Item("CONTACT_NAME").Value = drAccount.Item("ContactName").ToString
                                                End If
                                            End If
                                            If drAccount.Table.Columns.Contains("Address1") Then
                                                oSRE.Fields.Item("ADDRESS_1").Value = drAccount.Item("Address1").ToString
                                            End If
                                            If drAccount.Table.Columns.Contains("Address2") Then
                                                oSRE.Fields.Item("ADDRESS_2").Value = drAccount.Item("Address2").ToString
                                            End If
                                            If drAccount.Table.Columns.Contains("Town") Then
                                                oSRE.Fields.Item("ADDRESS_3").Value = drAccount.Item("Town").ToString
                                            End If
                                            If drAccount.Table.Columns.Contains("County") Then
                                                oSRE.Fields.Item("ADDRESS_4").Value = drAccount.Item("County").ToString
                                            End If
                                            If drAccount.Table.Columns.Contains("PostCode") Then
                                                oSRE.Fields.Item("ADDRESS_5").Value = drAccount.Item("PostCode").ToString
                                            End If
                                            Try
                                                If Not drAccount.Table.Columns.Contains("CountryCode") Then
                                                ElseIf drAccount.Item("CountryCode").ToString.Length = 2 Then
                                                    oSRE.Fields.Item("COUNTRY_CODE").Value = drAccount.Item("CountryCode").ToString
                                                End If
                                            Catch ex As Exception
                                            End Try
                                            If drAccount.Item("Telephone").ToString <> "" Then oSRE.Fields.Item("TELEPHONE").Value = drAccount.Item("Telephone").ToString
                                            If drAccount.Item("Fax").ToString <> "" Then oSRE.Fields.Item("FAX").Value = drAccount.Item("Fax").ToString
                                            If drAccount.Item("Email").ToString <> "" Then oSRE.Fields.Item("E_MAIL").Value = drAccount.Item("Email").ToString
                                            ' Need terms agreed to be true, else can't save invoices to customer
                                            oSRE.Fields.Item("TERMS_AGREED_FLAG").Value = Settings.TermsAgreedForNewCustomers
                                            ' Analysis1 is copied only when the Analysis1 setting
                                            ' is non-empty.
                                            If Settings.Analysis1.Length > 0 Then
                                                oSRE.Fields.Item("ANALYSIS_1").Value = drAccount.Item("Analysis1").ToString
                                            End If
                                        Catch ex As Exception
                                            MessagePrompt.DoMessage("Error putting customer fields in AddCustomersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                        End Try

                                        ' A failed save marks the run as failed, but the loop
                                        ' continues with the next row.
                                        If oSRE.Update Then
                                            ' Updated OK

                                        Else
                                            blnError = True
                                            MessagePrompt.DoMessage("Error trying to add customer " & drAccount.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                        End If
                                    End If
                                End If
                            Else
                                ' Reached when the code is still missing after matching, for
                                ' example when the user confirmed a code without asking for it to
                                ' be created, or when creating it failed.
                                MessagePrompt.DoMessage("Invalid Customer account reference " & drAccount.Item("AccountCode").ToString, MessageBoxIcon.Exclamation)
                                blnError = True
                            End If
                        End If
                    Catch ex As Exception
                        MessagePrompt.DoMessage("Error updating customer details in AddCustomersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                    End Try
                    strLastAccountID = drAccount.Item("AccountCode").ToString
                End If
            End If
        Next
        oSRE = Nothing
        Return Not blnError
    End Function

    ''' <summary>
    ''' Purchase ledger counterpart of AddCustomersToSage, keyed by SupplierID and SupplierCode,
    ''' with codes filled in first by AddMissingSupplierCodes. Missing suppliers are created
    ''' directly under CreateMissingSuppliers or blnSilent, or otherwise matched through
    ''' frmMatchAccount. Found suppliers then pass their default tax code back into the row and are
    ''' edited. It has no currency handling and no report entries, and editing existing suppliers
    ''' follows the UpdateSageCustomers setting.
    ''' </summary>
    Friend Function AddSuppliersToSage(ByVal dt As DataTable, pbProgressBar As ToolStripProgressBar, Optional blnSilent As Boolean = False) As Boolean
        Dim strLastAccountID As String = ""
        Dim blnError As Boolean = False

        Dim strAccountCodeToUse As String
        pbProgressBar.Value = 0
        pbProgressBar.Visible = True
        pbProgressBar.Maximum = dt.Rows.Count()
        Dim blnNewAccount As Boolean = False
        Dim oPRE As IPurchaseRecord
        ' Add accountcodes where they don't exist
        dt = AddMissingSupplierCodes(dt)
        For Each drSupplier As DataRow In dt.Rows
            pbProgressBar.Value += 1
            Dim blnSkipSupplier As Boolean = False
            blnNewAccount = False
            If drSupplier.Item("ToInclude") Then
                ' Consecutive rows with the same SupplierID are handled once, because
                ' strLastAccountID is set from SupplierID after each supplier is processed.
                If drSupplier.Item("SupplierID").ToString <> strLastAccountID Then
                    ' see if supplier exists
                    oPRE = DirectCast(oWS.CreateObject("PurchaseRecord"), IPurchaseRecord)
                    oPRE.Fields.Item("ACCOUNT_REF").Value = drSupplier.Item("SupplierCode").ToString.PadRight(8, " ")
                    If oPRE.Find = False Then
                        ' create supplier
                        If Settings.CreateMissingSuppliers Or blnSilent Then
                            If oPRE.AddNew Then
                                oPRE.Fields.Item("ACCOUNT_REF").Value = drSupplier.Item("SupplierCode")
                                oPRE.Fields.Item("NAME").Value = drSupplier.Item("CompanyName").ToString
                                blnNewAccount = True
                                If oPRE.Update Then
                                    ' Newly created OK
                                Else
                                    blnError = True
                                    MessagePrompt.DoMessage("Error trying to add supplier " & drSupplier.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                End If
                            Else
                                blnError = True
                                MessagePrompt.DoMessage("Error trying to add supplier " & drSupplier.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)

                            End If
                        Else
                            ' Offer to create account if doesn't exist
                            Dim frmMatchAcct As New frmMatchAccount
                            ' Remember the account reference for this account incase it's updated (when creating from the dialog)
                            Dim strAcctCodeOriginal As String = drSupplier.Item("SupplierCode").ToString
                            Dim strAccountID As String = drSupplier.Item("SupplierID").ToString
                            frmMatchAcct.AccountCode = drSupplier.Item("SupplierCode").ToString
                            frmMatchAcct.AccountName = drSupplier.Item("CompanyName").ToString
                            frmMatchAcct.ShowDialog()
                            ' The dialog's SkipCustomer result also means skip for suppliers.
                            If frmMatchAcct.SkipCustomer = True Then
                                ' Need to set toinclude to false for all accounts with this accountID to avoid further messages and possible multiple accounts
                                blnSkipSupplier = True
                                For Each drFix As DataRow In dt.Rows
                                    If drFix.Item("SupplierID").ToString = strAccountID Then
                                        drFix.Item("ToInclude") = False

                                    End If
                                Next
                            Else
                                ' Cancel ends the run at once and the method returns False.
                                If frmMatchAcct.CancelProcess = True Then
                                    blnError = True
                                    Exit For
                                Else
                                    ' The confirmed code is cleaned, optionally sent through
                                    ' Autotask.UpdateAutotaskAccountNumber, and written to every
                                    ' row of this SupplierID.
                                    strAccountCodeToUse = MakeSafeSageAccountCode(frmMatchAcct.AccountCode)
                                    If frmMatchAcct.chkUpdateAutotask.Checked Then
                                        If Autotask.UpdateAutotaskAccountNumber(drSupplier.Item("SupplierID").ToString, strAccountCodeToUse) = False Then
                                            MessagePrompt.DoMessage("There was an error updating account " & drSupplier.Item("CompanyName") & " on Autotask", MessageBoxIcon.Error)
                                        End If
                                    End If
                                    Try
                                        For Each dr As DataRow In dt.Rows
                                            If dr.Item("SupplierID").ToString = strAccountID Then
                                                dr.Item("SupplierCode") = strAccountCodeToUse

                                            End If
                                        Next
                                    Catch ex As Exception
                                        MessagePrompt.DoMessage("Error updating Account Code in AddCustomersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                    End Try
                                    Try
                                        ' The supplier is created only if the confirmed code is
                                        ' still free, using a fresh PurchaseRecord; an existing
                                        ' code is just matched.
                                        If frmMatchAcct.CreateNew = True Then
                                            oPRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse.PadRight(8, " ")
                                            If oPRE.Find = False Then
                                                oPRE = DirectCast(oWS.CreateObject("PurchaseRecord"), IPurchaseRecord)
                                                If oPRE.AddNew Then
                                                    oPRE.Fields.Item("ACCOUNT_REF").Value = strAccountCodeToUse
                                                    oPRE.Fields.Item("NAME").Value = drSupplier.Item("CompanyName").ToString

                                                    If oPRE.Update Then
                                                        ' Newly created OK
                                                        blnNewAccount = True
                                                    Else
                                                        blnError = True
                                                        MessagePrompt.DoMessage("Error trying to add customer " & drSupplier.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                                    End If
                                                Else
                                                    blnError = True
                                                    MessagePrompt.DoMessage("Error trying to add customer " & drSupplier.Item("CompanyName").ToString & vbNewLine & "With Account Code " & strAccountCodeToUse, MessageBoxIcon.Error)
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        MessagePrompt.DoMessage("Error creating new supplier in AddSuppliersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                    End Try
                                End If
                            End If

                        End If
                    End If
                    Try
                        If blnSkipSupplier = False Then
                            ' Looked up again under the current SupplierCode, which the dialog may
                            ' have changed.
                            oPRE.Fields.Item("ACCOUNT_REF").Value = drSupplier.Item("SupplierCode").ToString.PadRight(8, " ")
                            If oPRE.Find = True Then
                                ' Need to get the default tax code so we can use it in the items, export it to the datatable
                                If Settings.AccountDefaultTaxCode Then
                                    Dim strTaxCode As String = oPRE.Fields.Item("DEF_TAX_CODE").Value.ToString
                                    If IsNumeric(strTaxCode) Then
                                        drSupplier.Item("TaxCode") = strTaxCode
                                    End If
                                End If
                                ' Uses the customer update setting; newly created suppliers are
                                ' always filled in.
                                If Settings.UpdateSageCustomers Or blnNewAccount Then
                                    If oPRE.Edit Then
                                        oPRE.Fields.Item("NAME").Value = drSupplier.Item("CompanyName").ToString
                                        Try
                                            ' Contact and address columns are optional; Telephone,
                                            ' Fax and Email are read without a column check, so a
                                            ' missing one lands in the catch below before the
                                            ' record is saved with what was already set.
                                            If drSupplier.Table.Columns.Contains("ContactName") Then
                                                If drSupplier.Item("ContactName").ToString.Length > 0 Then
                                                    oPRE.Fields.Item("CONTACT_NAME").Value = drSupplier.Item("ContactName").ToString
                                                End If
                                            End If

                                            If drSupplier.Table.Columns.Contains("Address1") Then
                                                oPRE.Fields.Item("ADDRESS_1").Value = drSupplier.Item("Address1").ToString
                                            End If
                                            If drSupplier.Table.Columns.Contains("Address2") Then
                                                oPRE.Fields.Item("ADDRESS_2").Value = drSupplier.Item("Address2").ToString
                                            End If
                                            If drSupplier.Table.Columns.Contains("Town") Then
                                                oPRE.Fields.Item("ADDRESS_3").Value = drSupplier.Item("Town").ToString
                                            End If
                                            If drSupplier.Table.Columns.Contains("County") Then
                                                oPRE.Fields.Item("ADDRESS_4").Value = drSupplier.Item("County").ToString
                                            End If
                                            If drSupplier.Table.Columns.Contains("PostCode") Then
                                                oPRE.Fields.Item("ADDRESS_5").Value = drSupplier.Item("PostCode").ToString
                                            End If
                                            Try
                                                If drSupplier.Table.Columns.Contains("CountryCode") Then
                                                    If drSupplier.Item("CountryCode").ToString.Length = 2 Then
                                                        oPRE.Fields.Item("COUNTRY_CODE").Value = drSupplier.Item("CountryCode").ToString
                                                    End If
                                                End If
                                            Catch ex As Exception
                                            End Try
                                            If drSupplier.Item("Telephone").ToString <> "" Then oPRE.Fields.Item("TELEPHONE").Value = drSupplier.Item("Telephone").ToString
                                            If drSupplier.Item("Fax").ToString <> "" Then oPRE.Fields.Item("FAX").Value = drSupplier.Item("Fax").ToString
                                            If drSupplier.Item("Email").ToString <> "" Then oPRE.Fields.Item("E_MAIL").Value = drSupplier.Item("Email").ToString
                                            ' Need terms agreed to be true, else can't save invoices to customer
                                            oPRE.Fields.Item("TERMS_AGREED_FLAG").Value = Settings.TermsAgreedForNewCustomers
                                            If Settings.Analysis1.Length > 0 Then
                                                ' Supplier.Analysis1 column only added if there is some content otherwise it's empty so need to check for column first
                                                If dt.Columns.Contains("Analysis1") Then
                                                    oPRE.Fields.Item("ANALYSIS_1").Value = drSupplier.Item("Analysis1").ToString
                                                End If
                                            End If
                                        Catch ex As Exception
                                            MessagePrompt.DoMessage("Error putting supplier fields in AddSuppliersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                                        End Try

                                        ' A failed save sets the error result, and the loop goes
                                        ' on.
                                        If oPRE.Update Then
                                            ' Updated OK
                                        Else
                                            blnError = True
                                            MessagePrompt.DoMessage("Error trying to add supplier " & drSupplier.Item("CompanyName").ToString, MessageBoxIcon.Exclamation)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        MessagePrompt.DoMessage("Error updating supplier details in AddSuppliersToSage" & vbNewLine & ex.Message, MessageBoxIcon.Error)
                    End Try

                    strLastAccountID = drSupplier.Item("SupplierID").ToString

                End If

            End If
        Next
        oPRE = Nothing
        Return Not blnError
    End Function

    ''' <summary>
    ''' Uses one StockRecord for the whole run and looks up each included row by ProductCode padded
    ''' to eight characters. Only a failed AddNew makes the result False; failed saves of new or
    ''' edited products show a message without changing it.
    ''' </summary>
    Friend Function AddProductsToSage(dt As DataTable, pbProgressBar As ToolStripProgressBar, Optional blnSilent As Boolean = False) As Boolean
        ' Need to add a list of products to Sage, they can be either service or stock items
        ' Iterate through products, add if not found, update if found
        ' Make sure item type row is not overwritten once created as it could be set be the user in Sage
        Dim blnError As Boolean = False

        Try
            ' Errors while setting up the progress bar are reported but do not stop the upload.
            pbProgressBar.Visible = True
            pbProgressBar.Maximum = dt.Rows.Count()
            pbProgressBar.Value = 0
        Catch ex As Exception
            MessagePrompt.DoMessage("Error setting ProgressBar properties in AddProductsToSage" & vbNewLine & ex.Message, MessageBoxIcon.Exclamation)
        End Try

        ' Created once and reused; each Find repositions it on the current row's product, and
        ' AddNew starts a new record on the same object.
        Dim oSPE As IStockRecord = DirectCast(oWS.CreateObject("StockRecord"), IStockRecord)
        For Each drProduct As DataRow In dt.Rows
            pbProgressBar.Value += 1
            ' Excluded rows only move the progress bar.
            If drProduct.Item("ToInclude") Then

                oSPE.Fields.Item("STOCK_CODE").Value = drProduct.Item("ProductCode").ToString.PadRight(8, " ")
                If oSPE.Find = True Then
                    ' Already exists, can we update?
                    If Not Settings.AccountDefaultTaxCode Then
                        'Need to pick up the default tax code
                        If IsNumeric(oSPE.Fields.Item("TAX_CODE").Value) Then
                            ' When account tax codes are off, an existing product's numeric
                            ' TAX_CODE overwrites the row's TaxCode, so the edit below writes the
                            ' stored code back and the row carries it on to later steps.
                            drProduct.Item("TaxCode") = oSPE.Fields.Item("TAX_CODE").Value
                        End If
                    End If

                    ' Existing products are changed only when UpdateSageProducts is set; otherwise
                    ' the lookup only feeds the tax code back into the row.
                    If Settings.UpdateSageProducts Then
                        oSPE.Edit()
                        If drProduct.Table.Columns.Contains("Cost") Then
                            ' Cost is optional; when present and both Cost and Quantity are above
                            ' zero, an edited product takes it as LAST_PURCHASE_PRICE, while a new
                            ' product takes it as AVERAGE_COST_PRICE.
                            If drProduct.Item("Cost") > 0 And drProduct.Item("Quantity") > 0 Then
                                oSPE.Fields.Item("LAST_PURCHASE_PRICE").Value = drProduct.Item("Cost")
                            End If
                        End If
                        oSPE.Fields.Item("DESCRIPTION").Value = drProduct.Item("Description").ToString
                        oSPE.Fields.Item("SALES_PRICE").Value = drProduct.Item("Price")
                        ' A blank or non-numeric tax code leaves the stored one unchanged.
                        If drProduct.Item("TaxCode").ToString <> "" Then
                            If IsNumeric(drProduct.Item("TaxCode")) Then
                                oSPE.Fields.Item("TAX_CODE").Value = drProduct.Item("TaxCode").ToString
                            End If
                        End If
                        ' The nominal code falls back to Settings.DefaultNominalCode when the row
                        ' has none; with neither present, the stored code stays.
                        If drProduct.Item("NominalCode").ToString <> "" Then
                            oSPE.Fields.Item("NOMINAL_CODE").Value = drProduct.Item("NominalCode")
                        Else
                            If Settings.DefaultNominalCode <> "" Then
                                oSPE.Fields.Item("NOMINAL_CODE").Value = Settings.DefaultNominalCode
                            Else
                                ' Leave NOMINAL CODE as is as there is no default nominal code set
                            End If
                        End If
                        ' Need to alter the stock item type to 0 for stock item or 1 for nonstock item (service)
                        If CType(oSPE.Fields.Item("ITEM_TYPE").Value, StockItemType) = StockItemType.StockItem And CType(drProduct.Item("ItemType"), StockItemType) = StockItemType.NonStockItem Then
                            ' Leave value in Sage as we're trying to convert
                        ElseIf CType(oSPE.Fields.Item("ITEM_TYPE").Value, StockItemType) = StockItemType.NonStockItem And CType(drProduct.Item("ItemType"), StockItemType) = StockItemType.StockItem Then
                            ' leave value
                        Else
                            ' Reached unless the change would switch between stock item 0 and
                            ' non-stock item 1 in either direction, in which case the stored type
                            ' is kept. For example stored 0 with row 1 keeps 0, stored 0 with row
                            ' 2 becomes 2, and stored 2 with row 0 becomes 0.
                            oSPE.Fields.Item("ITEM_TYPE").Value = drProduct.Item("ItemType")
                        End If

                        ' A failed save shows a message but does not set blnError.
                        If Not oSPE.Update Then
                            MessagePrompt.DoMessage("Error creating product " & drProduct.Item("ProductCode").ToString & ": " & drProduct.Item("Description").ToString, MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    ' Need to add product
                    If oSPE.AddNew Then
                        ' New products take the unpadded code, description, price, a numeric tax
                        ' code if given, cost as average cost price, the nominal code with the
                        ' same fallback, and the row's item type with no conversion check.
                        oSPE.Fields.Item("STOCK_CODE").Value = drProduct.Item("ProductCode").ToString
                        oSPE.Fields.Item("DESCRIPTION").Value = drProduct.Item("Description").ToString
                        oSPE.Fields.Item("SALES_PRICE").Value = drProduct.Item("Price")
                        If drProduct.Item("TaxCode").ToString <> "" And IsNumeric(drProduct.Item("TaxCode")) Then
                            oSPE.Fields.Item("TAX_CODE").Value = drProduct.Item("TaxCode").ToString
                        End If
                        If drProduct.Table.Columns.Contains("Cost") Then
                            If drProduct.Item("Cost") > 0 And drProduct.Item("Quantity") > 0 Then
                                oSPE.Fields.Item("AVERAGE_COST_PRICE").Value = drProduct.Item("Cost")
                            End If
                        End If
                        If drProduct.Item("NominalCode").ToString <> "" Then
                            oSPE.Fields.Item("NOMINAL_CODE").Value = drProduct.Item("NominalCode")
                        Else
                            If Settings.DefaultNominalCode <> "" Then
                                oSPE.Fields.Item("NOMINAL_CODE").Value = Settings.DefaultNominalCode
                            Else
                                ' Leave NOMINAL CODE as is as there is no default nominal code set
                            End If
                        End If

                        oSPE.Fields.Item("ITEM_TYPE").Value = drProduct.Item("ItemType")
                        If Not oSPE.Update Then
                            MessagePrompt.DoMessage("Error creating product " & drProduct.Item("ProductCode").ToString & ": " & drProduct.Item("Description").ToString, MessageBoxIcon.Error)
                        End If
                    Else
                        ' Only this failure makes the method return False.
                        blnError = True
                        MessagePrompt.DoMessage("Error adding product to Sage " & vbNewLine & "Product Code: " & drProduct.Item("ProductCode") & vbNewLine & "Description: " & drProduct.Item("Description"), MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
        Next
        oSPE = Nothing
        Return Not blnError
    End Function


End Class
