' Runs a WinForms tool that keeps a connection busy by probing a target on a timer, either by ICMP
' ping or by an HTTP GET, optionally through an authenticated proxy. Settings live in private
' properties that the control event handlers write as the user edits, and they are saved to and
' loaded from an XML file next to the executable. The form's Load event sets that path, loads the
' file and may start probing at once. Each timer tick starts a background thread for one probe,
' and results come back to the UI thread through ShowProgress, which adds list rows and optional
' daily log lines.
Imports IWshRuntimeLibrary.WshShell
Imports IWshRuntimeLibrary
Imports System.Net
Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class KeepOnline

    ''' <summary>
    ''' Row number for the result list, shared by the list and the log file; it is only changed in
    ''' UpdateUI, which runs on the UI thread, so increments never race.
    ''' </summary>
    Dim id_counter As Integer = 0
    ''' <summary>
    ''' Settings file path; it stays empty until KeepOnline_Load sets it, so save_settings and
    ''' load_settings depend on the Load event having run first.
    ''' </summary>
    Dim spath As String = ""
    Public Event completed(ByVal t As Boolean)
    ''' <summary>
    ''' Most recent probe thread. Each tick replaces this reference, so the stop handler can only
    ''' abort the newest probe.
    ''' </summary>
    Dim bg As System.Threading.Thread
    Private Delegate Sub MyProgressEventsHandler(ByVal sender As Object, ByVal e As MyProgressEvents)
    ''' <summary>
    ''' Ping payload size in bytes; it is not among the saved columns, so it returns to 32 on every
    ''' launch.
    ''' </summary>
    Private Property pingbuffer As Integer = 32
    Private Property target As String = "www.google.com"
    Private Property proxy_enable As Boolean = False
    Private Property startup_enable As Boolean = False
    Private Property log_enable As Boolean = False
    Private Property timer_timing As Integer = 30
    ''' <summary>
    ''' Seconds allowed for one ping or web request, kept apart from timer_timing, the seconds
    ''' between probes.
    ''' </summary>
    Private Property timer_timeout As Integer = 12
    Private Property proxyusername As String = ""
    Private Property proxypassword As String = ""
    Private Property proxydomain As String = ""
    Private Property proxyipaddress As String = ""
    Private Property proxyport As Integer = 0
    Private Property enable_ping As Boolean = True

    ''' <summary>
    ''' Builds an untyped one-table, one-row DataSet and overwrites the file at spath, so every
    ''' value is stored as text. The password column holds the DPAPI-protected Base64 form. There is
    ''' no Try here, so a write failure reaches the caller.
    ''' </summary>
    Public Sub save_settings()

        Dim ds As New DataSet("save")
        Dim dt As DataTable
        Dim row As DataRow


        dt = ds.Tables.Add("settings")
        With dt
            .Columns.Add("target")
            .Columns.Add("proxy_enable")
            .Columns.Add("startup_enable")
            .Columns.Add("timer_timing")
            .Columns.Add("proxyusername")
            .Columns.Add("proxypassword")
            .Columns.Add("proxydomain")
            .Columns.Add("proxyipaddress")
            .Columns.Add("proxyport")
            .Columns.Add("timeout")
            .Columns.Add("enable_ping")
            .Columns.Add("log_enable")
        End With

        row = dt.NewRow
        row.Item("target") = target
        row.Item("proxy_enable") = proxy_enable
        row.Item("startup_enable") = startup_enable
        row.Item("timer_timing") = timer_timing
        row.Item("proxyusername") = proxyusername
        row.Item("proxypassword") = protect_password(proxypassword)
        row.Item("proxydomain") = proxydomain
        row.Item("proxyipaddress") = proxyipaddress
        row.Item("proxyport") = proxyport
        row.Item("timeout") = timer_timeout
        row.Item("enable_ping") = enable_ping
        row.Item("log_enable") = log_enable
        dt.Rows.Add(row)

        ds.WriteXml(spath)
        MsgBox("your settings is safe", MsgBoxStyle.Information)

    End Sub


    ''' <summary>
    ''' Reads back the single row written by save_settings. Implicit conversions turn the stored
    ''' text into Boolean and Integer values. A missing column, a missing row or a failed conversion
    ''' lands in the Catch, which deletes the file and returns False.
    ''' </summary>
    Public Function load_settings() As Boolean
        Dim res As Boolean = False
        Try

            Dim ds As New DataSet
            ds.ReadXml(spath)

            target = ds.Tables("settings").Rows.Item(0).Item("target")
            proxy_enable = ds.Tables("settings").Rows.Item(0).Item("proxy_enable")
            startup_enable = ds.Tables("settings").Rows.Item(0).Item("startup_enable")
            timer_timing = ds.Tables("settings").Rows.Item(0).Item("timer_timing")
            proxyusername = ds.Tables("settings").Rows.Item(0).Item("proxyusername")
            proxypassword = unprotect_password(ds.Tables("settings").Rows.Item(0).Item("proxypassword"))
            proxydomain = ds.Tables("settings").Rows.Item(0).Item("proxydomain")
            proxyipaddress = ds.Tables("settings").Rows.Item(0).Item("proxyipaddress")
            proxyport = ds.Tables("settings").Rows.Item(0).Item("proxyport")
            timer_timeout = ds.Tables("settings").Rows.Item(0).Item("timeout")
            enable_ping = ds.Tables("settings").Rows.Item(0).Item("enable_ping")
            log_enable = ds.Tables("settings").Rows.Item(0).Item("log_enable")


            ' Assigning control text raises the TextChanged handlers, which write the same values
            ' back into the fields; TextBox1's handler also normalizes the target again.
            TextBox1.Text = target
            TextBox_timer.Text = timer_timing
            CheckBox_useproxy.Checked = proxy_enable
            CheckBox1_startup.Checked = startup_enable
            TextBox_username.Text = proxyusername
            TextBox3_password.Text = proxypassword
            TextBox2_proxy_ipaddress.Text = proxyipaddress
            TextBox_proxy_port.Text = proxyport
            TextBox4_proxy_domain.Text = proxydomain
            ToolStripTextBox1_timeout.Text = timer_timeout

            If enable_ping = True Then
                RadioButton1_ping.Checked = True
            Else
                RadioButton2_url.Checked = True
            End If
            If log_enable = True Then
                CheckBox_keeplog.Checked = True
            Else
                CheckBox_keeplog.Checked = False
            End If

            res = True
        Catch ex As Exception
            MsgBox("please save the settings again.", MsgBoxStyle.OkOnly)
            ' Deleting the file means the next launch skips loading until settings are saved
            ' again.
            IO.File.Delete(spath)
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Encrypts with DPAPI under the current Windows user, so only that user on that machine can
    ''' decrypt the stored value. An empty password is stored as an empty string rather than
    ''' encrypted.
    ''' </summary>
    Private Shared Function protect_password(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return ""
        Dim data As Byte() = ProtectedData.Protect(Encoding.UTF8.GetBytes(value), Nothing, DataProtectionScope.CurrentUser)
        Return Convert.ToBase64String(data)
    End Function

    ''' <summary>
    ''' Reverses protect_password. Text that is not Base64, or that this user cannot decrypt, is
    ''' returned unchanged, so a plain-text password in the file still loads.
    ''' </summary>
    Private Shared Function unprotect_password(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return ""
        Try
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(value), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As FormatException
            Return value
        Catch ex As CryptographicException
            Return value
        End Try
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        save_settings()
    End Sub


    Private Sub KeepOnline_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set before the file check and any save or load, since both read spath.
        spath = Application.StartupPath + "\settings.xml"
        new_listview_columns()

        If File.Exists(spath) = True Then
            If load_settings() = True Then
                ' Autostart only schedules the timer through go_start, so the first probe waits
                ' one full interval; completed is raised only on this path.
                If startup_enable = True Then
                    go_start()
                    RaiseEvent completed(True)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Interval is in milliseconds, so 30 gives 30000. A value of 0 or less makes the Interval
    ''' setter throw, which go_start catches and shows.
    ''' </summary>
    Public Sub start_timer()
        With Timer1
            .Interval = timer_timing * 1000
            .Enabled = True
            .Start()
        End With

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        start_process_ping_web()
    End Sub

    ''' <summary>
    ''' Each call starts a new background thread, so the process does not wait for it on exit. If a
    ''' probe outlasts the interval (for example a 12 s timeout with a 5 s interval), threads
    ''' overlap and bg points only to the newest.
    ''' </summary>
    Public Sub start_process_ping_web()
        If enable_ping = True Then
            bg = New System.Threading.Thread(AddressOf nav_ping)
            bg.IsBackground = True
            bg.Start()
        Else
            bg = New System.Threading.Thread(AddressOf nav_web)
            bg.IsBackground = True
            bg.Start()

        End If
    End Sub

    ''' <summary>
    ''' Re-enables the settings that button_disable locks while probing runs.
    ''' </summary>
    Public Sub button_enable()
        GroupBox3_proxy.Enabled = True
        GroupBox1_target.Enabled = True
        TextBox_timer.Enabled = True
        ToolStripTextBox1_timeout.Enabled = True
    End Sub
    Public Sub button_disable()
        GroupBox3_proxy.Enabled = False
        GroupBox1_target.Enabled = False
        TextBox_timer.Enabled = False
        ToolStripTextBox1_timeout.Enabled = False
    End Sub

    Private Sub LinkLabel1_paste_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1_paste.LinkClicked
        TextBox1.Text = My.Computer.Clipboard.GetText().Trim
    End Sub

    Private Sub ToolStripButton1_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1_start.Click
        ' Probes once right away, then starts the timer, so the first result appears without
        ' waiting an interval.
        start_process_ping_web()
        go_start()

    End Sub

    Public Sub go_start()
        Try

            start_timer()
            ToolStripButton2_stop.Enabled = True
            ToolStripButton1_start.Enabled = False
            button_disable()
            TabControl1.SelectedIndex = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub ToolStripButton2_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2_stop.Click
        Try
            ' When stop is used after an autostart with no probe yet, bg is Nothing; the resulting
            ' exception is swallowed by the general Catch after the timer and buttons are already
            ' reset.
            Timer1.Stop()
            ToolStripButton2_stop.Enabled = False
            ToolStripButton1_start.Enabled = True
            button_enable()
            If bg.IsAlive = True Then
                bg.Abort()
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Click fires for the radio being selected, so only the checked state updates the mode; the
    ''' other radio's handler sets the opposite value.
    ''' </summary>
    Private Sub RadioButton1_ping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1_ping.Click
        If RadioButton1_ping.Checked = True Then
            enable_ping = True
        End If
    End Sub

    Private Sub RadioButton2_url_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2_url.Click
        If RadioButton2_url.Checked = True Then
            enable_ping = False
        End If
    End Sub

    Private Sub CheckBox_useproxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_useproxy.Click
        Select Case CheckBox_useproxy.Checked
            Case False
                proxy_enable = False
            Case True
                proxy_enable = True
        End Select
    End Sub

    Private Sub CheckBox_keeplog_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_keeplog.Click
        Select Case CheckBox_keeplog.Checked
            Case False
                log_enable = False
            Case True
                log_enable = True
        End Select
    End Sub

    ''' <summary>
    ''' Unchecking deletes the same KeepNetworkAlive.lnk in the user's Startup folder that
    ''' CreateShortCut writes when checking. The flag itself only persists when settings are saved.
    ''' </summary>
    Private Sub CheckBox1_startup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1_startup.Click
        Select Case CheckBox1_startup.Checked
            Case False
                startup_enable = False
                Dim path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) & "\KeepNetworkAlive.lnk"
                If File.Exists(path) = True Then
                    IO.File.Delete(path)
                End If
            Case True
                startup_enable = True
                Dim exe_path As String = Application.StartupPath & "\KeepNetworkAlive.exe"
                CreateShortCut(exe_path)
        End Select

    End Sub

    Private Sub TextBox_timer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_timer.TextChanged
        ' CInt rounds, so "2.5" becomes 2 under banker's rounding. Empty text leaves the old
        ' value; other text is reset to "60", which re-raises this handler and stores 60.
        If IsNumeric(TextBox_timer.Text.Trim) = True Then
            timer_timing = CInt(TextBox_timer.Text.Trim)
        ElseIf TextBox_timer.Text.Trim.Length > 0 Then
            MsgBox("Input not evaluated as a number", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            TextBox_timer.Text = "60"
        End If

    End Sub

    Private Sub ToolStripTextBox1_timeout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1_timeout.TextChanged
        If IsNumeric(ToolStripTextBox1_timeout.Text.Trim) = True Then
            timer_timeout = CInt(ToolStripTextBox1_timeout.Text.Trim)
        ElseIf ToolStripTextBox1_timeout.Text.Trim.Length > 0 Then
            MsgBox("Input not evaluated as a number", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            ToolStripTextBox1_timeout.Text = "60"
        End If
    End Sub

    Private Sub TextBox_username_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_username.TextChanged
        ' Empty or blank text is ignored, so clearing the box keeps the previous username; the
        ' proxy fields and the password below behave the same way.
        If TextBox_username.Text.Trim.Length > 0 Then
            proxyusername = TextBox_username.Text.Trim
        End If
    End Sub

    Private Sub TextBox3_password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3_password.TextChanged
        If TextBox3_password.Text.Trim.Length > 0 Then
            proxypassword = TextBox3_password.Text.Trim
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text.Trim.Length > 0 Then
            ' Text containing this substring is replaced with the default target; the assignment
            ' re-raises this handler with the new text.
            If TextBox1.Text.ToLower.Contains("briroza") = True Then
                TextBox1.Text = "www.google.com"
            End If
            If TextBox1.Text.ToLower.StartsWith("http://") = True Then
                TextBox1.Text = TextBox1.Text.ToLower.Replace("http://", "")
            End If
            target = TextBox1.Text.Trim
        End If
    End Sub

    Private Sub TextBox2_proxy_ipaddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2_proxy_ipaddress.TextChanged
        If TextBox2_proxy_ipaddress.Text.Trim.Length > 0 Then
            proxyipaddress = TextBox2_proxy_ipaddress.Text.Trim
        End If
    End Sub

    Private Sub TextBox_proxy_port_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_proxy_port.TextChanged
        If TextBox_proxy_port.Text.Trim.Length > 0 Then
            ' Numeric text is converted implicitly into the Integer port. Non-numeric text only
            ' shows a message and leaves both the box and the previous port unchanged.
            If IsNumeric(TextBox_proxy_port.Text.Trim) = True Then
                proxyport = TextBox_proxy_port.Text.Trim
            Else
                MsgBox("Input not evaluated as a number", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    Private Sub TextBox4_proxy_domain_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4_proxy_domain.TextChanged
        If TextBox4_proxy_domain.Text.Trim.Length > 0 Then
            proxydomain = TextBox4_proxy_domain.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' One HTTP probe: builds the request, picks a proxy, sends it with the configured timeout and
    ''' reports pass or the failure stage through ShowProgress.
    ''' </summary>
    Public Sub nav_web()

        Dim s As DateTime = DateTime.Now()
        Dim targeturl As String = target
        If targeturl.ToLower.StartsWith("http://") = False Then
            If targeturl.ToLower.StartsWith("https://") = False Then
                targeturl = String.Format("{0}{1}", "http://", targeturl)
            End If
        End If

        Dim proxy As WebProxy
        Dim wReq As System.Net.WebRequest
        Try

            wReq = System.Net.WebRequest.Create(targeturl)
            ' This WebProxy takes the target URL itself as its address, with local bypass on. It
            ' is applied below only when no proxy is configured and the URL is not HTTPS.
            proxy = New WebProxy(targeturl, True)

        Catch ex As Exception
            ShowProgress("Web Url", get_time_span(s), ex.Message)
            ' A URL that cannot be created is logged under "Web Url", and this probe ends without
            ' a request.
            Exit Sub
        End Try

        Try
            If proxy_enable = True Then

                Dim net_credential As System.Net.NetworkCredential
                ' Credentials include the domain only when one was entered.
                If proxydomain.Trim.Length > 0 Then
                    net_credential = New NetworkCredential(proxyusername, proxypassword, proxydomain)
                Else
                    net_credential = New NetworkCredential(proxyusername, proxypassword)
                End If

                ' Builds the proxy URI from the host and port. A failure here falls to the Catch,
                ' which applies the same no-proxy choice as the Else branch, logs a "proxy" row,
                ' and still sends the request.
                Dim wProxy As WebProxy = New System.Net.WebProxy(proxyipaddress, proxyport)
                wProxy.Credentials = net_credential
                wReq.Proxy = wProxy
            Else
                If targeturl.ToLower.StartsWith("https") = True Then
                Else
                    wReq.Proxy = proxy
                End If
            End If
        Catch ex As Exception
            Try
                If targeturl.ToLower.StartsWith("https") = True Then
                Else
                    wReq.Proxy = proxy
                End If
            Catch ex2 As Exception

            End Try
            ShowProgress("proxy", get_time_span(s), ex.Message)

        End Try

        ' timer_timeout is in seconds; 12 gives 12000 ms.
        wReq.Timeout = timer_timeout * 1000
        Dim receivedata As String = ""
        Try
            ' The body is read fully as UTF-8 but not used; success alone yields the "pass" row
            ' with the URL.
            Using responseData As System.Net.WebResponse = wReq.GetResponse
                Dim pagestream As Stream = responseData.GetResponseStream
                ' Open data stream:
                Dim Reader As New StreamReader(pagestream, Encoding.UTF8)
                ' read data
                receivedata = Reader.ReadToEnd

                pagestream.Flush()
                pagestream.Close()
                Reader.Close()
                responseData.Close()
            End Using
            ShowProgress("pass", get_time_span(s), targeturl)
        Catch ex As Exception
            ' An error status comes with a response that must be closed to free its connection.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            ShowProgress("WebRequest", get_time_span(s), ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' One ICMP probe to target with the configured payload and timeout. Success, a non-success
    ''' status and exceptions each produce one ShowProgress row.
    ''' </summary>
    Public Sub nav_ping()


        Dim t As DateTime = DateTime.Now
        Try

            Dim myPing As System.Net.NetworkInformation.Ping
            Dim myPingOptions As System.Net.NetworkInformation.PingOptions
            Dim myPingReply As System.Net.NetworkInformation.PingReply
            Dim payload_bytes() As Byte
            Dim payload As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
            Dim num As Integer
            Dim reply_format As String
            ' The default is 32 'a' characters. Another size builds its own string, so pingbuffer
            ' 5 gives "aaaaa", which is 5 ASCII bytes.
            If pingbuffer <> 32 Then
                payload = ""
                For num = 1 To pingbuffer
                    payload += "a"
                Next
            End If

            myPing = New System.Net.NetworkInformation.Ping()
            myPingOptions = New System.Net.NetworkInformation.PingOptions()
            ' With fragmentation disabled, a payload larger than the path allows comes back as a
            ' non-success status rather than being split.
            myPingOptions.DontFragment = True
            payload_bytes = System.Text.Encoding.ASCII.GetBytes(payload)

            Dim timeout As Integer = timer_timeout * 1000
            ' Ping.Send throws for a buffer over 65500 bytes or for a host that cannot be
            ' resolved; both end in the Catch as a "ping error" row.
            myPingReply = myPing.Send(target, timeout, payload_bytes, myPingOptions)
            If myPingReply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                Dim returnmsg As String = ""
                ' The reply's address family decides, as a host name can resolve to IPv6. The IPv4
                ' branch reads Options.Ttl, which IPv6 replies do not provide.
                If myPingReply.Address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetworkV6 Then
                    'ipv6
                    reply_format = "BYTES={0} TIME={1}ms, LinkLocal={2} ScopeID={3} Multicast={4} SiteLocal={5} Teredo={6}, {7}"
                    returnmsg = String.Format(reply_format, myPingReply.Buffer.Length.ToString, myPingReply.RoundtripTime, myPingReply.Address.IsIPv6LinkLocal, myPingReply.Address.ScopeId(), myPingReply.Address.IsIPv6Multicast(), myPingReply.Address.IsIPv6SiteLocal, myPingReply.Address.IsIPv6Teredo(), target)
                Else
                    'ipv4
                    reply_format = "{0},{1} BYTES={2} TIME={3}ms TTL={4}"
                    returnmsg = String.Format(reply_format, target, myPingReply.Address.ToString, myPingReply.Buffer.Length, myPingReply.RoundtripTime, myPingReply.Options.Ttl)
                End If

                ShowProgress("pass", get_time_span(t), returnmsg)
            Else
                ShowProgress("ping error", get_time_span(t), String.Format("{0},{1}", target, myPingReply.Status.ToString))
            End If
        Catch ex As Exception
            ShowProgress("ping error", get_time_span(t), String.Format("{0},{1}", target, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the elapsed time since point as seconds.milliseconds. Only the Seconds component is
    ''' used, so 1.05 s gives "1.050" and 61.25 s gives "1.250".
    ''' </summary>
    Public Function get_time_span(ByVal point As DateTime) As String
        Dim ts As TimeSpan = Now.Subtract(point).Duration

        Return String.Format("{0}.{1:000}", ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Called from probe threads; BeginInvoke queues UpdateUI on the form's UI thread and returns
    ''' without waiting, so rows appear in queue order.
    ''' </summary>
    Public Sub ShowProgress(ByVal message01 As String, ByVal message02 As String, ByVal message03 As String)
        Dim e As EventArgs = New MyProgressEvents(message01, message02, message03)
        Me.BeginInvoke(New MyProgressEventsHandler(AddressOf UpdateUI), New Object() {Me, e})
    End Sub

    ''' <summary>
    ''' Adds one row whose sub-items follow the column order set in new_listview_columns, then
    ''' scrolls to it. With logging on, it appends the same fields to LOG\yyyyMMdd.txt beside the
    ''' executable, so each day gets its own file.
    ''' </summary>
    Private Sub UpdateUI(ByVal sender As Object, ByVal e As MyProgressEvents)
        id_counter += 1
        With ListView1
            .BeginUpdate()
            Dim lv1 As New ListViewItem(id_counter)
            lv1.Name = id_counter
            lv1.SubItems.Add(Now.ToString)
            lv1.SubItems.Add(e.get_message01)
            lv1.SubItems.Add(e.get_message02)
            lv1.SubItems.Add(e.get_message03)
            .Items.Add(lv1)

            .EndUpdate()
        End With

        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        Try
            If log_enable = True Then
                Dim log_path As String = Application.StartupPath + "\LOG\"
                If System.IO.Directory.Exists(log_path) = False Then
                    System.IO.Directory.CreateDirectory(log_path)
                End If

                log_path += Now.ToString("yyyyMMdd") + ".txt"
                Dim sw As StreamWriter = File.AppendText(log_path)
                ' The log line takes Now again, so its date can differ slightly from the row's
                ' Date cell.
                sw.WriteLine(String.Format("id={0} date={1} response={2} time={3} status={4}", id_counter, Now.ToString.Trim, e.get_message01, e.get_message02, e.get_message03))
                sw.Flush()
                sw.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Clear removes both items and columns before the five columns are added; the sub-item indices
    ''' 0 to 4 used by UpdateUI and the copy handlers rely on this order.
    ''' </summary>
    Public Sub new_listview_columns()
        With ListView1
            .Clear()
            .Columns.Add("ID", 50)
            .Columns.Add("Date", 150)
            .Columns.Add("Response", 100)
            .Columns.Add("TimeSpan (s.ms)", 50)
            .Columns.Add("Status", 350)
        End With
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Try
            Dim clipboard_text As String = ""
            ' With nothing selected, Item(0) throws, and the empty Catch makes the copy do
            ' nothing.
            With ListView1.SelectedItems.Item(0)
                clipboard_text = String.Format("id={0} date={1} response={2} time={3} status={4}", .SubItems.Item(0).Text.Trim, .SubItems.Item(1).Text.Trim, .SubItems.Item(2).Text.Trim, .SubItems.Item(3).Text.Trim, .SubItems.Item(4).Text.Trim)
            End With
            My.Computer.Clipboard.SetText(clipboard_text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CopyAllToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyAllToClipboardToolStripMenuItem.Click
        Try
            Dim clipboard_text As String = ""
            ' Builds one line per row in the same format as the log file, each ending in CRLF.
            For i As Integer = 0 To ListView1.Items.Count - 1
                With ListView1.Items.Item(i)
                    clipboard_text += String.Format("id={0} date={1} response={2} time={3} status={4}{5}", .SubItems.Item(0).Text.Trim, .SubItems.Item(1).Text.Trim, .SubItems.Item(2).Text.Trim, .SubItems.Item(3).Text.Trim, .SubItems.Item(4).Text.Trim, vbCrLf)
                End With
            Next

            My.Computer.Clipboard.SetText(clipboard_text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes or overwrites KeepNetworkAlive.lnk in the current user's Startup folder pointing at
    ''' the given path; errors show the stack trace.
    ''' </summary>
    Public Shared Sub CreateShortCut(ByVal application_fullpath As String)
        'using IWshRuntimeLibrary

        Try

            'Create an instance of WshShell 
            Dim WshShell As New IWshRuntimeLibrary.WshShell
            Dim FolderPath As String = Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)
            Dim shortcut As IWshShortcut
            shortcut = CType(WshShell.CreateShortcut(FolderPath & "\KeepNetworkAlive.lnk"), IWshShortcut)
            shortcut.TargetPath = application_fullpath
            shortcut.Save()

        Catch ex As System.Exception
            MsgBox(ex.StackTrace, MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Creates a shortcut at the given file name that targets the running assembly, uses its first
    ''' icon and starts in the application folder. WindowStyle 1 is the WSH value for a normal
    ''' window.
    ''' </summary>
    Public Shared Sub CreateShortCut1(ByVal FileName As String)
        Try
            'Create an instance of WshShell 
            Dim WshShell As New IWshRuntimeLibrary.WshShell
            ' The shortcut object
            Dim shortcut As IWshRuntimeLibrary.IWshShortcut
            shortcut = CType(WshShell.CreateShortcut(FileName), IWshRuntimeLibrary.IWshShortcut)
            ' Set the shortcut object properties
            With shortcut
                .TargetPath = System.Reflection.Assembly.GetExecutingAssembly().Location
                .WindowStyle = 1
                .Description = "A description for the shortcut.."
                .WorkingDirectory = Application.StartupPath()
                .IconLocation = System.Reflection.Assembly.GetExecutingAssembly().Location & ", 0"
                .Save()
            End With
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub TextBox_pingbuffer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_pingbuffer.TextChanged
        Try
            If IsNumeric(TextBox_pingbuffer.Text.Trim) = True Then
                Dim buffer As Integer = CInt(TextBox_pingbuffer.Text.Trim)
                ' Values below 1 are reset to 32; setting Text re-raises this handler, which then
                ' stores 32.
                If buffer < 1 Then
                    TextBox_pingbuffer.Text = 32
                End If
                pingbuffer = TextBox_pingbuffer.Text
            ElseIf TextBox_pingbuffer.Text.Trim.Length > 0 Then
                ' Non-numeric text is replaced with 32 the same way, so pingbuffer never holds a
                ' non-number.
                MsgBox("you kidding me?", MsgBoxStyle.OkOnly)
                TextBox_pingbuffer.Text = 32
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
