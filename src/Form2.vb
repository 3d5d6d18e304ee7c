Imports System.IO

Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For iProcess As Integer = 0 To UBound(sSafeProcessNames)
            ' In VB string comparison Nothing equals "", so this skips both empty and missing
            ' entries.
            If sSafeProcessNames(iProcess) <> Nothing Then
                List1.Items.Add(sSafeProcessNames(iProcess))
            End If
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim iProcess As Integer
        Dim sFullList As String = ""
        ' The shared array is rebuilt from the list box. An empty list gives an empty array
        ' (UBound -1), and the Form2_Load loop then runs zero times.
        ReDim sSafeProcessNames(List1.Items.Count - 1)
        For iProcess = 0 To List1.Items.Count - 1
            sSafeProcessNames(iProcess) = List1.Items(iProcess)
            ' Names are joined with vbNewLine without a trailing separator, matching the Split in
            ' Form1_Load.
            If (iProcess <> List1.Items.Count - 1) Then
                sFullList = sFullList & List1.Items(iProcess) & vbNewLine
            Else
                sFullList = sFullList & List1.Items(iProcess)
            End If
        Next
        Dim sFile As String = Application.StartupPath & "\UTP.txt"
        File.WriteAllText(sFile, sFullList)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text.Trim <> "" Then
            List1.Items.Add(TextBox1.Text.Trim)
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Every running process is appended. Names repeat for multiple instances and for processes
        ' already in the list, since no duplicates are filtered.
        For Each p As Process In Process.GetProcesses
            List1.Items.Add(p.ProcessName)
        Next
    End Sub

    Private Sub List1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles List1.KeyDown
        If e.KeyCode = Keys.Delete Then
            Try
                ' The Try guards removal when nothing is selected. Any error there is ignored.
                List1.Items.Remove(List1.SelectedItem)
            Catch

            End Try
        End If
    End Sub
End Class
