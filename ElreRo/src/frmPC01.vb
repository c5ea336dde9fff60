Imports System.Threading
Imports System.Net.Sockets
Imports System.IO

Public Class frmPC01
    ''' <summary>
    ''' Holds the background thread that CheckAlarm starts to run blockScreen, so the socket
    ''' exchange does not hold up the form's timers.
    ''' </summary>
    Dim trSendMessage As Thread

    ''' <summary>
    ''' The two shared flags decide which state the form opens in. If neither flag is True, no state
    ''' routine runs and only the IP label is filled.
    ''' </summary>
    Private Sub frmPC01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP1Active = True Then
            StatActive()
        ElseIf booP1Vacant = True Then
            StatVacant()
            ' A vacant PC has no session to save, so the button only closes the form.
            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub
    Private Sub StatActive()
        btnStart.Enabled = False
        btnEnd.Enabled = True

        lblStatus.Text = "Active"
        lblStatus.ForeColor = Color.Red

        lblStart.Enabled = False
        lblEnd.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets this PC's counter on whichever main form matches the current toolPack text. If the
    ''' text matches none of the four values, no main form is touched. tmStart is restarted so
    ''' lblStart keeps showing the current time until a session begins.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False

        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP1.Text = "0.00"
            frmMainInternet.tmP1.Enabled = False
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.lblP1.Text = "0.00"
            frmMainInternetHome.tmP1.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP1.Text = "0.00"
            frmMainInternet20.tmP1.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP1.Text = "0.00"
            frmMainInternetMC.tmP1.Enabled = False
        End If

        lblStart.Enabled = True
        lblEnd.Enabled = False

        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    ''' <summary>
    ''' The note is limited to 200 characters before anything else runs, so a rejected note leaves
    ''' no record, ID or timer change.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click


        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' The ID must exist before InsertInfo, because it becomes IntID, the key that every later
        ' update filters on. StatActive also runs first so that the inserted Status reads
        ' "Active".
        createID()
        StatActive()

        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"

        InsertInfo()

        ' These shared flags decide the state the form reopens in after it is closed.
        booP1Active = True
        booP1Vacant = False

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.tmP1.Start()
            frmMainInternet.tmP1.Enabled = True

            frmMainInternet.pic01.BackColor = Color.Red
            frmMainInternet.lblID1.Text = lblID.Text
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.tmP1.Start()
            frmMainInternet20.tmP1.Enabled = True

            frmMainInternet20.pic01.BackColor = Color.Red
            frmMainInternet20.lblID1.Text = lblID.Text
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.tmP1.Start()
            frmMainInternetHome.tmP1.Enabled = True

            frmMainInternetHome.pic01.BackColor = Color.Red
            frmMainInternetHome.lblID1.Text = lblID.Text
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.tmP1.Start()
            frmMainInternetMC.tmP1.Enabled = True

            frmMainInternetMC.pic01.BackColor = Color.Red
            frmMainInternetMC.lblID1.Text = lblID.Text
        End If

        ' The tick counter restarts at zero for each session. Stopping tmStart freezes lblStart at
        ' the time already written to the record.
        mySec = 0
        tmStart.Stop()
        tmStart.Enabled = False

        tmEnd.Start()
        tmEnd.Enabled = True

        ' Loads xRate, which tmEnd_Tick uses to price each tick, before the first charge is
        ' computed.
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim intReturn As Integer = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)

        If intReturn = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' StatVacant runs before UpdateEndInfo so the stored Status becomes "Vacant". tmEnd stops
    ''' first so the Duration and Charge written are final and do not change mid-update.
    ''' </summary>
    Private Sub StopUsage()
        StatVacant()
        booP1Vacant = True
        booP1Active = False

        txtPaid.Focus()

        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic01.BackColor = Color.LawnGreen
            frmMainInternet.lblID1.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic01.BackColor = Color.LawnGreen
            frmMainInternet20.lblID1.Text = ""
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.pic01.BackColor = Color.LawnGreen
            frmMainInternetHome.lblID1.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic01.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID1.Text = ""
        End If

    End Sub
    
    ''' <summary>
    ''' Inserts the session row with an empty EndTime. The zeroed Duration, Charge and Paid values
    ''' are filled in later by UpdateInfo and UpdateEndInfo. Quotes are doubled only in the note and
    ''' user name, as the SQL literals require.
    ''' </summary>
    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet,AlarmTime,UserID) Values (" & _
                                "'" & lblID.Text & "' , '" & Me.Text & _
                                "', '" & MainDate & _
                                "', '" & lblStart.Text & _
                                "', '" & "" & _
                                "', '" & txtDuration.Text & _
                                "', '" & txtCharge.Text & _
                                "', '" & Replace(txtPCNote.Text, "'", "''") & _
                                "', '" & txtPaid.Text & _
                                "', '" & lblStatus.Text & _
                                "', '" & chkAlarm.CheckState & _
                                "', '" & dtpAlarm.Text & _
                                "','" & Replace(MDIMain.User.Text, "'", "''") & _
                                "')"
        OpenDBConn()
        DBCommand.Connection = DBConn
         
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed insert is reported but not rethrown, so the session still proceeds on
            ' screen.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()

    End Sub
    ''' <summary>
    ''' Writes the fields an operator can edit during or after a session (paid amount, note, alarm)
    ''' to the row keyed by lblID. ReplaceString runs first because strPCNote is read here.
    ''' </summary>
    Private Sub UpdateInfo()

        ReplaceString()
        Try
            OpenDBConn()
            DBCommand.CommandText = "Update Internet Set Paid = '" & Replace(txtPaid.Text, "'", "''") & "', PCNote = '" & strPCNote & "'" & _
                                    ", AlarmSet = '" & chkAlarm.CheckState & "', AlarmTime = '" & dtpAlarm.Text & "'" & _
                                    "Where IntID = '" & lblID.Text & "'"
            DBCommand.Connection = DBConn
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try

        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Writes the values that tmEnd_Tick accumulated, plus the current status, to the session's
    ''' row.
    ''' </summary>
    Private Sub UpdateEndInfo()

        Try
            OpenDBConn()
            DBCommand.CommandText = "Update Internet Set EndTime = '" & lblEnd.Text & "', Duration = '" & txtDuration.Text & "'" & _
                                    ", Charge = '" & txtCharge.Text & "', Status = '" & lblStatus.Text & "'" & _
                                    "Where IntID = '" & lblID.Text & "'"
            DBCommand.Connection = DBConn
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try

        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Looks up this PC's IP address by the form caption, which serves as the PC number. Only the
    ''' first matching row is used. With no match, lblIPNo keeps its previous text. Appending an
    ''' empty string makes the result text even when the column is null.
    ''' </summary>
    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo ='" & Me.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            lblIPNo.Text = DBRow.Item("IPAdd") & ""

        End If

        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    ''' <summary>
    ''' Each tick adds one to mySec. Duration is mySec/60 and charge is duration times xRate/60. For
    ''' example, 90 ticks give a duration of 1.50; with xRate 30 the charge is 1.5*30/60 = 0.75.
    ''' Charge is computed from the formatted duration text, so it uses the rounded figure.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay

        mySec += 1

        txtDuration.Text = FormatNumber(mySec / 60)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)

        ' The alarm is checked on every tick while the box is checked, which means one database
        ' query per tick.
        If chkAlarm.Checked Then
            CheckAlarm()
        End If

    End Sub

    ''' <summary>
    ''' Reads the session row only if its stored AlarmSet is True. The column at index 14 and the
    ''' start time are passed to AlarmReached. When that returns True, the session ends as if btnEnd
    ''' were confirmed, and blockScreen runs on its own thread.
    ''' </summary>
    Private Sub CheckAlarm()

        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        ' The connection is closed right after Fill, before StopUsage opens its own connections
        ' for the updates.
        DBConn.Close()

        If DBSet.Tables(0).Rows.Count > 0 Then
            If AlarmReached(DBSet.Tables(0).Rows(0).Item(14), lblStart.Text) Then

                Try
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf blockScreen)
                    ' As a background thread it will not keep the process alive if the app exits
                    ' mid-exchange.
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()

                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' The monitor dialog receives this PC's number and IP through its text boxes and is shown
    ''' modally.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' With no session ID there is no row to update, so only closing and clearing happen.
        If Not lblID.Text = "" Then
            ReplaceString()
            UpdateInfo()
        End If

        If booP1Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on text that is not numeric. The catch resets the field to "0" and
    ''' returns focus to it.
    ''' </summary>
    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter valid amount paid.")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the note can sit inside a quoted SQL literal.
    ''' </summary>
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    ''' <summary>
    ''' Opens a TCP connection to the client's IP on a fixed port, sends one line, and waits for one
    ''' reply line. The success message appears only for an exact "###OK###" reply. Any connection
    ''' or stream error is shown as its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim s As String = lblIPNo.Text
        Dim serverPort As Integer = 63000
        Dim myClient As TcpClient = Nothing
        Dim myNetworkStream As NetworkStream
        Try

            myClient = New TcpClient(s, serverPort)

            myNetworkStream = myClient.GetStream

            Dim sw As New StreamWriter(myNetworkStream)


            sw.WriteLine("###WARNING2###")
            sw.Flush()

            Dim clientReply As String
            Dim sr As New StreamReader(myNetworkStream)
            clientReply = sr.ReadLine()
            
            If clientReply = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            sr.Close()
            sw.Close()
            myNetworkStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The client is closed here so the socket is released even when the connect or read
            ' throws.
            If myClient IsNot Nothing Then myClient.Close()
        End Try
        
    End Sub

    ''' <summary>
    ''' Every toggle saves immediately, so CheckAlarm sees the stored AlarmSet value without waiting
    ''' for Save.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Hashes the current date-time text joined with the form caption and renders the hash in hex.
    ''' The same caption started at the same displayed second yields the same ID.
    ''' </summary>
    Private Sub createID()
        lblID.Text = (DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
