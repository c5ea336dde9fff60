' Runs one PC's usage session. Starting a session inserts a row into the Internet table, and a
' timer then counts ticks into a duration and a charge. Ending the session writes the end time,
' duration, charge and status back to that same row. The shared flags booP6Active and booP6Vacant,
' the tick counter mySec6, and the P6 controls on whichever main form MDIMain.toolPack names keep
' this dialog and the main screen in step. lblID holds the row key, so InsertInfo must run before
' UpdateInfo or UpdateEndInfo can match anything. While an alarm is set, each tick checks it; once
' it is reached, the session ends and a line is sent to the client over TCP on a background
' thread.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO

Public Class frmPC06
    ''' <summary>
    ''' Holds the background thread started by CheckAlarm to run blockScreen, so the network call
    ''' does not hold up the timer tick.
    ''' </summary>
    Dim trSendMessage As Thread

    Private Sub frmPC06_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared flags choose the layout on open. If neither flag is set, only the IP lookup
        ' runs and the buttons keep their designer state.
        If booP6Active = True Then
            StatActive()
        ElseIf booP6Vacant = True Then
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
        ' Only the main form named by toolPack.Text has its P6 display reset. For any other text,
        ' no main form is touched.
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP6.Text = "0.00"
            frmMainInternet.tmP6.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP6.Text = "0.00"
            frmMainInternet20.tmP6.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP6.Text = "0.00"
            frmMainInternetMC.tmP6.Enabled = False
        End If
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While the PC is vacant, tmStart keeps writing the current time into lblStart. Pressing
        ' Start stops it, so lblStart then holds the real start time.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' The new ID must exist before InsertInfo, because every later update finds the row by
        ' lblID.
        createID()
        ' StatActive runs before InsertInfo so the Status column is stored as "Active".
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        InsertInfo()
        booP6Active = True
        booP6Vacant = False
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic06.BackColor = Color.Red
            frmMainInternet.lblID6.Text = lblID.Text
            frmMainInternet.tmP6.Start()
            frmMainInternet.tmP6.Enabled = True
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic06.BackColor = Color.Red
            frmMainInternet20.lblID6.Text = lblID.Text
            frmMainInternet20.tmP6.Start()
            frmMainInternet20.tmP6.Enabled = True
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic06.BackColor = Color.Red
            frmMainInternetMC.lblID6.Text = lblID.Text
            frmMainInternetMC.tmP6.Start()
            frmMainInternetMC.tmP6.Enabled = True
        End If

        ' The counter restarts at zero. tmEnd then adds one per tick, and the duration and charge
        ' are worked out from it.
        mySec6 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim m As Integer
        m = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        ' MsgBox returns a MsgBoxResult, which is held in an Integer here and compared with Yes.
        If m = MsgBoxResult.Yes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub StopUsage()
        ' StatVacant sets lblStatus to "Vacant" before UpdateEndInfo runs, so that is the status
        ' saved. tmEnd is stopped first so the duration and charge stop changing before they are
        ' written.
        StatVacant()
        booP6Vacant = True
        booP6Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic06.BackColor = Color.LawnGreen
            frmMainInternet.lblID6.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic06.BackColor = Color.LawnGreen
            frmMainInternet20.lblID6.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic06.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID6.Text = ""
        End If
    End Sub
    Private Sub InsertInfo()
        DBCommand = New OleDbCommand
        ' OleDb binds ? placeholders by position, not by name. The AddWithValue calls must
        ' therefore follow the column order, with EndTime skipped because it is a literal empty
        ' string.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (? , ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?,?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        ' Text is this form's caption, which serves as the PC number here and in BindIPNo and
        ' btnAction.
        DBCommand.Parameters.AddWithValue("@PCNo", Text)
        DBCommand.Parameters.AddWithValue("@ToDate", MainDate & "")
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
            ' An insert failure is only reported. The session still goes active, and later updates
            ' then match no row.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub
    Private Sub UpdateInfo()

        ReplaceString()
        OpenDBConn()
        ' Only user-editable fields are written here: the amount paid, the note and the alarm
        ' settings. The timing fields are written by UpdateEndInfo.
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
        ' lblEnd holds the time of the last tmEnd tick, which becomes the stored end time.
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
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Text)
        DBAdapter.Fill(DBSet)
        ' Only the first matching row is used. If no row is found, lblIPNo keeps its previous
        ' text.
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
        ' The tick count is turned into a duration and a charge. For example, with mySec6 = 90,
        ' txtDuration shows "1.50". If xRate is 30, the charge is 1.5 × 30 / 60 = 0.75, shown as
        ' currency.
        lblEnd.Text = TimeOfDay
        mySec6 = mySec6 + 1

        txtDuration.Text = FormatNumber(mySec6 / 60)
        ' The charge is read back from the formatted duration text, so it uses the rounded figure,
        ' not mySec6 itself.
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' The monitor dialog gets this PC's number and IP so it can act on the client. ShowDialog
        ' blocks until it is closed.
        frmPCMonitor.txtPCNo.Text = Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        ' An empty lblID means no session was ever started from this form, so there is no row to
        ' update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If
        ' When the PC is vacant, the fields are cleared so the next session does not start with
        ' the old session's figures.
        If booP6Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text it cannot read as a number. In that case the field is
            ' reset to "0" and focus goes back to it.
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        ' The escaped copy goes into strPCNote, while the queries read txtPCNote.Text through
        ' parameters.
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub
    ''' <summary>
    ''' Sends one line to the client on port 63000 and confirms only on an "###OK###" reply. Any
    ''' connection or read failure shows its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim ClientIP As String
        Dim Port As Integer
        Dim myClient As TcpClient
        Dim Stream As NetworkStream
        Dim sResponse As String
        Dim sr As StreamReader
        Dim sw As StreamWriter

        ClientIP = lblIPNo.Text
        Port = 63000

        Try

            myClient = New TcpClient(ClientIP, Port)
            Stream = myClient.GetStream
            sw = New StreamWriter(Stream)
            sw.WriteLine("###WARNING2###")
            sw.Flush()
            sr = New StreamReader(Stream)
            sResponse = sr.ReadLine
            If sResponse = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            sr.Close()
            sw.Close()
            Stream.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing the client in Finally also covers the paths where the connect or the read
            ' throws before the streams are closed.
            If myClient IsNot Nothing Then myClient.Close()
        End Try
    End Sub
    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()

        ' The row comes back only while its stored AlarmSet is true. chkAlarm_CheckedChanged
        ' therefore has to save the checkbox state before this query can see it.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        Dim i As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Only the first row is read, since i is never set. The session
            ' stops on the first tick at or after the stored time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    StopUsage()
                    ' tmEnd is already stopped inside StopUsage. Disabling it again just keeps the
                    ' tick from firing once more.
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf blockScreen)
                    ' As a background thread, it will not keep the application running if the form
                    ' closes during the network call.
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Every check or uncheck is saved right away, so CheckAlarm reads the current setting. The
        ' update only affects the row whose IntID equals lblID.
        UpdateInfo()
    End Sub
    Private Sub createID()
        ' The ID is the hex hash of the current time text and this PC's name, so starts on two
        ' PCs within the same second get different IDs.
        lblID.Text = (System.DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
