<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInternetMC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainInternetMC))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmP4 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP9 = New System.Windows.Forms.Label()
        Me.lblP8 = New System.Windows.Forms.Label()
        Me.tmP5 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP7 = New System.Windows.Forms.Label()
        Me.lblP6 = New System.Windows.Forms.Label()
        Me.tmP3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP5 = New System.Windows.Forms.Label()
        Me.lblP4 = New System.Windows.Forms.Label()
        Me.lblP3 = New System.Windows.Forms.Label()
        Me.tmP6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP7 = New System.Windows.Forms.Timer(Me.components)
        Me.lblP1 = New System.Windows.Forms.Label()
        Me.lblP2 = New System.Windows.Forms.Label()
        Me.pic02 = New System.Windows.Forms.PictureBox()
        Me.lblID9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmP1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblID8 = New System.Windows.Forms.Label()
        Me.lblID7 = New System.Windows.Forms.Label()
        Me.lblID6 = New System.Windows.Forms.Label()
        Me.tmP8 = New System.Windows.Forms.Timer(Me.components)
        Me.lblID5 = New System.Windows.Forms.Label()
        Me.lblID4 = New System.Windows.Forms.Label()
        Me.tmP9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmP10 = New System.Windows.Forms.Timer(Me.components)
        Me.lblID3 = New System.Windows.Forms.Label()
        Me.lblID2 = New System.Windows.Forms.Label()
        Me.lblID1 = New System.Windows.Forms.Label()
        Me.pic09 = New System.Windows.Forms.PictureBox()
        Me.pic05 = New System.Windows.Forms.PictureBox()
        Me.pic07 = New System.Windows.Forms.PictureBox()
        Me.pic06 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pic08 = New System.Windows.Forms.PictureBox()
        Me.pic01 = New System.Windows.Forms.PictureBox()
        Me.pic03 = New System.Windows.Forms.PictureBox()
        Me.pic04 = New System.Windows.Forms.PictureBox()
        Me.btnMouseSuper = New System.Windows.Forms.Button()
        Me.btn09 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.btn08 = New System.Windows.Forms.Button()
        Me.btn07 = New System.Windows.Forms.Button()
        Me.btn06 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.btn05 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox2.Location = New System.Drawing.Point(0, 306)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 47)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(12, 12)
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
        'lblP9
        '
        Me.lblP9.AutoSize = True
        Me.lblP9.Location = New System.Drawing.Point(277, 162)
        Me.lblP9.Name = "lblP9"
        Me.lblP9.Size = New System.Drawing.Size(28, 13)
        Me.lblP9.TabIndex = 84
        Me.lblP9.Text = "0.00"
        '
        'lblP8
        '
        Me.lblP8.AutoSize = True
        Me.lblP8.Location = New System.Drawing.Point(397, 80)
        Me.lblP8.Name = "lblP8"
        Me.lblP8.Size = New System.Drawing.Size(28, 13)
        Me.lblP8.TabIndex = 83
        Me.lblP8.Text = "0.00"
        '
        'tmP5
        '
        Me.tmP5.Interval = 1000
        '
        'lblP7
        '
        Me.lblP7.AutoSize = True
        Me.lblP7.Location = New System.Drawing.Point(278, 80)
        Me.lblP7.Name = "lblP7"
        Me.lblP7.Size = New System.Drawing.Size(28, 13)
        Me.lblP7.TabIndex = 82
        Me.lblP7.Text = "0.00"
        '
        'lblP6
        '
        Me.lblP6.AutoSize = True
        Me.lblP6.Location = New System.Drawing.Point(134, 80)
        Me.lblP6.Name = "lblP6"
        Me.lblP6.Size = New System.Drawing.Size(28, 13)
        Me.lblP6.TabIndex = 81
        Me.lblP6.Text = "0.00"
        '
        'tmP3
        '
        Me.tmP3.Interval = 1000
        '
        'tmP2
        '
        Me.tmP2.Interval = 1000
        '
        'lblP5
        '
        Me.lblP5.AutoSize = True
        Me.lblP5.Location = New System.Drawing.Point(15, 80)
        Me.lblP5.Name = "lblP5"
        Me.lblP5.Size = New System.Drawing.Size(28, 13)
        Me.lblP5.TabIndex = 80
        Me.lblP5.Text = "0.00"
        '
        'lblP4
        '
        Me.lblP4.AutoSize = True
        Me.lblP4.Location = New System.Drawing.Point(17, 22)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(28, 13)
        Me.lblP4.TabIndex = 79
        Me.lblP4.Text = "0.00"
        '
        'lblP3
        '
        Me.lblP3.AutoSize = True
        Me.lblP3.Location = New System.Drawing.Point(134, 22)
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
        Me.lblP1.Location = New System.Drawing.Point(396, 23)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(28, 13)
        Me.lblP1.TabIndex = 77
        Me.lblP1.Text = "0.00"
        '
        'lblP2
        '
        Me.lblP2.AutoSize = True
        Me.lblP2.Location = New System.Drawing.Point(277, 23)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(28, 13)
        Me.lblP2.TabIndex = 76
        Me.lblP2.Text = "0.00"
        '
        'pic02
        '
        Me.pic02.BackColor = System.Drawing.Color.LawnGreen
        Me.pic02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic02.Location = New System.Drawing.Point(341, 22)
        Me.pic02.Name = "pic02"
        Me.pic02.Size = New System.Drawing.Size(45, 10)
        Me.pic02.TabIndex = 37
        Me.pic02.TabStop = False
        '
        'lblID9
        '
        Me.lblID9.AutoSize = True
        Me.lblID9.BackColor = System.Drawing.SystemColors.Control
        Me.lblID9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID9.Location = New System.Drawing.Point(314, 162)
        Me.lblID9.Name = "lblID9"
        Me.lblID9.Size = New System.Drawing.Size(21, 15)
        Me.lblID9.TabIndex = 65
        Me.lblID9.Text = "    "
        Me.lblID9.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(61, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(397, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "PC && Internet Monitoring System"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmP1
        '
        Me.tmP1.Interval = 1000
        '
        'lblID8
        '
        Me.lblID8.AutoSize = True
        Me.lblID8.BackColor = System.Drawing.SystemColors.Control
        Me.lblID8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID8.Location = New System.Drawing.Point(433, 80)
        Me.lblID8.Name = "lblID8"
        Me.lblID8.Size = New System.Drawing.Size(21, 15)
        Me.lblID8.TabIndex = 63
        Me.lblID8.Text = "    "
        Me.lblID8.Visible = False
        '
        'lblID7
        '
        Me.lblID7.AutoSize = True
        Me.lblID7.BackColor = System.Drawing.SystemColors.Control
        Me.lblID7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID7.Location = New System.Drawing.Point(313, 80)
        Me.lblID7.Name = "lblID7"
        Me.lblID7.Size = New System.Drawing.Size(21, 15)
        Me.lblID7.TabIndex = 62
        Me.lblID7.Text = "    "
        Me.lblID7.Visible = False
        '
        'lblID6
        '
        Me.lblID6.AutoSize = True
        Me.lblID6.BackColor = System.Drawing.SystemColors.Control
        Me.lblID6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID6.Location = New System.Drawing.Point(170, 80)
        Me.lblID6.Name = "lblID6"
        Me.lblID6.Size = New System.Drawing.Size(21, 15)
        Me.lblID6.TabIndex = 61
        Me.lblID6.Text = "    "
        Me.lblID6.Visible = False
        '
        'tmP8
        '
        Me.tmP8.Interval = 1000
        '
        'lblID5
        '
        Me.lblID5.AutoSize = True
        Me.lblID5.BackColor = System.Drawing.SystemColors.Control
        Me.lblID5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID5.Location = New System.Drawing.Point(51, 80)
        Me.lblID5.Name = "lblID5"
        Me.lblID5.Size = New System.Drawing.Size(21, 15)
        Me.lblID5.TabIndex = 60
        Me.lblID5.Text = "    "
        Me.lblID5.Visible = False
        '
        'lblID4
        '
        Me.lblID4.AutoSize = True
        Me.lblID4.BackColor = System.Drawing.SystemColors.Control
        Me.lblID4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID4.Location = New System.Drawing.Point(54, 24)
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
        Me.lblID3.Location = New System.Drawing.Point(169, 23)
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
        Me.lblID2.Location = New System.Drawing.Point(314, 23)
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
        Me.lblID1.Location = New System.Drawing.Point(432, 23)
        Me.lblID1.Name = "lblID1"
        Me.lblID1.Size = New System.Drawing.Size(21, 15)
        Me.lblID1.TabIndex = 56
        Me.lblID1.Text = "    "
        Me.lblID1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblID1.Visible = False
        '
        'pic09
        '
        Me.pic09.BackColor = System.Drawing.Color.LawnGreen
        Me.pic09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic09.Location = New System.Drawing.Point(341, 161)
        Me.pic09.Name = "pic09"
        Me.pic09.Size = New System.Drawing.Size(45, 10)
        Me.pic09.TabIndex = 44
        Me.pic09.TabStop = False
        '
        'pic05
        '
        Me.pic05.BackColor = System.Drawing.Color.LawnGreen
        Me.pic05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic05.Location = New System.Drawing.Point(78, 80)
        Me.pic05.Name = "pic05"
        Me.pic05.Size = New System.Drawing.Size(45, 10)
        Me.pic05.TabIndex = 42
        Me.pic05.TabStop = False
        '
        'pic07
        '
        Me.pic07.BackColor = System.Drawing.Color.LawnGreen
        Me.pic07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic07.Location = New System.Drawing.Point(340, 80)
        Me.pic07.Name = "pic07"
        Me.pic07.Size = New System.Drawing.Size(45, 10)
        Me.pic07.TabIndex = 40
        Me.pic07.TabStop = False
        '
        'pic06
        '
        Me.pic06.BackColor = System.Drawing.Color.LawnGreen
        Me.pic06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic06.Location = New System.Drawing.Point(196, 80)
        Me.pic06.Name = "pic06"
        Me.pic06.Size = New System.Drawing.Size(45, 10)
        Me.pic06.TabIndex = 41
        Me.pic06.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(519, 50)
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'pic08
        '
        Me.pic08.BackColor = System.Drawing.Color.LawnGreen
        Me.pic08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic08.Location = New System.Drawing.Point(459, 80)
        Me.pic08.Name = "pic08"
        Me.pic08.Size = New System.Drawing.Size(45, 10)
        Me.pic08.TabIndex = 39
        Me.pic08.TabStop = False
        '
        'pic01
        '
        Me.pic01.BackColor = System.Drawing.Color.LawnGreen
        Me.pic01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic01.Location = New System.Drawing.Point(459, 21)
        Me.pic01.Name = "pic01"
        Me.pic01.Size = New System.Drawing.Size(45, 10)
        Me.pic01.TabIndex = 38
        Me.pic01.TabStop = False
        '
        'pic03
        '
        Me.pic03.BackColor = System.Drawing.Color.LawnGreen
        Me.pic03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic03.Location = New System.Drawing.Point(196, 22)
        Me.pic03.Name = "pic03"
        Me.pic03.Size = New System.Drawing.Size(45, 10)
        Me.pic03.TabIndex = 36
        Me.pic03.TabStop = False
        '
        'pic04
        '
        Me.pic04.BackColor = System.Drawing.Color.LawnGreen
        Me.pic04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic04.Location = New System.Drawing.Point(81, 22)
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
        Me.btnMouseSuper.Location = New System.Drawing.Point(15, 157)
        Me.btnMouseSuper.Name = "btnMouseSuper"
        Me.btnMouseSuper.Size = New System.Drawing.Size(232, 93)
        Me.btnMouseSuper.TabIndex = 33
        Me.btnMouseSuper.Text = "Remote Control"
        Me.btnMouseSuper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMouseSuper.UseVisualStyleBackColor = True
        '
        'btn09
        '
        Me.btn09.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn09.Image = CType(resources.GetObject("btn09.Image"), System.Drawing.Image)
        Me.btn09.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn09.Location = New System.Drawing.Point(275, 158)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(113, 54)
        Me.btn09.TabIndex = 32
        Me.btn09.Text = "PC-09"
        Me.btn09.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn09.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn01.Image = CType(resources.GetObject("btn01.Image"), System.Drawing.Image)
        Me.btn01.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn01.Location = New System.Drawing.Point(394, 19)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(113, 52)
        Me.btn01.TabIndex = 30
        Me.btn01.Text = "PC-01"
        Me.btn01.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn01.UseVisualStyleBackColor = True
        '
        'btn08
        '
        Me.btn08.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn08.Image = CType(resources.GetObject("btn08.Image"), System.Drawing.Image)
        Me.btn08.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn08.Location = New System.Drawing.Point(394, 77)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(113, 52)
        Me.btn08.TabIndex = 29
        Me.btn08.Text = "PC-08"
        Me.btn08.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn08.UseVisualStyleBackColor = True
        '
        'btn07
        '
        Me.btn07.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn07.Image = CType(resources.GetObject("btn07.Image"), System.Drawing.Image)
        Me.btn07.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn07.Location = New System.Drawing.Point(275, 77)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(113, 52)
        Me.btn07.TabIndex = 28
        Me.btn07.Text = "PC-07"
        Me.btn07.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn07.UseVisualStyleBackColor = True
        '
        'btn06
        '
        Me.btn06.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn06.Image = CType(resources.GetObject("btn06.Image"), System.Drawing.Image)
        Me.btn06.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn06.Location = New System.Drawing.Point(131, 77)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(113, 52)
        Me.btn06.TabIndex = 26
        Me.btn06.Text = "PC-06"
        Me.btn06.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn06.UseVisualStyleBackColor = True
        '
        'btn03
        '
        Me.btn03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn03.Image = CType(resources.GetObject("btn03.Image"), System.Drawing.Image)
        Me.btn03.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn03.Location = New System.Drawing.Point(131, 19)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(113, 52)
        Me.btn03.TabIndex = 25
        Me.btn03.Text = "PC-03"
        Me.btn03.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn03.UseVisualStyleBackColor = True
        '
        'btn05
        '
        Me.btn05.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn05.Image = CType(resources.GetObject("btn05.Image"), System.Drawing.Image)
        Me.btn05.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn05.Location = New System.Drawing.Point(12, 77)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(113, 52)
        Me.btn05.TabIndex = 24
        Me.btn05.Text = "PC-05"
        Me.btn05.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn05.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.lblP9)
        Me.GroupBox1.Controls.Add(Me.lblP8)
        Me.GroupBox1.Controls.Add(Me.lblP7)
        Me.GroupBox1.Controls.Add(Me.lblP6)
        Me.GroupBox1.Controls.Add(Me.lblP5)
        Me.GroupBox1.Controls.Add(Me.lblP4)
        Me.GroupBox1.Controls.Add(Me.lblP3)
        Me.GroupBox1.Controls.Add(Me.lblP1)
        Me.GroupBox1.Controls.Add(Me.lblP2)
        Me.GroupBox1.Controls.Add(Me.pic02)
        Me.GroupBox1.Controls.Add(Me.lblID9)
        Me.GroupBox1.Controls.Add(Me.lblID8)
        Me.GroupBox1.Controls.Add(Me.lblID7)
        Me.GroupBox1.Controls.Add(Me.lblID6)
        Me.GroupBox1.Controls.Add(Me.lblID5)
        Me.GroupBox1.Controls.Add(Me.lblID4)
        Me.GroupBox1.Controls.Add(Me.lblID3)
        Me.GroupBox1.Controls.Add(Me.lblID2)
        Me.GroupBox1.Controls.Add(Me.lblID1)
        Me.GroupBox1.Controls.Add(Me.pic09)
        Me.GroupBox1.Controls.Add(Me.pic05)
        Me.GroupBox1.Controls.Add(Me.pic06)
        Me.GroupBox1.Controls.Add(Me.pic07)
        Me.GroupBox1.Controls.Add(Me.pic08)
        Me.GroupBox1.Controls.Add(Me.pic01)
        Me.GroupBox1.Controls.Add(Me.pic03)
        Me.GroupBox1.Controls.Add(Me.pic04)
        Me.GroupBox1.Controls.Add(Me.btnMouseSuper)
        Me.GroupBox1.Controls.Add(Me.btn09)
        Me.GroupBox1.Controls.Add(Me.btn01)
        Me.GroupBox1.Controls.Add(Me.btn08)
        Me.GroupBox1.Controls.Add(Me.btn07)
        Me.GroupBox1.Controls.Add(Me.btn06)
        Me.GroupBox1.Controls.Add(Me.btn03)
        Me.GroupBox1.Controls.Add(Me.btn05)
        Me.GroupBox1.Controls.Add(Me.btn04)
        Me.GroupBox1.Controls.Add(Me.btn02)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 256)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btn04
        '
        Me.btn04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn04.Image = CType(resources.GetObject("btn04.Image"), System.Drawing.Image)
        Me.btn04.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn04.Location = New System.Drawing.Point(15, 19)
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
        Me.btn02.Location = New System.Drawing.Point(275, 19)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(113, 52)
        Me.btn02.TabIndex = 27
        Me.btn02.Text = "PC-02"
        Me.btn02.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn02.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(507, 157)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(12, 93)
        Me.Button1.TabIndex = 8
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMainInternetMC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 353)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainInternetMC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bluebay Net Lounge"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblP9 As System.Windows.Forms.Label
    Friend WithEvents lblP8 As System.Windows.Forms.Label
    Friend WithEvents tmP5 As System.Windows.Forms.Timer
    Friend WithEvents lblP7 As System.Windows.Forms.Label
    Friend WithEvents lblP6 As System.Windows.Forms.Label
    Friend WithEvents tmP3 As System.Windows.Forms.Timer
    Friend WithEvents tmP2 As System.Windows.Forms.Timer
    Friend WithEvents lblP5 As System.Windows.Forms.Label
    Friend WithEvents lblP4 As System.Windows.Forms.Label
    Friend WithEvents lblP3 As System.Windows.Forms.Label
    Friend WithEvents tmP6 As System.Windows.Forms.Timer
    Friend WithEvents tmP7 As System.Windows.Forms.Timer
    Friend WithEvents lblP1 As System.Windows.Forms.Label
    Friend WithEvents lblP2 As System.Windows.Forms.Label
    Friend WithEvents pic02 As System.Windows.Forms.PictureBox
    Friend WithEvents lblID9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmP1 As System.Windows.Forms.Timer
    Friend WithEvents lblID8 As System.Windows.Forms.Label
    Friend WithEvents lblID7 As System.Windows.Forms.Label
    Friend WithEvents lblID6 As System.Windows.Forms.Label
    Friend WithEvents tmP8 As System.Windows.Forms.Timer
    Friend WithEvents lblID5 As System.Windows.Forms.Label
    Friend WithEvents lblID4 As System.Windows.Forms.Label
    Friend WithEvents tmP9 As System.Windows.Forms.Timer
    Friend WithEvents tmP10 As System.Windows.Forms.Timer
    Friend WithEvents lblID3 As System.Windows.Forms.Label
    Friend WithEvents lblID2 As System.Windows.Forms.Label
    Friend WithEvents lblID1 As System.Windows.Forms.Label
    Friend WithEvents pic09 As System.Windows.Forms.PictureBox
    Friend WithEvents pic05 As System.Windows.Forms.PictureBox
    Friend WithEvents pic07 As System.Windows.Forms.PictureBox
    Friend WithEvents pic06 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic08 As System.Windows.Forms.PictureBox
    Friend WithEvents pic01 As System.Windows.Forms.PictureBox
    Friend WithEvents pic03 As System.Windows.Forms.PictureBox
    Friend WithEvents pic04 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMouseSuper As System.Windows.Forms.Button
    Friend WithEvents btn09 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents btn08 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn06 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
