' Runs one rental PC's session window: starting a session inserts an Internet record and starts
' the per-tick timer, ending it (by button or alarm) writes the end time, duration and charge back
' to that record. State is shared with the main screen through booP20Active/booP20Vacant, mySec20
' and frmMainInternet20's controls, and all database work goes through the shared DBConn,
' DBCommand, DBAdapter and DBSet. The order of calls matters: lblID must be created before
' InsertInfo, and every later update finds the record by that ID. Session values live in the
' form's controls rather than in variables.
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets

Public Class frmPC20

    ''' <summary>
    ''' Holds the background thread started when an alarm ends a session, so the network wait does
    ''' not freeze the form.
    ''' </summary>
    Dim trSendMessage As Thread

    ''' <summary>
    ''' Me.Text is this PC's number and is used as the key for both the IP lookup and the session
    ''' record. If neither flag is set, no status is shown.
    ''' </summary>
    Private Sub frmPC20_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP20Active = True Then
            StatActive()
        ElseIf booP20Vacant = True Then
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
    ''' Restarts tmStart so lblStart keeps showing the current time while the PC is free. That label
    ''' then becomes the start time of the next session.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        frmMainInternet20.lblP20.Text = "0.00"
        frmMainInternet20.tmP20.Enabled = False

        lblStart.Enabled = True
        lblEnd.Enabled = False

        tmStart.Start()
        tmStart.Enabled = True
    End Sub


    ''' <summary>
    ''' The 200-character limit applies to the note stored in PCNote. Too-long text is cleared and
    ''' no session starts.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else

            ' The ID must exist before InsertInfo, and StatActive must run first so the inserted
            ' Status is "Active".
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"

            InsertInfo()

            booP20Active = True
            booP20Vacant = False

            frmMainInternet20.pic20.BackColor = Color.Red
            frmMainInternet20.lblID20.Text = lblID.Text

            frmMainInternet20.tmP20.Start()
            frmMainInternet20.tmP20.Enabled = True

            ' The tick counter is shared with the main screen and restarts from zero for each
            ' session.
            mySec20 = 0


            ' Stopping tmStart freezes lblStart at its last tick, and that value is the start time
            ' already inserted.
            tmStart.Stop()
            tmStart.Enabled = False

            tmEnd.Start()
            tmEnd.Enabled = True

            OpenDBSetRate()

            btnSave.Text = "Save"

        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Dim iResponse As Integer
        iResponse = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If iResponse = vbYes Then
            StopUsage()
        Else
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' StatVacant runs before UpdateEndInfo, so the stored Status becomes "Vacant". Stopping tmEnd
    ''' first freezes lblEnd, duration and charge at their last tick.
    ''' </summary>
    Private Sub StopUsage()
        Call StatVacant()

        booP20Vacant = True
        booP20Active = False

        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        frmMainInternet20.pic20.BackColor = Color.LawnGreen
        frmMainInternet20.lblID20.Text = ""
    End Sub

    ''' <summary>
    ''' OleDb matches "?" placeholders by position, so the AddWithValue order must follow the column
    ''' list. EndTime is written as an empty literal and is filled later by UpdateEndInfo.
    ''' </summary>
    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand

        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Parameters.AddWithValue("?", Me.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("?", lblStart.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        ' The check state is stored as its integer value converted to text.
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", MDIMain.User.Text)

        Call OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        Call CloseDBConn()
    End Sub

    ''' <summary>
    ''' Stores the values the user can still edit during a session, on the row whose IntID equals
    ''' lblID.
    ''' </summary>
    Private Sub UpdateInfo()


        Call ReplaceString()

        Call OpenDBConn()

        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        ' Clearing is needed because DBCommand is shared and may still hold parameters from the
        ' last command.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        Call CloseDBConn()

    End Sub

    Private Sub UpdateEndInfo()

        Call OpenDBConn()

        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        Call CloseDBConn()

    End Sub

    ''' <summary>
    ''' Loads the client IP that blockScreen and btnAction use. If no row matches, lblIPNo keeps its
    ''' previous text.
    ''' </summary>
    Public Sub BindIPNo()

        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        Call OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Joining "" turns a null IPAdd into an empty string.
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
    ''' Each tick adds one to mySec20, and duration is mySec20/60. For example, 90 ticks give
    ''' "1.50", and with xRate 20 the charge is 1.50 × 20 / 60 = 0.50. CDbl parses the formatted
    ''' duration back, so the charge uses the rounded two-decimal value.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec20 = mySec20 + 1
        txtDuration.Text = FormatNumber(mySec20 / 60)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)

        If chkAlarm.Checked = True Then
            Call CheckAlarm()
        End If
    End Sub

    ''' <summary>
    ''' Hands this PC's number and IP to the monitor form and waits until it is closed.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' On a vacant PC the button reads "Close". The fields are reset so the next opening starts
    ''' blank.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else

            ' Save if active
            If lblID.Text <> "" Then
                UpdateInfo()
            End If


            ' Clear if vacant
            If booP20Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If

            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on text it cannot read as a number. The field is then reset to "0" and
    ''' focus is kept there.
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
    ''' Copies the note into the shared strPCNote with each single quote doubled.
    ''' </summary>
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    ''' <summary>
    ''' Sends one line to port 63000 and waits for one reply line. Any failure shows its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim strServer As String = lblIPNo.Text
        Dim intPort As Integer = 63000

        Try
            ' The Using block disposes the client even when the connect or read throws.
            Using theTcpClient As New TcpClient(strServer, intPort)
                Dim theNetworkStream As NetworkStream = theTcpClient.GetStream()
                Dim theStreamWriter As New StreamWriter(theNetworkStream)
                theStreamWriter.WriteLine("###WARNING2###")
                theStreamWriter.Flush()
                Dim theStreamReader As New StreamReader(theNetworkStream)
                Dim response As String = theStreamReader.ReadLine()
                ' Any reply other than the expected line is silently ignored.
                If response = "###OK###" Then
                    MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
                End If
                theStreamReader.Close()
                theStreamWriter.Close()
                theNetworkStream.Close()
            End Using

        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Called on every tmEnd tick while the alarm box is checked, so each tick runs one database
    ''' query.
    ''' </summary>
    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        Call OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", lblID.Text)
        ' The connection is closed right after the fill, and the rest of the method works on the
        ' filled DataSet.
        DBAdapter.Fill(DBSet)
        DBConn.Close()

        Dim i As Integer

        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Reads the alarm time by column position 14 of "Select *", so it depends on the
            ' Internet table's column order. The alarm fires on the first tick at or after the
            ' alarm time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    ' Ending the session first sets the PC vacant. Turning tmEnd off again keeps
                    ' this tick from running CheckAlarm a second time.
                    Call StopUsage()
                    tmEnd.Enabled = False

                    ' blockScreen blocks on the network, so it runs on a background thread, which
                    ' will not keep the application alive at exit.
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()

                Catch ex As Exception
                    MsgBox(Err.Number)
                    Exit Sub
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the alarm settings at once, so CheckAlarm's query sees the new AlarmSet value on the
    ''' next tick.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        Call UpdateInfo()
    End Sub

    Private Sub createID()
        ' This PC's name is joined, so starts on two PCs within the same second get two IDs.
        lblID.Text = (DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
