' Keeps key/value settings in a small XML file whose location depends on the chosen scope. The
' constructor resolves the path and writes an empty skeleton if the file is missing, so GetSetting
' and SaveSetting can assume a loadable document. Both of those reload the file on every call, and
' each save rewrites the whole file, so other instances see changes at once.
Imports System.Text
Imports System.IO
Public Class clsAppSettings
    ''' <summary>
    ''' SharedFile resolves under the all-users application data folder; PrivateFile resolves under
    ''' the current user's roaming application data folder.
    ''' </summary>
    Public Enum Config
        SharedFile
        PrivateFile
    End Enum
    Private _configFileName As String
    Private _configFileType As Config
    Public Sub New(ByVal ConfigFileType As Config)
        ' The type must be stored first because InitializeConfigFile reads it to build the path.
        _configFileType = ConfigFileType
        InitializeConfigFile()
    End Sub

    Public Function GetConfigPath(ByVal ConfigFilePath As Config, Optional ByVal blnIncludeFileName As Boolean = False) As String
        Dim sb As New System.Text.StringBuilder
        Select Case ConfigFilePath
            Case Config.PrivateFile
                sb.Append(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
            Case Config.SharedFile
                sb.Append(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        End Select
        sb.Append(Path.DirectorySeparatorChar)
        sb.Append(Application.ProductName)

        ' The folder is created here even when only a path is wanted, so later file creation never
        ' fails for a missing directory.
        If Directory.Exists(sb.ToString()) = False Then
            Directory.CreateDirectory(sb.ToString)
        End If


        sb.Append(Path.DirectorySeparatorChar)

        ' With a product name of X, the result ends in \X\X.config; without the file name it ends
        ' in \X\ with a trailing separator.
        If blnIncludeFileName Then
            sb.Append(Application.ProductName + ".config")
        End If

        Return sb.ToString
    End Function
    Private Sub InitializeConfigFile()

        _configFileName = GetConfigPath(_configFileType, True)

        ' An existing file is left untouched, so stored settings survive each start.
        If File.Exists(_configFileName) Then
        Else
            Dim m_streamWriter As StreamWriter = New StreamWriter(File.Open(_configFileName, IO.FileMode.Create) _
            )
            m_streamWriter.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
            m_streamWriter.WriteLine("<configuration>")
            m_streamWriter.WriteLine("  <appSettings>")
            m_streamWriter.WriteLine("    <!--   User application and configured property settings go here.-->")
            m_streamWriter.WriteLine("    <!--   Example: <add key=""settingName"" value=""settingValue""/> -->")
            m_streamWriter.WriteLine("  </appSettings>")
            m_streamWriter.WriteLine("</configuration>")

            m_streamWriter.Close()
        End If

    End Sub

    Public Function GetSetting(ByVal key As String, Optional ByVal DefaultValue As String = "") As String
        Dim oRoot As System.Xml.XmlElement
        Dim oReturn As System.Xml.XmlNode
        Dim oXML As New System.Xml.XmlDocument

        oXML.Load(_configFileName)
        oRoot = oXML.DocumentElement
        ' A key with no matching add element falls back to DefaultValue, which is an empty string
        ' unless given.
        oReturn = oRoot.SelectSingleNode("/configuration/appSettings/add[@key=""" & key & """]")

        If Not oReturn Is Nothing Then
            Return oReturn.Attributes.GetNamedItem("value").Value.ToString
        Else
            Return DefaultValue
        End If

    End Function

    Public Sub SaveSetting(ByVal key As String, ByVal value As String)

        Dim oRoot As System.Xml.XmlElement
        Dim oReturn As System.Xml.XmlElement
        Dim oXML As New System.Xml.XmlDocument

        oXML.Load(_configFileName)
        oRoot = oXML.DocumentElement

        ' A null value is stored as an empty string, so the value attribute is always written.
        If IsNothing(value) Then value = ""

        oReturn = CType(oRoot.SelectSingleNode("/configuration/appSettings/add[@key=""" & key & """]"), System.Xml.XmlElement)

        If Not (oReturn Is Nothing) Then
            oReturn.Attributes.GetNamedItem("value").Value = value
        Else
            oReturn = oXML.CreateElement("add")
            oReturn.SetAttribute("key", key)
            oReturn.SetAttribute("value", value)
            Dim appSettingsNode As System.Xml.XmlNode
            appSettingsNode = oRoot.SelectSingleNode("/configuration/appSettings")
            ' If appSettings is absent, it is created under configuration first; any failure there
            ' is rethrown as "Could not set value".
            If Not (appSettingsNode Is Nothing) Then
                appSettingsNode.AppendChild(oReturn)
            Else
                Try
                    appSettingsNode = oRoot.SelectSingleNode("/configuration")
                    appSettingsNode.AppendChild(oXML.CreateElement("appSettings"))
                    appSettingsNode = oRoot.SelectSingleNode("/configuration/appSettings")
                    appSettingsNode.AppendChild(oReturn)
                Catch e As Exception
                    Throw New Exception("Could not set value", e)
                End Try
            End If
        End If

        oXML.Save(_configFileName)

    End Sub

End Class
