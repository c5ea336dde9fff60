<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepSumInt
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
        Me.lblAsAt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSum1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSum2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTotCharge = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblTotPaid = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAsAt
        '
        Me.lblAsAt.Location = New System.Drawing.Point(12, 12)
        Me.lblAsAt.Name = "lblAsAt"
        Me.lblAsAt.Size = New System.Drawing.Size(260, 20)
        Me.lblAsAt.Text = ""
        Me.lblAsAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Charge :"
        '
        'lblSum1
        '
        Me.lblSum1.Location = New System.Drawing.Point(128, 44)
        Me.lblSum1.Name = "lblSum1"
        Me.lblSum1.Size = New System.Drawing.Size(144, 20)
        Me.lblSum1.Text = "0.00"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Paid :"
        '
        'lblSum2
        '
        Me.lblSum2.Location = New System.Drawing.Point(128, 68)
        Me.lblSum2.Name = "lblSum2"
        Me.lblSum2.Size = New System.Drawing.Size(144, 20)
        Me.lblSum2.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Total charge :"
        '
        'lblTotCharge
        '
        Me.lblTotCharge.Location = New System.Drawing.Point(128, 100)
        Me.lblTotCharge.Name = "lblTotCharge"
        Me.lblTotCharge.Size = New System.Drawing.Size(144, 20)
        Me.lblTotCharge.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Total paid :"
        '
        'lblTotPaid
        '
        Me.lblTotPaid.Location = New System.Drawing.Point(128, 124)
        Me.lblTotPaid.Name = "lblTotPaid"
        Me.lblTotPaid.Size = New System.Drawing.Size(144, 20)
        Me.lblTotPaid.Text = "0.00"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(197, 156)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmRepSumInt
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 191)
        Me.Controls.Add(Me.lblAsAt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSum1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSum2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTotCharge)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTotPaid)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRepSumInt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Report Summary"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAsAt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSum1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSum2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotCharge As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTotPaid As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
