Imports System.Net.NetworkInformation

Public Class GetIpAddress_details

    ''' <summary>
    ''' Every address of this machine's network interfaces, IPv4 and IPv6, joined by "/".
    ''' </summary>
    Public Shared Function getlocalhostnameipaddress2() As String
        Dim addresses As New List(Of String)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            For Each unicast As UnicastIPAddressInformation In nic.GetIPProperties.UnicastAddresses
                addresses.Add(unicast.Address.ToString)
            Next
        Next
        Return String.Join("/", addresses)
    End Function

End Class
