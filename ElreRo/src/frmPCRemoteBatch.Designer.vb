<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCRemoteBatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPCRemoteBatch))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDelAll = New System.Windows.Forms.Button
        Me.btnAddAll = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstIPFrom = New System.Windows.Forms.ListBox
        Me.lstIPTo = New System.Windows.Forms.ListBox
        Me.radShutdown = New System.Windows.Forms.RadioButton
        Me.radRestart = New System.Windows.Forms.RadioButton
        Me.radUnlock = New System.Windows.Forms.RadioButton
        Me.radLock = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnExecute = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnDelAll)
        Me.GroupBox1.Controls.Add(Me.btnAddAll)
        Me.GroupBox1.Controls.Add(Me.btnDel)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.lstIPFrom)
        Me.GroupBox1.Controls.Add(Me.lstIPTo)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(393, 309)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "IP to Execute"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "IP Listing"
        '
        'btnDelAll
        '
        Me.btnDelAll.Location = New System.Drawing.Point(159, 175)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(75, 33)
        Me.btnDelAll.TabIndex = 5
        Me.btnDelAll.Text = "<<"
        Me.btnDelAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        Me.btnAddAll.Location = New System.Drawing.Point(159, 136)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(75, 33)
        Me.btnAddAll.TabIndex = 4
        Me.btnAddAll.Text = ">>"
        Me.btnAddAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(159, 97)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(75, 33)
        Me.btnDel.TabIndex = 3
        Me.btnDel.Text = "<"
        Me.btnDel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(159, 58)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 33)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = ">"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstIPFrom
        '
        Me.lstIPFrom.FormattingEnabled = True
        Me.lstIPFrom.Location = New System.Drawing.Point(12, 47)
        Me.lstIPFrom.Name = "lstIPFrom"
        Me.lstIPFrom.Size = New System.Drawing.Size(141, 251)
        Me.lstIPFrom.Sorted = True
        Me.lstIPFrom.TabIndex = 1
        '
        'lstIPTo
        '
        Me.lstIPTo.FormattingEnabled = True
        Me.lstIPTo.Location = New System.Drawing.Point(240, 47)
        Me.lstIPTo.Name = "lstIPTo"
        Me.lstIPTo.Size = New System.Drawing.Size(141, 251)
        Me.lstIPTo.Sorted = True
        Me.lstIPTo.TabIndex = 6
        '
        'radShutdown
        '
        Me.radShutdown.AutoSize = True
        Me.radShutdown.Location = New System.Drawing.Point(156, 56)
        Me.radShutdown.Name = "radShutdown"
        Me.radShutdown.Size = New System.Drawing.Size(73, 17)
        Me.radShutdown.TabIndex = 16
        Me.radShutdown.Text = "Shutdown"
        Me.radShutdown.UseVisualStyleBackColor = True
        '
        'radRestart
        '
        Me.radRestart.AutoSize = True
        Me.radRestart.Location = New System.Drawing.Point(156, 30)
        Me.radRestart.Name = "radRestart"
        Me.radRestart.Size = New System.Drawing.Size(59, 17)
        Me.radRestart.TabIndex = 15
        Me.radRestart.Text = "Restart"
        Me.radRestart.UseVisualStyleBackColor = True
        '
        'radUnlock
        '
        Me.radUnlock.AutoSize = True
        Me.radUnlock.Location = New System.Drawing.Point(26, 53)
        Me.radUnlock.Name = "radUnlock"
        Me.radUnlock.Size = New System.Drawing.Size(96, 17)
        Me.radUnlock.TabIndex = 14
        Me.radUnlock.Text = "Unlock Screen"
        Me.radUnlock.UseVisualStyleBackColor = True
        '
        'radLock
        '
        Me.radLock.AutoSize = True
        Me.radLock.Checked = True
        Me.radLock.Location = New System.Drawing.Point(26, 30)
        Me.radLock.Name = "radLock"
        Me.radLock.Size = New System.Drawing.Size(86, 17)
        Me.radLock.TabIndex = 13
        Me.radLock.TabStop = True
        Me.radLock.Text = "Lock Screen"
        Me.radLock.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.btnExecute)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(393, 114)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(266, 65)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(121, 37)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radShutdown)
        Me.GroupBox4.Controls.Add(Me.radLock)
        Me.GroupBox4.Controls.Add(Me.radRestart)
        Me.GroupBox4.Controls.Add(Me.radUnlock)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(257, 91)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select Action"
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(266, 26)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(121, 37)
        Me.btnExecute.TabIndex = 7
        Me.btnExecute.Text = "Execute"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'frmPCRemoteBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 423)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCRemoteBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElreRo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstIPFrom As System.Windows.Forms.ListBox
    Friend WithEvents lstIPTo As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents radShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents radRestart As System.Windows.Forms.RadioButton
    Friend WithEvents radUnlock As System.Windows.Forms.RadioButton
    Friend WithEvents radLock As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
