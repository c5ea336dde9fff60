<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRepViewer))
        Me.repViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnViewType = New System.Windows.Forms.Button
        Me.txtType = New System.Windows.Forms.TextBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.btnViewDate = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnViewAll = New System.Windows.Forms.Button
        Me.grpSort2 = New System.Windows.Forms.GroupBox
        Me.grpSort1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'repViewer
        '
        Me.repViewer.ActiveViewIndex = -1
        Me.repViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.repViewer.DisplayGroupTree = False
        Me.repViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.repViewer.Location = New System.Drawing.Point(0, 47)
        Me.repViewer.Name = "repViewer"
        Me.repViewer.SelectionFormula = ""
        Me.repViewer.Size = New System.Drawing.Size(898, 379)
        Me.repViewer.TabIndex = 0
        Me.repViewer.ViewTimeSelectionFormula = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnViewType)
        Me.GroupBox1.Controls.Add(Me.txtType)
        Me.GroupBox1.Controls.Add(Me.dtpDate)
        Me.GroupBox1.Controls.Add(Me.btnViewDate)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Controls.Add(Me.btnViewAll)
        Me.GroupBox1.Controls.Add(Me.grpSort2)
        Me.GroupBox1.Controls.Add(Me.grpSort1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(898, 47)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'btnViewType
        '
        Me.btnViewType.Location = New System.Drawing.Point(704, 15)
        Me.btnViewType.Name = "btnViewType"
        Me.btnViewType.Size = New System.Drawing.Size(75, 23)
        Me.btnViewType.TabIndex = 17
        Me.btnViewType.Text = "View"
        Me.btnViewType.UseVisualStyleBackColor = True
        Me.btnViewType.Visible = False
        '
        'txtType
        '
        Me.txtType.Location = New System.Drawing.Point(601, 16)
        Me.txtType.Name = "txtType"
        Me.txtType.Size = New System.Drawing.Size(97, 20)
        Me.txtType.TabIndex = 16
        Me.txtType.Visible = False
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(328, 16)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(97, 20)
        Me.dtpDate.TabIndex = 15
        '
        'btnViewDate
        '
        Me.btnViewDate.Location = New System.Drawing.Point(431, 15)
        Me.btnViewDate.Name = "btnViewDate"
        Me.btnViewDate.Size = New System.Drawing.Size(75, 23)
        Me.btnViewDate.TabIndex = 14
        Me.btnViewDate.Text = "View"
        Me.btnViewDate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(6, 14)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 24)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnViewAll
        '
        Me.btnViewAll.Location = New System.Drawing.Point(122, 14)
        Me.btnViewAll.Name = "btnViewAll"
        Me.btnViewAll.Size = New System.Drawing.Size(110, 24)
        Me.btnViewAll.TabIndex = 12
        Me.btnViewAll.Text = "View All"
        Me.btnViewAll.UseVisualStyleBackColor = True
        '
        'grpSort2
        '
        Me.grpSort2.Location = New System.Drawing.Point(512, 17)
        Me.grpSort2.Name = "grpSort2"
        Me.grpSort2.Size = New System.Drawing.Size(86, 18)
        Me.grpSort2.TabIndex = 10
        Me.grpSort2.TabStop = False
        Me.grpSort2.Text = "Sort By Type"
        Me.grpSort2.Visible = False
        '
        'grpSort1
        '
        Me.grpSort1.Location = New System.Drawing.Point(238, 19)
        Me.grpSort1.Name = "grpSort1"
        Me.grpSort1.Size = New System.Drawing.Size(84, 15)
        Me.grpSort1.TabIndex = 9
        Me.grpSort1.TabStop = False
        Me.grpSort1.Text = "Sort By Date"
        '
        'frmRepViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 426)
        Me.Controls.Add(Me.repViewer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRepViewer"
        Me.ShowInTaskbar = False
        Me.Text = "Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents repViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpSort2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpSort1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnViewAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnViewDate As System.Windows.Forms.Button
    Friend WithEvents btnViewType As System.Windows.Forms.Button
    Friend WithEvents txtType As System.Windows.Forms.TextBox
End Class
