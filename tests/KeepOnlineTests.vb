Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports KeepNetworkAlive

''' <summary>
''' KeepOnline on a plain form, as the example shows it. Every probe goes to this machine.
''' </summary>
Public Class KeepOnlineTests
    Implements IDisposable

    ''' <summary>
    ''' The settings file and the LOG folder both sit beside the program, and Dispose removes both.
    ''' </summary>
    Private ReadOnly settingsFile As String = Beside("settings.xml")
    Private host As Form
    Private control As KeepOnline

    ''' <summary>
    ''' Builds and shows the control, and closes and returns any message boxes that loading opens.
    ''' </summary>
    Private Function Show(Optional ByVal completed As KeepOnline.completedEventHandler = Nothing) As List(Of String)
        ' Loading runs inside Messages, so any box that Load opens is closed and collected instead
        ' of blocking the test thread. A second call disposes the earlier host, which is how a
        ' test stands for the next start of the program.
        Return Messages(
            Sub()
                If host IsNot Nothing Then host.Dispose()
                control = New KeepOnline
                ' The handler is attached before host.Show because the completed event is raised
                ' while loading.
                If completed IsNot Nothing Then AddHandler control.completed, completed
                host = New Form
                host.Controls.Add(control)
                host.Show()
            End Sub)
    End Function

    Private Function Rows() As String()
        ' Each row is flattened to ID|Date|Response|TimeSpan|Status, so one regex can match the
        ' whole row.
        Return control.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray
    End Function

    ''' <summary>
    ''' Sets the target and, if asked, web mode, then starts and waits up to 20 s for a first row.
    ''' The caller stops or disposes the control afterwards.
    ''' </summary>
    Private Function Probe(ByVal target As String, ByVal web As Boolean) As String
        control.TextBox1.Text = target
        If web Then control.RadioButton2_url.PerformClick()
        control.ToolStripButton1_start.PerformClick()
        Assert.True(WaitFor(Function() control.ListView1.Items.Count > 0, 20))
        Return Rows()(0)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If host IsNot Nothing Then
            ' The timer is stopped first, so no new probe starts while the host is torn down.
            control.Timer1.Stop()
            host.Dispose()
        End If
        File.Delete(settingsFile)
        If Directory.Exists(Beside("LOG")) Then Directory.Delete(Beside("LOG"), True)
    End Sub

    <Fact>
    Public Sub Load_FillsTheFieldsAndStartsWhenLoadOnLogonWasSaved()
        ' Every key the loader reads is present here, with a 1 s timer, startup enabled and an
        ' empty password element.
        File.WriteAllText(settingsFile, "<save><settings><target>127.0.0.1</target><proxy_enable>True</proxy_enable><startup_enable>True</startup_enable><timer_timing>1</timer_timing><proxyusername>user</proxyusername><proxypassword /><proxydomain>office</proxydomain><proxyipaddress>127.0.0.1</proxyipaddress><proxyport>3128</proxyport><timeout>5</timeout><enable_ping>True</enable_ping><log_enable>False</log_enable></settings></save>")
        Dim completed As Boolean = False

        ' The handler records the flag that completed carries.
        Show(Sub(t) completed = t)

        Assert.Equal({"ID", "Date", "Response", "TimeSpan (s.ms)", "Status"}, control.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
        Assert.Equal({"127.0.0.1", "1", "5", "user", "office", "127.0.0.1", "3128"}, {control.TextBox1.Text, control.TextBox_timer.Text, control.ToolStripTextBox1_timeout.Text, control.TextBox_username.Text, control.TextBox4_proxy_domain.Text, control.TextBox2_proxy_ipaddress.Text, control.TextBox_proxy_port.Text})
        Assert.True(control.CheckBox_useproxy.Checked And control.CheckBox1_startup.Checked And control.RadioButton1_ping.Checked)
        Assert.False(control.CheckBox_keeplog.Checked)
        ' Because startup_enable was saved as True, loading should raise completed with True and
        ' start the timer at 1 s × 1000 = 1000 ms, with the target group locked.
        Assert.True(completed)
        Assert.True(control.Timer1.Enabled)
        Assert.Equal(1000, control.Timer1.Interval)
        Assert.False(control.GroupBox1_target.Enabled)
        Assert.True(WaitFor(Function() control.ListView1.Items.Count > 0))
    End Sub

    <Fact>
    Public Sub Load_BrokenSettings_AreReportedAndDeleted()
        ' Only the target key is present, so loading should report it, delete the file and leave
        ' the timer off.
        File.WriteAllText(settingsFile, "<save><settings><target>127.0.0.1</target></settings></save>")

        Assert.Contains("please save the settings again.", Show())
        Assert.False(File.Exists(settingsFile))
        Assert.False(control.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Save_ProtectsThePasswordAndTheNextStartLoadsTheSameValues()
        Show()
        control.TextBox1.Text = "127.0.0.1"
        control.TextBox_timer.Text = "7"
        control.ToolStripTextBox1_timeout.Text = "3"
        control.TextBox_username.Text = "user"
        ' The password is typed in plain form. The saved file must not contain it as typed, yet
        ' the next load must restore it.
        control.TextBox3_password.Text = "secret"
        control.TextBox2_proxy_ipaddress.Text = "127.0.0.1"
        control.TextBox_proxy_port.Text = "3128"
        ' Click turns each check box over from its unchecked default.
        Click(control.CheckBox_useproxy)
        Click(control.CheckBox_keeplog)
        control.RadioButton2_url.PerformClick()

        Assert.Equal({"your settings is safe"}, Messages(Sub() control.ToolStripButton1.PerformClick()))
        Assert.DoesNotContain("secret", File.ReadAllText(settingsFile))

        ' The fresh control loads the saved file. The domain was never typed, so it reloads as
        ' empty, and startup stayed unchecked, so the timer stays off.
        Show()
        Assert.Equal({"127.0.0.1", "7", "3", "user", "secret", "127.0.0.1", "3128", ""}, {control.TextBox1.Text, control.TextBox_timer.Text, control.ToolStripTextBox1_timeout.Text, control.TextBox_username.Text, control.TextBox3_password.Text, control.TextBox2_proxy_ipaddress.Text, control.TextBox_proxy_port.Text, control.TextBox4_proxy_domain.Text})
        Assert.True(control.CheckBox_useproxy.Checked And control.CheckBox_keeplog.Checked And control.RadioButton2_url.Checked)
        Assert.False(control.CheckBox1_startup.Checked Or control.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub StartPing_ProbesAtOnceThenEveryInterval()
        Show()
        ' A 10-byte buffer must show as BYTES=10. With a 1 s interval, three rows within 5 s show
        ' that the first probe runs at once and the timer repeats it.
        control.TextBox_pingbuffer.Text = "10"
        control.TextBox_timer.Text = "1"

        Dim first As String = Probe("127.0.0.1", False)

        ' The row holds id 1, a date, pass, seconds with three decimals, then the target, the
        ' replying address and the reply details.
        Assert.Matches("^1\|.+\|pass\|\d+\.\d{3}\|127\.0\.0\.1,127\.0\.0\.1 BYTES=10 TIME=\d+ms TTL=\d+$", first)
        ' Starting switches to the second tab and locks the start button and the target group.
        Assert.Equal(1, control.TabControl1.SelectedIndex)
        Assert.False(control.ToolStripButton1_start.Enabled Or control.GroupBox1_target.Enabled)
        Assert.True(WaitFor(Function() control.ListView1.Items.Count >= 3, 5))
    End Sub

    <Fact>
    Public Sub StartPing_UnresolvableTarget_IsAPingError()
        Show()

        ' A name that cannot resolve yields a ping error row rather than an exception.
        Assert.Matches("^1\|.+\|ping error\|\d+\.\d{3}\|a\.\.invalid,.+$", Probe("a..invalid", False))
    End Sub

    <Fact>
    Public Sub StartWebSurf_GetsThePageOrReportsTheFailure()
        ' BeginGetContext is called once, so the listener answers only one request. Once it is
        ' closed, the second probe must fail.
        Dim server As New HttpListener
        Dim port As Integer = FreePort()
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        server.BeginGetContext(Sub(result)
                                   Dim context As HttpListenerContext = server.EndGetContext(result)
                                   Dim page() As Byte = Encoding.UTF8.GetBytes("alive")
                                   context.Response.OutputStream.Write(page, 0, page.Length)
                                   context.Response.Close()
                               End Sub, Nothing)
        Show()
        Try
            Assert.Matches("^1\|.+\|pass\|\d+\.\d{3}\|http://127\.0\.0\.1:" & port & "$", Probe("127.0.0.1:" & port, True))
        Finally
            server.Close()
        End Try

        ' Stopping and clearing the list make the next row the first again, and its response
        ' column names the failure as WebRequest.
        control.ToolStripButton2_stop.PerformClick()
        control.ListView1.Items.Clear()
        Assert.Equal("WebRequest", Probe("127.0.0.1:" & port, True).Split("|"c)(2))
    End Sub

    <Fact>
    Public Sub StartWebSurf_ThroughTheProxyWithItsCredentials()
        ' This proxy listens on a free loopback port and records each request's header block. It
        ' answers the first connection with a 407 Basic challenge and the second with 200.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim requests As New List(Of String)
        Dim proxying As New Thread(
            Sub()
                For Each answer As String In {"407 Proxy Authentication Required" & vbCrLf & "Proxy-Authenticate: Basic realm=""proxy""", "200 OK"}
                    Using client As TcpClient = proxy.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                        Dim request As New StringBuilder
                        ' Bytes are read until the blank line, since only the headers are needed;
                        ' ChrW maps each ASCII byte to its character.
                        Do Until request.ToString.Contains(vbCrLf & vbCrLf)
                            request.Append(ChrW(stream.ReadByte()))
                        Loop
                        SyncLock requests
                            requests.Add(request.ToString)
                        End SyncLock
                        ' Connection: close with a fixed length ends each exchange, so the retry
                        ' with credentials arrives on a second connection, and the loop accepts
                        ' exactly two.
                        Dim response() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & answer & vbCrLf & "Content-Length: 5" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "alive")
                        stream.Write(response, 0, response.Length)
                    End Using
                Next
            End Sub) With {.IsBackground = True}
        proxying.Start()
        Show()
        Click(control.CheckBox_useproxy)
        control.TextBox2_proxy_ipaddress.Text = "127.0.0.1"
        control.TextBox_proxy_port.Text = CStr(CType(proxy.LocalEndpoint, IPEndPoint).Port)
        control.TextBox_username.Text = "user"
        control.TextBox3_password.Text = "secret"
        control.TextBox4_proxy_domain.Text = "office"

        ' A .invalid host never resolves, so a pass can only come through the proxy.
        Dim row As String = Probe("keepalive.invalid", True)
        proxy.Stop()

        Assert.Matches("^1\|.+\|pass\|", row)
        ' The first request uses the absolute URL form that a proxy receives.
        Assert.StartsWith("GET http://keepalive.invalid/ HTTP/1.1", requests(0))
        Dim credentials As String = requests(1).Split({vbCrLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith("Proxy-Authorization: Basic ")).Substring(27)
        Assert.Equal("office\user:secret", Encoding.UTF8.GetString(Convert.FromBase64String(credentials)))
    End Sub

    <Fact>
    Public Sub Stop_EndsTheTimerAndTheRunningProbe()
        ' This listener accepts connections but never answers, so the web probe hangs and its
        ' thread is still alive when Stop is clicked.
        Dim silent As New TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        Show()
        control.TextBox1.Text = "127.0.0.1:" & CType(silent.LocalEndpoint, IPEndPoint).Port
        control.RadioButton2_url.PerformClick()
        control.ToolStripButton1_start.PerformClick()
        ' The probe thread is read from the private bg field.
        Dim probe As Thread = CType(Peek(control, "bg"), Thread)
        Assert.True(probe.IsAlive)

        control.ToolStripButton2_stop.PerformClick()
        ' The listener is closed only after Stop is clicked. The test then waits up to 5 s for the
        ' thread to end and for every input to be unlocked.
        silent.Stop()

        Assert.True(WaitFor(Function() Not probe.IsAlive, 5))
        Assert.False(control.Timer1.Enabled)
        Assert.True(control.ToolStripButton1_start.Enabled And control.GroupBox1_target.Enabled And control.GroupBox3_proxy.Enabled And control.TextBox_timer.Enabled)
        Assert.False(control.ToolStripButton2_stop.Enabled)
    End Sub

    <Fact>
    Public Sub KeepLog_AppendsEveryRowToTheDaysFile()
        Show()
        ' With the log on, each row is appended to LOG/yyyyMMdd.txt for today's date. After one
        ' probe the file holds a single line, with the default 32-byte buffer.
        Click(control.CheckBox_keeplog)

        Probe("127.0.0.1", False)

        Dim log As String = Path.Combine(Beside("LOG"), DateTime.Now.ToString("yyyyMMdd") & ".txt")
        Assert.Matches("^id=1 date=.+ response=pass time=\d+\.\d{3} status=127\.0\.0\.1,127\.0\.0\.1 BYTES=32 TIME=\d+ms TTL=\d+$", File.ReadAllLines(log).Single)
    End Sub

    <Fact>
    Public Sub LoadOnLogon_WritesAndDeletesTheStartupShortcut()
        ' Checking startup writes this shortcut without a message, and unchecking deletes it. Save
        ' writes name=value lines, so TargetPath is read as a line.
        Dim link As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\KeepNetworkAlive.lnk"
        Show()

        Assert.Empty(Messages(Sub() Click(control.CheckBox1_startup)))
        Assert.Contains("TargetPath=" & Application.StartupPath & "\KeepNetworkAlive.exe", File.ReadAllLines(link))

        Click(control.CheckBox1_startup)
        Assert.False(File.Exists(link))

        Dim other As String = Path.GetTempFileName()
        ' CreateShortCut1 writes to any path it is given, pointing at the assembly with the
        ' startup folder as its working directory.
        KeepOnline.CreateShortCut1(other)
        Assert.Contains("WorkingDirectory=" & Application.StartupPath, File.ReadAllLines(other))
        Assert.Contains("TargetPath=" & GetType(KeepOnline).Assembly.Location, File.ReadAllLines(other))
        File.Delete(other)
    End Sub

    <Fact>
    Public Sub Clipboard_PastesTheTargetAndCopiesRows()
        Show()
        ' The spaces around the pasted text must be trimmed.
        Clipboard.SetText("  127.0.0.1 ")
        ' The private link handler is called directly, with no sender or arguments.
        Raise(control, "LinkLabel1_paste_LinkClicked", Nothing, Nothing)
        Assert.Equal("127.0.0.1", control.TextBox1.Text)

        ' ShowProgress is called directly, and the rows are awaited because they appear only once
        ' messages are pumped.
        control.ShowProgress("pass", "0.001", "first")
        control.ShowProgress("ping error", "0.002", "second")
        Assert.True(WaitFor(Function() control.ListView1.Items.Count = 2))
        ' The list's tab is shown and messages are pumped before a row is selected.
        control.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        control.ListView1.Items(1).Selected = True

        control.CopyToClipboardToolStripMenuItem.PerformClick()
        ' Copy gives only the selected row with no line break, while copy all ends every row with
        ' CRLF.
        Assert.Matches("^id=2 date=\S.* response=ping error time=0\.002 status=second$", Clipboard.GetText())

        control.CopyAllToClipboardToolStripMenuItem.PerformClick()
        Assert.Matches("^id=1 date=.+ response=pass time=0\.001 status=first\r\nid=2 date=.+ response=ping error time=0\.002 status=second\r\n$", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub FieldChecks_ReplaceWhatIsNotANumberOrNotAllowed()
        Show()
        Const NotANumber As String = "Input not evaluated as a number"

        ' Text that is not a number in the timer box is reported, and both the box and the field
        ' are reset to 60; the timeout does the same.
        Assert.Contains(NotANumber, Messages(Sub() control.TextBox_timer.Text = "soon"))
        Assert.Equal("60", control.TextBox_timer.Text)
        Assert.Equal(60, Peek(control, "timer_timing"))
        Assert.Contains(NotANumber, Messages(Sub() control.ToolStripTextBox1_timeout.Text = "later"))
        Assert.Equal(60, Peek(control, "timer_timeout"))

        ' A valid port is set first, so a bad port leaves the field at that earlier value.
        control.TextBox_proxy_port.Text = "3128"
        Assert.Equal({NotANumber}, Messages(Sub() control.TextBox_proxy_port.Text = "port"))
        Assert.Equal(3128, Peek(control, "proxyport"))

        ' 0 is replaced by 32 without a message. Text that is not a number gives a different
        ' message and also leaves 32.
        control.TextBox_pingbuffer.Text = "0"
        Assert.Equal("32", control.TextBox_pingbuffer.Text)
        Assert.Equal({"you kidding me?"}, Messages(Sub() control.TextBox_pingbuffer.Text = "big"))
        Assert.Equal(32, Peek(control, "pingbuffer"))

        ' A scheme is stripped from the target, while an outside host name is replaced by a fixed
        ' default host.
        control.TextBox1.Text = "http://127.0.0.1"
        Assert.Equal("127.0.0.1", control.TextBox1.Text)
        control.TextBox1.Text = "www.briroza.example"
        Assert.Equal("www.google.com", control.TextBox1.Text)
    End Sub

    ''' <summary>
    ''' Binding port 0 lets the system pick a free port, which is read and then released for the
    ''' HTTP listener.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

End Class
