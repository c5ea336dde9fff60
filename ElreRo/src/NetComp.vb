''' <summary>
''' Shows one network machine as a tile. The machine name and IP address are held in label text, a
''' dot image shows Online or Offline, and the panel colours mark selection. Clicking the computer
''' picture or the machine-name link calls CheckStatus. CheckStatus copies the name and IP into
''' frmPCMonitor and opens that form as a modal dialog. Hovering over the picture switches the
''' cursor to a hand, and leaving restores it.
''' </summary>
Public Class NetComp
    ''' <summary>
    ''' No field backs this property; the value is stored in and read back from LblIpAdr.Text, so it
    ''' is whatever the label currently shows.
    ''' </summary>
    Friend Property IpAddress() As String
        Get
            Return LblIpAdr.Text
        End Get
        Set(ByVal Value As String)
            LblIpAdr.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Like IpAddress, this property is stored only in LblMachineName's text, which CheckStatus
    ''' later copies into frmPCMonitor.
    ''' </summary>
    Friend Property MachineName() As String
        Get
            Return LblMachineName.Text
        End Get
        Set(ByVal Value As String)
            LblMachineName.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for Status; only the Status setter writes it.
    ''' </summary>
    Dim Sts As UserStatus
    Friend Property Status() As UserStatus
        Get
            Return Me.Sts
        End Get
        Set(ByVal Value As UserStatus)
            Me.Sts = Value
            ' Only Online and Offline change the image. The dot file is loaded from the folder the
            ' application started in, for example StartupPath & "\BlueDot.png".
            If Value = UserStatus.Online Then
                PicStatus.ImageLocation = Application.StartupPath & "\BlueDot.png"
            ElseIf Value = UserStatus.Offline Then
                PicStatus.ImageLocation = Application.StartupPath & "\RedDot.png"
            End If
        End Set
    End Property
    Enum UserStatus
        Online
        Offline
    End Enum
    ''' <summary>
    ''' The setter ignores the value passed in. It always sets RedSts to RedLine and loads
    ''' RedDot.png from the Images subfolder under the startup path.
    ''' </summary>
    Friend Property RedDot() As String
        Get
            Return RedSts
        End Get
        Set(ByVal Value As String)
            Me.RedSts = RedDotStatus.RedLine
            PicStatus.ImageLocation = Application.StartupPath & "\Images\RedDot.png"

        End Set
    End Property
    Enum RedDotStatus
        RedLine
    End Enum
    Dim RedSts As RedDotStatus
    Dim Sel As Boolean
    Friend Property Selected() As Boolean
        Get
            Return Me.Sel
        End Get
        Set(ByVal Value As Boolean)
            Me.Sel = Value
            ' True gives a 3D border on a deep sky blue background, and False removes the border
            ' and restores white; Sel is saved first so the getter matches the look.
            Select Case Value
                Case True
                    Panel1.BorderStyle = BorderStyle.Fixed3D
                    Panel1.BackColor = System.Drawing.Color.DeepSkyBlue
                Case False
                    Panel1.BorderStyle = BorderStyle.None
                    Panel1.BackColor = System.Drawing.Color.White
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Clicking the picture and clicking the name link both open the same monitor dialog through
    ''' CheckStatus.
    ''' </summary>
    Private Sub PicComp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicComp.Click
        CheckStatus()
    End Sub
    ''' <summary>
    ''' Name and IP must be copied into frmPCMonitor before ShowDialog. The dialog is modal, so
    ''' anything set after this call would only apply once it closes.
    ''' </summary>
    Sub CheckStatus()
        ' Uses frmPCMonitor by its form name rather than by a new instance, so the name and IP are
        ' written into that shared form before it is shown.
        frmPCMonitor.txtPCNo.Text = LblMachineName.Text
        frmPCMonitor.txtClientIP.Text = LblIpAdr.Text
        frmPCMonitor.ShowDialog()
    End Sub
    Private Sub LblMachineName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub LblMachineName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblMachineName.LinkClicked
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Hover sets the hand cursor and MouseLeave sets it back to the default, so the picture reads
    ''' as clickable only while the pointer is over it.
    ''' </summary>
    Private Sub PicComp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicComp.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PicComp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicComp.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicComp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicComp.MouseUp

    End Sub
End Class
