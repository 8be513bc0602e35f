' Keeps a tray icon showing whether one target host answers pings. startup reads "ip=" and
' "timer=" lines from a settings file, or writes one from the text boxes if none exists, and then
' starts two timers on the same interval. On each Timer1 tick a background thread runs gettarget,
' which stores the ping result in networkstate. On each Timer2 tick the UI thread passes that
' value to setnetworkicon, which sets the icon and label, shows a balloon tip and adds a log line.
' Because the two timers share networkstate and not a callback, a ping result appears only on a
' later Timer2 tick.
Imports System.IO
Imports System.Threading
Imports System.Diagnostics.Process
Imports System.Text
Public Class Form1
    ''' <summary>
    ''' Settings file in the executable's folder, read by startup and overwritten by setSetting.
    ''' </summary>
    Dim spath As String = Application.StartupPath & "\setting.txt"
    Dim getip As String = "192.168.1.1"
    ''' <summary>
    ''' Kept as a string and converted when assigned to the timers' Interval, so non-numeric file
    ''' content fails inside startup's Try.
    ''' </summary>
    Dim gettimer As String = "3000"
    ''' <summary>
    ''' Set by the BalloonTipShown and BalloonTipClosed handlers; while a balloon is open, showtip
    ''' shows no new one.
    ''' </summary>
    Dim isBalloonTipClosed As Boolean = True
    ''' <summary>
    ''' Limits the "connected" balloon to one per run of connected ticks; cleared by a disconnected
    ''' balloon and by timer1stop.
    ''' </summary>
    Dim isalreadyshowonlinemsg As Boolean = False
    Dim isexit As Boolean = False

    ''' <summary>
    ''' Runs on every Timer2 tick, so a log line is added at each interval and not only when the
    ''' state changes.
    ''' </summary>
    Public Sub setnetworkicon(ByVal b As Boolean)

        Try
            Select Case b
                Case False 'No
                    NotifyIcon1.Icon = My.Resources.disconnected
                    Label4.Text = "disconnected"
                    showtip(False)
                    setlog(False)
                Case True
                    NotifyIcon1.Icon = My.Resources.connected
                    Label4.Text = "connected"
                    showtip(True)
                    setlog(True)
            End Select

        Catch ex As Exception

        End Try

    End Sub
    Dim counter As Integer = 0

    Public Sub setlog(ByVal isonline As Boolean)

        Try
            Dim dt As DateTime = DateTime.Now
            With RichTextBox1
                If isonline Then
                    .AppendText(dt.ToString() + " : " & "connected" & " " & getip & vbNewLine)
                Else
                    .AppendText(dt.ToString() + " : " & "disconnected from " & getip & vbNewLine)
                End If
                .ScrollToCaret()
            End With
            counter += 1
            If counter > 50 Then
                RichTextBox1.Text = ""
                counter = 0
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Whenever no balloon is open, the disconnected balloon is shown again on every tick. The
    ''' connected balloon is shown only on the first connected tick after a disconnect.
    ''' </summary>
    Public Sub showtip(ByVal isonline As Boolean)

        Try
            If isBalloonTipClosed Then

                Select Case isonline
                    Case False
                        With NotifyIcon1
                            .BalloonTipIcon = ToolTipIcon.Warning
                            .BalloonTipText = "Target is disconnected : " & getip
                            .BalloonTipTitle = "disconnected"
                            .ShowBalloonTip(10000)
                        End With
                        isalreadyshowonlinemsg = False
                    Case True
                        If Not isalreadyshowonlinemsg Then
                            With NotifyIcon1
                                .BalloonTipIcon = ToolTipIcon.Info
                                .BalloonTipText = "Target is connected : " & getip
                                .BalloonTipTitle = "connected"
                                .ShowBalloonTip(10000)
                            End With
                            isalreadyshowonlinemsg = True
                        End If
                End Select


            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Written by the ping thread in gettarget and read by Timer2_Tick on the UI thread. It starts
    ''' as False, so the first ticks report disconnected until a ping succeeds.
    ''' </summary>
    Private networkstate As Boolean = False

    ''' <summary>
    ''' Clears both flags before calling setnetworkicon(False), so the tray shows the disconnected
    ''' state and logs it at once.
    ''' </summary>
    Public Sub timer1stop()
        networkstate = False
        isalreadyshowonlinemsg = False
        Timer1.Stop()
        Timer2.Stop()
        setnetworkicon(False)
    End Sub

    ''' <summary>
    ''' Shows the connected state right after startup, before any ping has finished.
    ''' </summary>
    Public Sub timer1start()
        startup()
        setnetworkicon(True)
    End Sub

    ''' <summary>
    ''' A new thread on every tick keeps a blocking ping off the UI thread. If a ping takes longer
    ''' than the interval, the threads overlap, and whichever finishes last sets networkstate.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try
            Dim t As Thread = New Threading.Thread(AddressOf Me.gettarget)
            t.IsBackground = True
            t.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        setnetworkicon(networkstate)

    End Sub


    ''' <summary>
    ''' Touches no controls, only networkstate, because it runs on a worker thread.
    ''' </summary>
    Public Sub gettarget()

        ' A ping that throws, as for a name that no longer resolves, counts as disconnected.
        Try
            networkstate = My.Computer.Network.Ping(getip)
        Catch ex As Exception
            networkstate = False
        End Try

    End Sub

    ''' <summary>
    ''' Minimizing hides the window, so only the tray icon remains.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Hide()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        startup()

        Try
            Me.Hide()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Later matching lines override earlier ones, and lines with neither prefix are ignored.
    ''' Replace strips every occurrence of the prefix, so "timer=5000" gives "5000". An Interval
    ''' that is not numeric, or is below 1, throws. The Catch then deletes the file, so the next
    ''' startup writes a new one from the text boxes.
    ''' </summary>
    Public Sub startup()

        Try

            Me.Text = "Keep Network Alive" & " " & String.Format("Version {0}", My.Application.Info.Version.ToString)
            If File.Exists(spath) Then
                Dim r As StreamReader = New StreamReader(spath)
                Do While r.Peek() >= 0
                    Dim txt As String = r.ReadLine.Trim

                    If txt.StartsWith("ip=") Then
                        getip = txt.Replace("ip=", "")
                    End If
                    If txt.StartsWith("timer=") Then
                        gettimer = txt.Replace("timer=", "")
                    End If

                Loop
                r.Close()
            Else
                ' With no file, the current contents of the two text boxes become the saved
                ' settings.
                writedata()
            End If

            ' Setting TextBox1 raises its TextChanged handler, which may replace the value shown.
            TextBox1.Text = getip
            TextBox2.Text = gettimer

            ' Disabling and then enabling the timer restarts its countdown on the new interval.
            With Timer1
                .Enabled = False
                .Interval = gettimer
                .Enabled = True
                .Start()
            End With
            Timer2.Interval = gettimer
            Timer2.Start()
            setnotifydetail()

            WindowState = FormWindowState.Minimized
            Me.Hide()

        Catch ex As Exception
            If File.Exists(spath) Then
                File.Delete(spath)
            End If
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Overwrites the whole file (append is False) with the given text.
    ''' </summary>
    Public Sub setSetting(ByVal sb As StringBuilder)
        Try
            Using w As StreamWriter = New StreamWriter(spath, False)
                w.WriteLine(sb.ToString)
            End Using


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub setnotifydetail()
        With NotifyIcon1
            .Text = "target : " & getip
        End With
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            If isexit Or e.CloseReason = CloseReason.WindowsShutDown Then
            Else
                ' Closing the window only hides it. Only the Exit menu item, which sets isexit, and
                ' a Windows logoff or shutdown let the form close.
                e.Cancel = True
                Me.Hide()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The timers are stopped before the boxes are saved and the file is read again. The new values
    ''' then pass through the same parsing in startup that a restart uses. "waiting" replaces the
    ''' "disconnected" label set by timer1stop until the next Timer2 tick.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        timer1stop()
        writedata()
        startup()
        Label4.Text = "waiting"
    End Sub

    ''' <summary>
    ''' Writes the same "key=value" lines that startup parses; write errors are reported by
    ''' setSetting.
    ''' </summary>
    Public Sub writedata()
        Try
            Dim sb As StringBuilder = New StringBuilder
            With sb

                .AppendLine("ip=" & TextBox1.Text.Trim)
                .AppendLine("timer=" & TextBox2.Text.Trim)
            End With
            setSetting(sb)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Start is Process.Start, imported at file level, and opens the page in the default handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Start("http://www.briroza.example/")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A balloon that is clicked counts as closed, the same as one that times out or is dismissed.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClosed, NotifyIcon1.BalloonTipClicked
        isBalloonTipClosed = True
    End Sub

    Private Sub NotifyIcon1_BalloonTipShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipShown
        isBalloonTipClosed = False
    End Sub

    Private Sub ShowDialogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDialogToolStripMenuItem.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        isexit = True
        ' The tray icon is taken down before the form closes; under Mono an icon left to the
        ' finalizer crashes or hangs the exit.
        NotifyIcon1.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Leave, despite its name. Text that is not numeric, such as an empty box, falls back
    ''' to 3000. The "&lt; 1000" test converts the text to a number before comparing.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        If Not IsNumeric(TextBox2.Text) Then
            MsgBox("Please enter number only", MsgBoxStyle.Information)
            TextBox2.Text = 3000
        Else
            ' Intervals under 1000 ms are replaced by 3000. The box is checked when the focus leaves
            ' it, so a value can be typed one digit at a time.
            If TextBox2.Text < 1000 Then
                TextBox2.Text = 3000
            End If
        End If
        If TextBox2.Text.Trim.Length <= 0 Then
            TextBox2.Text = "3000"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change. An empty box, the one listed address, or any text containing the
    ''' checked fragment is replaced by the default target.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text.ToLower.Contains("briroza") Then
            TextBox1.Text = "192.168.1.1"
        End If
        If TextBox1.Text.Trim.ToLower = "203.0.113.10" Then
            TextBox1.Text = "192.168.1.1"
        End If
        If TextBox1.Text.Trim.Length <= 0 Then
            TextBox1.Text = "192.168.1.1"
        End If
    End Sub
End Class
