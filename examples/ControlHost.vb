''' <summary>
''' Shows one of the program's user controls on a plain form, picked by the first argument:
''' KeepOnline or MacAddressToIpv6.
''' </summary>
Module ControlHost

    Sub Main(ByVal args() As String)
        Dim control As UserControl
        Select Case If(args.Length > 0, args(0), "")
            Case "KeepOnline"
                control = New KeepNetworkAlive.KeepOnline
            Case "MacAddressToIpv6"
                control = New KeepNetworkAlive.MacAddressToIpv6
            Case Else
                Console.Error.WriteLine("usage: ControlHost.exe KeepOnline|MacAddressToIpv6")
                Return
        End Select

        Dim host As New Form With {.Text = args(0), .ClientSize = control.Size}
        control.Dock = DockStyle.Fill
        host.Controls.Add(control)
        Application.Run(host)
    End Sub

End Module
