Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Works out the id of this machine that a licence is bound to: a hash of the machine's own facts
''' (name, processor count, operating system, and when asked the network cards' hardware addresses),
''' so the same machine always gives the same id. Uses no WMI, which Mono does not implement.
''' </summary>
Public Class MachineInfo2

    Private Function MachineFacts(blnIncludeNetwork As Boolean) As List(Of String)
        Dim facts As New List(Of String)
        facts.Add("Machine name: " & Environment.MachineName.ToUpperInvariant)
        facts.Add("Processors: " & Environment.ProcessorCount)
        facts.Add("Platform: " & Environment.OSVersion.Platform.ToString & If(Environment.Is64BitOperatingSystem, " 64-bit", " 32-bit"))
        If blnIncludeNetwork Then
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
                If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso nic.GetPhysicalAddress.GetAddressBytes.Length > 0 Then
                    facts.Add("Network card: " & nic.GetPhysicalAddress.ToString)
                End If
            Next
        End If
        Return facts
    End Function

    Public Function GetMachineId(blnIncludeNetwork As Boolean) As String
        Using sha As SHA256 = SHA256.Create
            Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(String.Join("|", MachineFacts(blnIncludeNetwork))))
            Dim hex As String = BitConverter.ToString(hash, 0, 10).Replace("-", "")
            Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) hex.Substring(i * 4, 4)))
        End Using
    End Function

    'The facts the id is made of, one a line, then the id
    Public Function GetMachineIdWithDebug(blnIncludeNetwork As Boolean) As String
        Return String.Join(vbCrLf, MachineFacts(blnIncludeNetwork)) & vbCrLf & "Machine ID: " & GetMachineId(blnIncludeNetwork)
    End Function

End Class
