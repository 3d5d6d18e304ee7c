Imports System.IO
Imports System.Runtime.InteropServices

Public Class Form1

    <DllImport("user32")> _
    Private Shared Function GetAsyncKeyState(ByVal vKey As Integer) As Integer
    End Function
    Dim startButtonState As Integer
    Dim startHoldCount As Integer

    ''' <summary>
    ''' Polled on every timer tick. Holding Shift+End counts ticks up, and specific counts drive a
    ''' five-step countdown that ends in TerminateAllNotSafe. Shift followed by Pause calls
    ''' TerminateActiveProcess. GetAsyncKeyState returns nonzero while a key is down (or was pressed
    ''' since the last poll), so only zero versus nonzero is tested.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim ShiftState As Integer 'Next 3 lines declare variables that will be used in the function, you're probably already familiar with them, or can guess what they do.
            Dim PauseState As Integer
            Dim EndState As Integer
            ShiftState = GetAsyncKeyState(Keys.ShiftKey)
            PauseState = GetAsyncKeyState(Keys.Pause)
            EndState = GetAsyncKeyState(Keys.End) 'End will be key number 0x23

            ' The count grows only while both keys are held on consecutive ticks. Releasing either
            ' key resets it, so the countdown must be held without a break.
            If (ShiftState <> 0) And (EndState <> 0) Then
                startHoldCount += 1
            Else
                startHoldCount = 0
                ' Closing the countdown window whenever the combination is not held means
                ' releasing the keys mid-countdown also hides the digits.
                Numbers.Close()
            End If
            ' The steps are 40 ticks apart: the countdown appears at 150, then 190, 230, 270 and
            ' 310 show 4 to 1, and 350 fires. Counts in between match no case and change nothing.
            Select Case startHoldCount
                Case 150
                    Numbers.Show()
                    Numbers.Label1.Text = "5"
                    PlaySnd(Application.StartupPath & "\sounds\5.wav")
                Case 190
                    Numbers.Label1.Text = "4"
                    PlaySnd(Application.StartupPath & "\sounds\4.wav")
                Case 230
                    Numbers.Label1.Text = "3"
                    PlaySnd(Application.StartupPath & "\sounds\3.wav")
                Case 270
                    Numbers.Label1.Text = "2"
                    PlaySnd(Application.StartupPath & "\sounds\2.wav")
                Case 310
                    Numbers.Label1.Text = "1"
                    PlaySnd(Application.StartupPath & "\sounds\1.wav")
                Case 350
                    Numbers.Label1.Text = "5"
                    Numbers.Close()
                    PlaySnd(Application.StartupPath & "\sounds\0.wav")
                    ' Resetting to zero means that if the keys stay held, another full countdown
                    ' starts from 150 ticks.
                    startHoldCount = 0
                    TerminateAllNotSafe()
            End Select
            ' startButtonState holds the Shift state from the last tick on which Pause was up. So
            ' Shift must already be down before Pause is pressed. Clearing it afterwards makes one
            ' Pause press kill at most one process until Pause is released.
            If (startButtonState <> 0) And (ShiftState <> 0) And (PauseState <> 0) Then TerminateActiveProcess() : startButtonState = 0
            If PauseState = 0 Then startButtonState = ShiftState
        Catch ex As Exception
            Log("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Errors such as a missing wav file are swallowed, so a sound problem never interrupts the
    ''' timer logic.
    ''' </summary>
    Private Sub PlaySnd(ByVal sPath As String)
        Try
            My.Computer.Audio.Play(sPath)
        Catch
        End Try
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user-initiated close is cancelled and turned into hiding to the tray. Closes for
        ' other reasons, such as system shutdown, proceed normally.
        If e.CloseReason = CloseReason.UserClosing Then Me.Hide() : Me.Visible = False : e.Cancel = True
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AutoUpdateStartupCheck("http://autoupdate.updates.example/apk.html")
        NI.Visible = True
        Me.Hide()
        Me.Visible = False
        ' This gives the list one empty element, so UBound in Form2 works even when UTP.txt does
        ' not exist.
        ReDim sSafeProcessNames(0)
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\UTP.txt") Then
            Dim sFile As String = Application.StartupPath & "\UTP.txt"
            Dim sInFile As String = File.ReadAllText(sFile)
            ' One process name per line. Empty entries from blank or trailing lines are skipped
            ' when Form2 loads the list.
            sSafeProcessNames = Split(sInFile, vbNewLine)
        End If
    End Sub

    Private Sub NI_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NI.MouseDoubleClick
        Me.Show()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

    Private Sub conExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conExit.Click
        ' The tray icon is hidden and disposed before End, which stops the process immediately
        ' without normal form closing.
        NI.Visible = False
        NI.Dispose()
        Application.DoEvents()
        End
    End Sub

    Private Sub conShowLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conShowLog.Click
        Me.Show()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

    Private Sub conTrusted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conTrusted.Click
        Form2.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form2.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Start autoupdate?", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
            Try
                AutoUpdate("http://autoupdate.updates.example/apk.dat")
            Catch ex As Exception

            End Try
        End If

    End Sub
End Class
