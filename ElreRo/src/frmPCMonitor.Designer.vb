<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCMonitor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPCMonitor))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnBatch = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPCNo = New System.Windows.Forms.TextBox
        Me.txtClientIP = New System.Windows.Forms.TextBox
        Me.lblMYIP = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbScrCap = New System.Windows.Forms.RadioButton
        Me.rbProcess = New System.Windows.Forms.RadioButton
        Me.radTest = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbBlock = New System.Windows.Forms.RadioButton
        Me.rbStart = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbWarnLast = New System.Windows.Forms.RadioButton
        Me.rbWarning = New System.Windows.Forms.RadioButton
        Me.rbLogOff = New System.Windows.Forms.RadioButton
        Me.rbReboot = New System.Windows.Forms.RadioButton
        Me.rbShutdown = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.btnMgrIP = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Location = New System.Drawing.Point(0, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(713, 10)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBatch)
        Me.GroupBox1.Controls.Add(Me.btnExit)
        Me.GroupBox1.Controls.Add(Me.btnOK)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 389)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(713, 68)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'btnBatch
        '
        Me.btnBatch.Location = New System.Drawing.Point(6, 21)
        Me.btnBatch.Name = "btnBatch"
        Me.btnBatch.Size = New System.Drawing.Size(108, 35)
        Me.btnBatch.TabIndex = 96
        Me.btnBatch.Text = "Batch"
        Me.btnBatch.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Location = New System.Drawing.Point(633, 21)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 35)
        Me.btnExit.TabIndex = 85
        Me.btnExit.Text = "Close"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(472, 21)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(155, 35)
        Me.btnOK.TabIndex = 84
        Me.btnOK.Text = "Execute!!!"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPCNo)
        Me.GroupBox2.Controls.Add(Me.txtClientIP)
        Me.GroupBox2.Controls.Add(Me.lblMYIP)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(713, 357)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(281, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "Client PC/IP No:"
        '
        'txtPCNo
        '
        Me.txtPCNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPCNo.Location = New System.Drawing.Point(376, 51)
        Me.txtPCNo.Name = "txtPCNo"
        Me.txtPCNo.Size = New System.Drawing.Size(87, 26)
        Me.txtPCNo.TabIndex = 92
        '
        'txtClientIP
        '
        Me.txtClientIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientIP.Location = New System.Drawing.Point(469, 51)
        Me.txtClientIP.Name = "txtClientIP"
        Me.txtClientIP.Size = New System.Drawing.Size(228, 26)
        Me.txtClientIP.TabIndex = 90
        '
        'lblMYIP
        '
        Me.lblMYIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMYIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMYIP.Location = New System.Drawing.Point(376, 16)
        Me.lblMYIP.Name = "lblMYIP"
        Me.lblMYIP.Size = New System.Drawing.Size(321, 31)
        Me.lblMYIP.TabIndex = 89
        Me.lblMYIP.Text = "   "
        Me.lblMYIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(269, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Admin PC Address:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbScrCap)
        Me.GroupBox4.Controls.Add(Me.rbProcess)
        Me.GroupBox4.Controls.Add(Me.radTest)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.rbBlock)
        Me.GroupBox4.Controls.Add(Me.rbStart)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.rbWarnLast)
        Me.GroupBox4.Controls.Add(Me.rbWarning)
        Me.GroupBox4.Controls.Add(Me.rbLogOff)
        Me.GroupBox4.Controls.Add(Me.rbReboot)
        Me.GroupBox4.Controls.Add(Me.rbShutdown)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(246, 110)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(464, 244)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Action"
        '
        'rbScrCap
        '
        Me.rbScrCap.AutoSize = True
        Me.rbScrCap.Location = New System.Drawing.Point(154, 142)
        Me.rbScrCap.Name = "rbScrCap"
        Me.rbScrCap.Size = New System.Drawing.Size(99, 17)
        Me.rbScrCap.TabIndex = 119
        Me.rbScrCap.Text = "Capture Screen"
        '
        'rbProcess
        '
        Me.rbProcess.AutoSize = True
        Me.rbProcess.Location = New System.Drawing.Point(154, 165)
        Me.rbProcess.Name = "rbProcess"
        Me.rbProcess.Size = New System.Drawing.Size(141, 17)
        Me.rbProcess.TabIndex = 118
        Me.rbProcess.Text = "Check Running Program"
        '
        'radTest
        '
        Me.radTest.AutoSize = True
        Me.radTest.Location = New System.Drawing.Point(154, 188)
        Me.radTest.Name = "radTest"
        Me.radTest.Size = New System.Drawing.Size(46, 17)
        Me.radTest.TabIndex = 109
        Me.radTest.Text = "Test"
        Me.radTest.Visible = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(154, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(249, 38)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Your session has expired. Request activation from counter."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(154, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(249, 21)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Your session has expired. Click OK to continue."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbBlock
        '
        Me.rbBlock.AutoSize = True
        Me.rbBlock.Checked = True
        Me.rbBlock.Location = New System.Drawing.Point(33, 22)
        Me.rbBlock.Name = "rbBlock"
        Me.rbBlock.Size = New System.Drawing.Size(107, 17)
        Me.rbBlock.TabIndex = 103
        Me.rbBlock.TabStop = True
        Me.rbBlock.Text = "Welcome Screen"
        '
        'rbStart
        '
        Me.rbStart.AutoSize = True
        Me.rbStart.Location = New System.Drawing.Point(209, 22)
        Me.rbStart.Name = "rbStart"
        Me.rbStart.Size = New System.Drawing.Size(64, 17)
        Me.rbStart.TabIndex = 104
        Me.rbStart.Text = "Start PC"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(33, 43)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(405, 10)
        Me.GroupBox5.TabIndex = 102
        Me.GroupBox5.TabStop = False
        '
        'rbWarnLast
        '
        Me.rbWarnLast.AutoSize = True
        Me.rbWarnLast.Location = New System.Drawing.Point(33, 91)
        Me.rbWarnLast.Name = "rbWarnLast"
        Me.rbWarnLast.Size = New System.Drawing.Size(116, 17)
        Me.rbWarnLast.TabIndex = 101
        Me.rbWarnLast.Text = "Send Last Warning"
        '
        'rbWarning
        '
        Me.rbWarning.AutoSize = True
        Me.rbWarning.Location = New System.Drawing.Point(33, 66)
        Me.rbWarning.Name = "rbWarning"
        Me.rbWarning.Size = New System.Drawing.Size(115, 17)
        Me.rbWarning.TabIndex = 100
        Me.rbWarning.Text = "Send First Warning"
        '
        'rbLogOff
        '
        Me.rbLogOff.AutoSize = True
        Me.rbLogOff.Location = New System.Drawing.Point(33, 143)
        Me.rbLogOff.Name = "rbLogOff"
        Me.rbLogOff.Size = New System.Drawing.Size(74, 17)
        Me.rbLogOff.TabIndex = 98
        Me.rbLogOff.Text = "LogOff PC"
        '
        'rbReboot
        '
        Me.rbReboot.AutoSize = True
        Me.rbReboot.Location = New System.Drawing.Point(33, 165)
        Me.rbReboot.Name = "rbReboot"
        Me.rbReboot.Size = New System.Drawing.Size(77, 17)
        Me.rbReboot.TabIndex = 97
        Me.rbReboot.Text = "Reboot PC"
        '
        'rbShutdown
        '
        Me.rbShutdown.AutoSize = True
        Me.rbShutdown.Location = New System.Drawing.Point(33, 187)
        Me.rbShutdown.Name = "rbShutdown"
        Me.rbShutdown.Size = New System.Drawing.Size(90, 17)
        Me.rbShutdown.TabIndex = 96
        Me.rbShutdown.Text = "Shutdown PC"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lv)
        Me.GroupBox3.Controls.Add(Me.btnMgrIP)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox3.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(243, 338)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Client PC No"
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.Location = New System.Drawing.Point(3, 16)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(237, 297)
        Me.lv.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv.TabIndex = 87
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "PC No"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "IP Address"
        Me.ColumnHeader2.Width = 150
        '
        'btnMgrIP
        '
        Me.btnMgrIP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnMgrIP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMgrIP.Location = New System.Drawing.Point(3, 313)
        Me.btnMgrIP.Name = "btnMgrIP"
        Me.btnMgrIP.Size = New System.Drawing.Size(237, 22)
        Me.btnMgrIP.TabIndex = 86
        Me.btnMgrIP.Text = "Manage IP"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(713, 22)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "PC Remote Monitoring"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmPCMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 457)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCMonitor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElreRo"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBlock As System.Windows.Forms.RadioButton
    Friend WithEvents rbStart As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWarnLast As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarning As System.Windows.Forms.RadioButton
    Friend WithEvents rbLogOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbReboot As System.Windows.Forms.RadioButton
    Friend WithEvents rbShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents lblMYIP As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtClientIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnMgrIP As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPCNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radTest As System.Windows.Forms.RadioButton
    Friend WithEvents rbScrCap As System.Windows.Forms.RadioButton
    Friend WithEvents rbProcess As System.Windows.Forms.RadioButton
    Friend WithEvents btnBatch As System.Windows.Forms.Button
End Class
