' Runs one timed usage session for the PC named in this form's caption. Starting a session inserts
' a row into the Internet table, each tick of the end timer adds to the duration and charge, and
' ending the session writes the final values back and marks the PC vacant. Session state is held
' in the flags booP10Active and booP10Vacant and the counter mySec10, which this form does not
' declare, and Load reads the flags to choose which status to show. Each start and stop also
' updates the slot-10 indicator on whichever main form the current pack setting selects. When a
' set alarm is reached, the session is stopped and a warning line is sent over TCP to the PC's
' stored IP address.
Imports System.Threading.Thread
Imports System.Net.Sockets
Imports System.IO
Imports System.Data.OleDb.OleDbConnection

Public Class frmPC10
    ''' <summary>
    ''' Holds the background thread that runs blockScreen after an alarm ends the session, so the UI
    ''' thread does not wait on the network.
    ''' </summary>
    Dim trSendMessage As Threading.Thread
    Private Sub frmPC10_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If neither flag is set, Load shows neither status and only loads the IP address.
        If booP10Active = True Then
            StatActive()
        ElseIf booP10Vacant = True Then
            StatVacant()
            ' With no session running, the save button only closes the form. btnStart_Click sets
            ' its text back to "Save".
            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub
#Region "Status"
    ''' <summary>
    ''' tmStart is stopped in btnStart_Click, not here, so lblStart keeps the time at which the
    ''' session started.
    ''' </summary>
    Private Sub StatActive()
        btnStart.Enabled = False
        btnEnd.Enabled = True
        lblStatus.Text = "Active"
        lblStatus.ForeColor = Color.Red
        lblStart.Enabled = False
        lblEnd.Enabled = True

    End Sub

    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        ' Only the main form named by the toolbar pack text is reset. With any other text, neither
        ' form is touched.
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP10.Text = "0.00"
            frmMainInternet.tmP10.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP10.Text = "0.00"
            frmMainInternet20.tmP10.Enabled = False

        End If
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While vacant, tmStart keeps lblStart showing the current time, so a start picks up the
        ' moment of the click.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub
#End Region 'What happens if active and vacant
#Region "Usage"
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The note is limited to 200 characters. Longer text is cleared, not trimmed, and the
        ' start is cancelled before any ID or row is created.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' The ID must exist before InsertInfo runs, because it becomes the row key that every
        ' later update and CheckAlarm use.
        createID()
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        ' The row is inserted after the fields are reset, so it starts with zero duration, charge
        ' and paid, and the entered note.
        InsertInfo()
        booP10Active = True
        booP10Vacant = False
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic10.BackColor = Color.Red
            frmMainInternet.lblID10.Text = lblID.Text
            frmMainInternet.tmP10.Start()
            frmMainInternet.tmP10.Enabled = True
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic10.BackColor = Color.Red
            frmMainInternet20.lblID10.Text = lblID.Text
            frmMainInternet20.tmP10.Start()
            frmMainInternet20.tmP10.Enabled = True

        End If
        ' Resets the shared tick counter, so the duration counts from zero for this session.
        mySec10 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim Ans As Integer
        Ans = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If Ans = MsgBoxResult.Yes Then
            StopUsage()
        Else : Exit Sub
        End If

    End Sub
    Private Sub StopUsage()
        ' StatVacant runs first, so the status that UpdateEndInfo writes is "Vacant". Stopping
        ' tmEnd before the updates fixes the duration and charge that get stored.
        StatVacant()
        booP10Vacant = True
        booP10Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic10.BackColor = Color.LawnGreen
            frmMainInternet.lblID10.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic10.BackColor = Color.LawnGreen
            frmMainInternet20.lblID10.Text = ""
        End If
    End Sub
