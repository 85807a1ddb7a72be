' Records timestamped error and information entries in a per-day log file under the user's
' application data folder. Both LogInfo overloads format their text and pass it to SaveInfo, which
' either appends to today's file or first creates the folder and the file.
Imports System.IO

Module modErrors

    ' Stops a failed write from logging its own error; kept per thread, as downloads log in parallel.
    <ThreadStatic> Private blnSaving As Boolean

    Private Sub SaveInfo(ByVal info As Object)
        If blnSaving Then Exit Sub
        Dim strLogFolder As String
        strLogFolder = System.Windows.Forms.Application.UserAppDataPath.ToString
        Dim strFileName As String
        ' One file per day, named like log dd-MM-yyyy.log, so every entry from the same day goes
        ' into the same file.
        strFileName = strLogFolder & "\log " & Format(Now(), "dd-MM-yyyy").ToString & ".log"
        Dim logDirectory As DirectoryInfo = New DirectoryInfo(strLogFolder)
        blnSaving = True
        If File.Exists(strFileName) Then
            Try
                Using fs As FileStream = New FileStream(strFileName, FileMode.Append, FileAccess.Write)
                    Using s As StreamWriter = New StreamWriter(fs)
                        s.WriteLine(DateTime.Now & " " & info.ToString())
                    End Using
                End Using
            Catch ex As DirectoryNotFoundException
                LogInfo(ex)
            Catch ex As FileNotFoundException
                LogInfo(ex)
            Catch ex As Exception
                LogInfo(ex)
            End Try
        Else
            Try
                ' CreateDirectory returns the existing folder if it is already there, so creating
                ' the day's first file also works on a fresh profile.
                logDirectory = Directory.CreateDirectory(logDirectory.FullName)
                Using fs As FileStream = File.Create(strFileName)
                    Using s As StreamWriter = New StreamWriter(fs)
                        s.WriteLine(DateTime.Now & " " & info.ToString)
                    End Using
                End Using
            Catch ex As FileNotFoundException
                LogInfo(ex)
            Catch ex As DirectoryNotFoundException
                LogInfo(ex)
            Catch ex As Exception
                LogInfo(ex)
            End Try
        End If
        blnSaving = False
    End Sub

    Public Sub LogInfo(ByVal ex As Exception)
        Try
            Dim st As StackTrace = New StackTrace(ex, True)
            ' Uses the last frame of the exception's trace, the outermost method it passed
            ' through; the file name and line come from debug symbols and can be empty or zero
            ' without them.
            Dim FileName As String = st.GetFrame(st.FrameCount - 1).GetFileName()
            Dim LineNo As Integer = st.GetFrame(st.FrameCount - 1).GetFileLineNumber()
            Dim MethodName As String = st.GetFrame(st.FrameCount - 1).GetMethod().Name.ToString
            Dim HeaderInfo As String = "[ERROR]" & vbNewLine
            HeaderInfo = HeaderInfo & "    Message: " & ex.Message & vbNewLine
            HeaderInfo = HeaderInfo & "    File Name: " & FileName & vbNewLine
            HeaderInfo = HeaderInfo & "    Source: " & ex.Source & vbNewLine
            HeaderInfo = HeaderInfo & "    Method: " & MethodName & vbNewLine
            HeaderInfo = HeaderInfo & "    Line: " & LineNo & vbNewLine
            SaveInfo(HeaderInfo)
        Catch exLogging As Exception
            ' Fallback when the trace or header can't be built: logs just the bare message, with
            ' no header.
            SaveInfo(ex.Message)
        End Try
    End Sub

    Public Sub LogInfo(ByVal message As String)
        Try
            SaveInfo("[info] " & message)
        Catch exLogging As Exception
            SaveInfo(exLogging.Message)
        End Try
    End Sub

End Module
