' Builds HTTP requests and web clients that carry the same User-Agent header, made from the
' assembly version and the Windows major and minor version.
Imports System.Net

Public Module modHttp

    Public ReadOnly Property UserAgent() As String
        Get
            ' Rebuilt on every read; for example, major 6 and minor 2 end the string with
            ' "(Windows NT 6.2)".
            Return "DraraVik/" & My.Application.Info.Version.ToString & " (Windows NT " & Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor & ")"
        End Get
    End Property

    Public Function CreateWebRequest(ByVal url As String) As HttpWebRequest

        Dim request As HttpWebRequest

        request = DirectCast(WebRequest.Create(url), HttpWebRequest)
        request.UserAgent = UserAgent

        Return request

    End Function

    Public Function CreateWebClient() As WebClient

        Dim oWebClient As New WebClient()

        oWebClient.Headers(HttpRequestHeader.UserAgent) = UserAgent

        Return oWebClient

    End Function

End Module
