' Stand-in for the Windows Script Host shortcut library (IWshRuntimeLibrary), a COM library
' that Mono does not have. A shortcut here is a small text file: line one the target path,
' line two the working directory, line three the description.
Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Property Description As String
        Sub Save()
    End Interface

    Public Class WshShell

        Public Function CreateShortcut(PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function

    End Class

    Friend Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly mPath As String

        Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory
        Public Property Description As String = "" Implements IWshShortcut.Description

        Public Sub New(strPath As String)
            mPath = strPath
            If IO.File.Exists(strPath) Then
                Dim lines() As String = IO.File.ReadAllLines(strPath)
                If lines.Length > 0 Then TargetPath = lines(0)
                If lines.Length > 1 Then WorkingDirectory = lines(1)
                If lines.Length > 2 Then Description = lines(2)
            End If
        End Sub

        Public Sub Save() Implements IWshShortcut.Save
            IO.File.WriteAllLines(mPath, {TargetPath, WorkingDirectory, Description})
        End Sub

    End Class

End Namespace
