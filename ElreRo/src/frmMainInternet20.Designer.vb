<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInternet20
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainInternet20))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.tmP4 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP5 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP2 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP7 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmP1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP8 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP10 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.btnMouseSuper = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblP10 = New System.Windows.Forms.Label
        Me.lblP9 = New System.Windows.Forms.Label
        Me.lblP8 = New System.Windows.Forms.Label
        Me.lblP7 = New System.Windows.Forms.Label
        Me.lblP6 = New System.Windows.Forms.Label
        Me.lblID9 = New System.Windows.Forms.Label
        Me.lblID10 = New System.Windows.Forms.Label
        Me.lblID8 = New System.Windows.Forms.Label
        Me.lblID7 = New System.Windows.Forms.Label
        Me.lblID6 = New System.Windows.Forms.Label
        Me.pic09 = New System.Windows.Forms.PictureBox
        Me.pic10 = New System.Windows.Forms.PictureBox
        Me.pic06 = New System.Windows.Forms.PictureBox
        Me.pic07 = New System.Windows.Forms.PictureBox
        Me.pic08 = New System.Windows.Forms.PictureBox
        Me.btn09 = New System.Windows.Forms.Button
        Me.btn10 = New System.Windows.Forms.Button
        Me.btn08 = New System.Windows.Forms.Button
        Me.btn07 = New System.Windows.Forms.Button
        Me.btn06 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblP5 = New System.Windows.Forms.Label
        Me.lblP4 = New System.Windows.Forms.Label
        Me.lblP3 = New System.Windows.Forms.Label
        Me.lblP2 = New System.Windows.Forms.Label
        Me.lblP1 = New System.Windows.Forms.Label
        Me.lblID4 = New System.Windows.Forms.Label
        Me.lblID5 = New System.Windows.Forms.Label
        Me.lblID3 = New System.Windows.Forms.Label
        Me.lblID2 = New System.Windows.Forms.Label
        Me.lblID1 = New System.Windows.Forms.Label
        Me.pic04 = New System.Windows.Forms.PictureBox
        Me.pic05 = New System.Windows.Forms.PictureBox
        Me.pic01 = New System.Windows.Forms.PictureBox
        Me.pic02 = New System.Windows.Forms.PictureBox
        Me.pic03 = New System.Windows.Forms.PictureBox
        Me.btn04 = New System.Windows.Forms.Button
        Me.btn05 = New System.Windows.Forms.Button
        Me.btn03 = New System.Windows.Forms.Button
        Me.btn02 = New System.Windows.Forms.Button
        Me.btn01 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblP20 = New System.Windows.Forms.Label
        Me.lblP19 = New System.Windows.Forms.Label
        Me.lblP18 = New System.Windows.Forms.Label
        Me.lblP17 = New System.Windows.Forms.Label
        Me.lblP16 = New System.Windows.Forms.Label
        Me.lblID19 = New System.Windows.Forms.Label
        Me.lblID20 = New System.Windows.Forms.Label
        Me.lblID18 = New System.Windows.Forms.Label
        Me.lblID17 = New System.Windows.Forms.Label
        Me.lblID16 = New System.Windows.Forms.Label
        Me.pic19 = New System.Windows.Forms.PictureBox
        Me.pic20 = New System.Windows.Forms.PictureBox
        Me.pic16 = New System.Windows.Forms.PictureBox
        Me.pic17 = New System.Windows.Forms.PictureBox
        Me.pic18 = New System.Windows.Forms.PictureBox
        Me.btn19 = New System.Windows.Forms.Button
        Me.btn20 = New System.Windows.Forms.Button
        Me.btn18 = New System.Windows.Forms.Button
        Me.btn17 = New System.Windows.Forms.Button
        Me.btn16 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblP15 = New System.Windows.Forms.Label
        Me.lblP14 = New System.Windows.Forms.Label
        Me.lblP13 = New System.Windows.Forms.Label
        Me.lblP12 = New System.Windows.Forms.Label
        Me.lblP11 = New System.Windows.Forms.Label
        Me.lblID14 = New System.Windows.Forms.Label
        Me.lblID15 = New System.Windows.Forms.Label
        Me.lblID13 = New System.Windows.Forms.Label
        Me.lblID12 = New System.Windows.Forms.Label
        Me.lblID11 = New System.Windows.Forms.Label
        Me.pic14 = New System.Windows.Forms.PictureBox
        Me.pic15 = New System.Windows.Forms.PictureBox
        Me.pic11 = New System.Windows.Forms.PictureBox
        Me.pic12 = New System.Windows.Forms.PictureBox
        Me.pic13 = New System.Windows.Forms.PictureBox
        Me.btn14 = New System.Windows.Forms.Button
        Me.btn15 = New System.Windows.Forms.Button
        Me.btn13 = New System.Windows.Forms.Button
        Me.btn12 = New System.Windows.Forms.Button
        Me.btn11 = New System.Windows.Forms.Button
        Me.tmP11 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP12 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP13 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP14 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP15 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP16 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP17 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP18 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP19 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP20 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pic19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pic14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 434)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(618, 47)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(520, 12)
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
        'tmP6
        '
        Me.tmP6.Interval = 1000
        '
        'tmP7
        '
        Me.tmP7.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(98, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(422, 31)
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
        'tmP9
        '
        Me.tmP9.Interval = 1000
        '
        'tmP10
        '
        Me.tmP10.Interval = 1000
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(618, 49)
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'btnMouseSuper
        '
        Me.btnMouseSuper.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMouseSuper.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMouseSuper.Image = CType(resources.GetObject("btnMouseSuper.Image"), System.Drawing.Image)
        Me.btnMouseSuper.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMouseSuper.Location = New System.Drawing.Point(165, 174)
        Me.btnMouseSuper.Name = "btnMouseSuper"
        Me.btnMouseSuper.Size = New System.Drawing.Size(290, 48)
        Me.btnMouseSuper.TabIndex = 33
        Me.btnMouseSuper.Text = "Remote Control"
        Me.btnMouseSuper.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnMouseSuper)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(618, 385)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.lblP10)
        Me.GroupBox6.Controls.Add(Me.lblP9)
        Me.GroupBox6.Controls.Add(Me.lblP8)
        Me.GroupBox6.Controls.Add(Me.lblP7)
        Me.GroupBox6.Controls.Add(Me.lblP6)
        Me.GroupBox6.Controls.Add(Me.lblID9)
        Me.GroupBox6.Controls.Add(Me.lblID10)
        Me.GroupBox6.Controls.Add(Me.lblID8)
        Me.GroupBox6.Controls.Add(Me.lblID7)
        Me.GroupBox6.Controls.Add(Me.lblID6)
        Me.GroupBox6.Controls.Add(Me.pic09)
        Me.GroupBox6.Controls.Add(Me.pic10)
        Me.GroupBox6.Controls.Add(Me.pic06)
        Me.GroupBox6.Controls.Add(Me.pic07)
        Me.GroupBox6.Controls.Add(Me.pic08)
        Me.GroupBox6.Controls.Add(Me.btn09)
        Me.GroupBox6.Controls.Add(Me.btn10)
        Me.GroupBox6.Controls.Add(Me.btn08)
        Me.GroupBox6.Controls.Add(Me.btn07)
        Me.GroupBox6.Controls.Add(Me.btn06)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(605, 88)
        Me.GroupBox6.TabIndex = 89
        Me.GroupBox6.TabStop = False
        '
        'lblP10
        '
        Me.lblP10.AutoSize = True
        Me.lblP10.Location = New System.Drawing.Point(549, 30)
        Me.lblP10.Name = "lblP10"
        Me.lblP10.Size = New System.Drawing.Size(28, 13)
        Me.lblP10.TabIndex = 105
        Me.lblP10.Text = "0.00"
        '
        'lblP9
        '
        Me.lblP9.AutoSize = True
        Me.lblP9.Location = New System.Drawing.Point(429, 31)
        Me.lblP9.Name = "lblP9"
        Me.lblP9.Size = New System.Drawing.Size(28, 13)
        Me.lblP9.TabIndex = 104
        Me.lblP9.Text = "0.00"
        '
        'lblP8
        '
        Me.lblP8.AutoSize = True
        Me.lblP8.Location = New System.Drawing.Point(309, 31)
        Me.lblP8.Name = "lblP8"
        Me.lblP8.Size = New System.Drawing.Size(28, 13)
        Me.lblP8.TabIndex = 103
        Me.lblP8.Text = "0.00"
        '
        'lblP7
        '
        Me.lblP7.AutoSize = True
        Me.lblP7.Location = New System.Drawing.Point(190, 32)
        Me.lblP7.Name = "lblP7"
        Me.lblP7.Size = New System.Drawing.Size(28, 13)
        Me.lblP7.TabIndex = 102
        Me.lblP7.Text = "0.00"
        '
        'lblP6
        '
        Me.lblP6.AutoSize = True
        Me.lblP6.Location = New System.Drawing.Point(71, 32)
        Me.lblP6.Name = "lblP6"
        Me.lblP6.Size = New System.Drawing.Size(28, 13)
        Me.lblP6.TabIndex = 101
        Me.lblP6.Text = "0.00"
        '
        'lblID9
        '
        Me.lblID9.AutoSize = True
        Me.lblID9.BackColor = System.Drawing.SystemColors.Control
        Me.lblID9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID9.Location = New System.Drawing.Point(381, 50)
        Me.lblID9.Name = "lblID9"
        Me.lblID9.Size = New System.Drawing.Size(21, 15)
        Me.lblID9.TabIndex = 100
        Me.lblID9.Text = "    "
        Me.lblID9.Visible = False
        '
        'lblID10
        '
        Me.lblID10.AutoSize = True
        Me.lblID10.BackColor = System.Drawing.SystemColors.Control
        Me.lblID10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID10.Location = New System.Drawing.Point(501, 50)
        Me.lblID10.Name = "lblID10"
        Me.lblID10.Size = New System.Drawing.Size(21, 15)
        Me.lblID10.TabIndex = 99
        Me.lblID10.Text = "    "
        Me.lblID10.Visible = False
        '
        'lblID8
        '
        Me.lblID8.AutoSize = True
        Me.lblID8.BackColor = System.Drawing.SystemColors.Control
        Me.lblID8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID8.Location = New System.Drawing.Point(262, 50)
        Me.lblID8.Name = "lblID8"
        Me.lblID8.Size = New System.Drawing.Size(21, 15)
        Me.lblID8.TabIndex = 98
        Me.lblID8.Text = "    "
        Me.lblID8.Visible = False
        '
        'lblID7
        '
        Me.lblID7.AutoSize = True
        Me.lblID7.BackColor = System.Drawing.SystemColors.Control
        Me.lblID7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID7.Location = New System.Drawing.Point(142, 50)
        Me.lblID7.Name = "lblID7"
        Me.lblID7.Size = New System.Drawing.Size(21, 15)
        Me.lblID7.TabIndex = 97
        Me.lblID7.Text = "    "
        Me.lblID7.Visible = False
        '
        'lblID6
        '
        Me.lblID6.AutoSize = True
        Me.lblID6.BackColor = System.Drawing.SystemColors.Control
        Me.lblID6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID6.Location = New System.Drawing.Point(20, 50)
        Me.lblID6.Name = "lblID6"
        Me.lblID6.Size = New System.Drawing.Size(21, 15)
        Me.lblID6.TabIndex = 96
        Me.lblID6.Text = "    "
        Me.lblID6.Visible = False
        '
        'pic09
        '
        Me.pic09.BackColor = System.Drawing.Color.LawnGreen
        Me.pic09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic09.Location = New System.Drawing.Point(428, 20)
        Me.pic09.Name = "pic09"
        Me.pic09.Size = New System.Drawing.Size(45, 10)
        Me.pic09.TabIndex = 95
        Me.pic09.TabStop = False
        '
        'pic10
        '
        Me.pic10.BackColor = System.Drawing.Color.LawnGreen
        Me.pic10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic10.Location = New System.Drawing.Point(547, 19)
        Me.pic10.Name = "pic10"
        Me.pic10.Size = New System.Drawing.Size(45, 10)
        Me.pic10.TabIndex = 94
        Me.pic10.TabStop = False
        '
        'pic06
        '
        Me.pic06.BackColor = System.Drawing.Color.LawnGreen
        Me.pic06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic06.Location = New System.Drawing.Point(70, 22)
        Me.pic06.Name = "pic06"
        Me.pic06.Size = New System.Drawing.Size(45, 10)
        Me.pic06.TabIndex = 93
        Me.pic06.TabStop = False
        '
        'pic07
        '
        Me.pic07.BackColor = System.Drawing.Color.LawnGreen
        Me.pic07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic07.Location = New System.Drawing.Point(189, 22)
        Me.pic07.Name = "pic07"
        Me.pic07.Size = New System.Drawing.Size(45, 10)
        Me.pic07.TabIndex = 92
        Me.pic07.TabStop = False
        '
        'pic08
        '
        Me.pic08.BackColor = System.Drawing.Color.LawnGreen
        Me.pic08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic08.Location = New System.Drawing.Point(308, 22)
        Me.pic08.Name = "pic08"
        Me.pic08.Size = New System.Drawing.Size(45, 10)
        Me.pic08.TabIndex = 91
        Me.pic08.TabStop = False
        '
        'btn09
        '
        Me.btn09.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn09.Image = CType(resources.GetObject("btn09.Image"), System.Drawing.Image)
        Me.btn09.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn09.Location = New System.Drawing.Point(362, 17)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(113, 54)
        Me.btn09.TabIndex = 90
        Me.btn09.Text = "PC-09"
        Me.btn09.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn09.UseVisualStyleBackColor = True
        '
        'btn10
        '
        Me.btn10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn10.Image = CType(resources.GetObject("btn10.Image"), System.Drawing.Image)
        Me.btn10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn10.Location = New System.Drawing.Point(481, 15)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(113, 56)
        Me.btn10.TabIndex = 89
        Me.btn10.Text = "PC-10"
        Me.btn10.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn10.UseVisualStyleBackColor = True
        '
        'btn08
        '
        Me.btn08.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn08.Image = CType(resources.GetObject("btn08.Image"), System.Drawing.Image)
        Me.btn08.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn08.Location = New System.Drawing.Point(243, 19)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(113, 52)
        Me.btn08.TabIndex = 88
        Me.btn08.Text = "PC-08"
        Me.btn08.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn08.UseVisualStyleBackColor = True
        '
        'btn07
        '
        Me.btn07.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn07.Image = CType(resources.GetObject("btn07.Image"), System.Drawing.Image)
        Me.btn07.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn07.Location = New System.Drawing.Point(124, 19)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(113, 52)
        Me.btn07.TabIndex = 87
        Me.btn07.Text = "PC-07"
        Me.btn07.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn07.UseVisualStyleBackColor = True
        '
        'btn06
        '
        Me.btn06.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn06.Image = CType(resources.GetObject("btn06.Image"), System.Drawing.Image)
        Me.btn06.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn06.Location = New System.Drawing.Point(5, 19)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(113, 52)
        Me.btn06.TabIndex = 86
        Me.btn06.Text = "PC-06"
        Me.btn06.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn06.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.lblP5)
        Me.GroupBox5.Controls.Add(Me.lblP4)
        Me.GroupBox5.Controls.Add(Me.lblP3)
        Me.GroupBox5.Controls.Add(Me.lblP2)
        Me.GroupBox5.Controls.Add(Me.lblP1)
        Me.GroupBox5.Controls.Add(Me.lblID4)
        Me.GroupBox5.Controls.Add(Me.lblID5)
        Me.GroupBox5.Controls.Add(Me.lblID3)
        Me.GroupBox5.Controls.Add(Me.lblID2)
        Me.GroupBox5.Controls.Add(Me.lblID1)
        Me.GroupBox5.Controls.Add(Me.pic04)
        Me.GroupBox5.Controls.Add(Me.pic05)
        Me.GroupBox5.Controls.Add(Me.pic01)
        Me.GroupBox5.Controls.Add(Me.pic02)
        Me.GroupBox5.Controls.Add(Me.pic03)
        Me.GroupBox5.Controls.Add(Me.btn04)
        Me.GroupBox5.Controls.Add(Me.btn05)
        Me.GroupBox5.Controls.Add(Me.btn03)
        Me.GroupBox5.Controls.Add(Me.btn02)
        Me.GroupBox5.Controls.Add(Me.btn01)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(605, 88)
        Me.GroupBox5.TabIndex = 88
        Me.GroupBox5.TabStop = False
        '
        'lblP5
        '
        Me.lblP5.AutoSize = True
        Me.lblP5.Location = New System.Drawing.Point(546, 30)
        Me.lblP5.Name = "lblP5"
        Me.lblP5.Size = New System.Drawing.Size(28, 13)
        Me.lblP5.TabIndex = 105
        Me.lblP5.Text = "0.00"
        '
        'lblP4
        '
        Me.lblP4.AutoSize = True
        Me.lblP4.Location = New System.Drawing.Point(427, 31)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(28, 13)
        Me.lblP4.TabIndex = 104
        Me.lblP4.Text = "0.00"
        '
        'lblP3
        '
        Me.lblP3.AutoSize = True
        Me.lblP3.Location = New System.Drawing.Point(308, 32)
        Me.lblP3.Name = "lblP3"
        Me.lblP3.Size = New System.Drawing.Size(28, 13)
        Me.lblP3.TabIndex = 103
        Me.lblP3.Text = "0.00"
        '
        'lblP2
        '
        Me.lblP2.AutoSize = True
        Me.lblP2.Location = New System.Drawing.Point(190, 32)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(28, 13)
        Me.lblP2.TabIndex = 102
        Me.lblP2.Text = "0.00"
        '
        'lblP1
        '
        Me.lblP1.AutoSize = True
        Me.lblP1.BackColor = System.Drawing.Color.Transparent
        Me.lblP1.Location = New System.Drawing.Point(70, 31)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(28, 13)
        Me.lblP1.TabIndex = 101
        Me.lblP1.Text = "0.00"
        '
        'lblID4
        '
        Me.lblID4.AutoSize = True
        Me.lblID4.BackColor = System.Drawing.SystemColors.Control
        Me.lblID4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID4.Location = New System.Drawing.Point(381, 49)
        Me.lblID4.Name = "lblID4"
        Me.lblID4.Size = New System.Drawing.Size(21, 15)
        Me.lblID4.TabIndex = 100
        Me.lblID4.Text = "    "
        Me.lblID4.Visible = False
        '
        'lblID5
        '
        Me.lblID5.AutoSize = True
        Me.lblID5.BackColor = System.Drawing.SystemColors.Control
        Me.lblID5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID5.Location = New System.Drawing.Point(501, 49)
        Me.lblID5.Name = "lblID5"
        Me.lblID5.Size = New System.Drawing.Size(21, 15)
        Me.lblID5.TabIndex = 99
        Me.lblID5.Text = "    "
        Me.lblID5.Visible = False
        '
        'lblID3
        '
        Me.lblID3.AutoSize = True
        Me.lblID3.BackColor = System.Drawing.SystemColors.Control
        Me.lblID3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID3.Location = New System.Drawing.Point(262, 49)
        Me.lblID3.Name = "lblID3"
        Me.lblID3.Size = New System.Drawing.Size(21, 15)
        Me.lblID3.TabIndex = 98
        Me.lblID3.Text = "    "
        Me.lblID3.Visible = False
        '
        'lblID2
        '
        Me.lblID2.AutoSize = True
        Me.lblID2.BackColor = System.Drawing.SystemColors.Control
        Me.lblID2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID2.Location = New System.Drawing.Point(142, 49)
        Me.lblID2.Name = "lblID2"
        Me.lblID2.Size = New System.Drawing.Size(21, 15)
        Me.lblID2.TabIndex = 97
        Me.lblID2.Text = "    "
        Me.lblID2.Visible = False
        '
        'lblID1
        '
        Me.lblID1.AutoSize = True
        Me.lblID1.BackColor = System.Drawing.SystemColors.Control
        Me.lblID1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID1.Location = New System.Drawing.Point(20, 49)
        Me.lblID1.Name = "lblID1"
        Me.lblID1.Size = New System.Drawing.Size(21, 15)
        Me.lblID1.TabIndex = 96
        Me.lblID1.Text = "    "
        Me.lblID1.Visible = False
        '
        'pic04
        '
        Me.pic04.BackColor = System.Drawing.Color.LawnGreen
        Me.pic04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic04.Location = New System.Drawing.Point(428, 20)
        Me.pic04.Name = "pic04"
        Me.pic04.Size = New System.Drawing.Size(45, 10)
        Me.pic04.TabIndex = 95
        Me.pic04.TabStop = False
        '
        'pic05
        '
        Me.pic05.BackColor = System.Drawing.Color.LawnGreen
        Me.pic05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic05.Location = New System.Drawing.Point(547, 19)
        Me.pic05.Name = "pic05"
        Me.pic05.Size = New System.Drawing.Size(45, 10)
        Me.pic05.TabIndex = 94
        Me.pic05.TabStop = False
        '
        'pic01
        '
        Me.pic01.BackColor = System.Drawing.Color.LawnGreen
        Me.pic01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic01.Location = New System.Drawing.Point(70, 22)
        Me.pic01.Name = "pic01"
        Me.pic01.Size = New System.Drawing.Size(45, 10)
        Me.pic01.TabIndex = 93
        Me.pic01.TabStop = False
        '
        'pic02
        '
        Me.pic02.BackColor = System.Drawing.Color.LawnGreen
        Me.pic02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic02.Location = New System.Drawing.Point(189, 22)
        Me.pic02.Name = "pic02"
        Me.pic02.Size = New System.Drawing.Size(45, 10)
        Me.pic02.TabIndex = 92
        Me.pic02.TabStop = False
        '
        'pic03
        '
        Me.pic03.BackColor = System.Drawing.Color.LawnGreen
        Me.pic03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic03.Location = New System.Drawing.Point(308, 22)
        Me.pic03.Name = "pic03"
        Me.pic03.Size = New System.Drawing.Size(45, 10)
        Me.pic03.TabIndex = 91
        Me.pic03.TabStop = False
        '
        'btn04
        '
        Me.btn04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn04.Image = CType(resources.GetObject("btn04.Image"), System.Drawing.Image)
        Me.btn04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn04.Location = New System.Drawing.Point(362, 17)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(113, 54)
        Me.btn04.TabIndex = 90
        Me.btn04.Text = "PC-04"
        Me.btn04.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn04.UseVisualStyleBackColor = True
        '
        'btn05
        '
        Me.btn05.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn05.Image = CType(resources.GetObject("btn05.Image"), System.Drawing.Image)
        Me.btn05.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn05.Location = New System.Drawing.Point(481, 15)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(113, 56)
        Me.btn05.TabIndex = 89
        Me.btn05.Text = "PC-05"
        Me.btn05.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn05.UseVisualStyleBackColor = True
        '
        'btn03
        '
        Me.btn03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn03.Image = CType(resources.GetObject("btn03.Image"), System.Drawing.Image)
        Me.btn03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn03.Location = New System.Drawing.Point(243, 19)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(113, 52)
        Me.btn03.TabIndex = 88
        Me.btn03.Text = "PC-03"
        Me.btn03.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn03.UseVisualStyleBackColor = True
        '
        'btn02
        '
        Me.btn02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn02.Image = CType(resources.GetObject("btn02.Image"), System.Drawing.Image)
        Me.btn02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn02.Location = New System.Drawing.Point(124, 19)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(113, 52)
        Me.btn02.TabIndex = 87
        Me.btn02.Text = "PC-02"
        Me.btn02.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn02.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn01.Image = CType(resources.GetObject("btn01.Image"), System.Drawing.Image)
        Me.btn01.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn01.Location = New System.Drawing.Point(5, 19)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(113, 52)
        Me.btn01.TabIndex = 86
        Me.btn01.Text = "PC-01"
        Me.btn01.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn01.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.lblP20)
        Me.GroupBox4.Controls.Add(Me.lblP19)
        Me.GroupBox4.Controls.Add(Me.lblP18)
        Me.GroupBox4.Controls.Add(Me.lblP17)
        Me.GroupBox4.Controls.Add(Me.lblP16)
        Me.GroupBox4.Controls.Add(Me.lblID19)
        Me.GroupBox4.Controls.Add(Me.lblID20)
        Me.GroupBox4.Controls.Add(Me.lblID18)
        Me.GroupBox4.Controls.Add(Me.lblID17)
        Me.GroupBox4.Controls.Add(Me.lblID16)
        Me.GroupBox4.Controls.Add(Me.pic19)
        Me.GroupBox4.Controls.Add(Me.pic20)
        Me.GroupBox4.Controls.Add(Me.pic16)
        Me.GroupBox4.Controls.Add(Me.pic17)
        Me.GroupBox4.Controls.Add(Me.pic18)
        Me.GroupBox4.Controls.Add(Me.btn19)
        Me.GroupBox4.Controls.Add(Me.btn20)
        Me.GroupBox4.Controls.Add(Me.btn18)
        Me.GroupBox4.Controls.Add(Me.btn17)
        Me.GroupBox4.Controls.Add(Me.btn16)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(605, 88)
        Me.GroupBox4.TabIndex = 87
        Me.GroupBox4.TabStop = False
        '
        'lblP20
        '
        Me.lblP20.AutoSize = True
        Me.lblP20.Location = New System.Drawing.Point(548, 30)
        Me.lblP20.Name = "lblP20"
        Me.lblP20.Size = New System.Drawing.Size(28, 13)
        Me.lblP20.TabIndex = 105
        Me.lblP20.Text = "0.00"
        '
        'lblP19
        '
        Me.lblP19.AutoSize = True
        Me.lblP19.Location = New System.Drawing.Point(428, 30)
        Me.lblP19.Name = "lblP19"
        Me.lblP19.Size = New System.Drawing.Size(28, 13)
        Me.lblP19.TabIndex = 104
        Me.lblP19.Text = "0.00"
        '
        'lblP18
        '
        Me.lblP18.AutoSize = True
        Me.lblP18.Location = New System.Drawing.Point(309, 32)
        Me.lblP18.Name = "lblP18"
        Me.lblP18.Size = New System.Drawing.Size(28, 13)
        Me.lblP18.TabIndex = 103
        Me.lblP18.Text = "0.00"
        '
        'lblP17
        '
        Me.lblP17.AutoSize = True
        Me.lblP17.Location = New System.Drawing.Point(190, 32)
        Me.lblP17.Name = "lblP17"
        Me.lblP17.Size = New System.Drawing.Size(28, 13)
        Me.lblP17.TabIndex = 102
        Me.lblP17.Text = "0.00"
        '
        'lblP16
        '
        Me.lblP16.AutoSize = True
        Me.lblP16.Location = New System.Drawing.Point(71, 32)
        Me.lblP16.Name = "lblP16"
        Me.lblP16.Size = New System.Drawing.Size(28, 13)
        Me.lblP16.TabIndex = 101
        Me.lblP16.Text = "0.00"
        '
        'lblID19
        '
        Me.lblID19.AutoSize = True
        Me.lblID19.BackColor = System.Drawing.SystemColors.Control
        Me.lblID19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID19.Location = New System.Drawing.Point(381, 49)
        Me.lblID19.Name = "lblID19"
        Me.lblID19.Size = New System.Drawing.Size(21, 15)
        Me.lblID19.TabIndex = 100
        Me.lblID19.Text = "    "
        Me.lblID19.Visible = False
        '
        'lblID20
        '
        Me.lblID20.AutoSize = True
        Me.lblID20.BackColor = System.Drawing.SystemColors.Control
        Me.lblID20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID20.Location = New System.Drawing.Point(501, 49)
        Me.lblID20.Name = "lblID20"
        Me.lblID20.Size = New System.Drawing.Size(21, 15)
        Me.lblID20.TabIndex = 99
        Me.lblID20.Text = "    "
        Me.lblID20.Visible = False
        '
        'lblID18
        '
        Me.lblID18.AutoSize = True
        Me.lblID18.BackColor = System.Drawing.SystemColors.Control
        Me.lblID18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID18.Location = New System.Drawing.Point(262, 49)
        Me.lblID18.Name = "lblID18"
        Me.lblID18.Size = New System.Drawing.Size(21, 15)
        Me.lblID18.TabIndex = 98
        Me.lblID18.Text = "    "
        Me.lblID18.Visible = False
        '
        'lblID17
        '
        Me.lblID17.AutoSize = True
        Me.lblID17.BackColor = System.Drawing.SystemColors.Control
        Me.lblID17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID17.Location = New System.Drawing.Point(142, 49)
        Me.lblID17.Name = "lblID17"
        Me.lblID17.Size = New System.Drawing.Size(21, 15)
        Me.lblID17.TabIndex = 97
        Me.lblID17.Text = "    "
        Me.lblID17.Visible = False
        '
        'lblID16
        '
        Me.lblID16.AutoSize = True
        Me.lblID16.BackColor = System.Drawing.SystemColors.Control
        Me.lblID16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID16.Location = New System.Drawing.Point(20, 49)
        Me.lblID16.Name = "lblID16"
        Me.lblID16.Size = New System.Drawing.Size(21, 15)
        Me.lblID16.TabIndex = 96
        Me.lblID16.Text = "    "
        Me.lblID16.Visible = False
        '
        'pic19
        '
        Me.pic19.BackColor = System.Drawing.Color.LawnGreen
        Me.pic19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic19.Location = New System.Drawing.Point(428, 20)
        Me.pic19.Name = "pic19"
        Me.pic19.Size = New System.Drawing.Size(45, 10)
        Me.pic19.TabIndex = 95
        Me.pic19.TabStop = False
        '
        'pic20
        '
        Me.pic20.BackColor = System.Drawing.Color.LawnGreen
        Me.pic20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic20.Location = New System.Drawing.Point(547, 19)
        Me.pic20.Name = "pic20"
        Me.pic20.Size = New System.Drawing.Size(45, 10)
        Me.pic20.TabIndex = 94
        Me.pic20.TabStop = False
        '
        'pic16
        '
        Me.pic16.BackColor = System.Drawing.Color.LawnGreen
        Me.pic16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic16.Location = New System.Drawing.Point(70, 22)
        Me.pic16.Name = "pic16"
        Me.pic16.Size = New System.Drawing.Size(45, 10)
        Me.pic16.TabIndex = 93
        Me.pic16.TabStop = False
        '
        'pic17
        '
        Me.pic17.BackColor = System.Drawing.Color.LawnGreen
        Me.pic17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic17.Location = New System.Drawing.Point(189, 22)
        Me.pic17.Name = "pic17"
        Me.pic17.Size = New System.Drawing.Size(45, 10)
        Me.pic17.TabIndex = 92
        Me.pic17.TabStop = False
        '
        'pic18
        '
        Me.pic18.BackColor = System.Drawing.Color.LawnGreen
        Me.pic18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic18.Location = New System.Drawing.Point(308, 22)
        Me.pic18.Name = "pic18"
        Me.pic18.Size = New System.Drawing.Size(45, 10)
        Me.pic18.TabIndex = 91
        Me.pic18.TabStop = False
        '
        'btn19
        '
        Me.btn19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn19.Image = CType(resources.GetObject("btn19.Image"), System.Drawing.Image)
        Me.btn19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn19.Location = New System.Drawing.Point(362, 17)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(113, 54)
        Me.btn19.TabIndex = 90
        Me.btn19.Text = "PC-19"
        Me.btn19.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn19.UseVisualStyleBackColor = True
        '
        'btn20
        '
        Me.btn20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn20.Image = CType(resources.GetObject("btn20.Image"), System.Drawing.Image)
        Me.btn20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn20.Location = New System.Drawing.Point(481, 15)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(113, 56)
        Me.btn20.TabIndex = 89
        Me.btn20.Text = "PC-20"
        Me.btn20.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn20.UseVisualStyleBackColor = True
        '
        'btn18
        '
        Me.btn18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn18.Image = CType(resources.GetObject("btn18.Image"), System.Drawing.Image)
        Me.btn18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn18.Location = New System.Drawing.Point(243, 19)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(113, 52)
        Me.btn18.TabIndex = 88
        Me.btn18.Text = "PC-18"
        Me.btn18.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn18.UseVisualStyleBackColor = True
        '
        'btn17
        '
        Me.btn17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn17.Image = CType(resources.GetObject("btn17.Image"), System.Drawing.Image)
        Me.btn17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn17.Location = New System.Drawing.Point(124, 19)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(113, 52)
        Me.btn17.TabIndex = 87
        Me.btn17.Text = "PC-17"
        Me.btn17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn17.UseVisualStyleBackColor = True
        '
        'btn16
        '
        Me.btn16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn16.Image = CType(resources.GetObject("btn16.Image"), System.Drawing.Image)
        Me.btn16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn16.Location = New System.Drawing.Point(5, 19)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(113, 52)
        Me.btn16.TabIndex = 86
        Me.btn16.Text = "PC-16"
        Me.btn16.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn16.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.lblP15)
        Me.GroupBox3.Controls.Add(Me.lblP14)
        Me.GroupBox3.Controls.Add(Me.lblP13)
        Me.GroupBox3.Controls.Add(Me.lblP12)
        Me.GroupBox3.Controls.Add(Me.lblP11)
        Me.GroupBox3.Controls.Add(Me.lblID14)
        Me.GroupBox3.Controls.Add(Me.lblID15)
        Me.GroupBox3.Controls.Add(Me.lblID13)
        Me.GroupBox3.Controls.Add(Me.lblID12)
        Me.GroupBox3.Controls.Add(Me.lblID11)
        Me.GroupBox3.Controls.Add(Me.pic14)
        Me.GroupBox3.Controls.Add(Me.pic15)
        Me.GroupBox3.Controls.Add(Me.pic11)
        Me.GroupBox3.Controls.Add(Me.pic12)
        Me.GroupBox3.Controls.Add(Me.pic13)
        Me.GroupBox3.Controls.Add(Me.btn14)
        Me.GroupBox3.Controls.Add(Me.btn15)
        Me.GroupBox3.Controls.Add(Me.btn13)
        Me.GroupBox3.Controls.Add(Me.btn12)
        Me.GroupBox3.Controls.Add(Me.btn11)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 221)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(605, 88)
        Me.GroupBox3.TabIndex = 86
        Me.GroupBox3.TabStop = False
        '
        'lblP15
        '
        Me.lblP15.AutoSize = True
        Me.lblP15.Location = New System.Drawing.Point(547, 30)
        Me.lblP15.Name = "lblP15"
        Me.lblP15.Size = New System.Drawing.Size(28, 13)
        Me.lblP15.TabIndex = 105
        Me.lblP15.Text = "0.00"
        '
        'lblP14
        '
        Me.lblP14.AutoSize = True
        Me.lblP14.Location = New System.Drawing.Point(428, 31)
        Me.lblP14.Name = "lblP14"
        Me.lblP14.Size = New System.Drawing.Size(28, 13)
        Me.lblP14.TabIndex = 104
        Me.lblP14.Text = "0.00"
        '
        'lblP13
        '
        Me.lblP13.AutoSize = True
        Me.lblP13.Location = New System.Drawing.Point(308, 33)
        Me.lblP13.Name = "lblP13"
        Me.lblP13.Size = New System.Drawing.Size(28, 13)
        Me.lblP13.TabIndex = 103
        Me.lblP13.Text = "0.00"
        '
        'lblP12
        '
        Me.lblP12.AutoSize = True
        Me.lblP12.Location = New System.Drawing.Point(189, 33)
        Me.lblP12.Name = "lblP12"
        Me.lblP12.Size = New System.Drawing.Size(28, 13)
        Me.lblP12.TabIndex = 102
        Me.lblP12.Text = "0.00"
        '
        'lblP11
        '
        Me.lblP11.AutoSize = True
        Me.lblP11.Location = New System.Drawing.Point(70, 32)
        Me.lblP11.Name = "lblP11"
        Me.lblP11.Size = New System.Drawing.Size(28, 13)
        Me.lblP11.TabIndex = 101
        Me.lblP11.Text = "0.00"
        '
        'lblID14
        '
        Me.lblID14.AutoSize = True
        Me.lblID14.BackColor = System.Drawing.SystemColors.Control
        Me.lblID14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID14.Location = New System.Drawing.Point(381, 49)
        Me.lblID14.Name = "lblID14"
        Me.lblID14.Size = New System.Drawing.Size(21, 15)
        Me.lblID14.TabIndex = 100
        Me.lblID14.Text = "    "
        Me.lblID14.Visible = False
        '
        'lblID15
        '
        Me.lblID15.AutoSize = True
        Me.lblID15.BackColor = System.Drawing.SystemColors.Control
        Me.lblID15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID15.Location = New System.Drawing.Point(501, 49)
        Me.lblID15.Name = "lblID15"
        Me.lblID15.Size = New System.Drawing.Size(21, 15)
        Me.lblID15.TabIndex = 99
        Me.lblID15.Text = "    "
        Me.lblID15.Visible = False
        '
        'lblID13
        '
        Me.lblID13.AutoSize = True
        Me.lblID13.BackColor = System.Drawing.SystemColors.Control
        Me.lblID13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID13.Location = New System.Drawing.Point(262, 49)
        Me.lblID13.Name = "lblID13"
        Me.lblID13.Size = New System.Drawing.Size(21, 15)
        Me.lblID13.TabIndex = 98
        Me.lblID13.Text = "    "
        Me.lblID13.Visible = False
        '
        'lblID12
        '
        Me.lblID12.AutoSize = True
        Me.lblID12.BackColor = System.Drawing.SystemColors.Control
        Me.lblID12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID12.Location = New System.Drawing.Point(142, 49)
        Me.lblID12.Name = "lblID12"
        Me.lblID12.Size = New System.Drawing.Size(21, 15)
        Me.lblID12.TabIndex = 97
        Me.lblID12.Text = "    "
        Me.lblID12.Visible = False
        '
        'lblID11
        '
        Me.lblID11.AutoSize = True
        Me.lblID11.BackColor = System.Drawing.SystemColors.Control
        Me.lblID11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID11.Location = New System.Drawing.Point(20, 49)
        Me.lblID11.Name = "lblID11"
        Me.lblID11.Size = New System.Drawing.Size(21, 15)
        Me.lblID11.TabIndex = 96
        Me.lblID11.Text = "    "
        Me.lblID11.Visible = False
        '
        'pic14
        '
        Me.pic14.BackColor = System.Drawing.Color.LawnGreen
        Me.pic14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic14.Location = New System.Drawing.Point(428, 20)
        Me.pic14.Name = "pic14"
        Me.pic14.Size = New System.Drawing.Size(45, 10)
        Me.pic14.TabIndex = 95
        Me.pic14.TabStop = False
        '
        'pic15
        '
        Me.pic15.BackColor = System.Drawing.Color.LawnGreen
        Me.pic15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic15.Location = New System.Drawing.Point(547, 19)
        Me.pic15.Name = "pic15"
        Me.pic15.Size = New System.Drawing.Size(45, 10)
        Me.pic15.TabIndex = 94
        Me.pic15.TabStop = False
        '
        'pic11
        '
        Me.pic11.BackColor = System.Drawing.Color.LawnGreen
        Me.pic11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic11.Location = New System.Drawing.Point(70, 22)
        Me.pic11.Name = "pic11"
        Me.pic11.Size = New System.Drawing.Size(45, 10)
        Me.pic11.TabIndex = 93
        Me.pic11.TabStop = False
        '
        'pic12
        '
        Me.pic12.BackColor = System.Drawing.Color.LawnGreen
        Me.pic12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic12.Location = New System.Drawing.Point(189, 22)
        Me.pic12.Name = "pic12"
        Me.pic12.Size = New System.Drawing.Size(45, 10)
        Me.pic12.TabIndex = 92
        Me.pic12.TabStop = False
        '
        'pic13
        '
        Me.pic13.BackColor = System.Drawing.Color.LawnGreen
        Me.pic13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic13.Location = New System.Drawing.Point(308, 22)
        Me.pic13.Name = "pic13"
        Me.pic13.Size = New System.Drawing.Size(45, 10)
        Me.pic13.TabIndex = 91
        Me.pic13.TabStop = False
        '
        'btn14
        '
        Me.btn14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn14.Image = CType(resources.GetObject("btn14.Image"), System.Drawing.Image)
        Me.btn14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn14.Location = New System.Drawing.Point(362, 17)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(113, 54)
        Me.btn14.TabIndex = 90
        Me.btn14.Text = "PC-14"
        Me.btn14.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn14.UseVisualStyleBackColor = True
        '
        'btn15
        '
        Me.btn15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn15.Image = CType(resources.GetObject("btn15.Image"), System.Drawing.Image)
        Me.btn15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn15.Location = New System.Drawing.Point(481, 15)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(113, 56)
        Me.btn15.TabIndex = 89
        Me.btn15.Text = "PC-15"
        Me.btn15.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn15.UseVisualStyleBackColor = True
        '
        'btn13
        '
        Me.btn13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn13.Image = CType(resources.GetObject("btn13.Image"), System.Drawing.Image)
        Me.btn13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn13.Location = New System.Drawing.Point(243, 19)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(113, 52)
        Me.btn13.TabIndex = 88
        Me.btn13.Text = "PC-13"
        Me.btn13.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn13.UseVisualStyleBackColor = True
        '
        'btn12
        '
        Me.btn12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn12.Image = CType(resources.GetObject("btn12.Image"), System.Drawing.Image)
        Me.btn12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn12.Location = New System.Drawing.Point(124, 19)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(113, 52)
        Me.btn12.TabIndex = 87
        Me.btn12.Text = "PC-12"
        Me.btn12.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn12.UseVisualStyleBackColor = True
        '
        'btn11
        '
        Me.btn11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn11.Image = CType(resources.GetObject("btn11.Image"), System.Drawing.Image)
        Me.btn11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn11.Location = New System.Drawing.Point(5, 19)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(113, 52)
        Me.btn11.TabIndex = 86
        Me.btn11.Text = "PC-11"
        Me.btn11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn11.UseVisualStyleBackColor = True
        '
        'tmP11
        '
        Me.tmP11.Interval = 1000
        '
        'tmP12
        '
        Me.tmP12.Interval = 1000
        '
        'tmP13
        '
        Me.tmP13.Interval = 1000
        '
        'tmP14
        '
        Me.tmP14.Interval = 1000
        '
        'tmP15
        '
        Me.tmP15.Interval = 1000
        '
        'tmP16
        '
        Me.tmP16.Interval = 1000
        '
        'tmP17
        '
        Me.tmP17.Interval = 1000
        '
        'tmP18
        '
        Me.tmP18.Interval = 1000
        '
        'tmP19
        '
        Me.tmP19.Interval = 1000
        '
        'tmP20
        '
        Me.tmP20.Interval = 1000
        '
        'frmMainInternet20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 481)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMainInternet20"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pic19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.pic14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tmP4 As System.Windows.Forms.Timer
    Friend WithEvents tmP5 As System.Windows.Forms.Timer
    Friend WithEvents tmP3 As System.Windows.Forms.Timer
    Friend WithEvents tmP2 As System.Windows.Forms.Timer
    Friend WithEvents tmP6 As System.Windows.Forms.Timer
    Friend WithEvents tmP7 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmP1 As System.Windows.Forms.Timer
    Friend WithEvents tmP8 As System.Windows.Forms.Timer
    Friend WithEvents tmP9 As System.Windows.Forms.Timer
    Friend WithEvents tmP10 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMouseSuper As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblP15 As System.Windows.Forms.Label
    Friend WithEvents lblP14 As System.Windows.Forms.Label
    Friend WithEvents lblP13 As System.Windows.Forms.Label
    Friend WithEvents lblP12 As System.Windows.Forms.Label
    Friend WithEvents lblP11 As System.Windows.Forms.Label
    Friend WithEvents lblID14 As System.Windows.Forms.Label
    Friend WithEvents lblID15 As System.Windows.Forms.Label
    Friend WithEvents lblID13 As System.Windows.Forms.Label
    Friend WithEvents lblID12 As System.Windows.Forms.Label
    Friend WithEvents lblID11 As System.Windows.Forms.Label
    Friend WithEvents pic14 As System.Windows.Forms.PictureBox
    Friend WithEvents pic15 As System.Windows.Forms.PictureBox
    Friend WithEvents pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents pic13 As System.Windows.Forms.PictureBox
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btn15 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblP20 As System.Windows.Forms.Label
    Friend WithEvents lblP19 As System.Windows.Forms.Label
    Friend WithEvents lblP18 As System.Windows.Forms.Label
    Friend WithEvents lblP17 As System.Windows.Forms.Label
    Friend WithEvents lblP16 As System.Windows.Forms.Label
    Friend WithEvents lblID19 As System.Windows.Forms.Label
    Friend WithEvents lblID20 As System.Windows.Forms.Label
    Friend WithEvents lblID18 As System.Windows.Forms.Label
    Friend WithEvents lblID17 As System.Windows.Forms.Label
    Friend WithEvents lblID16 As System.Windows.Forms.Label
    Friend WithEvents pic19 As System.Windows.Forms.PictureBox
    Friend WithEvents pic20 As System.Windows.Forms.PictureBox
    Friend WithEvents pic16 As System.Windows.Forms.PictureBox
    Friend WithEvents pic17 As System.Windows.Forms.PictureBox
    Friend WithEvents pic18 As System.Windows.Forms.PictureBox
    Friend WithEvents btn19 As System.Windows.Forms.Button
    Friend WithEvents btn20 As System.Windows.Forms.Button
    Friend WithEvents btn18 As System.Windows.Forms.Button
    Friend WithEvents btn17 As System.Windows.Forms.Button
    Friend WithEvents btn16 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblP5 As System.Windows.Forms.Label
    Friend WithEvents lblP4 As System.Windows.Forms.Label
    Friend WithEvents lblP3 As System.Windows.Forms.Label
    Friend WithEvents lblP2 As System.Windows.Forms.Label
    Friend WithEvents lblP1 As System.Windows.Forms.Label
    Friend WithEvents lblID4 As System.Windows.Forms.Label
    Friend WithEvents lblID5 As System.Windows.Forms.Label
    Friend WithEvents lblID3 As System.Windows.Forms.Label
    Friend WithEvents lblID2 As System.Windows.Forms.Label
    Friend WithEvents lblID1 As System.Windows.Forms.Label
    Friend WithEvents pic04 As System.Windows.Forms.PictureBox
    Friend WithEvents pic05 As System.Windows.Forms.PictureBox
    Friend WithEvents pic01 As System.Windows.Forms.PictureBox
    Friend WithEvents pic02 As System.Windows.Forms.PictureBox
    Friend WithEvents pic03 As System.Windows.Forms.PictureBox
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblP10 As System.Windows.Forms.Label
    Friend WithEvents lblP9 As System.Windows.Forms.Label
    Friend WithEvents lblP8 As System.Windows.Forms.Label
    Friend WithEvents lblP7 As System.Windows.Forms.Label
    Friend WithEvents lblP6 As System.Windows.Forms.Label
    Friend WithEvents lblID9 As System.Windows.Forms.Label
    Friend WithEvents lblID10 As System.Windows.Forms.Label
    Friend WithEvents lblID8 As System.Windows.Forms.Label
    Friend WithEvents lblID7 As System.Windows.Forms.Label
    Friend WithEvents lblID6 As System.Windows.Forms.Label
    Friend WithEvents pic09 As System.Windows.Forms.PictureBox
    Friend WithEvents pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents pic06 As System.Windows.Forms.PictureBox
    Friend WithEvents pic07 As System.Windows.Forms.PictureBox
    Friend WithEvents pic08 As System.Windows.Forms.PictureBox
    Friend WithEvents btn09 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn08 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn06 As System.Windows.Forms.Button
    Friend WithEvents tmP11 As System.Windows.Forms.Timer
    Friend WithEvents tmP12 As System.Windows.Forms.Timer
    Friend WithEvents tmP13 As System.Windows.Forms.Timer
    Friend WithEvents tmP14 As System.Windows.Forms.Timer
    Friend WithEvents tmP15 As System.Windows.Forms.Timer
    Friend WithEvents tmP16 As System.Windows.Forms.Timer
    Friend WithEvents tmP17 As System.Windows.Forms.Timer
    Friend WithEvents tmP18 As System.Windows.Forms.Timer
    Friend WithEvents tmP19 As System.Windows.Forms.Timer
    Friend WithEvents tmP20 As System.Windows.Forms.Timer
End Class
