' Windows Forms screen that fills text boxes with the computer name, its IPv4 and IPv6 addresses,
' and MAC addresses looked up from the name and the IPv4 address. The buttons feed each other: the
' name and IP buttons fill the boxes that the MAC button then reads. Resizing keeps GroupBox1
' centred across the form.
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class MacAddressToIpv6

    Private Sub MacAddressToIpv6_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub me_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        Try

            ' Centres the group horizontally and leaves Y alone, e.g. form width 800 and group
            ' width 300 give X = 400 - 150 = 250; any exception is swallowed.
            Dim half_group_width As Integer = CInt(GroupBox1.Width / 2)
            Dim half_control_width As Integer = CInt(Me.Width / 2)
            With GroupBox1
                .Location = New Point(half_control_width - half_group_width, .Location.Y)
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button_get_pc_name_Click(sender As System.Object, e As System.EventArgs) Handles Button_get_pc_name.Click

        Me.TextBox_computer_name.Text = My.Computer.Name

    End Sub

    Private Sub Button_get_ip_Click(sender As System.Object, e As System.EventArgs) Handles Button_get_ip.Click

        ' Parts containing ":" go to the IPv6 box and parts containing "." to the IPv4 box, so the
        ' last match of each kind wins and a part with both characters fills both boxes.
        Dim addresses() As String = GetIpAddress_details.getlocalhostnameipaddress2.Split("/"c)
        For Each address As String In addresses
            If address.Contains(":") = True Then
                Me.TextBox_ipv6.Text = address.ToUpper.Trim
            End If
            If address.Contains(".") = True Then
                Me.TextBox_ip_address.Text = address.ToUpper.Trim
            End If
        Next

    End Sub

    Private Sub Button_get_mac_Click(sender As System.Object, e As System.EventArgs) Handles Button_get_mac.Click

        ' Each lookup runs only when its source box is non-blank after trimming.
        If Me.TextBox_computer_name.Text.Trim.Length > 0 Then
            Me.TextBox_pc_mac.Text = ""
            Me.TextBox_pc_mac.Text = GetMacAddressClass.GetMacAddress_ByComputer_name(Me.TextBox_computer_name.Text.Trim)
        End If

        If Me.TextBox_ip_address.Text.Trim.Length > 0 Then
            Me.TextBox_ip_mac.Text = ""
            Me.TextBox_ip_mac.Text = GetMacAddressClass.GetMacAddress(Me.TextBox_ip_address.Text.Trim)
        End If

    End Sub

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
