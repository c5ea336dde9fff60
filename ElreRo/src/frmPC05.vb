' Runs the session window for one rental PC: starting a session writes a new row to the Internet
' table, each tmEnd tick updates the elapsed minutes and the charge, and ending a session writes
' the end time, duration, charge and status back to that row. The booP5Active and booP5Vacant
' flags, the mySec5 tick counter and the shared DBCommand, DBConn, DBSet and DBAdapter objects
' hold state outside this form. The main form that gets the PC5 indicator updates is chosen by
' MDIMain.toolPack.Text. A session must be started through InsertInfo before the updates run,
' because UpdateInfo and UpdateEndInfo reuse DBCommand and match rows by lblID.
Imports System.Data.OleDb
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets

Public Class frmPC05
    ''' <summary>
    ''' Holds the background thread that CheckAlarm starts to run blockScreen once the alarm ends a
    ''' session.
    ''' </summary>
    Dim trSendMessage As Thread

    ''' <summary>
    ''' Rebuilds the buttons and status from the shared flags, so reopening the form shows the
    ''' session's current state. If neither flag is set, neither status method runs.
    ''' </summary>
    Private Sub frmPC05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If booP5Active = True Then
            StatActive()
        ElseIf booP5Vacant = True Then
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
    ''' Also resets this PC's tile on the active pack's main form and starts tmStart, so lblStart
    ''' keeps showing the current time until a session starts.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False

        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP5.Text = "0.00"
            frmMainInternet.tmP5.Enabled = False

        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP5.Text = "0.00"
            frmMainInternet20.tmP5.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP5.Text = "0.00"
            frmMainInternetMC.tmP5.Enabled = False
        End If

        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    ''' <summary>
    ''' A note over 200 characters is cleared and no session starts.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' createID and StatActive run before InsertInfo so the new row gets the ID and the
            ' "Active" status.
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            InsertInfo()

            booP5Active = True
            booP5Vacant = False

            If MDIMain.toolPack.Text = "10Pack" Then
                frmMainInternet.pic05.BackColor = Color.Red
                frmMainInternet.lblID5.Text = lblID.Text
                frmMainInternet.tmP5.Start()
                frmMainInternet.tmP5.Enabled = True
            ElseIf MDIMain.toolPack.Text = "20Pack" Then
                frmMainInternet20.pic05.BackColor = Color.Red
                frmMainInternet20.lblID5.Text = lblID.Text
                frmMainInternet20.tmP5.Start()
                frmMainInternet20.tmP5.Enabled = True
            ElseIf MDIMain.toolPack.Text = "MC" Then
                frmMainInternetMC.pic05.BackColor = Color.Red
                frmMainInternetMC.lblID5.Text = lblID.Text
                frmMainInternetMC.tmP5.Start()
                frmMainInternetMC.tmP5.Enabled = True
            End If

            ' mySec5 restarts at zero, and stopping tmStart freezes lblStart at the recorded start
            ' time.
            mySec5 = 0
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True
            OpenDBSetRate()
            btnSave.Text = "Save"
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim [resume] As Integer

        ' MsgBox returns a MsgBoxResult, which is compared with vbYes. Any other answer leaves the
        ' session running.
        [resume] = MsgBox("Sure to end session?", vbYesNo, Nothing)

        If [resume] = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs first so that UpdateEndInfo stores "Vacant" as the status. Stopping
        ' tmEnd before the updates freezes lblEnd, the duration and the charge at the values that
        ' are written.
        StatVacant()
        booP5Vacant = True
        booP5Active = False

        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic05.BackColor = Color.LawnGreen
            frmMainInternet.lblID5.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic05.BackColor = Color.LawnGreen
            frmMainInternet20.lblID5.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic05.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID5.Text = ""
        End If
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' OleDb fills "?" placeholders by position and ignores the parameter names, so the
        ' AddWithValue calls must follow the column order of the SQL. EndTime is inserted as an
        ' empty literal and filled in later by UpdateEndInfo.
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
        ' AlarmSet is stored as the string form of the check state. CheckAlarm later filters on
        ' AlarmSet = True.
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(chkAlarm.CheckState))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' An insert error is only shown. The command is still disposed and the connection
            ' closed, and the caller goes on as if the row exists.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Reuses the shared DBCommand and clears its old parameters. There is no Try here, so a
    ''' database error reaches the caller.
    ''' </summary>
    Private Sub UpdateInfo()
        ReplaceString()

        OpenDBConn()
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
        ' The parameters are added in the same order as the placeholders: EndTime, Duration,
        ' Charge, Status, then IntID.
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

    ''' <summary>
    ''' Finds this PC's IP address by using the form caption as PCNo. Only the first matching row is
    ''' used.
    ''' </summary>
    Sub BindIPNo()

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Appending "" turns a DBNull value into an empty string. If no row matches, lblIPNo
            ' keeps its current text.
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
        lblEnd.Text = TimeOfDay
        mySec5 = mySec5 + 1
        ' Duration is in minutes: ticks divided by 60. With a digit count of -1, FormatNumber
        ' rounds to the regional default number of decimals.
        txtDuration.Text = FormatNumber(mySec5 / 60, -1)
        ' The charge is computed from the rounded duration text, so xRate is a rate per 60
        ' minutes. For example, 90 ticks give 1.5 minutes, and with xRate 20 the charge is 1.5 ×
        ' 20 / 60 = 0.50.
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60, -1)

        ' While the alarm is checked, CheckAlarm queries the database on every tick.
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' Passes this PC's caption and IP address to the monitor form, which is shown modally.
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' The row is updated only when a session ID exists. When the PC is vacant, the fields
            ' are cleared so that the next session starts blank.
            If lblID.Text <> "" Then
                UpdateInfo()
            End If
            If booP5Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If

            Me.Close()
        End If
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not numeric. The field is then reset to "0"
            ' and keeps the focus until a valid amount is entered.
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1)
        Catch ex As Exception
            MsgBox("Enter valid amount only.")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")  ' Replace single quote to sql notation so that it can store in database
    End Sub

    ''' <summary>
    ''' Runs on its own thread. It sends one line and waits for one reply line, and any connection
    ''' or read failure shows its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim strIP As String = lblIPNo.Text
        ' The client listens on the fixed port 63000.
        Dim iPort As Integer = 63000
        Dim tcSocket As TcpClient = Nothing
        Try
            tcSocket = New TcpClient(strIP, iPort)
            Dim nswStream As NetworkStream = tcSocket.GetStream
            Dim sw As New StreamWriter(nswStream)
            sw.WriteLine("###WARNING2###")
            sw.Flush()

            Dim sr As New StreamReader(nswStream)
            ' ReadLine blocks until the client sends a line or closes the connection. This is why
            ' the method runs off the UI thread.
            Dim strText As String = sr.ReadLine
            ' Any reply other than "###OK###" is ignored without a message.
            If strText = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            sr.Close()
            sw.Close()
            nswStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The TcpClient is closed even when connecting or reading fails.
            If tcSocket IsNot Nothing Then tcSocket.Close()
        End Try
    End Sub

    Private Sub CheckAlarm()
        Dim i As Integer

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        ' Matches only this session's row, and only while its alarm flag is set in the database.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBAdapter.Dispose()
        DBConn.Close()


        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Reads column 14 by position, so it depends on the column order of Internet. The stop
            ' fires on the first tick at or after that time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    ' StopUsage writes the end of the session before the client is contacted. The
                    ' network call runs on a background thread so it cannot freeze the form, and
                    ' IsBackground stops that thread from keeping the process alive.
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
        DBSet.Dispose()
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Each change of the checkbox is saved at once, so CheckAlarm's query sees the current
        ' flag. With no session ID, the update matches no row.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' The time text carries this PC's name, so starts on two PCs within the same second differ.
        lblID.Text = (DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub

End Class
