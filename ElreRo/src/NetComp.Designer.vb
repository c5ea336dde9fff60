<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetComp
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NetComp))
        Me.LblIpAdr = New System.Windows.Forms.Label
        Me.PicComp = New System.Windows.Forms.PictureBox
        Me.PicStatus = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblMachineName = New System.Windows.Forms.LinkLabel
        CType(Me.PicComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblIpAdr
        '
        Me.LblIpAdr.AllowDrop = True
        Me.LblIpAdr.BackColor = System.Drawing.Color.Transparent
        Me.LblIpAdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIpAdr.ForeColor = System.Drawing.Color.Yellow
        Me.LblIpAdr.Location = New System.Drawing.Point(7, 71)
        Me.LblIpAdr.Name = "LblIpAdr"
        Me.LblIpAdr.Size = New System.Drawing.Size(96, 16)
        Me.LblIpAdr.TabIndex = 4
        Me.LblIpAdr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicComp
        '
        Me.PicComp.BackColor = System.Drawing.Color.Transparent
        Me.PicComp.Image = CType(resources.GetObject("PicComp.Image"), System.Drawing.Image)
        Me.PicComp.Location = New System.Drawing.Point(31, 3)
        Me.PicComp.Name = "PicComp"
        Me.PicComp.Size = New System.Drawing.Size(49, 48)
        Me.PicComp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicComp.TabIndex = 1
        Me.PicComp.TabStop = False
        '
        'PicStatus
        '
        Me.PicStatus.BackColor = System.Drawing.Color.Transparent
        Me.PicStatus.Location = New System.Drawing.Point(48, 90)
        Me.PicStatus.Name = "PicStatus"
        Me.PicStatus.Size = New System.Drawing.Size(15, 15)
        Me.PicStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStatus.TabIndex = 2
        Me.PicStatus.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LblMachineName)
        Me.Panel1.Controls.Add(Me.LblIpAdr)
        Me.Panel1.Controls.Add(Me.PicComp)
        Me.Panel1.Controls.Add(Me.PicStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(110, 113)
        Me.Panel1.TabIndex = 2
        '
        'LblMachineName
        '
        Me.LblMachineName.LinkColor = System.Drawing.Color.Yellow
        Me.LblMachineName.Location = New System.Drawing.Point(7, 54)
        Me.LblMachineName.Name = "LblMachineName"
        Me.LblMachineName.Size = New System.Drawing.Size(96, 16)
        Me.LblMachineName.TabIndex = 5
        Me.LblMachineName.TabStop = True
        Me.LblMachineName.Text = "Name"
        Me.LblMachineName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NetComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "NetComp"
        Me.Size = New System.Drawing.Size(110, 113)
        CType(Me.PicComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblIpAdr As System.Windows.Forms.Label
    Friend WithEvents PicComp As System.Windows.Forms.PictureBox
    Friend WithEvents PicStatus As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblMachineName As System.Windows.Forms.LinkLabel
End Class
