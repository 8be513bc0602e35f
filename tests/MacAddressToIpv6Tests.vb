Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports KeepNetworkAlive

''' <summary>
''' MacAddressToIpv6 on a plain form, as the example shows it. The lookups read this machine's
''' interfaces and neighbour table and send nothing.
''' </summary>
Public Class MacAddressToIpv6Tests
    Implements IDisposable

    ''' <summary>
    ''' A new host and control are built for each test; the constructor shows them and Dispose
    ''' closes them.
    ''' </summary>
    Private ReadOnly host As New Form
    Private ReadOnly control As New MacAddressToIpv6

    Public Sub New()
        host.Controls.Add(control)
        host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub

    ''' <summary>This machine's interfaces that hold an IPv4 address and a hardware address.</summary>
    Private Shared Function OwnIPv4() As List(Of Tuple(Of String, String))
        ' Only IPv4 entries on interfaces with 6-byte hardware addresses are kept. Each MAC is
        ' formatted as GetMacAddress formats it, as hex pairs joined by "-".
        Return (From nic In NetworkInterface.GetAllNetworkInterfaces
                From unicast In nic.GetIPProperties.UnicastAddresses
                Where unicast.Address.AddressFamily = AddressFamily.InterNetwork AndAlso nic.GetPhysicalAddress.GetAddressBytes.Length = 6
                Select Tuple.Create(unicast.Address.ToString, BitConverter.ToString(nic.GetPhysicalAddress.GetAddressBytes))).ToList
    End Function

    <Fact>
    Public Sub GetLocal_FillsTheComputerName()
        control.Button_get_pc_name.PerformClick()

        Assert.Equal(Environment.MachineName, control.TextBox_computer_name.Text)
    End Sub

    <Fact>
    Public Sub GetLocal_FillsTheIPv4AndIPv6Boxes()
        control.Button_get_ip.PerformClick()

        Dim own As String() = (From nic In NetworkInterface.GetAllNetworkInterfaces
                               From unicast In nic.GetIPProperties.UnicastAddresses
                               Select unicast.Address.ToString.ToUpper).ToArray
        Assert.Contains(".", control.TextBox_ip_address.Text)
        ' Each box must hold one of this machine's addresses, upper-cased as the list is; one is
        ' IPv4 with dots and one IPv6 with colons.
        Assert.Contains(control.TextBox_ip_address.Text, own)
        Assert.Contains(":", control.TextBox_ipv6.Text)
        Assert.Contains(control.TextBox_ipv6.Text, own)
    End Sub

    <Fact>
    Public Sub SearchMac_FillsTheMacOfTheNameAndOfTheIPv4()
        Dim nic As Tuple(Of String, String) = OwnIPv4().First
        ' The same own IPv4 fills both boxes, so both lookups find the interface and should give
        ' that interface's MAC.
        control.TextBox_computer_name.Text = nic.Item1
        control.TextBox_ip_address.Text = nic.Item1

        control.Button_get_mac.PerformClick()

        Assert.Matches("^([0-9A-F]{2}-){5}[0-9A-F]{2}$", nic.Item2)
        Assert.Equal(nic.Item2, control.TextBox_pc_mac.Text)
        Assert.Equal(nic.Item2, control.TextBox_ip_mac.Text)
    End Sub

    <Fact>
    Public Sub SearchMac_AnotherHostComesFromTheNeighbourTable()
        ' The header line is skipped and the first complete entry is taken. The expected MAC is
        ' converted as GetMacAddress does it, and the empty name box leaves the computer MAC
        ' empty.
        Dim neighbour() As String = File.ReadAllLines("/proc/net/arp").Skip(1).
            Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
            First(Function(f) f(2) <> "0x0")
        control.TextBox_ip_address.Text = neighbour(0)

        control.Button_get_mac.PerformClick()

        Assert.Equal(neighbour(3).ToUpper.Replace(":", "-"), control.TextBox_ip_mac.Text)
        Assert.Equal("", control.TextBox_pc_mac.Text)
    End Sub

    <Fact>
    Public Sub SearchMac_NameThatDoesNotResolve_LeavesItsBoxEmpty()
        ' The name's DNS failure escapes the click as a SocketException after the box has been
        ' cleared. An address held by no interface and absent from the table then throws
        ' ArgumentException.
        control.TextBox_pc_mac.Text = "old"
        control.TextBox_computer_name.Text = "a..invalid"

        Assert.ThrowsAny(Of SocketException)(Sub() control.Button_get_mac.PerformClick())
        Assert.Equal("", control.TextBox_pc_mac.Text)
        Assert.Throws(Of ArgumentException)(Function() GetMacAddressClass.GetMacAddress("127.0.0.2"))
    End Sub

End Class
