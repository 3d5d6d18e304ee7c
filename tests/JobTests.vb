Imports System.Reflection
Imports Program = ActiveProcessKiller.My.MyProject

Public Class JobTests
    Implements IDisposable

    ' Hides the tray icon of the program's log window (disposing the form under Mono leaves it), so that none outlives the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Forms.Form1.NI.Dispose()
        ' With the default instance set to Nothing, My.Forms creates a fresh Form1 on next use.
        ' Each test therefore starts with an empty log.
        Program.Forms.Form1 = Nothing
    End Sub

    <Theory>
    <InlineData("svchost")>
    <InlineData("svchost", "explorer")>
    Public Sub SavedUtpListComesBackAtNextStart(ByVal ParamArray names() As String)
        ' Gives Form2 a one-element shared array, whose element is Nothing, before it is shown.
        ReDim sSafeProcessNames(0)
        Dim f2 As New Form2
        f2.Show()
        f2.List1.Items.AddRange(names)
        ' The assertion below requires Button3 to store List1's names somewhere Form1_Load reads
        ' them back.
        f2.Button3.PerformClick()
        f2.Dispose()
        ' Cleared so the assertion can pass only if showing Form1 reloads the saved list.
        sSafeProcessNames = Nothing
        Dim f1 As New Form1 ' a new start: showing it runs Form1_Load
        f1.Show()
        f1.Dispose()
        Assert.Equal(names, sSafeProcessNames)
    End Sub

    <Fact>
    Public Sub UtpListAddIgnoresEmptyFieldAndDeleteRemoves()
        ReDim sSafeProcessNames(0)
        Dim f2 As New Form2
        f2.Show()
        ' Whitespace-only input must add nothing. Input with spaces around it must be stored
        ' trimmed, as the next assertion shows.
        f2.TextBox1.Text = "  "
        f2.Button2.PerformClick()
        Assert.Empty(f2.List1.Items)
        f2.TextBox1.Text = " notepad "
        f2.Button2.PerformClick()
        Assert.Equal(New String() {"notepad"}, f2.List1.Items.Cast(Of String))
        f2.List1.SelectedIndex = 0
        ' OnKeyDown is protected. Reflection sends the Delete key to List1 without real keyboard
        ' input.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f2.List1, {New KeyEventArgs(Keys.Delete)})
        Assert.Empty(f2.List1.Items)
        f2.Dispose()
    End Sub

    <Fact>
    Public Sub ShowLogOpensTheLoggedLines()
        Log("a line")
        ' Log already wrote to the default Form1. Clicking conShowLog must then show that same
        ' form.
        Program.Forms.Form1.conShowLog.PerformClick()
        Assert.True(Program.Forms.Form1.Visible)
        Assert.Contains("a line", Program.Forms.Form1.List1.Items.Cast(Of String))
    End Sub

    ' Shift+Pause, held for many of Form1's timer ticks, ends the focused window's process and nothing after it.
    <Fact>
    Public Sub ShiftPauseEndsTheFocusedWindowsProcessOnce()
        Dim lines = Program.Forms.Form1.List1.Items
        Dim p As Process = Process.Start("xmessage", "focused")
        ' xdotool waits for the xmessage window and focuses it. It then holds Shift+Pause for half
        ' a second, long enough for several timer ticks.
        Process.Start("xdotool", "search --sync --name ^xmessage$ windowfocus --sync keydown shift sleep 0.2 keydown Pause sleep 0.5 keyup Pause shift")
        Dim until As Date = Now.AddSeconds(3)
        ' Messages are pumped for three seconds so Form1's timer can tick and act on the key
        ' state.
        Do While Now < until
            Application.DoEvents()
        Loop
        Assert.True(p.HasExited)
        ' Exactly one "Terminated" line is allowed, so a held key must not end a second process.
        Assert.Equal(New String() {"Terminated xmessage"}, lines.Cast(Of String).Where(Function(l) l.StartsWith("Terminated")))
    End Sub

    <Fact>
    Public Sub TerminateAllNotSafeSparesListedAndOwnProcess()
        Dim own As String = Process.GetCurrentProcess.ProcessName
        ' Every running name except this process's own is listed, plus "tail". The test process is
        ' therefore spared only by the Id check, and only the later "sleep" is unlisted.
        sSafeProcessNames = Process.GetProcesses.Select(Function(p) p.ProcessName).Where(Function(n) n <> own).Concat({"tail"}).ToArray
        Dim listed As Process = Process.Start("tail", "-f /dev/null")
        Dim unlisted As Process = Process.Start("sleep", "60")
        Threading.Thread.Sleep(500) ' until both have left mono's fork for their own program
        TerminateAllNotSafe()
        Assert.True(unlisted.WaitForExit(5000))
        Assert.False(listed.HasExited)
        Assert.Contains("Terminated sleep", Program.Forms.Form1.List1.Items.Cast(Of String))
        listed.Kill()
    End Sub

    <Fact>
    Public Sub StartupCheckReportsOnlyANewerVersion()
        Dim lines = Program.Forms.Form1.List1.Items
        Using server As New Net.HttpListener
            server.Prefixes.Add("http://localhost:8123/")
            server.Start()
            ' "99.0" is newer. The assembly's own informational version, which ProductVersion
            ' reports, is equal and must add no line.
            For Each sVersion As String In {"99.0", GetType(Form1).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute).InformationalVersion}
                Dim count As Integer = lines.Count
                ' Each pass registers one callback, which answers a single request with that
                ' pass's version.
                server.BeginGetContext(Sub(r)
                                           Dim c As Net.HttpListenerContext = server.EndGetContext(r)
                                           Dim b() As Byte = Text.Encoding.ASCII.GetBytes(sVersion)
                                           c.Response.OutputStream.Write(b, 0, b.Length)
                                           c.Response.Close()
                                       End Sub, Nothing)
                AutoUpdateStartupCheck("http://localhost:8123/apk.html")
                Assert.Equal(If(sVersion = "99.0", count + 1, count), lines.Count)
            Next
        End Using
        ' An equal version logs nothing, so the last line is still the "99.0" report.
        Assert.Contains("99.0", lines(lines.Count - 1).ToString)
        ' The listener has been closed by End Using. The request fails and the Catch logs it.
        AutoUpdateStartupCheck("http://localhost:8123/apk.html")
        Assert.StartsWith("AutoUpdate: could not check", lines(lines.Count - 1).ToString)
    End Sub
End Class
