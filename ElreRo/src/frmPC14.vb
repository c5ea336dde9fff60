' Runs the rental session for one PC, shown in the form's caption, and keeps a database row and
' the main form's PC 14 indicators in step with it. Start creates an ID, writes a new Internet row
' and starts tmEnd. Each tmEnd tick updates the duration and charge and, when the alarm is
' checked, checks whether the alarm time has been reached. Ending the session, by the End button
' or by the alarm, writes the end values, resets the indicators and, for the alarm, sends a
' warning to the client over TCP. Session state is shared with other code through the module-level
' booP14Active/booP14Vacant flags and the mySec14 counter.
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO

Public Class frmPC14
    ''' <summary>
    ''' Set by CheckAlarm to run blockScreen on a background thread, so the socket connect and read
    ''' do not hold up the tick handler; a new thread replaces it on each alarm.
    ''' </summary>
    Dim trSendMessage As Thread

    ''' <summary>
    ''' The shared flags choose the layout; if neither flag is True, neither state method runs and
    ''' the designer defaults stay. BindIPNo runs in every case.
    ''' </summary>
    Private Sub frmPC14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP14Active = True Then
            Call StatActive()
        ElseIf booP14Vacant = True Then
            Call StatVacant()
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

    ''' <summary>
    ''' Besides the controls, this clears the main form's PC 14 amount and stops its timer, and
    ''' restarts tmStart so lblStart shows the clock until the next start.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        frmMainInternet20.lblP14.Text = "0.00"
        frmMainInternet20.tmP14.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' An over-long note is cleared and the start is abandoned, so the PC stays vacant.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        ' The ID must exist before InsertInfo, which keys the row by it, and before it is copied
        ' to the main form.
        Call createID()

        ' StatActive runs before InsertInfo so that lblStatus reads "Active" when it is stored as
        ' Status.
        Call StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        Call InsertInfo()
        booP14Active = True
        booP14Vacant = False
        frmMainInternet20.pic14.BackColor = Color.Red
        frmMainInternet20.lblID14.Text = lblID.Text
        frmMainInternet20.tmP14.Start()
        frmMainInternet20.tmP14.Enabled = True
        ' The tick count restarts at zero, and stopping tmStart freezes lblStart at the start time
        ' that was just inserted and that CheckAlarm later compares against.
        mySec14 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        Call OpenDBSetRate()
        btnSave.Text = "Save"

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim YN As Integer
        YN = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If YN = vbYes Then
            Call StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' StatVacant runs first so that "Vacant" is the Status that UpdateEndInfo writes, and tmEnd
    ''' stops before the updates so that the end time, duration and charge no longer change.
    ''' </summary>
    Private Sub StopUsage()
        Call StatVacant()
        booP14Vacant = True
        booP14Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        Call UpdateInfo()
        Call UpdateEndInfo()
        frmMainInternet20.pic14.BackColor = Color.LawnGreen
        frmMainInternet20.lblID14.Text = ""
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' OleDb parameters are positional, so the AddWithValue calls must follow the order of the
        ' ? marks. EndTime starts empty until UpdateEndInfo fills it, and AlarmSet is built from
        ' the CheckState number.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (? , ?, ?, ?, '', ?, ?, ?, ?, ?, '" & chkAlarm.CheckState & "', ?, ?)"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Parameters.AddWithValue("?", Me.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("?", lblStart.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", MDIMain.User.Text)

        Call ModDBConn.OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        Call ModDBConn.CloseDBConn()
    End Sub

    ''' <summary>
    ''' Rewrites paid, note and alarm settings on the row whose IntID is lblID. It is called by
    ''' Save, by every alarm checkbox change and when a session stops.
    ''' </summary>
    Private Sub UpdateInfo()
        Call ReplaceString()
        Call ModDBConn.OpenDBConn()
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = '" & chkAlarm.CheckState & "', AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)

        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        Call ModDBConn.CloseDBConn()
    End Sub

    ''' <summary>
    ''' Stores the final end time, duration, charge and status on the session's row.
    ''' </summary>
    Private Sub UpdateEndInfo()
        Call ModDBConn.OpenDBConn()
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)

        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        Call ModDBConn.CloseDBConn()
    End Sub

    ''' <summary>
    ''' Finds the IP by the form caption. If no row matches, lblIPNo keeps its current text, and
    ''' appending "" turns a DBNull into an empty string.
    ''' </summary>
    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        Call ModDBConn.OpenDBConn()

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
    ''' mySec14 counts ticks, and the duration is ticks divided by 60. For example, 90 ticks give
    ''' "1.50", and with xRate 30 the charge is 1.5 × 30 / 60 = 0.75.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec14 += 1
        txtDuration.Text = FormatNumber(CDbl(mySec14 / 60))
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate) / 60)
        If chkAlarm.Checked = True Then
            Call CheckAlarm()
        End If
    End Sub


    ''' <summary>
    ''' The PC number and IP are handed to the monitor form, which is shown modally.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' A note over 200 characters is cleared and the form stays open. Otherwise, any session with
    ''' an ID is saved, and a vacant PC has its fields reset before closing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            If lblID.Text <> "" Then
                UpdateInfo()
            End If

            If booP14Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on non-numeric text such as "abc". The field then resets to "0" and
    ''' keeps the focus.
    ''' </summary>
    Private Sub txtPaid_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes, so O'Neil becomes O''Neil, and keeps the result in the shared
    ''' strPCNote.
    ''' </summary>
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    Public Sub blockScreen()
        Dim ipA As String
        Dim portP As Integer
        Dim msgData As String
        ipA = lblIPNo.Text
        ' The client is sent one line and answers one line; only "###OK###" is reported. Any
        ' failure, such as a missing IP, shows its message.
        portP = 63000

        Dim myConnection As TcpClient = Nothing
        Try
            ' The constructor connects synchronously; a refused or unreachable host throws into
            ' the Catch below.
            myConnection = New TcpClient(ipA, portP)
            Dim ns As NetworkStream = myConnection.GetStream
            Dim sstreamW As New StreamWriter(ns)
            sstreamW.WriteLine("###WARNING2###")
            sstreamW.Flush()
            Dim sstream As New StreamReader(ns)
            msgData = sstream.ReadLine
            If msgData = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", vbInformation, "Executed")
            End If
            sstream.Close()
            sstreamW.Close()
            ns.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If myConnection IsNot Nothing Then
                myConnection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Only a row with this ID and AlarmSet True is returned, so no row means no action on this
    ''' tick.
    ''' </summary>
    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        Call ModDBConn.OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        DBConn.Close()

        Dim i As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' i is never assigned, so this reads the first row. The test passes from the
            ' first tick at or after the stored time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    ' The session ends and is saved before the warning is sent, so the PC is
                    ' already vacant whatever the client replies.
                    Call StopUsage()
                    tmEnd.Enabled = False
                    ' blockScreen runs on a background thread so the tick handler returns at once,
                    ' and the thread does not keep the application alive on exit.
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each toggle writes the alarm state to the row at once, using whatever lblID holds at that
    ''' moment.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        Call UpdateInfo()
    End Sub


    Private Sub createID()
        ' The string carries this PC's name, so starts on two PCs in the same second get two IDs.
        lblID.Text = (Date.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
