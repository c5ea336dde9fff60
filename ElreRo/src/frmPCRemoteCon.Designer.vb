<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCRemoteCon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPCRemoteCon))
        Me.PanelHead = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LBox = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbScrCap = New System.Windows.Forms.RadioButton()
        Me.rbProcess = New System.Windows.Forms.RadioButton()
        Me.radTest = New System.Windows.Forms.RadioButton()
        Me.rbLogOff = New System.Windows.Forms.RadioButton()
        Me.rbReboot = New System.Windows.Forms.RadioButton()
        Me.rbShutdown = New System.Windows.Forms.RadioButton()
        Me.rbWarnLast = New System.Windows.Forms.RadioButton()
        Me.rbWarning = New System.Windows.Forms.RadioButton()
        Me.rbStart = New System.Windows.Forms.RadioButton()
        Me.rbBlock = New System.Windows.Forms.RadioButton()
        Me.lblHostName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelHead.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHead
        '
        Me.PanelHead.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PanelHead.Controls.Add(Me.Label1)
        Me.PanelHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHead.Location = New System.Drawing.Point(0, 0)
        Me.PanelHead.Name = "PanelHead"
        Me.PanelHead.Size = New System.Drawing.Size(526, 41)
        Me.PanelHead.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(202, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Remote PC Control"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 338)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PC Listing"
        '
        'LBox
        '
        Me.LBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBox.FormattingEnabled = True
        Me.LBox.Location = New System.Drawing.Point(3, 16)
        Me.LBox.Name = "LBox"
        Me.LBox.Size = New System.Drawing.Size(160, 316)
        Me.LBox.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.btnOK)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.lblHostName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(166, 41)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 338)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Remote Action"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(196, 297)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 35)
        Me.btnClose.TabIndex = 94
        Me.btnClose.Text = "Close"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(35, 297)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(155, 35)
        Me.btnOK.TabIndex = 93
        Me.btnOK.Text = "Execute!!!"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.rbScrCap)
        Me.GroupBox3.Controls.Add(Me.rbProcess)
        Me.GroupBox3.Controls.Add(Me.radTest)
        Me.GroupBox3.Controls.Add(Me.rbLogOff)
        Me.GroupBox3.Controls.Add(Me.rbReboot)
        Me.GroupBox3.Controls.Add(Me.rbShutdown)
        Me.GroupBox3.Controls.Add(Me.rbWarnLast)
        Me.GroupBox3.Controls.Add(Me.rbWarning)
        Me.GroupBox3.Controls.Add(Me.rbStart)
        Me.GroupBox3.Controls.Add(Me.rbBlock)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 227)
        Me.GroupBox3.TabIndex = 92
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Action"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(29, 83)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(302, 10)
        Me.GroupBox4.TabIndex = 118
        Me.GroupBox4.TabStop = False
        '
        'rbScrCap
        '
        Me.rbScrCap.AutoSize = True
        Me.rbScrCap.Location = New System.Drawing.Point(183, 109)
        Me.rbScrCap.Name = "rbScrCap"
        Me.rbScrCap.Size = New System.Drawing.Size(99, 17)
        Me.rbScrCap.TabIndex = 117
        Me.rbScrCap.Text = "Capture Screen"
        '
        'rbProcess
        '
        Me.rbProcess.AutoSize = True
        Me.rbProcess.Location = New System.Drawing.Point(183, 132)
        Me.rbProcess.Name = "rbProcess"
        Me.rbProcess.Size = New System.Drawing.Size(141, 17)
        Me.rbProcess.TabIndex = 116
        Me.rbProcess.Text = "Check Running Program"
        '
        'radTest
        '
        Me.radTest.AutoSize = True
        Me.radTest.Location = New System.Drawing.Point(183, 155)
        Me.radTest.Name = "radTest"
        Me.radTest.Size = New System.Drawing.Size(46, 17)
        Me.radTest.TabIndex = 115
        Me.radTest.Text = "Test"
        Me.radTest.Visible = False
        '
        'rbLogOff
        '
        Me.rbLogOff.AutoSize = True
        Me.rbLogOff.Location = New System.Drawing.Point(29, 109)
        Me.rbLogOff.Name = "rbLogOff"
        Me.rbLogOff.Size = New System.Drawing.Size(74, 17)
        Me.rbLogOff.TabIndex = 114
        Me.rbLogOff.Text = "LogOff PC"
        '
        'rbReboot
        '
        Me.rbReboot.AutoSize = True
        Me.rbReboot.Location = New System.Drawing.Point(29, 132)
        Me.rbReboot.Name = "rbReboot"
        Me.rbReboot.Size = New System.Drawing.Size(77, 17)
        Me.rbReboot.TabIndex = 113
        Me.rbReboot.Text = "Reboot PC"
        '
        'rbShutdown
        '
        Me.rbShutdown.AutoSize = True
        Me.rbShutdown.Location = New System.Drawing.Point(29, 155)
        Me.rbShutdown.Name = "rbShutdown"
        Me.rbShutdown.Size = New System.Drawing.Size(90, 17)
        Me.rbShutdown.TabIndex = 112
        Me.rbShutdown.Text = "Shutdown PC"
        '
        'rbWarnLast
        '
        Me.rbWarnLast.AutoSize = True
        Me.rbWarnLast.Location = New System.Drawing.Point(183, 55)
        Me.rbWarnLast.Name = "rbWarnLast"
        Me.rbWarnLast.Size = New System.Drawing.Size(116, 17)
        Me.rbWarnLast.TabIndex = 107
        Me.rbWarnLast.Text = "Send Last Warning"
        '
        'rbWarning
        '
        Me.rbWarning.AutoSize = True
        Me.rbWarning.Location = New System.Drawing.Point(183, 32)
        Me.rbWarning.Name = "rbWarning"
        Me.rbWarning.Size = New System.Drawing.Size(115, 17)
        Me.rbWarning.TabIndex = 106
        Me.rbWarning.Text = "Send First Warning"
        '
        'rbStart
        '
        Me.rbStart.AutoSize = True
        Me.rbStart.Location = New System.Drawing.Point(29, 55)
        Me.rbStart.Name = "rbStart"
        Me.rbStart.Size = New System.Drawing.Size(129, 17)
        Me.rbStart.TabIndex = 105
        Me.rbStart.Text = "Remove Lock Screen"
        '
        'rbBlock
        '
        Me.rbBlock.AutoSize = True
        Me.rbBlock.Checked = True
        Me.rbBlock.Location = New System.Drawing.Point(29, 32)
        Me.rbBlock.Name = "rbBlock"
        Me.rbBlock.Size = New System.Drawing.Size(86, 17)
        Me.rbBlock.TabIndex = 104
        Me.rbBlock.TabStop = True
        Me.rbBlock.Text = "Lock Screen"
        '
        'lblHostName
        '
        Me.lblHostName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHostName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHostName.Location = New System.Drawing.Point(93, 28)
        Me.lblHostName.Name = "lblHostName"
        Me.lblHostName.Size = New System.Drawing.Size(244, 22)
        Me.lblHostName.TabIndex = 91
        Me.lblHostName.Text = "   "
        Me.lblHostName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "PC Name:"
        '
        'frmPCRemoteCon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 379)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PanelHead)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCRemoteCon"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remote Control"
        Me.PanelHead.ResumeLayout(False)
        Me.PanelHead.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHead As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHostName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBlock As System.Windows.Forms.RadioButton
    Friend WithEvents rbStart As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarnLast As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarning As System.Windows.Forms.RadioButton
    Friend WithEvents rbScrCap As System.Windows.Forms.RadioButton
    Friend WithEvents rbProcess As System.Windows.Forms.RadioButton
    Friend WithEvents radTest As System.Windows.Forms.RadioButton
    Friend WithEvents rbLogOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbReboot As System.Windows.Forms.RadioButton
    Friend WithEvents rbShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
