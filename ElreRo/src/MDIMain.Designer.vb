<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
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
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.mnuConsole = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMonitor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRemoteCon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIPAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNetwork = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReset = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.User = New System.Windows.Forms.ToolStripStatusLabel
        Me.toolPack = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusDate = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.tvNetwork = New System.Windows.Forms.TreeView
        Me.pnlNetwork = New System.Windows.Forms.Panel
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsole, Me.mnuMonitor, Me.mnuRemoteCon, Me.mnuBatch, Me.mnuIPAdd, Me.mnuReports, Me.mnuNetwork, Me.mnuReset, Me.mnuExit})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'mnuConsole
        '
        Me.mnuConsole.Name = "mnuConsole"
        Me.mnuConsole.Text = "&Console"
        '
        'mnuMonitor
        '
        Me.mnuMonitor.Name = "mnuMonitor"
        Me.mnuMonitor.Text = "&Monitor"
        '
        'mnuRemoteCon
        '
        Me.mnuRemoteCon.Name = "mnuRemoteCon"
        Me.mnuRemoteCon.Text = "&Remote Control"
        '
        'mnuBatch
        '
        Me.mnuBatch.Name = "mnuBatch"
        Me.mnuBatch.Text = "&Batch Control"
        '
        'mnuIPAdd
        '
        Me.mnuIPAdd.Name = "mnuIPAdd"
        Me.mnuIPAdd.Text = "&IP Address"
        '
        'mnuReports
        '
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Text = "Re&ports"
        '
        'mnuNetwork
        '
        Me.mnuNetwork.Name = "mnuNetwork"
        Me.mnuNetwork.Text = "&Network"
        '
        'mnuReset
        '
        Me.mnuReset.Name = "mnuReset"
        Me.mnuReset.Text = "Reset &Data"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.User, Me.toolPack, Me.StatusDate, Me.StatusTime})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip.TabIndex = 1
        '
        'User
        '
        Me.User.Name = "User"
        Me.User.Spring = True
        Me.User.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'toolPack
        '
        Me.toolPack.Name = "toolPack"
        '
        'StatusDate
        '
        Me.StatusDate.Name = "StatusDate"
        '
        'StatusTime
        '
        Me.StatusTime.Name = "StatusTime"
        '
        'tvNetwork
        '
        Me.tvNetwork.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvNetwork.Name = "tvNetwork"
        Me.tvNetwork.ShowNodeToolTips = True
        Me.tvNetwork.Size = New System.Drawing.Size(180, 554)
        Me.tvNetwork.TabIndex = 2
        Me.tvNetwork.Visible = False
        '
        'pnlNetwork
        '
        Me.pnlNetwork.AutoScroll = True
        Me.pnlNetwork.BackColor = System.Drawing.Color.White
        Me.pnlNetwork.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNetwork.Name = "pnlNetwork"
        Me.pnlNetwork.Size = New System.Drawing.Size(620, 310)
        Me.pnlNetwork.TabIndex = 3
        Me.pnlNetwork.Visible = False
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.pnlNetwork)
        Me.Controls.Add(Me.tvNetwork)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElreRo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoteCon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIPAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNetwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents User As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents toolPack As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tvNetwork As System.Windows.Forms.TreeView
    Friend WithEvents pnlNetwork As System.Windows.Forms.Panel
End Class
