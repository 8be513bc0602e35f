Imports KeepNetworkAlive

''' <summary>
''' Form1, the tray program. Every form here reads a setting.txt that targets this machine before
''' its first tick.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Form1 reads this file from the program's startup folder, so it is written there. Dispose
    ''' deletes it, so each test starts only from the settings it writes itself.
    ''' </summary>
    Private ReadOnly settingFile As String = Beside("setting.txt")
    Private form As Form1

    ''' <summary>
    ''' The file is written before the form is built, because these tests expect the form to read it
    ''' when shown. The form is kept in the field so Dispose still closes it when an assertion
    ''' fails.
    ''' </summary>
    Private Function Start(ByVal settings As String) As Form1
        File.WriteAllText(settingFile, settings)
        form = New Form1
        form.Show()
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        File.Delete(settingFile)
    End Sub

    <Fact>
    Public Sub Start_ReadsTheSettingFileAndHidesTheWindow()
        ' With two ip lines the later one is expected in TextBox1. With no timer line, the
        ' interval is expected to default to 3000 ms on both the box and Timer1.
        Start("ip=localhost" & vbCrLf & "ip=127.0.0.1" & vbCrLf)

        Assert.Equal("127.0.0.1", form.TextBox1.Text)
        Assert.Equal("3000", form.TextBox2.Text)
        Assert.Matches("^Keep Network Alive Version \d+(\.\d+)+$", form.Text)
        Assert.Equal("target : 127.0.0.1", form.NotifyIcon1.Text)
        Assert.True(form.Timer1.Enabled And form.Timer2.Enabled)
        Assert.Equal(3000, form.Timer1.Interval)
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub Start_WithoutSettingFile_WritesOneFromTheBoxes()
        ' With no setting file, Show is expected to write one from the boxes, which is why
        ' TextBox1 is filled before Show.
        File.Delete(settingFile)
        form = New Form1
        form.TextBox1.Text = "127.0.0.1"
        form.Show()

        ' Blank lines are dropped, so only the two key=value lines and their order are compared.
        Assert.Equal({"ip=127.0.0.1", "timer=3000"}, File.ReadAllLines(settingFile).Where(Function(l) l <> "").ToArray)
    End Sub

    <Fact>
    Public Sub Watch_ShowsConnectedUntilTheTargetStopsResolving()
        Start("ip=127.0.0.1" & vbCrLf & "timer=1000" & vbCrLf)

        Assert.True(WaitFor(Function() form.Label4.Text = "connected"))
        Assert.Contains(" : connected 127.0.0.1", form.RichTextBox1.Text)

        ' This sets the private target field by reflection, bypassing the box checks. The next
        ' tick then probes a name that never resolves, and the label should turn to disconnected.
        GetType(Form1).GetField("getip", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(form, "a..invalid")
        Assert.True(WaitFor(Function() form.Label4.Text = "disconnected"))
    End Sub

    <Fact>
    Public Sub Balloon_DisconnectedEveryTimeConnectedOncePerReconnect()
        ' A 60 s interval keeps the timers quiet, so only the direct showtip calls below set the
        ' balloon.
        Start("ip=127.0.0.1" & vbCrLf & "timer=60000" & vbCrLf)
        Dim balloon As Func(Of Boolean, String) =
            Function(online)
                ' Each call first raises the closed event for the previous balloon and clears the
                ' title. A title that stays empty therefore means showtip showed nothing.
                Raise(form, "NotifyIcon1_BalloonTipClosed", Nothing, EventArgs.Empty)
                form.NotifyIcon1.BalloonTipTitle = ""
                form.showtip(online)
                Return form.NotifyIcon1.BalloonTipTitle
            End Function

        ' Trace: the first connected shows; a second connected shows nothing; each disconnected
        ' shows; connected after a disconnect shows once more.
        Assert.Equal("connected", balloon(True))
        Assert.Equal("Target is connected : 127.0.0.1", form.NotifyIcon1.BalloonTipText)
        Assert.Equal("", balloon(True))
        Assert.Equal("disconnected", balloon(False))
        Assert.Equal("disconnected", balloon(False))
        Assert.Equal("Target is disconnected : 127.0.0.1", form.NotifyIcon1.BalloonTipText)
        Assert.Equal("connected", balloon(True))

        ' After a balloon is shown and clicked, but not closed, a disconnected balloon is still
        ' expected to appear.
        Raise(form.NotifyIcon1, "OnBalloonTipShown", EventArgs.Empty)
        Raise(form.NotifyIcon1, "OnBalloonTipClicked", EventArgs.Empty)
        form.showtip(False)
        Assert.Equal("disconnected", form.NotifyIcon1.BalloonTipTitle)
    End Sub

    <Fact>
    Public Sub Set_SavesTheBoxesAndWatchesTheNewTarget()
        Start("ip=127.0.0.1" & vbCrLf & "timer=1000" & vbCrLf)
        form.ShowDialogToolStripMenuItem.PerformClick()
        form.TextBox1.Text = "a..invalid"
        form.TextBox2.Text = "2000"

        ' Button1 is expected to save both boxes, apply the new interval and target, and reset the
        ' label to waiting before the first tick.
        form.Button1.PerformClick()

        Assert.Equal("waiting", form.Label4.Text)
        Assert.Equal({"ip=a..invalid", "timer=2000"}, File.ReadAllLines(settingFile).Where(Function(l) l <> "").ToArray)
        Assert.Equal(2000, form.Timer1.Interval)
        Assert.Equal("target : a..invalid", form.NotifyIcon1.Text)
        Assert.True(WaitFor(Function() form.RichTextBox1.Text.Contains(" : disconnected from a..invalid")))
        Assert.Equal("disconnected", form.Label4.Text)
    End Sub

    <Fact>
    Public Sub Log_IsEmptiedAfterFiftyLines()
        Start("ip=127.0.0.1" & vbCrLf & "timer=60000" & vbCrLf)
        ' The log is cleared first, so the count covers only the fifty calls below.
        form.RichTextBox1.Clear()

        For i As Integer = 1 To 50
            form.setlog(i Mod 2 = 0)
        Next
        Assert.Equal(50, form.RichTextBox1.Lines.Count(Function(l) l <> ""))
        ' The fifty-first entry empties the log instead of adding a line.
        form.setlog(True)
        Assert.Equal("", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub FieldChecks_ReplaceBadIntervalsAndTargets()
        Start("ip=127.0.0.1" & vbCrLf & "timer=60000" & vbCrLf)

        ' Each prefix of 5000 is typed with no message, so values part-way through typing, such as
        ' "" or "5", are not rejected.
        For Each typed As String In {"", "5", "50", "500", "5000"}
            Assert.Empty(Messages(Sub() form.TextBox2.Text = typed))
        Next
        Assert.Equal("5000", form.TextBox2.Text)
        ' Leaving the box with text that is not a number, or with no text, reports it and puts
        ' back 3000.
        For Each bad As String In {"abc", ""}
            form.TextBox2.Text = bad
            Assert.Equal({"Please enter number only"}, Messages(Sub() Leave(form.TextBox2)))
            Assert.Equal("3000", form.TextBox2.Text)
        Next
        ' 999 is a number, so no message appears, but it is still replaced by 3000 on leave.
        form.TextBox2.Text = "999"
        Assert.Empty(Messages(Sub() Leave(form.TextBox2)))
        Assert.Equal("3000", form.TextBox2.Text)

        ' The box is set back to loopback first, so each bad value is a real change. A host name,
        ' another address and a blank are each expected to become the fixed fallback.
        For Each bad As String In {"www.Briroza.example", "203.0.113.10", " "}
            form.TextBox1.Text = "127.0.0.1"
            form.TextBox1.Text = bad
            Assert.Equal("192.168.1.1", form.TextBox1.Text)
        Next
    End Sub

    <Fact>
    Public Sub BadTimerInSettingFile_IsReportedAndTheFileDeleted()
        ' A timer that is not a number, or is zero, is expected to be reported and the file
        ' removed. Each round disposes its form because Start replaces the field.
        For Each bad As String In {"abc", "0"}
            Dim shown As List(Of String) = Messages(Sub() Start("ip=127.0.0.1" & vbCrLf & "timer=" & bad & vbCrLf))
            Assert.NotEmpty(shown)
            Assert.False(File.Exists(settingFile))
            form.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub TrayMenu_ShowsHidesAndExits()
        Start("ip=127.0.0.1" & vbCrLf & "timer=60000" & vbCrLf)

        form.ShowDialogToolStripMenuItem.PerformClick()
        Assert.True(form.Visible)
        Assert.Equal(FormWindowState.Normal, form.WindowState)

        ' A user close only hides the form, while a shutdown close must not be cancelled.
        form.Close()
        Assert.False(form.Visible)
        Assert.False(form.IsDisposed)
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        Raise(form, "OnFormClosing", shutdown)
        Assert.False(shutdown.Cancel)

        form.ShowDialogToolStripMenuItem.PerformClick()
        ' Minimizing hides the form only later, so the test waits for it.
        form.WindowState = FormWindowState.Minimized
        Assert.True(WaitFor(Function() Not form.Visible))

        ' Exit must dispose the form and hide the tray icon.
        form.ExitToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.False(form.NotifyIcon1.Visible)
    End Sub

End Class
