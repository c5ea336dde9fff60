' Runs one timed rental session for the station this form represents. Starting a session inserts a
' row into the Internet table, a per-tick timer grows the duration and charge, and ending writes
' the end time, duration, charge and status back to that row. The shared flags booP12Active and
' booP12Vacant, the counter mySec12 and controls on frmMainInternet20 keep the station's state
' between openings of the form and show it on the main screen. Rows are found by the hex ID that
' createID puts in lblID, so updates and the alarm lookup only reach a row after a start has
' inserted one. The two timers take turns: tmStart shows the clock while the station is vacant,
' and tmEnd runs during a session and checks the alarm on every tick.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO

Public Class frmPC12
    Dim trSendMessage As Thread

    ''' <summary>
    ''' The shared flags decide the starting state. If neither flag is set, the designer defaults
    ''' stay. A vacant station has no session to save, so its save button reads Close.
    ''' </summary>
    Private Sub frmPC12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP12Active = True Then
            StatActive()
        ElseIf booP12Vacant = True Then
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

    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        ' This resets the station's indicator on the main screen and stops its timer there.
        ' Otherwise the main form would keep counting for a session that has ended.
        frmMainInternet20.lblP12.Text = "0.00"
        frmMainInternet20.tmP12.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While the station is vacant, tmStart keeps lblStart on the current time, so the moment
        ' Start is clicked becomes the stored StartTime.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' The order matters. createID must run before InsertInfo because the ID is the row key.
        ' StatActive must also run first so that lblStatus already reads Active when it is saved
        ' as Status. tmStart stops only after the insert, which freezes lblStart at the recorded
        ' start time.
        createID()
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        InsertInfo()
        booP12Active = True
        booP12Vacant = False
        frmMainInternet20.pic12.BackColor = Color.Red
        frmMainInternet20.lblID12.Text = lblID.Text
        frmMainInternet20.tmP12.Start()
        frmMainInternet20.tmP12.Enabled = True
        ' Resetting mySec12 makes the duration count from zero for this session.
        mySec12 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        If MsgBox("Sure to end session?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs before UpdateEndInfo so that Vacant is the Status written to the row.
        ' tmEnd is stopped first so that the end time, duration and charge are frozen at the
        ' values that get stored.
        StatVacant()
        booP12Vacant = True
        booP12Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        frmMainInternet20.pic12.BackColor = Color.LawnGreen
        frmMainInternet20.lblID12.Text = ""
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDbCommand
        ' OleDb binds "?" placeholders by position, so the AddWithValue calls below must follow
        ' the column order exactly. EndTime is written as an empty literal and filled in by
        ' UpdateEndInfo. The form's own Text goes into PCNo.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Parameters.AddWithValue("?", Text)
        DBCommand.Parameters.AddWithValue("?", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("?", lblStart.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", MDIMain.User.Text)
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

    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        ' UpdateInfo reuses the shared DBCommand, so the earlier parameters must be cleared.
        ' Without this, stale values would bind to the placeholders.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        ' This writes the closing values to the row whose IntID matches lblID. The parameter order
        ' again follows the placeholders.
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Public Sub BindIPNo()
        dbSet = New DataSet
        dbAdapter = New OleDbDataAdapter
        OpenDBConn()
        ' The IP address is looked up by the form's caption used as the PC number. If no row
        ' matches, lblIPNo keeps its previous text.
        dbAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        dbAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)
        dbAdapter.Fill(dbSet)
        If dbSet.Tables(0).Rows.Count > 0 Then
            dbrow = dbSet.Tables(0).Rows(0)
            ' Appending an empty string turns a DBNull value into an empty string instead of
            ' throwing.
            lblIPNo.Text = dbrow("IPAdd") & ""
        End If
        dbrow = Nothing
        dbAdapter.Dispose()
        dbSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        ' Each tick adds one to mySec12, and the duration is mySec12 divided by 60. The charge is
        ' computed from the displayed, rounded duration text, not from mySec12. For example, 90
        ' ticks give 1.50, and with xRate 20 the charge is 1.50 × 20 / 60 = 0.50, shown as
        ' currency.
        mySec12 += 1
        txtDuration.Text = FormatNumber(mySec12 / 60)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)

        ' While the alarm box is checked, every tick re-queries the row through CheckAlarm.
        If chkAlarm.Checked = True Then
            CheckAlarm()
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

        ' An empty ID means no session was ever started here, so there is no row to update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If
        If booP12Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not a number. In that case the field resets to
            ' 0 and keeps the focus until the value is fixed.
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch exp As Exception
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
    ''' This sends one line to port 63000 on the client and waits for one line back. Only "###OK###"
    ''' shows a confirmation, and any exception shows its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim hostAdd As String = lblIPNo.Text
        Dim port As Integer = 63000
        Dim server As TcpClient = Nothing
        Try
            server = New TcpClient(hostAdd, port)
            Dim ns As NetworkStream = server.GetStream()
            Dim sw As New StreamWriter(ns)
            sw.WriteLine("###WARNING2###")
            ' The Flush pushes the line out of the writer's buffer before ReadLine blocks. Without
            ' it, both ends could wait on each other. If the client closes the connection without
            ' replying, ReadLine returns Nothing and no confirmation appears.
            sw.Flush()
            Dim sr As New StreamReader(ns)
            Dim msg As String = sr.ReadLine()
            If msg = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            sr.Close()
            sw.Close()
            ns.Close()
        Catch exp As Exception
            MsgBox(exp.Message)
        Finally
            If server IsNot Nothing Then
                server.Close()
            End If
        End Try
    End Sub

    Private Sub CheckAlarm()
        dbSet = New DataSet
        dbAdapter = New OleDbDataAdapter
        OpenDBConn()
        ' Only rows stored with AlarmSet true are returned. Column 14 below is read by position,
        ' so it depends on the column order of the Internet table.
        dbAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        dbAdapter.SelectCommand.Parameters.AddWithValue("?", lblID.Text)
        dbAdapter.Fill(dbSet)
        DBConn.Close()

        Dim intCntrUser As Integer

        If dbSet.Tables(0).Rows.Count > 0 Then
            ' intCntrUser stays 0, so only the first matched row is read. The check matches from
            ' the first tick at or after the stored time.
            If AlarmReached(dbSet.Tables(0).Rows(intCntrUser)(14), lblStart.Text) Then
                Try
                    ' The session is ended on the UI thread. The client message is then sent on a
                    ' background thread so that the connect and the wait for a reply do not freeze
                    ' the form. Because the thread is a background thread, it does not keep the
                    ' process running when the application exits.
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

    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Each toggle saves the check state and alarm time to the session row right away.
        ' CheckAlarm reads these stored values, not the controls.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' The session key is the hex hash of the current time's text and this PC's name. InsertInfo
        ' stores it as IntID, and every later update and the alarm lookup find the row by it.
        lblID.Text = (DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub

    Private Sub txtPaid_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPaid.MouseClick

    End Sub

End Class
