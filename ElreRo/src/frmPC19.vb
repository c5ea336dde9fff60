' Runs one rental session for the PC whose number is the form's caption. Start writes a new
' Internet row, a timer grows duration and charge on each tick, and End or a reached alarm closes
' the row and marks the PC free. The shared flags booP19Active and booP19Vacant, the counter
' mySec19 and controls on frmMainInternet20 hold the session state outside this form, so Load can
' restore Active or Vacant when the form is reopened. The row is keyed by lblID, which createID
' sets before InsertInfo, and each later update finds the row by that value.
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO

Public Class frmPC19
    Private trSendMessage As Thread
    Private Sub frmPC19_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If neither flag is set, no status is applied and the controls keep their designer state.
        If booP19Active = True Then
            StatActive()

        ElseIf booP19Vacant = True Then
            StatVacant()
            ' The Vacant form offers only Close; btnStart_Click sets the text back to "Save".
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
        ' This clears the main form's running figure for this PC and stops its timer, so the main
        ' screen shows the PC as idle.
        frmMainInternet20.lblP19.Text = "0.00"
        frmMainInternet20.tmP19.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While the PC is vacant, tmStart keeps lblStart on the current time, so the start time
        ' stored later is the time of the last tick before Start.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' An over-long note is cleared and the session is not started, so the user has to retype
        ' the note.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' The order matters. createID must run before InsertInfo because IntID is read from
            ' lblID. StatActive must run first so the row is stored with Status "Active". The
            ' zeroed fields and the entered note are what the new row starts with.
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"

            InsertInfo()
            booP19Active = True
            booP19Vacant = False
            frmMainInternet20.pic19.BackColor = Color.Red
            frmMainInternet20.lblID19.Text = lblID.Text
            frmMainInternet20.tmP19.Start()
            frmMainInternet20.tmP19.Enabled = True
            ' mySec19 is reset so tmEnd_Tick counts duration from zero for this session.
            mySec19 = 0
            ' Stopping tmStart fixes lblStart at the start time that InsertInfo has just stored.
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True
            OpenDBSetRate()
            btnSave.Text = "Save"
        End If
        
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim msgAns As Integer
        msgAns = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If msgAns = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs first so that UpdateEndInfo stores Status "Vacant". tmEnd is stopped
        ' before the updates, so EndTime, Duration and Charge keep their values from the last
        ' tick.
        StatVacant()
        booP19Vacant = True
        booP19Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        frmMainInternet20.pic19.BackColor = Color.LawnGreen
        frmMainInternet20.lblID19.Text = ""

    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' OleDb binds the ? placeholders by position and ignores parameter names, so the
        ' AddWithValue calls must stay in the same order as this column list.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote," & _
                                "Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        ' EndTime starts empty and is filled in by UpdateEndInfo when the session stops.
        DBCommand.Parameters.AddWithValue("@EndTime", "")
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        ' CInt(CheckState) gives 0 for unchecked, 1 for checked and 2 for indeterminate, and the
        ' result is stored as text.
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Insert errors are shown and the method continues. UpdateInfo and UpdateEndInfo have
            ' no handler, so their errors reach the event that called them.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Parameters.Clear()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        ' The placeholders are bound in the order the parameters are added: Paid, PCNote,
        ' AlarmSet, AlarmTime and, last, IntID for the Where clause.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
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
        ' This is called only from StopUsage, so the values written are the ones that were frozen
        ' when tmEnd stopped.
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
    Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        ' The PC number is the form's caption, the same value that InsertInfo writes as PCNo.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Only the first matching row is used. Concatenating "" turns a DBNull address into an
            ' empty string. If no row matches, lblIPNo keeps its earlier text.
            lblIPNo.Text = DBRow("IPAdd") & ""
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
        Dim minutes As Double
        lblEnd.Text = TimeOfDay
        mySec19 += 1
        ' mySec19 goes up by one on each tick and is divided by 60 as a count of seconds. Example:
        ' 100 ticks gives 1.666…, which FormatNumber shows as "1.67".
        minutes = CDbl(mySec19) / 60
        txtDuration.Text = FormatNumber(minutes)
        ' The charge is computed from the rounded duration text, not from minutes, so xRate acts
        ' as a rate per 60 minutes. Example: "1.67" with xRate 30 gives 1.67 × 30 / 60 = 0.835,
        ' which is then formatted as currency.
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)
        If chkAlarm.Checked = True Then
            ' The database is queried on every tick while the box is checked.
            CheckAlarm()
        End If

    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        ' ShowDialog is modal, so this form waits until the monitor dialog is closed.
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' An empty lblID means no session row has been created yet, so there is nothing to
            ' update.
            If lblID.Text <> "" Then
                UpdateInfo()
            End If
            ' The fields of a vacant PC are blanked on close, so the next session starts with them
            ' empty.
            If booP19Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If
            Me.Close()
        End If
    End Sub

    
    Private Sub txtPaid_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not numeric. The field is then reset to "0"
            ' and focus is returned to it.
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
    ''' Sends one line to port 63000 and waits for one reply line. Every exception shows its message,
    ''' so an unreachable client is reported.
    ''' </summary>
    Sub blockScreen()
        Dim PCIP As String
        Dim port As Integer
        Dim from As String
        Dim client As TcpClient = Nothing
        ' This runs on the background thread started by CheckAlarm, so the IP is read from the
        ' label on that thread.
        PCIP = lblIPNo.Text
        port = 63000

        Try
            client = New TcpClient(PCIP, port)
            Dim ns As NetworkStream = client.GetStream
            Dim myWrite As New IO.StreamWriter(ns)
            myWrite.WriteLine("###WARNING2###")
            myWrite.Flush()
            Dim myRead As New StreamReader(ns)
            from = myRead.ReadLine
            ' Only the exact reply "###OK###" produces a message. Any other reply, or a stream
            ' closed without a reply, ends the method silently.
            If from = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            myRead.Close()
            myWrite.Close()
            ns.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If client IsNot Nothing Then
                client.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The row is found only while AlarmSet is stored as set. The stop fires on the first tick
    ''' at or after the time in column 14, counted from the session's start.
    ''' </summary>
    Private Sub CheckAlarm()
        Dim i As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        ' Only the stored AlarmSet is checked, which is why chkAlarm_CheckedChanged saves the box
        ' at once. A change made only in dtpAlarm reaches the row at the next UpdateInfo call.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' i is never assigned, so it stays 0 and the first row is read. Item(14) is the
            ' fifteenth column in the table's Select * order.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    StopUsage()
                    tmEnd.Enabled = False
                    ' The network call runs on a background thread so that connecting and waiting
                    ' for the reply do not block the UI timer. Being a background thread, it does
                    ' not keep the application running.
                    trSendMessage = New Thread(AddressOf Me.blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' DateTime.Now.ToString has one-second resolution, so this PC's name is joined to it, and
    ''' starts on two PCs within the same second yield two IDs.
    ''' </summary>
    Private Sub createID()
        ' The hash of the current time plus the caption is written as lowercase hexadecimal, at
        ' most eight digits, and this becomes the IntID key for the session row.
        lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub


    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) _
        Handles txtPaid.MaskInputRejected

    End Sub
End Class
