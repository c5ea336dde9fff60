<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportSummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportSummary))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.radCollection = New System.Windows.Forms.RadioButton
        Me.radBill = New System.Windows.Forms.RadioButton
        Me.radOther = New System.Windows.Forms.RadioButton
        Me.radPrinting = New System.Windows.Forms.RadioButton
        Me.radPhotostat = New System.Windows.Forms.RadioButton
        Me.radFNB = New System.Windows.Forms.RadioButton
        Me.radInternet = New System.Windows.Forms.RadioButton
        Me.radUser = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.radCollection)
        Me.GroupBox1.Controls.Add(Me.radBill)
        Me.GroupBox1.Controls.Add(Me.radOther)
        Me.GroupBox1.Controls.Add(Me.radPrinting)
        Me.GroupBox1.Controls.Add(Me.radPhotostat)
        Me.GroupBox1.Controls.Add(Me.radFNB)
        Me.GroupBox1.Controls.Add(Me.radInternet)
        Me.GroupBox1.Controls.Add(Me.radUser)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 252)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(36, 154)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(274, 10)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'radCollection
        '
        Me.radCollection.AutoSize = True
        Me.radCollection.Location = New System.Drawing.Point(191, 186)
        Me.radCollection.Name = "radCollection"
        Me.radCollection.Size = New System.Drawing.Size(71, 17)
        Me.radCollection.TabIndex = 7
        Me.radCollection.TabStop = True
        Me.radCollection.Text = "Collection"
        Me.radCollection.UseVisualStyleBackColor = True
        '
        'radBill
        '
        Me.radBill.AutoSize = True
        Me.radBill.Location = New System.Drawing.Point(36, 186)
        Me.radBill.Name = "radBill"
        Me.radBill.Size = New System.Drawing.Size(128, 17)
        Me.radBill.TabIndex = 6
        Me.radBill.TabStop = True
        Me.radBill.Text = "Bill/Expense Payment"
        Me.radBill.UseVisualStyleBackColor = True
        '
        'radOther
        '
        Me.radOther.AutoSize = True
        Me.radOther.Location = New System.Drawing.Point(36, 120)
        Me.radOther.Name = "radOther"
        Me.radOther.Size = New System.Drawing.Size(95, 17)
        Me.radOther.TabIndex = 4
        Me.radOther.TabStop = True
        Me.radOther.Text = "Other Services"
        Me.radOther.UseVisualStyleBackColor = True
        '
        'radPrinting
        '
        Me.radPrinting.AutoSize = True
        Me.radPrinting.Location = New System.Drawing.Point(191, 33)
        Me.radPrinting.Name = "radPrinting"
        Me.radPrinting.Size = New System.Drawing.Size(60, 17)
        Me.radPrinting.TabIndex = 1
        Me.radPrinting.TabStop = True
        Me.radPrinting.Text = "Printing"
        Me.radPrinting.UseVisualStyleBackColor = True
        '
        'radPhotostat
        '
        Me.radPhotostat.AutoSize = True
        Me.radPhotostat.Location = New System.Drawing.Point(36, 76)
        Me.radPhotostat.Name = "radPhotostat"
        Me.radPhotostat.Size = New System.Drawing.Size(70, 17)
        Me.radPhotostat.TabIndex = 2
        Me.radPhotostat.TabStop = True
        Me.radPhotostat.Text = "Photostat"
        Me.radPhotostat.UseVisualStyleBackColor = True
        '
        'radFNB
        '
        Me.radFNB.AutoSize = True
        Me.radFNB.Location = New System.Drawing.Point(191, 76)
        Me.radFNB.Name = "radFNB"
        Me.radFNB.Size = New System.Drawing.Size(119, 17)
        Me.radFNB.TabIndex = 3
        Me.radFNB.TabStop = True
        Me.radFNB.Text = "Food and Beverage"
        Me.radFNB.UseVisualStyleBackColor = True
        '
        'radInternet
        '
        Me.radInternet.AutoSize = True
        Me.radInternet.Location = New System.Drawing.Point(36, 33)
        Me.radInternet.Name = "radInternet"
        Me.radInternet.Size = New System.Drawing.Size(61, 17)
        Me.radInternet.TabIndex = 0
        Me.radInternet.TabStop = True
        Me.radInternet.Text = "Internet"
        Me.radInternet.UseVisualStyleBackColor = True
        '
        'radUser
        '
        Me.radUser.AutoSize = True
        Me.radUser.Location = New System.Drawing.Point(36, 224)
        Me.radUser.Name = "radUser"
        Me.radUser.Size = New System.Drawing.Size(80, 17)
        Me.radUser.TabIndex = 5
        Me.radUser.TabStop = True
        Me.radUser.Text = "User Listing"
        Me.radUser.UseVisualStyleBackColor = True
        Me.radUser.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPrint)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Controls.Add(Me.btnOK)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 252)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(336, 57)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(117, 19)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(235, 19)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(36, 19)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Summary"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmReportSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 309)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportSummary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Summary"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents radInternet As System.Windows.Forms.RadioButton
    Friend WithEvents radUser As System.Windows.Forms.RadioButton
    Friend WithEvents radFNB As System.Windows.Forms.RadioButton
    Friend WithEvents radPhotostat As System.Windows.Forms.RadioButton
    Friend WithEvents radPrinting As System.Windows.Forms.RadioButton
    Friend WithEvents radOther As System.Windows.Forms.RadioButton
    Friend WithEvents radBill As System.Windows.Forms.RadioButton
    Friend WithEvents radCollection As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
End Class