#End Region 'What happens when start and end
#Region "Db"
    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' OleDb binds the ? markers by position, not by name. The AddWithValue calls must
        ' therefore follow the column order, with EndTime skipped because it is given as an empty
        ' literal and filled later by UpdateEndInfo.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed insert is only reported. The session still goes on, and later updates then
            ' match no row.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Parameters.Clear()
        DBCommand.Dispose()
        CloseDBConn()

    End Sub
    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        ' Only the values a user can edit are written here. IntID is added last because it fills
        ' the final ? in the Where clause.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        CloseDBConn()
    End Sub
    Private Sub UpdateEndInfo()
        OpenDBConn()
        ' Writes the values that tmEnd_Tick built up, with lblEnd holding the time of the last
        ' tick.
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@EndTime", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        CloseDBConn()

    End Sub
    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        ' Looks up the IP address by the form caption. If no row matches, lblIPNo keeps its
        ' current text.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo ='" & Me.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Appending an empty string turns a null IPAdd into empty text.
            lblIPNo.Text = DBRow("IPAdd") & ""
        End If

        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub
#End Region
#Region "Timer"

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick

        lblStart.Text = TimeOfDay()
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay()
        ' Each tick adds one to the counter. The duration is the tick count divided by 60, so 90
        ' ticks give 1.50.
        mySec10 += 1
        txtDuration.Text = FormatNumber(mySec10 / 60)
        ' The charge is worked out from the formatted duration text. For example, with a duration
        ' of 1.50 and an xRate of 30, the charge is 1.5 × 30 / 60 = 0.75, shown as currency.
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate / 60))
        ' The database check only runs while the box is ticked on this form.
        If chkAlarm.Checked = True Then CheckAlarm()
    End Sub
#End Region 'Timer
#Region "Active"
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' Passes this PC's name and IP address to the monitor dialog before showing it modally.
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
        ' Without an ID no session row exists, so there is nothing to update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If
        ' When vacant, the fields are cleared so the next opening of the form starts blank.
        If booP10Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub
    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' Reformats the typed amount as currency. Text that cannot be converted is reset to
            ' "0", and focus goes back to the box.
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub
    Private Sub ReplaceString()
        ' Doubles single quotes in the note and stores the result in strPCNote. The parameterised
        ' updates in this form send txtPCNote.Text itself.
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub
#End Region 'btnClick
#Region "Popup"
    Sub blockScreen()
        Dim strIPAdd As String
        strIPAdd = lblIPNo.Text
        ' The client PC must be listening on this port for the warning to arrive.
        Dim port As Integer = 63000
        Dim message As String
        Dim client As TcpClient = Nothing
        Try

            client = New TcpClient(strIPAdd, port)
            Dim NtwkStream As NetworkStream = client.GetStream()
            Dim output As New StreamWriter(NtwkStream)
            Dim input As StreamReader

            ' The client gets one line and replies with one line. Only "###OK###" shows a
            ' confirmation, and any socket error is shown.
            output.WriteLine("###WARNING2###")
            output.Flush()
            input = New System.IO.StreamReader(NtwkStream)
            message = input.ReadLine()
            If message = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Executed")

            End If

            input.Close()
            output.Close()
            NtwkStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If client IsNot Nothing Then client.Close()
        End Try
    End Sub
#End Region 'Popup
#Region "Alarm"
    Private Sub CheckAlarm()
        Dim intRow As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        ' Matches only this session's row, and only when the stored alarm flag is set, so turning
        ' off the alarm in the database stops this check.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' This compares column 14 of the row, in Select * order, with the current time. The
            ' first tick at or after it ends the session.
            If AlarmReached(DBSet.Tables(0).Rows(intRow)(14), lblStart.Text) Then
                Try
                    ' The session is ended before the warning is sent, so the row is already
                    ' closed even if the client cannot be reached.
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Threading.Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()

                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
        DBAdapter.Dispose()
        DBSet.Dispose()
    End Sub
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Each change of the checkbox writes the alarm flag and time to the row, which CheckAlarm
        ' then reads back.
        UpdateInfo()
    End Sub
#End Region
#Region "Create ID"
    Private Sub createID()
        ' The ID is the hash of the current time text and this PC's name, in hex. Starts on two
        ' PCs within the same second get two IDs.
        lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub
#End Region 'id
#Region "Masked Textbox"
    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
#End Region


End Class
