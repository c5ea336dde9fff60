' Runs one PC's timed, charged usage session. Starting a session creates an ID, writes a new
' Internet row and starts tmEnd. Each tmEnd tick then adds time to the duration and charge. Ending
' the session writes the end fields to that same row and marks the PC free on frmMainInternet20.
' State outside the form lives in booP15Active, booP15Vacant and mySec15, so the load handler can
' rebuild the right view when the form opens again. While the alarm box is checked, each tick
' looks up the stored alarm and can end the session and send a block command to the client.
Imports System.Threading 'Thread
Imports System.Net.Sockets 'Networking
Imports System.IO

Public Class frmPC15
    ''' <summary>
    ''' Holds the most recent background thread started by CheckAlarm to run blockScreen.
    ''' </summary>
    Dim trSendMessage As Thread

    Private Sub frmPC15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The buttons and labels are chosen from the global flags and not from any form field. If
        ' neither flag is set, both branches are skipped and only the IP lookup runs.
        If booP15Active = True Then
            StatActive()
        ElseIf booP15Vacant = True Then
            StatVacant()

            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub

    ''' <summary>
    ''' Only toggles controls and the status label. The timers and the main-form indicators are set
    ''' by the callers.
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

        frmMainInternet20.lblP15.Text = "0.00"
        frmMainInternet20.tmP15.Enabled = False

        lblStart.Enabled = True
        lblEnd.Enabled = False

        ' tmStart keeps rewriting lblStart with the clock while the PC is free, so lblStart always
        ' shows the time a session would start now.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", vbInformation)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' createID must run before InsertInfo, because lblID becomes the row key that every later
        ' update matches on. StatActive also runs first, so the row is saved with the status
        ' "Active".
        createID()
        StatActive()

        ' Fields are zeroed before InsertInfo, so every new row starts at zero with the entered
        ' note.
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"

        InsertInfo()

        booP15Active = True
        booP15Vacant = False

        frmMainInternet20.pic15.BackColor = Color.Red
        frmMainInternet20.lblID15.Text = lblID.Text

        frmMainInternet20.tmP15.Start()
        frmMainInternet20.tmP15.Enabled = True

        ' Resetting the counter and stopping tmStart fixes lblStart at its last tick. Counting
        ' then restarts from zero on tmEnd.
        mySec15 = 0
        tmStart.Stop()
        tmStart.Enabled = False

        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()

        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim intReply As Integer
        intReply = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If intReply = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant sets lblStatus to "Vacant" before UpdateEndInfo runs, so the row is closed
        ' with that status. lblEnd keeps the time from the last tmEnd tick.
        StatVacant()

        booP15Vacant = True
        booP15Active = False

        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        frmMainInternet20.pic15.BackColor = Color.LawnGreen
        frmMainInternet20.lblID15.Text = ""
    End Sub


    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' EndTime is written as a literal empty string, which leaves 12 placeholders for the 12
        ' parameters. OleDb binds "?" by position, not by name, so the AddWithValue order must
        ' match the column list.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) " _
                                & "Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        ' The CheckState value is stored as text: "0" when unchecked, "1" when checked, "2" when
        ' indeterminate.
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)

        OpenDBConn()
        DBCommand.Connection = DBConn
        ' An insert failure is only shown in a message box. The command is still disposed and the
        ' connection closed, but the session carries on without a row.
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Parameters.Clear()
        DBCommand.Dispose()
        CloseDBConn()

    End Sub

    Private Sub UpdateInfo()
        ReplaceString()

        OpenDBConn()
        ' This reuses the shared DBCommand object. IntID is added last because it binds to the
        ' final placeholder, in the Where clause.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? " _
                                & "Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)

        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        ' Updates the fields that only become final when the session ends. It runs after
        ' UpdateInfo, so both writes target the same IntID.
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? " _
                               & "Where IntID = ?"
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

    Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        ' Only the first matching row is used. Appending "" turns a DBNull value into an empty
        ' string. If no row matches, lblIPNo keeps its current text.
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

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        ' Each tick adds one to mySec15. Duration is mySec15/60, and the charge is computed from
        ' the formatted duration text. For example, mySec15 = 100 gives 1.666…, shown as "1.67",
        ' so the charge becomes 1.67 × xRate / 60.
        mySec15 = mySec15 + 1
        txtDuration.Text = FormatNumber(mySec15 / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate) / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    ''' <summary>
    ''' Hands this PC's name and IP to the monitor dialog and blocks until it closes.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", vbInformation)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' An empty ID means no session was ever started on this form, so there is no row to
        ' update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If

        ' Clears the fields so a vacant PC shows blank values the next time the form opens.
        If booP15Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If

        Close()
    End Sub


    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency both checks and reformats the entry. Text that cannot be read as a
            ' number throws, so the field is reset to "0" and focus goes back to it.
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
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

    Public Sub blockScreen()
        Dim tmpClientIP As String = lblIPNo.Text
        Dim PortNumber As Integer = 63000

        ' Connect and read failures show their message, as does a "###OK###" reply.
        Dim tcpClientTemp As TcpClient = Nothing
        Try

            ' Sends the warning command on port 63000 to the IP bound from the IPAdd table.
            tcpClientTemp = New TcpClient(tmpClientIP, PortNumber)
            Dim netstrmsTemp As NetworkStream = tcpClientTemp.GetStream()
            Dim stwmTemp As New StreamWriter(netstrmsTemp)

            stwmTemp.WriteLine("###WARNING2###")
            stwmTemp.Flush()

            Dim stremTemp As New StreamReader(netstrmsTemp)
            ' ReadLine blocks until the client sends a line or closes the connection. A closed
            ' connection returns Nothing, so no confirmation is shown.
            Dim response As String = stremTemp.ReadLine

            If response = "###OK###" Then

                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Executed")

            End If

            stremTemp.Close()
            stwmTemp.Close()
            netstrmsTemp.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If tcpClientTemp IsNot Nothing Then tcpClientTemp.Close()
        End Try
    End Sub

    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()

        ' This query runs against the database on every tick while the alarm box is checked.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()

        If DBSet.Tables(0).Rows.Count > 0 Then
            ' The stored time counts as reached from the first tick at or after it since Start.
            ' This check runs once per second from tmEnd, so a late tick still ends the session.
            If AlarmReached(DBSet.Tables(0).Rows(0)(14), lblStart.Text) Then
                Try
                    ' Ends the session and saves the row first. Only then is blockScreen started
                    ' on a background thread, so the network call does not block the form.
                    StopUsage()

                    tmEnd.Enabled = False

                    trSendMessage = New Threading.Thread(AddressOf Me.blockScreen)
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
        ' Saves each toggle at once, keyed on lblID. With an empty ID, no row matches.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' The ID is a hex hash of the current time text and this PC's name, so starts on two PCs
        ' within the same second get two IDs.
        lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
