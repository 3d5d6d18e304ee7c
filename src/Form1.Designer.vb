<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.List1 = New System.Windows.Forms.ListBox
        Me.NI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NIMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.conShowLog = New System.Windows.Forms.ToolStripMenuItem
        Me.conTrusted = New System.Windows.Forms.ToolStripMenuItem
        Me.conExit = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.NIMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 20
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(13, 43)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(317, 212)
        Me.List1.TabIndex = 1
        '
        'NI
        '
        Me.NI.ContextMenuStrip = Me.NIMenu
        Me.NI.Icon = CType(resources.GetObject("NI.Icon"), System.Drawing.Icon)
        Me.NI.Text = "Active Process Killer"
        Me.NI.Visible = True
        '
        'NIMenu
        '
        Me.NIMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.conShowLog, Me.conTrusted, Me.conExit})
        Me.NIMenu.Name = "NIMenu"
        Me.NIMenu.Size = New System.Drawing.Size(153, 92)
        Me.NIMenu.Text = "Active Process Killer"
        '
        'conShowLog
        '
        Me.conShowLog.Name = "conShowLog"
        Me.conShowLog.Size = New System.Drawing.Size(152, 22)
        Me.conShowLog.Text = "Show Log"
        '
        'conTrusted
        '
        Me.conTrusted.Name = "conTrusted"
        Me.conTrusted.Size = New System.Drawing.Size(152, 22)
        Me.conTrusted.Text = "UTP List"
        '
        'conExit
        '
        Me.conExit.Name = "conExit"
        Me.conExit.Size = New System.Drawing.Size(152, 22)
        Me.conExit.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "•Shift + Pause to terminate active process."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(260, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(47, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "UTP"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(275, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "•Hold Shift + End to terminate all terminatable processes."
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(313, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 23)
        Me.Button1.TabIndex = 5
        Me.TT.SetToolTip(Me.Button1, "Click to start AutoUpdate")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TT
        '
        Me.TT.IsBalloon = True
        Me.TT.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.TT.ToolTipTitle = "AutoUpdate"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 264)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ActiveProcessKiller"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.NIMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents NI As System.Windows.Forms.NotifyIcon
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NIMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents conShowLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conTrusted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TT As System.Windows.Forms.ToolTip

End Class
