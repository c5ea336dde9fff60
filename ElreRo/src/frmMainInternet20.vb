''' <summary>
''' Shows a board of twenty stations, each with a colour box, a charge label, a numbered button and
''' a timer, all driven by shared flags and counters that this class reads but does not declare. On
''' load, every station whose booPNActive flag is set turns red and shows its mySecN value, while
''' the rest turn lawn green. Each numbered button prepares the matching frmPCNN dialog, either with
''' the station's ID when active or with the current time and a disabled End button when vacant,
''' then shows it modally. Each station's timer turns its seconds counter into a charge at the xRate
''' hourly rate. The remaining buttons open other forms or close this one.
''' </summary>
Public Class frmMainInternet20

    Private i As Integer


    ''' <summary>
    ''' Paints the twenty status boxes in one pass, with the same block repeated for each station.
    ''' Adding or removing a station means changing this block, its button handler and its timer
    ''' handler together. Only active stations have their label written, so an inactive station's
    ''' label keeps whatever text it already had.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Example: with booP1Active True, pic01 turns red and lblP1 takes mySec; with it False,
        ' pic01 turns lawn green and lblP1 is left alone.
        If booP1Active = True Then
            pic01.BackColor = Color.Red
            ' mySec goes into the label as it stands, so until tmP1 first ticks the label may show
            ' a count of seconds rather than a currency amount.
            lblP1.Text = mySec
        Else
            pic01.BackColor = Color.LawnGreen

        End If
        If booP2Active = True Then
            pic02.BackColor = Color.Red
            lblP2.Text = mySec2
        Else
            pic02.BackColor = Color.LawnGreen

        End If
        If booP3Active = True Then
            pic03.BackColor = Color.Red
            lblP3.Text = mySec3
        Else
            pic03.BackColor = Color.LawnGreen

        End If
        If booP4Active = True Then
            pic04.BackColor = Color.Red
            lblP4.Text = mySec4
        Else
            pic04.BackColor = Color.LawnGreen

        End If
        If booP5Active = True Then
            pic05.BackColor = Color.Red
            lblP5.Text = mySec5
        Else
            pic05.BackColor = Color.LawnGreen

        End If
        If booP6Active = True Then
            pic06.BackColor = Color.Red
            lblP6.Text = mySec6
        Else
            pic06.BackColor = Color.LawnGreen

        End If
        If booP7Active = True Then
            pic07.BackColor = Color.Red
            lblP7.Text = mySec7
        Else
            pic07.BackColor = Color.LawnGreen

        End If
        If booP8Active = True Then
            pic08.BackColor = Color.Red
            lblP8.Text = mySec8
        Else
            pic08.BackColor = Color.LawnGreen

        End If
        If booP9Active = True Then
            pic09.BackColor = Color.Red
            lblP9.Text = mySec9
        Else
            pic09.BackColor = Color.LawnGreen

        End If
        If booP10Active = True Then
            pic10.BackColor = Color.Red
            lblP10.Text = mySec10
        Else
            pic10.BackColor = Color.LawnGreen

        End If
        If booP11Active = True Then
            pic11.BackColor = Color.Red
            lblP11.Text = mySec11
        Else
            pic11.BackColor = Color.LawnGreen

        End If
        If booP12Active = True Then
            pic12.BackColor = Color.Red
            lblP12.Text = mySec12
        Else
            pic12.BackColor = Color.LawnGreen

        End If
        If booP13Active = True Then
            pic13.BackColor = Color.Red
            lblP13.Text = mySec13
        Else
            pic13.BackColor = Color.LawnGreen

        End If
        If booP14Active = True Then
            pic14.BackColor = Color.Red
            lblP14.Text = mySec14
        Else
            pic14.BackColor = Color.LawnGreen

        End If
        If booP15Active = True Then
            pic15.BackColor = Color.Red
            lblP15.Text = mySec15
        Else
            pic15.BackColor = Color.LawnGreen

        End If
        If booP16Active = True Then
            pic16.BackColor = Color.Red
            lblP16.Text = mySec16
        Else
            pic16.BackColor = Color.LawnGreen

        End If
        If booP17Active = True Then
            pic17.BackColor = Color.Red
            lblP17.Text = mySec17
        Else
            pic17.BackColor = Color.LawnGreen

        End If
        If booP18Active = True Then
            pic18.BackColor = Color.Red
            lblP18.Text = mySec18
        Else
            pic18.BackColor = Color.LawnGreen

        End If
        If booP19Active = True Then
            pic19.BackColor = Color.Red
            lblP19.Text = mySec19
        Else
            pic19.BackColor = Color.LawnGreen

        End If
        If booP20Active = True Then
            pic20.BackColor = Color.Red
            lblP20.Text = mySec20
        Else
            pic20.BackColor = Color.LawnGreen

        End If

    End Sub

    ''' <summary>
    ''' Each station button follows this shape. It only fills labels on the station's dialog and
    ''' sets a flag; it does not start or stop the station's timer. The dialog opens modally, so
    ''' this handler returns only after the dialog is closed.
    ''' </summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        ' An active station carries its ID over from lblID1 so the dialog shows which session is
        ' running; lblStart, lblStatus aside, keeps whatever the dialog already held.
        If booP1Active = True Then
            frmPC01.lblStatus.Text = "Active"
            frmPC01.lblID.Text = lblID1.Text
        Else
            ' A vacant station gets a fresh start time, and its End button is disabled while there
            ' is no session to end.
            frmPC01.lblStatus.Text = "Vacant"
            ' TimeOfDay holds only the time part of the clock, and assigning it to Text turns it
            ' into a string in the current culture's time format. The time recorded is the moment
            ' the dialog was opened.
            frmPC01.lblStart.Text = TimeOfDay
            frmPC01.btnEnd.Enabled = False
            ' This form sets booP1Vacant to True but never reads it or sets it back to False.
            booP1Vacant = True
        End If
        ' The labels are written before ShowDialog so that they are already in place when the
        ' dialog appears.
        frmPC01.ShowDialog()
    End Sub


    ''' <summary>
    ''' Fires on tmP1's interval and only reads mySec without changing it, so the shown charge grows
    ''' only as fast as mySec is advanced outside this handler.
    ''' </summary>
    Private Sub tmP1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP1.Tick
        ' Seconds times an hourly rate divided by 3600 gives the charge. For 1800 seconds at a
        ' rate of 20, 1800 * 20 / 3600 = 10, which FormatCurrency shows with the current culture's
        ' currency symbol and decimal places. The / operator divides in floating point, so 45
        ' seconds at 20 gives 0.25 rather than 0.
        lblP1.Text = FormatCurrency(mySec * xRate / 3600)
    End Sub

    ''' <summary>
    ''' Same steps as btn01_Click, applied to station 2's dialog, ID label and flags.
    ''' </summary>
    Private Sub btn02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn02.Click
        If booP2Active = True Then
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

    ''' <summary>
    ''' Same charge formula as tmP1_Tick, reading mySec2 for station 2.
    ''' </summary>
    Private Sub tmP2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP2.Tick
        lblP2.Text = FormatCurrency(mySec2 * xRate / 3600)
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        If booP3Active = True Then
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
        If booP4Active = True Then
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


    ''' <summary>
    ''' When mySec4 is 0, the label shows a zero amount in currency form rather than staying blank.
    ''' </summary>
    Private Sub tmP4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP4.Tick
        lblP4.Text = FormatCurrency(mySec4 * xRate / 3600)
    End Sub


    Private Sub btn05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn05.Click
        If booP5Active = True Then
            frmPC05.lblStatus.Text = "Active"
            frmPC05.lblID.Text = lblID5.Text
        Else
            frmPC05.lblStatus.Text = "Vacant"
            frmPC05.lblStart.Text = TimeOfDay
            frmPC05.btnEnd.Enabled = False
            booP5Vacant = True
        End If
        frmPC05.ShowDialog()
    End Sub

    Private Sub tmP5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP5.Tick
        lblP5.Text = FormatCurrency(mySec5 * xRate / 3600)
    End Sub

    Private Sub btn06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn06.Click
        If booP6Active = True Then
            frmPC06.lblStatus.Text = "Active"
            frmPC06.lblID.Text = lblID6.Text
        Else
            frmPC06.lblStatus.Text = "Vacant"
            frmPC06.lblStart.Text = TimeOfDay
            frmPC06.btnEnd.Enabled = False
            booP6Vacant = True
        End If
        frmPC06.ShowDialog()
    End Sub

    Private Sub tmP6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP6.Tick
        lblP6.Text = FormatCurrency(mySec6 * xRate / 3600)
    End Sub

    Private Sub btn07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn07.Click
        If booP7Active = True Then
            frmPC07.lblStatus.Text = "Active"
            frmPC07.lblID.Text = lblID7.Text
        Else
            frmPC07.lblStatus.Text = "Vacant"
            frmPC07.lblStart.Text = TimeOfDay
            frmPC07.btnEnd.Enabled = False
            booP7Vacant = True
        End If
        frmPC07.ShowDialog()
    End Sub


    Private Sub tmP7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP7.Tick
        lblP7.Text = FormatCurrency(mySec7 * xRate / 3600)
    End Sub

    Private Sub btn08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn08.Click
        If booP8Active = True Then
            frmPC08.lblStatus.Text = "Active"
            frmPC08.lblID.Text = lblID8.Text
        Else
            frmPC08.lblStatus.Text = "Vacant"
            frmPC08.lblStart.Text = TimeOfDay
            frmPC08.btnEnd.Enabled = False
            booP8Vacant = True
        End If
        frmPC08.ShowDialog()
    End Sub

    Private Sub tmP8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP8.Tick
        lblP8.Text = FormatCurrency(mySec8 * xRate / 3600)
    End Sub

    Private Sub btn09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn09.Click
        If booP9Active = True Then
            frmPC09.lblStatus.Text = "Active"
            frmPC09.lblID.Text = lblID9.Text
        Else
            frmPC09.lblStatus.Text = "Vacant"
            frmPC09.lblStart.Text = TimeOfDay
            frmPC09.btnEnd.Enabled = False
            booP9Vacant = True
        End If
        frmPC09.ShowDialog()
    End Sub

    Private Sub tmP9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP9.Tick
        lblP9.Text = FormatCurrency(mySec9 * xRate / 3600)
    End Sub

    ''' <summary>
    ''' Station 10 repeats the btn01_Click pattern with frmPC10, lblID10 and booP10Vacant.
    ''' </summary>
    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        If booP10Active = True Then
            frmPC10.lblStatus.Text = "Active"
            frmPC10.lblID.Text = lblID10.Text
        Else
            frmPC10.lblStatus.Text = "Vacant"
            frmPC10.lblStart.Text = TimeOfDay
            frmPC10.btnEnd.Enabled = False
            booP10Vacant = True
        End If
        frmPC10.ShowDialog()
    End Sub


    Private Sub tmP10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP10.Tick
        lblP10.Text = FormatCurrency(mySec10 * xRate / 3600)
    End Sub


    ''' <summary>
    ''' Opens frmPCMonitor modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub btnMouseSuper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMouseSuper.Click
        frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes this board form.
    ''' </summary>
    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler. It
    ''' opens frmMainAir modally.
    ''' </summary>
    Private Sub btnPeti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMainAir.ShowDialog()
    End Sub

    ''' <summary>
    ''' Station 11 repeats the btn01_Click pattern with its own dialog, ID label and flags, as do
    ''' stations 12 to 19 below.
    ''' </summary>
    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        If booP11Active = True Then
            frmPC11.lblStatus.Text = "Active"
            frmPC11.lblID.Text = lblID11.Text
        Else
            frmPC11.lblStatus.Text = "Vacant"
            frmPC11.lblStart.Text = TimeOfDay
            frmPC11.btnEnd.Enabled = False
            booP11Vacant = True
        End If
        frmPC11.ShowDialog()
    End Sub

    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click
        If booP12Active = True Then
            frmPC12.lblStatus.Text = "Active"
            frmPC12.lblID.Text = lblID12.Text
        Else
            frmPC12.lblStatus.Text = "Vacant"
            frmPC12.lblStart.Text = TimeOfDay
            frmPC12.btnEnd.Enabled = False
            booP12Vacant = True
        End If
        frmPC12.ShowDialog()
    End Sub

    Private Sub btn13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn13.Click
        If booP13Active = True Then
            frmPC13.lblStatus.Text = "Active"
            frmPC13.lblID.Text = lblID13.Text
        Else
            frmPC13.lblStatus.Text = "Vacant"
            frmPC13.lblStart.Text = TimeOfDay
            frmPC13.btnEnd.Enabled = False
            booP13Vacant = True
        End If
        frmPC13.ShowDialog()
    End Sub

    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        If booP14Active = True Then
            frmPC14.lblStatus.Text = "Active"
            frmPC14.lblID.Text = lblID14.Text
        Else
            frmPC14.lblStatus.Text = "Vacant"
            frmPC14.lblStart.Text = TimeOfDay
            frmPC14.btnEnd.Enabled = False
            booP14Vacant = True
        End If
        frmPC14.ShowDialog()
    End Sub

    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        If booP15Active = True Then
            frmPC15.lblStatus.Text = "Active"
            frmPC15.lblID.Text = lblID15.Text
        Else
            frmPC15.lblStatus.Text = "Vacant"
            frmPC15.lblStart.Text = TimeOfDay
            frmPC15.btnEnd.Enabled = False
            booP15Vacant = True
        End If
        frmPC15.ShowDialog()
    End Sub

    Private Sub btn16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16.Click
        If booP16Active = True Then
            frmPC16.lblStatus.Text = "Active"
            frmPC16.lblID.Text = lblID16.Text
        Else
            frmPC16.lblStatus.Text = "Vacant"
            frmPC16.lblStart.Text = TimeOfDay
            frmPC16.btnEnd.Enabled = False
            booP16Vacant = True
        End If
        frmPC16.ShowDialog()
    End Sub

    Private Sub btn17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn17.Click
        If booP17Active = True Then
            frmPC17.lblStatus.Text = "Active"
            frmPC17.lblID.Text = lblID17.Text
        Else
            frmPC17.lblStatus.Text = "Vacant"
            frmPC17.lblStart.Text = TimeOfDay
            frmPC17.btnEnd.Enabled = False
            booP17Vacant = True
        End If
        frmPC17.ShowDialog()
    End Sub

    Private Sub btn18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn18.Click
        If booP18Active = True Then
            frmPC18.lblStatus.Text = "Active"
            frmPC18.lblID.Text = lblID18.Text
        Else
            frmPC18.lblStatus.Text = "Vacant"
            frmPC18.lblStart.Text = TimeOfDay
            frmPC18.btnEnd.Enabled = False
            booP18Vacant = True
        End If
        frmPC18.ShowDialog()
    End Sub

    Private Sub btn19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn19.Click
        If booP19Active = True Then
            frmPC19.lblStatus.Text = "Active"
            frmPC19.lblID.Text = lblID19.Text
        Else
            frmPC19.lblStatus.Text = "Vacant"
            frmPC19.lblStart.Text = TimeOfDay
            frmPC19.btnEnd.Enabled = False
            booP19Vacant = True
        End If
        frmPC19.ShowDialog()
    End Sub

    ''' <summary>
    ''' Station 20 follows the same pattern, except that the active branch lives in WSActive20
    ''' instead of inline.
    ''' </summary>
    Private Sub btn20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20.Click
        If booP20Active = True Then
            ' Fills the dialog's status and ID before ShowDialog below, just as the inline
            ' branches do for the other stations.
            WSActive20()
        Else
            frmPC20.lblStatus.Text = "Vacant"
            frmPC20.lblStart.Text = TimeOfDay
            frmPC20.btnEnd.Enabled = False
            booP20Vacant = True
        End If
        frmPC20.ShowDialog()
    End Sub

    ''' <summary>
    ''' Marks station 20's dialog as Active and copies the ID from lblID20. It touches neither the
    ''' start time nor the End button, which keep whatever values the dialog had from an earlier
    ''' opening.
    ''' </summary>
    Private Sub WSActive20()
        frmPC20.lblStatus.Text = "Active"
        frmPC20.lblID.Text = lblID20.Text
    End Sub

    ''' <summary>
    ''' The timers for stations 11 to 20 use tmP1_Tick's formula, each reading its own counter.
    ''' Their order in the file has no effect on when they fire.
    ''' </summary>
    Private Sub tmP12_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP12.Tick
        lblP12.Text = FormatCurrency(mySec12 * xRate / 3600)
    End Sub

    Private Sub tmP11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP11.Tick
        lblP11.Text = FormatCurrency(mySec11 * xRate / 3600)
    End Sub

    Private Sub tmP13_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP13.Tick
        lblP13.Text = FormatCurrency(mySec13 * xRate / 3600)
    End Sub

    Private Sub tmP14_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP14.Tick
        lblP14.Text = FormatCurrency(mySec14 * xRate / 3600)
    End Sub

    Private Sub tmP15_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP15.Tick
        lblP15.Text = FormatCurrency(mySec15 * xRate / 3600)
    End Sub

    Private Sub tmP16_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP16.Tick
        lblP16.Text = FormatCurrency(mySec16 * xRate / 3600)
    End Sub

    Private Sub tmP17_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP17.Tick
        lblP17.Text = FormatCurrency(mySec17 * xRate / 3600)
    End Sub

    Private Sub tmP18_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP18.Tick
        lblP18.Text = FormatCurrency(mySec18 * xRate / 3600)
    End Sub

    Private Sub tmP19_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP19.Tick
        lblP19.Text = FormatCurrency(mySec19 * xRate / 3600)
    End Sub

    ''' <summary>
    ''' Example for station 20: 3600 seconds at a rate of 15 gives 3600 * 15 / 3600 = 15, shown in
    ''' currency format.
    ''' </summary>
    Private Sub tmP20_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP20.Tick
        lblP20.Text = FormatCurrency(mySec20 * xRate / 3600)
    End Sub
End Class
