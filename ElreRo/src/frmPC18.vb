' Runs the staff-side window for one rented PC, numbered 18. It starts a timed session, counts up
' its duration and charge, and ends the session. It keeps the session's row in the Internet table
' in step with the form. Start sets the module flags booP18Active and booP18Vacant, starts tmP18
' on frmMainInternet20 and inserts a row keyed by a generated ID. While the session runs, tmEnd
' ticks the counters and can check an alarm. The alarm check can end the session and send a
' message over TCP to the client PC's address, which is looked up by this form's caption.
Imports System.IO
Imports System.Threading
Imports System.Data.OleDb
Imports System.Net.Sockets

Public Class frmPC18
    ''' <summary>
    ''' Holds the background thread that CheckAlarm starts to run blockScreen, so the network wait
    ''' does not hold up the timer tick.
    ''' </summary>
    Dim trSendMessage As Thread

    Private Sub frmPC18_Load( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles MyBase.Load
        ' The window's state comes from the shared flags, so reopening it mid-session shows it as
        ' Active. If neither flag is set, neither branch runs and the designer's defaults stay.
        If booP18Active = True Then
            StatActive()
        ElseIf booP18Vacant = True Then
            StatVacant()
            ' With no session running, Save has nothing to save, so the button only closes the
            ' form.
            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub

    Private Sub StatActive()
        btnStart.Enabled = False 'Restrict user dari start lagi
        btnEnd.Enabled = True 'Benarkan user stop
        lblStatus.Text = "Active" 'Tukar status
        lblStatus.ForeColor = Color.Red
        lblStart.Enabled = False
        lblEnd.Enabled = True
    End Sub

    Private Sub StatVacant()
        ' Besides the buttons, it also zeroes and stops the cost display on the main form. It
        ' restarts tmStart so lblStart keeps showing the current time until Start is pressed.
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        frmMainInternet20.lblP18.Text = "0.00"
        frmMainInternet20.tmP18.Enabled = False 'Stop tmP18
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles btnStart.Click
        'Check input
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' The ID must exist before InsertInfo, which uses it as the key. StatActive runs
            ' before the insert so the stored Status is "Active".
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            ' Fields are zeroed before the insert, so a new row starts at zero with the entered
            ' note.
            InsertInfo()

            'Update booleans
            booP18Active = True
            booP18Vacant = False

            'Update frmMainInternet
            frmMainInternet20.pic18.BackColor = Color.Red
            frmMainInternet20.lblID18.Text = lblID.Text

            'Counting control for frmMainInternet20
            frmMainInternet20.tmP18.Start()
            frmMainInternet20.tmP18.Enabled = True

            'Counting control for this form
            mySec18 = 0
            ' Stopping tmStart freezes lblStart at the moment of starting. mySec18 is reset so
            ' tmEnd counts from zero.
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True
            OpenDBSetRate()

            btnSave.Text = "Save"
        End If
    End Sub

    Private Sub btnEnd_Click( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles btnEnd.Click
        Dim myMsg As Integer
        myMsg = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If myMsg = MsgBoxResult.Yes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs first so the "Vacant" status and frozen lblEnd are what UpdateEndInfo
        ' writes. tmEnd is stopped so the end time does not move.
        StatVacant()

        'End a session
        booP18Vacant = True
        booP18Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        'Update form main
        frmMainInternet20.pic18.BackColor = Color.LawnGreen
        frmMainInternet20.lblID18.Text = ""
    End Sub

    Private Sub InsertInfo()
        'Initiate an object
        DBCommand = New OleDbCommand
        'Insert info dalam database
        With DBCommand
            ' OleDb binds "?" placeholders by position, not by the "@" names, so the AddWithValue
            ' calls must stay in the same order as the column list.
            .CommandText = "Insert Into Internet" & _
                        " (IntID,PCNo,ToDate,StartTime, EndTime, Duration," & _
                        "Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID)" & _
                        " Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            .Parameters.AddWithValue("@IntID", lblID.Text)
            .Parameters.AddWithValue("@PCNo", Me.Text)
            ' Dates and flags are stored as text: the check state becomes "0", "1" or "2", and the
            ' alarm time is the picker's displayed text.
            .Parameters.AddWithValue("@ToDate", CStr(MainDate))
            .Parameters.AddWithValue("@StartTime", lblStart.Text)
            .Parameters.AddWithValue("@EndTime", "")
            .Parameters.AddWithValue("@Duration", txtDuration.Text)
            .Parameters.AddWithValue("@Charge", txtCharge.Text)
            .Parameters.AddWithValue("@PCNote", txtPCNote.Text)
            .Parameters.AddWithValue("@Paid", txtPaid.Text)
            .Parameters.AddWithValue("@Status", lblStatus.Text)
            .Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
            .Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
            .Parameters.AddWithValue("@UserID", MDIMain.User.Text)
        End With
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        ' After the insert, the shared DBCommand is disposed. The later updates set a new
        ' CommandText and clear its parameters before reusing it.
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        With DBCommand
            .CommandText = "Update Internet" & _
                        " Set Paid = ?" & _
                        ", PCNote = ?" & _
                        ", AlarmSet = ?" & _
                        ", AlarmTime = ?" & _
                        " Where IntID = ?"
            ' The parameters are cleared because DBCommand is shared and still holds those from
            ' any earlier command. Without this, the positional bindings would shift.
            .Parameters.Clear()
            ' These four values are the ones the user can change at any time in a session. Status
            ' and times are written separately by UpdateEndInfo.
            .Parameters.AddWithValue("@Paid", txtPaid.Text)
            .Parameters.AddWithValue("@PCNote", txtPCNote.Text)
            .Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
            .Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
            .Parameters.AddWithValue("@IntID", lblID.Text)
        End With
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        With DBCommand
            .CommandText = "Update Internet" & _
                        " Set EndTime = ?" & _
                        ", Duration = ?" & _
                        ", Charge = ?" & _
                        ", Status = ?" & _
                        " Where IntID = ?"
            .Parameters.Clear()
            ' Each value is read from the form after StopUsage froze it, so the row gets the final
            ' duration, charge and end time.
            .Parameters.AddWithValue("@EndTime", lblEnd.Text)
            .Parameters.AddWithValue("@Duration", txtDuration.Text)
            .Parameters.AddWithValue("@Charge", txtCharge.Text)
            .Parameters.AddWithValue("@Status", lblStatus.Text)
            .Parameters.AddWithValue("@IntID", lblID.Text)
        End With
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Looks up the client PC's IP address by matching this form's caption to PCNo. If no row
    ''' matches, lblIPNo keeps its previous text.
    ''' </summary>
    Public Sub BindIPNo()
        Dim strSelect As String = "Select IPAdd" & _
                                            " from" & _
                                            " IPAdd" & _
                                            " where" & _
                                            " PCNo = ?"
        ' Inistialize the objects
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        ' Open database connection
        OpenDBConn()
        ' Link SQL statement to database connection
        DBAdapter.SelectCommand = New OleDbCommand(strSelect, DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        ' Gather data
        DBAdapter.Fill(DBSet)
        ' Anything to bind?
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Yes we have something to bind
            ' Set row found
            DBRow = DBSet.Tables(0).Rows(0)
            ' Assign data to controls
            lblIPNo.Text = DBRow("IPAdd") & ""
        End If
        ' Dispose row
        DBRow = Nothing
        ' Free resources
        DBAdapter.Dispose()
        DBSet.Dispose()
        ' Close database connection
        DBConn.Close()
    End Sub

    Private Sub tmStart_Tick( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles tmStart.Tick
        ' Runs only while the PC is vacant, so the start label always shows the time at which
        ' Start will be pressed.
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay

        ' Each tick adds one to mySec18. The duration is mySec18 / 60, and the charge re-parses
        ' that displayed duration, so it uses the rounded value. For example, 90 ticks show 1.50,
        ' and with xRate 3 the charge is 1.5 × 3 / 60 = 0.075, shown in the regional currency
        ' format.
        mySec18 = mySec18 + 1
        txtDuration.Text = FormatNumber(mySec18 / 60, , , , )
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60, , , , )

        'Call check alarm
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles btnAction.Click
        ' Hands the PC name and looked-up IP to the monitor window, which is shown modally, so
        ' this form waits until it closes.
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = Me.lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' Without a session ID there is no row to update, so only the clearing below can
            ' happen.
            If lblID.Text <> "" Then
                UpdateInfo()
            End If

            ' When vacant, the fields are reset so the next opening does not show the last
            ' session's values.
            If booP18Vacant Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub txtPaid_LostFocus( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not a number, so any bad entry lands in the
            ' Catch. The field is then reset to "0" and keeps focus.
            txtPaid.Text = FormatCurrency(txtPaid.Text, , , , )
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        'I've used a second string to hold modified string to preserve the original
        strPCNote = txtPCNote.Text
        'Replace ' with '' bcause ' is reserved Char in SQL statement
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    Public Sub blockScreen()
        Dim strClientIP As String
        strClientIP = lblIPNo.Text
        ' The client program is expected to listen on port 63000 and take one line per command.
        Dim strPort As Int32 = 63000

        Dim clientSocket As TcpClient
        Dim networkStream As NetworkStream

        Dim sendStreamWriter As StreamWriter
        Dim recStreamReader As StreamReader

        Dim strClientMessage As String

        ' Any error while connecting, sending or reading is caught and ends the attempt with its
        ' message.
        Try
            'Declare TCP client object
            clientSocket = New TcpClient(strClientIP, strPort)

            'Declare Network Stream that used to transmit and receive the data
            networkStream = clientSocket.GetStream()

            'Declare stream writer and reader that used to write and read the data from the
            'network stream respectively
            sendStreamWriter = New StreamWriter(networkStream)
            ' Flush sends the line now rather than leaving it in the writer's buffer before
            ' waiting for the reply.
            sendStreamWriter.WriteLine("###WARNING2###")
            sendStreamWriter.Flush()

            recStreamReader = New StreamReader(networkStream)
            ' ReadLine blocks until the client answers or closes the connection. This is why the
            ' method runs on a background thread.
            strClientMessage = recStreamReader.ReadLine()

            'After command 'warning' is sent to the client
            If strClientMessage = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            recStreamReader.Close()
            sendStreamWriter.Close()
            networkStream.Close()
        Catch expn As Exception
            MsgBox(expn.Message)
        Finally
            ' The socket is closed even after a failed connect or read. It stays Nothing if the
            ' constructor threw.
            If clientSocket IsNot Nothing Then
                clientSocket.Close()
            End If
        End Try
    End Sub

    Private Sub CheckAlarm()
        'Initiate DBSet and DBAdapter
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        ' Only a row for this session with the alarm switched on is returned. An empty result
        ' means the alarm is off in the database, even if the box is ticked.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        'Declare a row
        Dim myRow As Integer
        'When a row is found, execute this procedure
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Column 14 is read by position, so the column order of Internet must not change. The
            ' stop fires on the first tick at or after the stored alarm time.
            If AlarmReached(DBSet.Tables(0).Rows(myRow).Item(14), lblStart.Text) Then
                Try
                    ' The session is closed and saved before the client is messaged. The
                    ' background thread then lets the UI carry on while blockScreen waits for the
                    ' reply.
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf Me.blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
    End Sub

    Private Sub chkAlarm_CheckedChanged( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs _
     ) Handles chkAlarm.CheckedChanged
        ' Each tick or untick is written to the session's row at once, so CheckAlarm's query sees
        ' the new AlarmSet value.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' Now.ToString has one-second resolution, so this PC's name is joined to it, and starts
        ' on two PCs within the same second get two IDs.
        lblID.Text = (System.DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected( _
     ByVal sender As Object, _
     ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs _
     ) Handles txtPaid.MaskInputRejected

    End Sub
End Class
