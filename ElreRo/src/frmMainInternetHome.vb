''' <summary>
''' Displays and manages four stations. On load, each station's picture turns red if its shared
''' active flag is set and green if not, and only active stations get a value in their label. Each
''' numbered button fills in that station's dialog form and shows it modally. Each station has a
''' timer that rewrites its label with a charge computed from that station's shared counter and the
''' shared rate. All flags, counters and the rate live outside this class, so what this form shows
''' depends on other forms updating them.
''' </summary>
Public Class frmMainInternetHome
    Dim i As Integer

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Check PC01 Status
        If booP1Active Then
            pic01.BackColor = Color.Red
            ' The label shows the unformatted counter until tmP1 ticks and replaces it with the
            ' currency charge.
            lblP1.Text = mySec
        Else
            pic01.BackColor = Color.LawnGreen
        End If

        'Check PC02 Status
        If booP2Active Then
            pic02.BackColor = Color.Red
            lblP2.Text = mySec2
        Else
            pic02.BackColor = Color.LawnGreen
        End If

        'Check PC03 Status
        If booP3Active Then
            pic03.BackColor = Color.Red
            lblP3.Text = mySec3
        Else
            pic03.BackColor = Color.LawnGreen
        End If

        'Check PC04 Status
        If booP4Active Then
            pic04.BackColor = Color.Red
            lblP4.Text = mySec4
        Else
            pic04.BackColor = Color.LawnGreen
        End If
    End Sub

    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        ' The dialog is a default form instance, so its labels and button are set before
        ' ShowDialog, which blocks until the dialog closes; btn02 to btn04 do the same with their
        ' own forms and flags.
        If booP1Active Then
            frmPC01.lblStatus.Text = "Active"
            frmPC01.lblID.Text = lblID1.Text
        Else
            frmPC01.lblStatus.Text = "Vacant"
            ' A vacant station gets the current time of day as its start, and its End button is
            ' disabled.
            frmPC01.lblStart.Text = TimeOfDay
            frmPC01.btnEnd.Enabled = False
            booP1Vacant = True
        End If
        frmPC01.ShowDialog()
    End Sub

    Private Sub tmP1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP1.Tick
        ' The charge is the counter times the rate divided by 3600, so a counter of 1800 at a rate
        ' of 20 gives 10, shown in the system currency format.
        lblP1.Text = FormatCurrency(mySec * xRate / 3600)
    End Sub

    Private Sub btn02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn02.Click
        If booP2Active Then
            frmPC02.lblStatus.Text = "Active"
            frmPC02.lblID.Text = lblID2.Text
        Else
            frmPC02.lblStatus.Text = "Vacant"
            frmPC02.lblStart.Text = TimeOfDay
            frmPC02.btnEnd.Enabled = False
            booP2Vacant = True
        End If
        frmPC02.ShowDialog()
    End Sub

    Private Sub tmP2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP2.Tick
        lblP2.Text = FormatCurrency(mySec2 * xRate / 3600)
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        If booP3Active Then
            frmPC03.lblStatus.Text = "Active"
            frmPC03.lblID.Text = lblID3.Text
        Else
            frmPC03.lblStatus.Text = "Vacant"
            frmPC03.lblStart.Text = TimeOfDay
            frmPC03.btnEnd.Enabled = False
            booP3Vacant = True
        End If
        frmPC03.ShowDialog()
    End Sub

    Private Sub tmP3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP3.Tick
        lblP3.Text = FormatCurrency(mySec3 * xRate / 3600)
    End Sub

    Private Sub btn04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn04.Click
        If booP4Active Then
            frmPC04.lblStatus.Text = "Active"
            frmPC04.lblID.Text = lblID4.Text
        Else
            frmPC04.lblStatus.Text = "Vacant"
            frmPC04.lblStart.Text = TimeOfDay
            frmPC04.btnEnd.Enabled = False
            booP4Vacant = True
        End If
        frmPC04.ShowDialog()
    End Sub

    Private Sub tmP4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP4.Tick
        lblP4.Text = FormatCurrency(mySec4 * xRate / 3600)
    End Sub

    Private Sub btnMouseSuper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMouseSuper.Click
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnPeti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMainAir.ShowDialog()
    End Sub
End Class
