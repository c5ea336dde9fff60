' Runs one rental session for a single PC station, from start through timed billing to its end.
' Start creates a session ID, inserts a row into the Internet table, and starts tmEnd. Each tmEnd
' tick updates the duration and charge and, when the alarm box is checked, checks whether the
' alarm time has come. Ending the session, by hand or by the alarm, writes the end fields and
' resets the matching tile on whichever main form toolPack selects. The shared flags booP8Active
' and booP8Vacant keep the form's state across openings, and the alarm path also sends a message
' to the client over TCP.
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets

Public Class frmPC08

    Private trSendMessage As Thread

    ''' <summary>
    ''' The two flags decide which state the controls show on open, and a vacant PC turns the save
    ''' button into a plain close. If neither flag is set, the controls stay as designed.
    ''' </summary>
    Private Sub frmPC08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If booP8Active Then
            StatActive()
        ElseIf booP8Vacant Then
            StatVacant()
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
    ''' Also clears this PC's tile on the main form picked by toolPack, and restarts tmStart so
    ''' lblStart follows the clock until a session starts.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP8.Text = "0.00"
            frmMainInternet.tmP8.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP8.Text = "0.00"
            frmMainInternet20.tmP8.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP8.Text = "0.00"
            frmMainInternetMC.tmP8.Enabled = False
        End If
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    ''' <summary>
    ''' The order matters here. createID runs before InsertInfo so the row has its key. StatActive
    ''' runs before it so the stored Status is "Active". The zeroed fields are what get inserted.
    ''' After the insert, tmStart stops, which freezes lblStart as the session's start time, and
    ''' mySec8 restarts the tick count from zero.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        createID()
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        InsertInfo()
        booP8Active = True
        booP8Vacant = False
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic08.BackColor = Color.Red
            frmMainInternet.lblID8.Text = lblID.Text
            frmMainInternet.tmP8.Start()
            frmMainInternet.tmP8.Enabled = True
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic08.BackColor = Color.Red
            frmMainInternet20.lblID8.Text = lblID.Text
            frmMainInternet20.tmP8.Start()
            frmMainInternet20.tmP8.Enabled = True
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic08.BackColor = Color.Red
            frmMainInternetMC.lblID8.Text = lblID.Text
            frmMainInternetMC.tmP8.Start()
            frmMainInternetMC.tmP8.Enabled = True
        End If
        mySec8 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim reply As Integer
        reply = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        Select Case reply
            Case vbYes
                StopUsage()
                Exit Select
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' StatVacant runs first so lblStatus already reads "Vacant" when UpdateEndInfo stores it.
    ''' tmEnd stops before the writes so lblEnd, duration and charge are frozen at their final
    ''' values.
    ''' </summary>
    Private Sub StopUsage()
        StatVacant()
        booP8Vacant = True
        booP8Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic08.BackColor = Color.LawnGreen
            frmMainInternet.lblID8.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic08.BackColor = Color.LawnGreen
            frmMainInternet20.lblID8.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic08.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID8.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls must follow
    ''' the column order. EndTime is written as an empty literal and gets no parameter. An insert
    ''' error is shown to the user, and the connection is still closed afterwards.
    ''' </summary>
    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        DBCommand.CommandText = "Insert Into Internet " & _
         "(IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge," & _
         "PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) " & _
         "Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Rewrites the fields the user can edit while a session runs. The shared DBCommand is reused,
    ''' so its parameters are cleared first, or the old ones would bind to the new placeholders.
    ''' Database errors are not caught here.
    ''' </summary>
    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, " & _
        "AlarmSet = ?, AlarmTime = ? " & _
        "Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Stores the values that close the session, keyed by the same IntID that InsertInfo used.
    ''' </summary>
    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? " & _
        "Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@EndTime", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub


    ''' <summary>
    ''' Only the first matching row is used. Appending "" turns a DBNull address into an empty
    ''' string. When no row matches, lblIPNo keeps its earlier text.
    ''' </summary>
    Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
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

    ''' <summary>
    ''' Keeps lblStart showing the current time only while the PC is vacant, since btnStart stops
    ''' this timer.
    ''' </summary>
    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    ''' <summary>
    ''' mySec8 counts ticks, and duration is that count divided by 60. Charge is duration times
    ''' xRate divided by 60. For example, 90 ticks gives a duration of "1.50", and with xRate 30 the
    ''' charge is 1.5 × 30 / 60 = 0.75, formatted as currency. The alarm is checked on every tick
    ''' while the box is ticked.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec8 = mySec8 + 1
        txtDuration.Text = FormatNumber(mySec8 / 60)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    ''' <summary>
    ''' Passes this PC's name and client address to the monitor dialog, which is shown modally.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' The note limit matches btnStart. The row is updated only if a session ID exists. When the PC
    ''' is vacant, the fields are reset to zero before the form closes, so the next opening starts
    ''' blank.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        If lblID.Text <> "" Then
            UpdateInfo()
        End If
        If booP8Vacant Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on text that is not numeric, so bad input is replaced with "0" and
    ''' focus goes back to the box.
    ''' </summary>
    Private Sub txtPaid_LostFocus(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    ''' <summary>
    ''' Connects to the client at lblIPNo on port 63000, sends one line, then blocks until the
    ''' client replies with a line. Only the exact reply "###OK###" shows a confirmation. Connection
    ''' and read errors are shown as a message.
    ''' </summary>
    Sub blockScreen()

        Dim clientIP As String = lblIPNo.Text
        Dim clientPort As Integer = 63000

        Try

            Using client As New TcpClient(clientIP, clientPort)
                Dim networkStream As NetworkStream = client.GetStream()

                Dim writer As New StreamWriter(networkStream)
                writer.WriteLine("###WARNING2###")
                writer.Flush()

                Dim reader As New StreamReader(networkStream)
                Dim response As String = reader.ReadLine()

                If response = "###OK###" Then
                    MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
                End If

                reader.Close()
                writer.Close()
                networkStream.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a query against the database on every tmEnd tick. A row comes back only if this
    ''' session's alarm is set in the stored record, so ticking the box without a saved alarm does
    ''' nothing.
    ''' </summary>
    Private Sub CheckAlarm()
        Dim i As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBAdapter.Dispose()
        CloseDBConn()
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Reads column position 14 of the returned row, so this depends on the table's column
            ' order. It fires on the first tmEnd tick at or after that time, so a tick that skips
            ' the exact second still stops the session.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                ' The session ends first. The client message then goes out on a background thread,
                ' so the TCP connect and the wait for the reply do not freeze the form or its
                ' timers.
                Try
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
        DBSet.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the alarm state as soon as the box changes, so CheckAlarm's query sees the new setting
    ''' on the next tick.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Must run before InsertInfo, since the label's value becomes the row key that every later
    ''' update and alarm lookup uses. Hex formatting gives at most eight lowercase digits.
    ''' </summary>
    Private Sub createID()
        ' The text carries this PC's name, so starts on two PCs in the same second get two IDs.
        lblID.Text = (DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
