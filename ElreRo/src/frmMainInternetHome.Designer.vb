<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInternetHome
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainInternetHome))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmP4 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP5 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP4 = New System.Windows.Forms.Label()
        Me.lblP3 = New System.Windows.Forms.Label()
        Me.tmP6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP7 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP1 = New System.Windows.Forms.Label()
        Me.lblP2 = New System.Windows.Forms.Label()
        Me.pic02 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmP1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP8 = New System.Windows.Forms.Timer(Me.components)
        Me.lblID4 = New System.Windows.Forms.Label()
        Me.tmP9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP10 = New System.Windows.Forms.Timer(Me.components)
        Me.lblID3 = New System.Windows.Forms.Label()
        Me.lblID2 = New System.Windows.Forms.Label()
        Me.lblID1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pic01 = New System.Windows.Forms.PictureBox()
        Me.pic03 = New System.Windows.Forms.PictureBox()
        Me.pic04 = New System.Windows.Forms.PictureBox()
        Me.btnMouseSuper = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(495, 47)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(398, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 29)
        Me.btnClose.TabIndex = 34
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tmP4
        '
        Me.tmP4.Interval = 1000
        '
        'tmP5
        '
        Me.tmP5.Interval = 1000
        '
        'tmP3
        '
        Me.tmP3.Interval = 1000
        '
        'tmP2
        '
        Me.tmP2.Interval = 1000
        '
        'lblP4
        '
        Me.lblP4.AutoSize = True
        Me.lblP4.Location = New System.Drawing.Point(371, 21)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(28, 13)
        Me.lblP4.TabIndex = 79
        Me.lblP4.Text = "0.00"
        '
        'lblP3
        '
        Me.lblP3.AutoSize = True
        Me.lblP3.Location = New System.Drawing.Point(253, 22)
        Me.lblP3.Name = "lblP3"
        Me.lblP3.Size = New System.Drawing.Size(28, 13)
        Me.lblP3.TabIndex = 78
        Me.lblP3.Text = "0.00"
        '
        'tmP6
        '
        Me.tmP6.Interval = 1000
        '
        'tmP7
        '
        Me.tmP7.Interval = 1000
        '
        'lblP1
        '
        Me.lblP1.AutoSize = True
        Me.lblP1.Location = New System.Drawing.Point(14, 23)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(28, 13)
        Me.lblP1.TabIndex = 77
        Me.lblP1.Text = "0.00"
        '
        'lblP2
        '
        Me.lblP2.AutoSize = True
        Me.lblP2.Location = New System.Drawing.Point(133, 23)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(28, 13)
        Me.lblP2.TabIndex = 76
        Me.lblP2.Text = "0.00"
        '
        'pic02
        '
        Me.pic02.BackColor = System.Drawing.Color.LawnGreen
        Me.pic02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic02.Location = New System.Drawing.Point(197, 22)
        Me.pic02.Name = "pic02"
        Me.pic02.Size = New System.Drawing.Size(45, 10)
        Me.pic02.TabIndex = 37
        Me.pic02.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(93, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(309, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "PC && Internet Monitoring System"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmP1
        '
        Me.tmP1.Interval = 1000
        '
        'tmP8
        '
        Me.tmP8.Interval = 1000
        '
        'lblID4
        '
        Me.lblID4.AutoSize = True
        Me.lblID4.BackColor = System.Drawing.SystemColors.Control
        Me.lblID4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID4.Location = New System.Drawing.Point(408, 22)
        Me.lblID4.Name = "lblID4"
        Me.lblID4.Size = New System.Drawing.Size(21, 15)
        Me.lblID4.TabIndex = 59
        Me.lblID4.Text = "    "
        Me.lblID4.Visible = False
        '
        'tmP9
        '
        Me.tmP9.Interval = 1000
        '
        'tmP10
        '
        Me.tmP10.Interval = 1000
        '
        'lblID3
        '
        Me.lblID3.AutoSize = True
        Me.lblID3.BackColor = System.Drawing.SystemColors.Control
        Me.lblID3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID3.Location = New System.Drawing.Point(288, 23)
        Me.lblID3.Name = "lblID3"
        Me.lblID3.Size = New System.Drawing.Size(21, 15)
        Me.lblID3.TabIndex = 58
        Me.lblID3.Text = "    "
        Me.lblID3.Visible = False
        '
        'lblID2
        '
        Me.lblID2.AutoSize = True
        Me.lblID2.BackColor = System.Drawing.SystemColors.Control
        Me.lblID2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID2.Location = New System.Drawing.Point(170, 23)
        Me.lblID2.Name = "lblID2"
        Me.lblID2.Size = New System.Drawing.Size(21, 15)
        Me.lblID2.TabIndex = 57
        Me.lblID2.Text = "    "
        Me.lblID2.Visible = False
        '
        'lblID1
        '
        Me.lblID1.AutoSize = True
        Me.lblID1.BackColor = System.Drawing.SystemColors.Control
        Me.lblID1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID1.Location = New System.Drawing.Point(52, 23)
        Me.lblID1.Name = "lblID1"
        Me.lblID1.Size = New System.Drawing.Size(21, 15)
        Me.lblID1.TabIndex = 56
        Me.lblID1.Text = "    "
        Me.lblID1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblID1.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(495, 48)
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'pic01
        '
        Me.pic01.BackColor = System.Drawing.Color.LawnGreen
        Me.pic01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic01.Location = New System.Drawing.Point(77, 21)
        Me.pic01.Name = "pic01"
        Me.pic01.Size = New System.Drawing.Size(45, 10)
        Me.pic01.TabIndex = 38
        Me.pic01.TabStop = False
        '
        'pic03
        '
        Me.pic03.BackColor = System.Drawing.Color.LawnGreen
        Me.pic03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic03.Location = New System.Drawing.Point(315, 22)
        Me.pic03.Name = "pic03"
        Me.pic03.Size = New System.Drawing.Size(45, 10)
        Me.pic03.TabIndex = 36
        Me.pic03.TabStop = False
        '
        'pic04
        '
        Me.pic04.BackColor = System.Drawing.Color.LawnGreen
        Me.pic04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic04.Location = New System.Drawing.Point(435, 21)
        Me.pic04.Name = "pic04"
        Me.pic04.Size = New System.Drawing.Size(45, 10)
        Me.pic04.TabIndex = 35
        Me.pic04.TabStop = False
        '
        'btnMouseSuper
        '
        Me.btnMouseSuper.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMouseSuper.Image = CType(resources.GetObject("btnMouseSuper.Image"), System.Drawing.Image)
        Me.btnMouseSuper.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMouseSuper.Location = New System.Drawing.Point(118, 90)
        Me.btnMouseSuper.Name = "btnMouseSuper"
        Me.btnMouseSuper.Size = New System.Drawing.Size(259, 83)
        Me.btnMouseSuper.TabIndex = 33
        Me.btnMouseSuper.Text = "Remote Control"
        Me.btnMouseSuper.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn01.Image = CType(resources.GetObject("btn01.Image"), System.Drawing.Image)
        Me.btn01.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn01.Location = New System.Drawing.Point(12, 19)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(113, 52)
        Me.btn01.TabIndex = 30
        Me.btn01.Text = "PC-01"
        Me.btn01.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn01.UseVisualStyleBackColor = True
        '
        'btn03
        '
        Me.btn03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn03.Image = CType(resources.GetObject("btn03.Image"), System.Drawing.Image)
        Me.btn03.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn03.Location = New System.Drawing.Point(250, 19)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(113, 52)
        Me.btn03.TabIndex = 25
        Me.btn03.Text = "PC-03"
        Me.btn03.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn03.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblP4)
        Me.GroupBox1.Controls.Add(Me.lblP3)
        Me.GroupBox1.Controls.Add(Me.lblP1)
        Me.GroupBox1.Controls.Add(Me.lblP2)
        Me.GroupBox1.Controls.Add(Me.pic02)
        Me.GroupBox1.Controls.Add(Me.lblID4)
        Me.GroupBox1.Controls.Add(Me.lblID3)
        Me.GroupBox1.Controls.Add(Me.lblID2)
        Me.GroupBox1.Controls.Add(Me.lblID1)
        Me.GroupBox1.Controls.Add(Me.pic01)
        Me.GroupBox1.Controls.Add(Me.pic03)
        Me.GroupBox1.Controls.Add(Me.pic04)
        Me.GroupBox1.Controls.Add(Me.btnMouseSuper)
        Me.GroupBox1.Controls.Add(Me.btn03)
        Me.GroupBox1.Controls.Add(Me.btn04)
        Me.GroupBox1.Controls.Add(Me.btn02)
        Me.GroupBox1.Controls.Add(Me.btn01)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(495, 226)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btn04
        '
        Me.btn04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn04.Image = CType(resources.GetObject("btn04.Image"), System.Drawing.Image)
        Me.btn04.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn04.Location = New System.Drawing.Point(369, 18)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(113, 52)
        Me.btn04.TabIndex = 23
        Me.btn04.Text = "PC-04"
        Me.btn04.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn04.UseVisualStyleBackColor = True
        '
        'btn02
        '
        Me.btn02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn02.Image = CType(resources.GetObject("btn02.Image"), System.Drawing.Image)
        Me.btn02.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn02.Location = New System.Drawing.Point(131, 19)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(113, 52)
        Me.btn02.TabIndex = 27
        Me.btn02.Text = "PC-02"
        Me.btn02.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn02.UseVisualStyleBackColor = True
        '
        'frmMainInternetHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 274)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainInternetHome"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tmP4 As System.Windows.Forms.Timer
    Friend WithEvents tmP5 As System.Windows.Forms.Timer
    Friend WithEvents tmP3 As System.Windows.Forms.Timer
    Friend WithEvents tmP2 As System.Windows.Forms.Timer
    Friend WithEvents lblP4 As System.Windows.Forms.Label
    Friend WithEvents lblP3 As System.Windows.Forms.Label
    Friend WithEvents tmP6 As System.Windows.Forms.Timer
    Friend WithEvents tmP7 As System.Windows.Forms.Timer
    Friend WithEvents lblP1 As System.Windows.Forms.Label
    Friend WithEvents lblP2 As System.Windows.Forms.Label
    Friend WithEvents pic02 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmP1 As System.Windows.Forms.Timer
    Friend WithEvents tmP8 As System.Windows.Forms.Timer
    Friend WithEvents lblID4 As System.Windows.Forms.Label
    Friend WithEvents tmP9 As System.Windows.Forms.Timer
    Friend WithEvents tmP10 As System.Windows.Forms.Timer
    Friend WithEvents lblID3 As System.Windows.Forms.Label
    Friend WithEvents lblID2 As System.Windows.Forms.Label
    Friend WithEvents lblID1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic01 As System.Windows.Forms.PictureBox
    Friend WithEvents pic03 As System.Windows.Forms.PictureBox
    Friend WithEvents pic04 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMouseSuper As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
End Class
