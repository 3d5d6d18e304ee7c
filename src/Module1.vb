Imports System.Runtime.InteropServices

''' <summary>
''' Module1 is a module; its members are shared and need no instance. The process routines and
''' update checks report every outcome through Log, so all lines end up in Form1's list.
''' </summary>
Module Module1

    ''' <summary>
    ''' TerminateAllNotSafe spares any process whose name is in this array. Array.IndexOf compares
    ''' the names exactly.
    ''' </summary>
    Public sSafeProcessNames() As String

    <DllImport("user32")> _
    Private Function GetForegroundWindow() As IntPtr
    End Function

    <DllImport("user32")> _
    Private Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    ''' <summary>
    ''' Writes to the default Form1 instance, so messages reach whichever Form1 My.Forms currently
    ''' holds.
    ''' </summary>
    Public Sub Log(ByVal sText As String)
        Form1.List1.Items.Add(sText)
    End Sub

    Public Sub TerminateActiveProcess()
        Dim iProcessId As Integer
        ' Fills iProcessId with the ID of the process that owns the foreground window. The
        ' returned thread id is discarded.
        GetWindowThreadProcessId(GetForegroundWindow(), iProcessId)
        Dim p As Process = Process.GetProcessById(iProcessId)
        ' The name is read before Kill so the log line can still report it.
        Dim sName As String = p.ProcessName
        p.Kill()
        Log("Terminated " & sName)
    End Sub

    Public Sub TerminateAllNotSafe()
        ' Kept so the sweep never kills its own process, even when this program's name is not in
        ' the safe list.
        Dim iOwnId As Integer = Process.GetCurrentProcess.Id
        For Each p As Process In Process.GetProcesses
            ' Each process has its own Try. A process that cannot be killed is logged by Id, and
            ' the loop goes on to the next one.
            Try
                If Array.IndexOf(sSafeProcessNames, p.ProcessName) = -1 And p.Id <> iOwnId Then
                    p.Kill()
                    Log("Terminated " & p.ProcessName)
                End If
            Catch ex As Exception
                Log("Could not terminate " & p.Id & ": " & ex.Message)
            End Try
        Next
    End Sub

    Public Sub AutoUpdateStartupCheck(ByVal sUrl As String)
        Try
            Dim sVersion As String = New Net.WebClient().DownloadString(sUrl).Trim
            If New Version(sVersion) > New Version(Application.ProductVersion) Then
                Form1.NI.ShowBalloonTip(10000, "AutoUpdate", "Version " & sVersion & " is available.", ToolTipIcon.Info)
                Log("AutoUpdate: version " & sVersion & " is available.")
            End If
        Catch ex As Exception
            Log("AutoUpdate: could not check for a new version: " & ex.Message)
        End Try
    End Sub

    Public Sub AutoUpdate(ByVal sUrl As String)
        Try
            Dim sExe As String = Application.ExecutablePath
            Dim client As New Net.WebClient
            ' The download goes to ".new" first, so a failed download leaves the running
            ' executable untouched.
            client.DownloadFile(sUrl, sExe & ".new")
            System.IO.File.Delete(sExe & ".old")
            ' The running file is renamed to ".old" rather than deleted. The new file can then
            ' take its path before Restart.
            System.IO.File.Move(sExe, sExe & ".old")
            System.IO.File.Move(sExe & ".new", sExe)
            Application.Restart()
        Catch ex As Exception
            Log("AutoUpdate: " & ex.Message)
        End Try
    End Sub
End Module
