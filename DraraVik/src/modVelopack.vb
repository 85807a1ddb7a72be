' Moves a web-deployed (ClickOnce) install over to a Velopack install, then keeps that install
' updated. StartVelopack is the entry point. A ClickOnce instance runs the downloaded setup if
' needed, launches the Velopack exe and exits. A Velopack instance runs Velopack's hooks, then
' deletes ClickOnce shortcuts and repoints the startup shortcut. ApplyUpdate and
' CheckForUpdatesInteractive check the same feed, download with a frmUpdateProgress window and
' restart into the new release. Key steps and failures are appended to one log file in local
' application data.
Imports System.Net
Imports System.Threading
Imports Velopack

Friend Module modVelopack

    ''' <summary>
    ''' Feed used by every UpdateManager created here; the setup exe downloaded in RunVelopackSetup
    ''' comes from this same folder.
    ''' </summary>
    Public Const VELOPACK_UPDATE_URL As String = "https://downloads.example/software/draravik/velopack"

    ''' <summary>
    ''' Folder under local application data that holds the Velopack install; the exe sits in its
    ''' "current" subfolder.
    ''' </summary>
    Private Const VELOPACK_PACK_ID As String = "DraraVik"

    ''' <summary>
    ''' File name of the ClickOnce launcher, matched on the desktop, in the Start Menu folder and as
    ''' a startup shortcut's target.
    ''' </summary>
    Private Const CLICKONCE_SHORTCUT As String = "DraraVik.appref-ms"
    ''' <summary>
    ''' Start Menu subfolder searched, with its subfolders, for ClickOnce shortcuts to delete.
    ''' </summary>
    Private Const CLICKONCE_PUBLISHER As String = "BelbeTra"
    ''' <summary>
    ''' A startup shortcut with this name is repointed whatever its current target is.
    ''' </summary>
    Private Const STARTUP_SHORTCUT As String = "DraraVik.lnk"

    ''' <summary>
    ''' Used twice: as the cancellation timeout given to the download, and plus one minute as the
    ''' progress loop's own deadline.
    ''' </summary>
    Private Const DOWNLOAD_TIMEOUT_MINUTES As Integer = 10

    ''' <summary>
    ''' Named system mutex, created already owned by the instance that runs the setup, so that a
    ''' second instance started meanwhile sees it exists and quits.
    ''' </summary>
    Private mtxMove As Mutex

    '***********************************************************************************
    Public Sub StartVelopack()

        ' Any exception from either branch is logged and swallowed, so the current process carries
        ' on starting up.
        Try
            ' True only when running from a ClickOnce deployment, which picks the branch.
            If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                'The web deployed (ClickOnce) version. This can only change itself into
                'the Velopack version.
                MoveToVelopack()
            Else
                'The Velopack version. Let Velopack handle the hooks in the
                'Windows system, then change any ClickOnce leftovers on
                'Velopack's behalf.
                VelopackApp.Build.Run()
                ' Runs after Velopack's hooks return; on a run that is not a Velopack install it
                ' returns early, because IsInstalled is False.
                FinishMoveToVelopack()
            End If
        Catch ex As Exception
            LogMove(ex.ToString)
            If mtxMove IsNot Nothing Then mtxMove.Close()
        End Try

    End Sub

    'Launches the equivalent Velopack install if it is already present here, downloading
    'and running the Velopack setup if not.
    Private Sub MoveToVelopack()

        ' The exe name of this process is looked up inside the Velopack install folder, so both
        ' installs must use the same exe name.
        Dim strExeName As String = System.IO.Path.GetFileName(Process.GetCurrentProcess.MainModule.FileName)
        Dim strVelopackExe As String = IO.Path.Combine(LocalAppData, VELOPACK_PACK_ID, "current", strExeName)
        If Not IO.File.Exists(strVelopackExe) Then
            Dim blnCreated As Boolean
            ' Passing True asks for ownership; blnCreated is False when another process already
            ' created this named mutex, so this instance exits at once.
            mtxMove = New Threading.Mutex(True, "DraraVikVelopackMove", blnCreated)
            If Not blnCreated Then Environment.Exit(0)
            LogMove("Moving from ClickOnce to Velopack")
            'Download and run the Velopack setup.
            RunVelopackSetup()
            ' The setup can exit normally without installing; checking for the file turns that
            ' case into an exception that StartVelopack logs.
            If Not System.IO.File.Exists(strVelopackExe) Then Throw New Exception("Velopack setup finished but the program was not installed")
            'Exit as soon as the newly installed Velopack version is running.
            For intTry As Integer = 1 To 20
                If IsVelopackRunning(strExeName) Then Environment.Exit(0)
                Thread.Sleep(500)
            Next
        End If

        'If this instance is ClickOnce, but Velopack is already installed, launch the
        'Velopack version and exit this one.
        Process.Start(strVelopackExe, CommandLineArguments)
        ' Reached both when the Velopack exe already existed and when polling ran out, so only the
        ' launched Velopack copy keeps running.
        Environment.Exit(0)

    End Sub

    Private Sub RunVelopackSetup()

        Dim strSetupFilename As String = "DraraVik-win-Setup.exe"
        Dim strSetupPath As String = IO.Path.Combine(IO.Path.GetTempPath, strSetupFilename)
        ' A copy left from an earlier run is removed so that DownloadFile writes a fresh file.
        If IO.File.Exists(strSetupPath) Then IO.File.Delete(strSetupPath)
        ' Adds TLS 1.2 to the protocols already enabled, without dropping any, before the HTTPS
        ' download.
        ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
        Using objWebClient As WebClient = CreateWebClient()
            objWebClient.DownloadFile("https://downloads.example/software/draravik/velopack/" & strSetupFilename, strSetupPath)
        End Using
        Using objProcess As Process = Process.Start(strSetupPath)
            ' Waits at most 5 minutes (300000 ms); on timeout it throws, and the file stays until
            ' the delete at the top of the next run.
            If Not objProcess.WaitForExit(CInt(TimeSpan.FromMinutes(5).TotalMilliseconds)) Then Throw New TimeoutException("Timed out running " & strSetupFilename)
        End Using
        System.IO.File.Delete(strSetupPath)

    End Sub


    'Is an instance of the given EXE running other than this one?
    Private Function IsVelopackRunning(strExeName As String) As Boolean

        ' Compares process ids so that this process, which shares the name when both installs use
        ' the same exe, is not counted.
        Dim intProcessId As Integer = Process.GetCurrentProcess.Id
        ' GetProcessesByName takes the name without its extension; for example, "App.exe" is
        ' searched as "App".
        For Each objProcess As Process In Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(strExeName))
            If objProcess.Id <> intProcessId Then Return True
        Next

        Return False

    End Function


    'Called if this instance is already running the Velopack version. Deal with any
    'ClickOnce leftovers.
    Private Sub FinishMoveToVelopack()

        ' IsInstalled decides, before anything is deleted, whether this really is a Velopack
        ' install.
        Dim mgr As New UpdateManager(VELOPACK_UPDATE_URL)
        'Only continue if we actually installed via Velopack
        If Not mgr.IsInstalled Then Return

        'Remove the ClickOnce desktop shortcut.
        DeleteFile(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), CLICKONCE_SHORTCUT))
        'The ClickOnce Start Menu shortcut. Named as the publisher name.
        Dim strClickOncePath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), CLICKONCE_PUBLISHER)
        ' Skipped when ClickOnce never made the folder or it is already gone, since GetFiles
        ' throws on a missing folder.
        If IO.Directory.Exists(strClickOncePath) Then
            ' Matches only the exact launcher file name, in subfolders too; each delete is tried
            ' on its own and logged if it fails.
            For Each strShortcut As String In IO.Directory.GetFiles(strClickOncePath, CLICKONCE_SHORTCUT, IO.SearchOption.AllDirectories)
                DeleteFile(strShortcut)
            Next
        End If
        'Re-point the startup shortcut at the Velopack exe.
        RepointStartupShortcut()

    End Sub

    'Makes sure the DraraVik startup shortcut points at the Velopack install.
    'The legacy ClickOnce startup shortcut targets DraraVik.appref-ms, which just
    're-launches the ClickOnce version, so match a shortcut that points at the
    'ClickOnce launcher as well as our own DraraVik.lnk, and repoint whatever we
    'find at the Velopack exe.
    Private Sub RepointStartupShortcut()

        ' The outer handler covers failures before the loop, such as creating the shell object;
        ' the inner one keeps one bad shortcut from stopping the rest.
        Try

            Dim strStartup As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
            If Not IO.Directory.Exists(strStartup) Then Return
            ' The Windows Script Host shell reads and writes .lnk files; CreateShortcut loads an
            ' existing file's settings, and nothing is written to disk until Save.
            Dim objShell As New IWshRuntimeLibrary.WshShell
            ' The Velopack exe when it exists, otherwise the running exe.
            Dim strTarget As String = InstalledExePath()

            For Each strShortcut As String In IO.Directory.GetFiles(strStartup, "*.lnk")

                Try

                    Dim objStartup As IWshRuntimeLibrary.IWshShortcut = DirectCast(objShell.CreateShortcut(strShortcut), IWshRuntimeLibrary.IWshShortcut)
                    ' Matches by the expected file name, or by a target ending in the ClickOnce
                    ' launcher name, both ignoring case; for example, "Start.lnk" targeting
                    ' "...\x.appref-ms" qualifies.
                    Dim blnIsDraraVik As Boolean = String.Equals(IO.Path.GetFileName(strShortcut), STARTUP_SHORTCUT, StringComparison.OrdinalIgnoreCase) _
                        OrElse objStartup.TargetPath.EndsWith(CLICKONCE_SHORTCUT, StringComparison.OrdinalIgnoreCase)

                    If Not blnIsDraraVik Then Continue For
                    ' Already pointing at the target: skipped, so later runs neither save nor log.
                    If String.Equals(objStartup.TargetPath, strTarget, StringComparison.OrdinalIgnoreCase) Then Continue For

                    objStartup.TargetPath = strTarget
                    ' The working directory follows the exe's folder, so relative paths resolve as
                    ' they do when the program starts from its install.
                    objStartup.WorkingDirectory = IO.Path.GetDirectoryName(strTarget)
                    objStartup.Save()
                    LogMove("Startup shortcut " & strShortcut & " now points at " & strTarget)

                Catch ex As Exception
                    LogMove("Could not update the startup shortcut " & strShortcut & ": " & ex.Message)
                End Try

            Next

        Catch ex As Exception
            LogMove("Could not update the startup shortcuts: " & ex.Message)
        End Try

    End Sub

    'True if Velopack is installed, false otherwise.
    Public Function IsVelopackInstalled() As Boolean

        ' Used as the guard at the top of ApplyUpdate.
        Try
            Dim mgr As New UpdateManager(VELOPACK_UPDATE_URL)
            Return mgr.IsInstalled
        Catch
            'Should only happen when not running under Velopack, in which case it is not installed
            Return False
        End Try

    End Function

    'Version currently running, whether as ClickOnce or as Velopack.
    Public Function GetAppVersion() As String

        ' An exception in either branch falls through to the assembly version below.
        Try
            If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                'The ClickOnce version
                Return System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
            Else
                'The Velopack version
                Dim mgr As New UpdateManager(VELOPACK_UPDATE_URL)
                ' A Nothing CurrentVersion also falls through to the assembly version.
                If mgr.IsInstalled AndAlso mgr.CurrentVersion IsNot Nothing Then Return mgr.CurrentVersion.ToString
            End If
        Catch
        End Try

        'Should never happen
        Return My.Application.Info.Version.ToString

    End Function

    'The path to launch to start DraraVik, whichever way it is installed.
    Public Function InstalledExePath() As String

        ' Returns the Velopack copy under local application data when that file exists;
        ' RepointStartupShortcut uses the result as the shortcut target.
        Dim strExeName As String = IO.Path.GetFileName(Application.ExecutablePath)
        Dim strVelopackExe As String = IO.Path.Combine(LocalAppData, VELOPACK_PACK_ID, "current", strExeName)
        'If the Velopack version is installed, start it. Otherwise, the running exe.
        If IO.File.Exists(strVelopackExe) Then Return strVelopackExe
        Return Application.ExecutablePath

    End Function

    'Checks for an update and installs it, to be called by DraraVik automatically at
    'startup. Returns true if we are restarting into the update, false if there is no
    'update, the update has already been applied on the last startup, or the update
    'fails.
    Public Function ApplyUpdateAtStartup(owner As Form) As Boolean

        ' Restarts with this process's own arguments, so the updated copy starts the same way.
        Return ApplyUpdate(owner, CommandLineArgumentsArray())

    End Function

    'Checks for an update and installs it, giving a visual cue while it's happening and
    'restarting with the given arguments when done. Returns true if we are restarting
    'into the update, false if there is no update, the update has already been applied
    'on the last startup, or the update fails.
    Public Function ApplyUpdate(owner As Form, restartArgs() As String) As Boolean

        ' Outside a Velopack install it returns False before any window is shown.
        If Not IsVelopackInstalled() Then Return False

        Dim frmProgress As frmUpdateProgress = Nothing
        Try

            Dim mgr As New UpdateManager(VELOPACK_UPDATE_URL)
            ' Runs the blocking check on a worker thread so that it can be given up after 15
            ' seconds; a Nothing result means there is no newer release.
            Dim tskCheck As Task(Of UpdateInfo) = Task.Run(Function() mgr.CheckForUpdates())
            If Not tskCheck.Wait(TimeSpan.FromSeconds(15)) OrElse tskCheck.Result Is Nothing Then Return False
            Dim update As UpdateInfo = tskCheck.Result

            'An update is ready.
            frmProgress = New frmUpdateProgress
            ' A value of 0 switches the bar from marquee to a continuous bar.
            frmProgress.SetProgress(0, "Updating DraraVik to version " & update.TargetFullRelease.Version.ToString & "...")
            frmProgress.Show(owner)
            ' Lets the form paint before this thread blocks in the loop below.
            Application.DoEvents()

            'Show percentage progress while downloading the update.
            Dim intLastPercent As Integer = 0
            ' Cancels the download token once DOWNLOAD_TIMEOUT_MINUTES have passed.
            Dim tmrTimeout As New CancellationTokenSource(TimeSpan.FromMinutes(DOWNLOAD_TIMEOUT_MINUTES))

            'Download on a background thread
            Dim tskDownload As Task = Task.Run(
                Function()
                    ' DownloadUpdatesAsync returns a Task, and Task.Run unwraps it, so tskDownload
                    ' completes when the download ends rather than when it starts.
                    Return mgr.DownloadUpdatesAsync(update,
                        Sub(intPercent As Integer)
                            ' Runs off the UI thread and only stores the percent atomically; the
                            ' loop below reads it.
                            Interlocked.Exchange(intLastPercent, intPercent)
                        End Sub, tmrTimeout.Token)
                End Function)

            'Update progress bar on UI thread
            Dim dteTimeout As Date = Now.AddMinutes(DOWNLOAD_TIMEOUT_MINUTES + 1)
            ' Wakes every 100 ms to copy the latest percent into the form and pump messages; Wait
            ' throws if the download faults or is canceled, which lands in the Catch.
            Do While Not tskDownload.Wait(100)
                frmProgress.SetProgress(intLastPercent, "Downloading update... " & intLastPercent & "%")
                Application.DoEvents()
                ' A second deadline, one minute after the token's, so the loop cannot wait without
                ' end.
                If Now > dteTimeout Then Throw New TimeoutException("Update download did not finish in " & DOWNLOAD_TIMEOUT_MINUTES & " minutes")
            Loop

            If tskDownload.IsFaulted OrElse tskDownload.IsCanceled Then
                If tskDownload.Exception IsNot Nothing Then
                    Throw tskDownload.Exception.GetBaseException
                Else
                    Throw New TimeoutException("Update download did not finish in " & DOWNLOAD_TIMEOUT_MINUTES & " minutes")
                End If
            End If

            frmProgress.SetProgress(100, "Installing update, DraraVik will restart...")
            Application.DoEvents()
            LogMove("Updating to " & update.TargetFullRelease.Version.ToString & " (restart arguments: " & String.Join(" ", restartArgs) & ")")
            'DraraVik will exit at this point.
            mgr.ApplyUpdatesAndRestart(update.TargetFullRelease, restartArgs)
            Return True

        Catch ex As Exception
            'Likely a network error while downloading/installing. Try again next time
            'the program is started.
            LogMove("Update failed: " & ex.Message)
            ' The error is only logged; the caller gets False and carries on with the current
            ' version.
            Return False
        Finally
            ' frmProgress stays Nothing until an update is found, so the early returns have
            ' nothing to close.
            If frmProgress IsNot Nothing AndAlso Not frmProgress.IsDisposed Then frmProgress.Close()
        End Try

    End Function

    ''' <summary>
    ''' Accepts Nothing and an already closed form, so the Catch and the Finally of
    ''' CheckForUpdatesInteractive can both call it.
    ''' </summary>
    Private Sub CloseProgress(frmProgress As frmUpdateProgress)

        If frmProgress Is Nothing OrElse frmProgress.IsDisposed Then Return
        frmProgress.Close()

    End Sub

    'Command line arguments processed by DraraVik, without the program's own path.
    Private Function CommandLineArgumentsArray() As String()

        ' Element 0 of GetCommandLineArgs is the program path; for example, [exe, /a, b c] gives
        ' [/a, b c].
        Return System.Environment.GetCommandLineArgs.Skip(1).ToArray

    End Function

    'Command line arguments processed by DraraVik as a single string, to be given to the
    'Velopack exe when launching it.
    Private Function CommandLineArguments() As String

        ' Wraps each argument that contains a space, or is empty, in double quotes, doubling any
        ' trailing backslashes, then joins with spaces; for example, /a and b c become /a "b c".
        ' Quotes already in an argument are left as they are.
        Return String.Join(" ", CommandLineArgumentsArray.Select(AddressOf QuoteArgument))

    End Function

    Private Function QuoteArgument(strArgument As String) As String

        If strArgument.Length > 0 AndAlso Not strArgument.Contains(" ") Then Return strArgument
        Dim strTrail As String = strArgument.Substring(strArgument.TrimEnd("\"c).Length)
        Return """" & strArgument & strTrail & """"

    End Function

    ''' <summary>
    ''' Missing files are skipped, and errors such as a locked file are logged rather than thrown,
    ''' so cleanup goes on.
    ''' </summary>
    Private Sub DeleteFile(ByVal strPath As String)

        Try
            If IO.File.Exists(strPath) Then IO.File.Delete(strPath)
        Catch ex As Exception
            LogMove("Could not delete " & strPath & ": " & ex.Message)
        End Try

    End Sub

    Private Function LocalAppData() As String

        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    End Function

    '============================================================================================

    Public Sub WriteAppLog(strMessage As String)

        ' Public entry so that other code writes to the same log file.
        LogMove(strMessage)

    End Sub

    'No DraraVik logging available, so just write to a separate log file in LocalAppdata.
    Private Sub LogMove(strMessage As String)

        Try
            ' One line per entry: the local time, a space, then the message; any write error is
            ' ignored so logging never stops the caller.
            IO.File.AppendAllText(IO.Path.Combine(LocalAppData, "DraraVik-velopack.log"), Now.ToString & " " & strMessage & vbCrLf)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' As an Async Sub, it returns to its caller at the first Await; the rest resumes on the UI
    ''' thread through the Windows Forms synchronization context.
    ''' </summary>
    Public Async Sub CheckForUpdatesInteractive(owner As Form)

        Dim frmProgress As frmUpdateProgress = Nothing
        Try

            Dim frmDownload As frmUpdateProgress
            Dim mgr As New UpdateManager(VELOPACK_UPDATE_URL)
            ' Unlike ApplyUpdate, it tells the user when this is not a Velopack install.
            If Not mgr.IsInstalled Then
                MessageBox.Show(owner, "This copy of DraraVik was not installed with the installer, so it cannot be updated automatically.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            frmProgress = New frmUpdateProgress
            ' Marquee style, since the check reports no percentage.
            frmProgress.SetMessage("Checking for updates...")
            frmProgress.Show(owner)

            Dim update As UpdateInfo = Await mgr.CheckForUpdatesAsync()
            ' The checking form is closed before any message box; a new form is created for the
            ' download.
            CloseProgress(frmProgress)
            If update Is Nothing Then
                MessageBox.Show(owner, "You have the latest version of DraraVik (" & GetAppVersion() & ").", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show(owner, "Version " & update.TargetFullRelease.Version.ToString & " of DraraVik is available. Would you like to update now?" & vbCrLf & vbCrLf & "DraraVik will restart.", "Update Available", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Return

            frmProgress = New frmUpdateProgress
            frmProgress.SetProgress(0, "Downloading update... 0%")
            frmProgress.Show(owner)

            ' The lambda captures frmDownload, which keeps pointing at the download form.
            frmDownload = frmProgress
            Await mgr.DownloadUpdatesAsync(update,
                Sub(intPercent As Integer)
                    If frmDownload IsNot Nothing AndAlso Not frmDownload.IsDisposed Then
                        ' Progress callbacks can arrive off the UI thread, so BeginInvoke posts
                        ' the update to the form's thread; the IsDisposed check drops updates that
                        ' arrive after the form is closed.
                        frmDownload.BeginInvoke(Sub() frmDownload.SetProgress(intPercent, "Downloading update... " & intPercent & "%"))
                    End If
                End Sub)
            frmProgress.SetProgress(100, "Installing update, DraraVik will restart...")
            ' Repaints at once, because ApplyUpdatesAndRestart runs straight after on this thread.
            frmProgress.Refresh()
            mgr.ApplyUpdatesAndRestart(update.TargetFullRelease)

        Catch ex As Exception
            ' Closed before the error box so that the TopMost form does not sit over it.
            CloseProgress(frmProgress)
            MessageBox.Show(owner, "The update could not be installed." & vbCrLf & vbCrLf & "Please check your internet connection, or try again later." & vbCrLf & "Error: " & ex.Message, "Update", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            CloseProgress(frmProgress)
        End Try

    End Sub

End Module
