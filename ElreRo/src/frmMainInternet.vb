''' <summary>
''' Manages ten station slots, each drawn as a colored box (pic01–pic10) with a text label
''' (lblP1–lblP10), all driven by shared per-station state: the active and vacant flags, the seconds
''' counters mySec..mySec10, and xRate. On load the boxes are colored from the active flags. Each
''' button prepares the matching frmPCnn dialog for either an active or a vacant station and then
''' opens it modally. Each timer turns that station's seconds and xRate into a currency charge on
''' its label, reading the counters without changing them.
''' </summary>
Public Class frmMainInternet
    Dim i As Integer
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs once, when the form first loads, so each box shows its station's flag as it
        ' stood then. Nothing in this class recolors the boxes later: red means active and
        ' LawnGreen means free.
        If booP1Active = True Then
            pic01.BackColor = Color.Red
            ' Puts the raw seconds value in the label for now. It is replaced by a currency amount
            ' only when tmP1 ticks.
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
    End Sub
    ''' <summary>
    ''' Fills in frmPC01's controls before ShowDialog, because ShowDialog blocks until that dialog
    ''' closes. The same pattern repeats for stations 2–10, each with its own flags, labels and
    ''' dialog.
    ''' </summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        If booP1Active = True Then
            ' The active branch copies only the status and ID. lblStart and btnEnd on frmPC01 keep
            ' whatever values they already held.
            frmPC01.lblStatus.Text = "Active"
            frmPC01.lblID.Text = lblID1.Text
        Else
            frmPC01.lblStatus.Text = "Vacant"
            ' A vacant station is offered a new session starting at the current time of day. The
            ' value is converted to text for the label.
            frmPC01.lblStart.Text = TimeOfDay
            ' No session is running yet, so ending one is blocked.
            frmPC01.btnEnd.Enabled = False
            ' The flag is set here and nothing in this class clears it. Other code that reads
            ' booP1Vacant sees True from this point on.
            booP1Vacant = True
        End If
        frmPC01.ShowDialog()
    End Sub
    ''' <summary>
    ''' Charge = seconds × hourly rate ÷ 3600, with `/` giving a fractional result. For example,
    ''' mySec = 1800 and xRate = 20 gives 36000 / 3600 = 10, which FormatCurrency renders in the
    ''' machine's currency format.
    ''' </summary>
    Private Sub tmP1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP1.Tick
        lblP1.Text = FormatCurrency((mySec * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 2 works like btn01_Click, using booP2Active, lblID2, booP2Vacant and frmPC02.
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
    ''' Station 2's charge comes from mySec2, using the same per-hour formula as tmP1.
    ''' </summary>
    Private Sub tmP2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP2.Tick
        lblP2.Text = FormatCurrency((mySec2 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 3 uses the same prepare-then-show-modally steps with its own flags and frmPC03.
    ''' </summary>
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
    ''' <summary>
    ''' Turns station 3's accumulated seconds into a currency amount at xRate per hour.
    ''' </summary>
    Private Sub tmP3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP3.Tick
        lblP3.Text = FormatCurrency((mySec3 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 4 follows the same active/vacant branching and sets booP4Vacant when the station is
    ''' free.
    ''' </summary>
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
    ''' Station 4 charge, from mySec4 and the shared xRate.
    ''' </summary>
    Private Sub tmP4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP4.Tick
        lblP4.Text = FormatCurrency((mySec4 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 5 prepares and opens frmPC05 the same way.
    ''' </summary>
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
    ''' <summary>
    ''' Station 5 charge, from mySec5 at xRate per 3600 seconds.
    ''' </summary>
    Private Sub tmP5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP5.Tick
        lblP5.Text = FormatCurrency((mySec5 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 6 prepares and opens frmPC06 the same way.
    ''' </summary>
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
    ''' <summary>
    ''' Station 6 charge, from mySec6.
    ''' </summary>
    Private Sub tmP6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP6.Tick
        lblP6.Text = FormatCurrency((mySec6 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 7 prepares and opens frmPC07 the same way.
    ''' </summary>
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
    ''' <summary>
    ''' Station 7 charge, from mySec7.
    ''' </summary>
    Private Sub tmP7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP7.Tick
        lblP7.Text = FormatCurrency((mySec7 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 8 prepares and opens frmPC08 the same way.
    ''' </summary>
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
    ''' <summary>
    ''' Station 8 charge, from mySec8.
    ''' </summary>
    Private Sub tmP8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP8.Tick
        lblP8.Text = FormatCurrency((mySec8 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 9 prepares and opens frmPC09 the same way.
    ''' </summary>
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
    ''' <summary>
    ''' Station 9 charge, from mySec9.
    ''' </summary>
    Private Sub tmP9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP9.Tick
        lblP9.Text = FormatCurrency((mySec9 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Station 10 prepares and opens frmPC10 the same way.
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
    ''' <summary>
    ''' Station 10 charge, from mySec10.
    ''' </summary>
    Private Sub tmP10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmP10.Tick
        lblP10.Text = FormatCurrency((mySec10 * xRate) / 3600)
    End Sub
    ''' <summary>
    ''' Opens the monitor modally, so this form's buttons cannot be used until that dialog closes.
    ''' The timers are not blocked, because the modal loop still handles their ticks.
    ''' </summary>
    Private Sub btnMouseSuper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMouseSuper.Click
        frmPCMonitor.ShowDialog()
    End Sub
    ''' <summary>
    ''' Closes only this form. The shared station state stays with the module that declares it.
    ''' </summary>
    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens frmMainAir as a modal dialog on top of this form.
    ''' </summary>
    Private Sub btnPeti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMainAir.ShowDialog()
    End Sub
End Class
