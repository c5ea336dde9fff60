' Runs one rental session at a time for a single PC, tracked through the shared booP17Active and
' booP17Vacant flags and the mySec17 second counter. Starting a session creates an ID, inserts an
' Internet row and swaps the tmStart clock for tmEnd. Each tmEnd tick counts one second and
' recomputes duration and charge. Ending the session, by hand or when the alarm check fires,
' writes end time, duration, charge and status back to that row. The form mirrors its state onto
' frmMainInternet20 and, on an alarm, sends a line over TCP to the PC's address looked up in
' IPAdd.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports System.Data
Imports System.Data.OleDb

Public Class frmPC17
    ''' <summary>
    ''' Holds the background thread that CheckAlarm starts to run blockScreen.
    ''' </summary>
    Dim trSendMessage As Thread
    Private Sub frmPC17_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load rebuilds the UI from the shared flags, so reopening the form during a session shows
        ' it as active; if neither flag is set, no status method runs and the designer defaults
        ' stay.
        If booP17Active = True Then
            Call StatActive()
        ElseIf booP17Vacant = True Then
            Call StatVacant()
            ' btnStart_Click sets the caption back to Save once a session begins.
            btnSave.Text = "Close"
        End If
        Call BindIPNo()
    End Sub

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
        frmMainInternet20.lblP17.Text = "0.00"
        frmMainInternet20.tmP17.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While vacant, tmStart keeps lblStart showing the current time, so the value that
        ' InsertInfo stores as StartTime is the last tick before the click.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        ' Order matters here: lblID and lblStatus must be set before InsertInfo, which reads IntID
        ' and Status ("Active") straight from those controls.
        Call createID()
        Call StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        Call InsertInfo()
        booP17Active = True
        booP17Vacant = False
        frmMainInternet20.pic17.BackColor = Color.Red
        frmMainInternet20.lblID17.Text = lblID.Text
        frmMainInternet20.tmP17.Start()
        frmMainInternet20.tmP17.Enabled = True
        ' Resetting the shared counter before tmEnd starts makes the duration count from zero for
        ' this session.
        mySec17 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        Call OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim xClick As Integer
        xClick = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If xClick = vbYes Then
            Call StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs before UpdateEndInfo so the row's Status is written as "Vacant", and
        ' tmEnd is stopped before the updates so lblEnd and the totals stay at their last tick.
        Call StatVacant()
        booP17Vacant = True
        booP17Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        Call UpdateInfo()
        Call UpdateEndInfo()
        frmMainInternet20.pic17.BackColor = Color.LawnGreen
        frmMainInternet20.lblID17.Text = ""
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDbCommand
        ' OleDb binds the ? placeholders by position, not by the @ names, so the AddWithValue
        ' calls must stay in column order. EndTime starts empty and is filled in later by
        ' UpdateEndInfo.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        DBCommand.Parameters.AddWithValue("@EndTime", "")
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
            ' A failed insert is only reported, and the session still starts in the UI.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub UpdateInfo()
        Call ReplaceString()
        OpenDBConn()
        ' IntID is added last so that it lines up with the Where placeholder, which comes after
        ' the four Set values.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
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

    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        ' The lookup keys on the form caption, the same Me.Text that is stored as PCNo. If no row
        ' matches, lblIPNo keeps its previous text.
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Concatenating "" turns a null IPAdd into an empty string.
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

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec17 = mySec17 + 1
        ' Duration is in minutes, and the charge treats xRate as a per-hour rate. For example,
        ' after 61 ticks the duration is 61/60 = 1.0166, shown as "1.02" with two default
        ' decimals. The charge is then computed from that rounded text, so with xRate 60 it is
        ' 1.02 * 60 / 60 = 1.02.
        txtDuration.Text = FormatNumber((mySec17 / 60), -1)
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate) / 60, -1)
        ' The alarm is checked only while the box is ticked, and CheckAlarm then reads AlarmSet
        ' from the database row rather than from the checkbox.
        If chkAlarm.Checked = True Then
            Call CheckAlarm()
        End If
    End Sub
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
        ' Without a session ID there is no row to update.
        If lblID.Text <> "" Then
            Call UpdateInfo()
        End If
        ' After a session has ended, the fields are reset so the next session on this form starts
        ' blank.
        If booP17Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' -1 uses the regional default number of digits. Non-numeric text throws, so the field
            ' is reset to 0 and focus is kept here.
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1)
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

    Sub blockScreen()
        Dim strIPNo As String
        strIPNo = lblIPNo.Text
        ' blockScreen runs on trSendMessage, so the connect and the wait for a reply do not hold
        ' up the form.
        Dim port As Int32 = 63000
        Try
            'create tcp connection
            Using clientSocket As New System.Net.Sockets.TcpClient(strIPNo, port)
                Dim networkStream As NetworkStream = clientSocket.GetStream()
                Dim myStreamWriter As New StreamWriter(networkStream)
                ' The exchange is one line out and one line back on port 63000. Any error, including
                ' no listener, ends the thread with its message.
                myStreamWriter.WriteLine("###WARNING2###")
                myStreamWriter.Flush()

                Dim myStreamReader As New StreamReader(networkStream)
                ' ReadLine waits for the client's reply. Any other reply, or none before the
                ' connection closes, shows nothing.
                Dim msg As String = myStreamReader.ReadLine
                If msg = "###OK###" Then
                    MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
                End If
                myStreamReader.Close()
                myStreamWriter.Close()
                networkStream.Close() 'end tcp connection
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckAlarm()
        Dim x, i As Integer
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)

        DBAdapter.Fill(DBSet)
        DBConn.Close()

        If DBSet.Tables(0).Rows.Count > 0 Then
            x = DBSet.Tables(0).Rows.Count
            For i = 0 To x - 1

                ' Column 14 is read by position from Select *, so reordering the Internet table's
                ' columns changes what is compared. The check runs once per tmEnd tick (every 1000
                ' ms), and the stop fires on the first tick at or after that stored
                ' time.
                If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                    Try
                        ' StopUsage ends and saves the session before the thread starts, so the
                        ' request to the PC at lblIPNo goes out after the database update.
                        Call StopUsage()
                        tmEnd.Enabled = False
                        trSendMessage = New Thread(AddressOf blockScreen)
                        trSendMessage.IsBackground = True
                        trSendMessage.Start()
                    Catch ex As Exception
                        MsgBox(Err.Number)
                    End Try
                End If
            Next
        End If
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Saves the alarm setting at once, because CheckAlarm reads AlarmSet from the row and not
        ' from the checkbox.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' This is the hex hash of the current time text and this PC's name, so starts on two PCs
        ' within the same second get two IDs.
        Me.lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub

End Class
