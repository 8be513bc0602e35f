Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Public Class GetMacAddressClass

    ''' <summary>
    ''' The MAC address of an IPv4 address as hex pairs joined by "-": the physical address of
    ''' this machine's interface that holds it, else its entry in the system's neighbour (ARP)
    ''' table. Reading the table sends nothing. Throws when neither knows the address.
    ''' </summary>
    Public Shared Function GetMacAddress(ByVal ip As String) As String
        Dim address As IPAddress = IPAddress.Parse(ip)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            For Each unicast As UnicastIPAddressInformation In nic.GetIPProperties.UnicastAddresses
                If unicast.Address.Equals(address) Then
                    Return BitConverter.ToString(nic.GetPhysicalAddress.GetAddressBytes)
                End If
            Next
        Next

        ' Columns: IP address, HW type, Flags, HW address, Mask, Device. An incomplete entry
        ' has flags 0x0.
        Dim arp_table As String = "/proc/net/arp"
        If File.Exists(arp_table) Then
            For Each line As String In File.ReadAllLines(arp_table)
                Dim fields() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If fields.Length >= 4 AndAlso fields(0) = address.ToString AndAlso fields(2) <> "0x0" Then
                    Return fields(3).Replace(":", "-").ToUpper
                End If
            Next
        End If

        Throw New ArgumentException("No MAC address is known for " & ip)
    End Function

    ''' <summary>
    ''' The MAC address of the first IPv4 address that the computer name resolves to.
    ''' </summary>
    Public Shared Function GetMacAddress_ByComputer_name(ByVal name As String) As String
        For Each address As IPAddress In Dns.GetHostAddresses(name)
            If address.AddressFamily = AddressFamily.InterNetwork Then
                Return GetMacAddress(address.ToString)
            End If
        Next
        Throw New ArgumentException("No IPv4 address is known for " & name)
    End Function

End Class
