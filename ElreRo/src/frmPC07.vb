' Runs one workstation's session window: Start opens a timed, billed session, End closes it, and
' Save writes edits before closing. The session state lives in the shared booP7Active and
' booP7Vacant flags and the mySec7 counter, and Load uses those flags to restore the buttons. On
' Start, createID must run before InsertInfo, because the new row is keyed by lblID, and End later
' updates that same row through UpdateInfo and UpdateEndInfo. Each state change is copied onto the
' main grid form that matches MDIMain.toolPack. When an alarm fires, the session is stopped and
' blockScreen sends a message to the client PC over TCP on a background thread.
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Imports System.Data.OleDb

Public Class frmPC07
    ''' <summary>
    ''' Thread that runs blockScreen after an alarm ends the session, so the socket wait happens off
    ''' the UI thread.
    ''' </summary>
    Dim trSendMessage As Thread

    Private Sub frmPC07_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the two flags choose the layout, and if neither is set the controls keep their
        ' designer state. btnSave reads Close while the PC is vacant, and btnStart sets it back to
        ' Save.
        If booP7Active = True Then
            StatActive()
        ElseIf booP7Vacant = True Then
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
    ''' Besides the local controls, this zeroes and stops this PC's counter on the main form for the
    ''' current pack, and restarts tmStart so lblStart follows the clock until the next Start. If
    ''' toolPack matches none of the three packs, no main form is touched.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP7.Text = "0.00"
            frmMainInternet.tmP7.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP7.Text = "0.00"
            frmMainInternet20.tmP7.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP7.Text = "0.00"
            frmMainInternetMC.tmP7.Enabled = False
        End If
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True

    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The 200-character cap is checked before any ID or row is created, so an over-long note
        ' aborts the start and discards the note.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        ' The order matters: the ID must exist before InsertInfo writes the row, and the zeroed
        ' boxes are what the insert stores as the initial Duration, Charge and Paid.
        createID()
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        InsertInfo()
        booP7Active = True
        booP7Vacant = False
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic07.BackColor = Color.Red
            frmMainInternet.lblID7.Text = lblID.Text
            frmMainInternet.tmP7.Start()
            frmMainInternet.tmP7.Enabled = True
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic07.BackColor = Color.Red
            frmMainInternet20.lblID7.Text = lblID.Text
            frmMainInternet20.tmP7.Start()
            frmMainInternet20.tmP7.Enabled = True
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic07.BackColor = Color.Red
            frmMainInternetMC.lblID7.Text = lblID.Text
            frmMainInternetMC.tmP7.Start()
            frmMainInternetMC.tmP7.Enabled = True
        End If
        ' Stopping tmStart freezes lblStart at its last tick, and that value is the start time,
        ' while tmEnd counts up from zero.
        mySec7 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim ans As Integer
        ' Answering No leaves the session running with nothing changed.
        ans = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If ans = vbYes Then
            Call StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Both the End button and the alarm path call this. StatVacant runs first and tmEnd stops
    ''' before UpdateEndInfo, so lblEnd, txtDuration and txtCharge hold their final values when the
    ''' row is written, and Status is stored as Vacant.
    ''' </summary>
    Private Sub StopUsage()
        StatVacant()
        booP7Vacant = True
        booP7Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic07.BackColor = Color.LawnGreen
            frmMainInternet.lblID7.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic07.BackColor = Color.LawnGreen
            frmMainInternet20.lblID7.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic07.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID7.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' OLE DB ignores parameter names, so the AddWithValue order must match the order of the ?
    ''' placeholders. EndTime is written as an empty literal, and UpdateEndInfo fills it later. An
    ''' insert error is only shown, and btnStart still marks the PC active.
    ''' </summary>
    Private Sub InsertInfo()
        DBCommand = New OleDbCommand
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Parameters.AddWithValue("?", Me.Text)
        DBCommand.Parameters.AddWithValue("?", "" & MainDate)
        DBCommand.Parameters.AddWithValue("?", lblStart.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        ' The check state is stored as its integer text, for example Checked gives "1" and
        ' Unchecked gives "0".
        DBCommand.Parameters.AddWithValue("?", CInt(chkAlarm.CheckState).ToString())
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

    ''' <summary>
    ''' Saves the fields an operator may edit during a session, keyed by IntID. Clearing the
    ''' parameters is needed because DBCommand is reused, and values left from an earlier command
    ''' would shift the positional placeholders. A database error here is not caught in this method.
    ''' </summary>
    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", CInt(chkAlarm.CheckState).ToString())
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()

    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        ' Writes the closing time, the duration, the charge and the status to the row that
        ' InsertInfo created.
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

    ''' <summary>
    ''' Looks up this PC's IP address using the window title as PCNo. If no row matches, lblIPNo
    ''' keeps its previous text, and if several rows match, only the first is used.
    ''' </summary>
    Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)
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
        ' This timer runs only while the PC is vacant, so lblStart shows the time a session would
        ' start if Start were clicked now.
        lblStart.Text = TimeOfDay
    End Sub

    ''' <summary>
    ''' Each tick adds one to mySec7, the duration is mySec7 / 60, and the charge is duration *
    ''' xRate / 60. For example, after 90 ticks the duration is 1.50, and with xRate 30 the charge
    ''' is 1.5 * 30 / 60 = 0.75.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec7 = mySec7 + 1
        txtDuration.Text = FormatNumber(mySec7 / 60)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)
        ' While the alarm box is ticked, the database is queried on every tick.
        If chkAlarm.Checked = True Then
            Call CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' Passes this PC's name and IP to the monitor dialog before showing it modally.
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub


    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' A row is updated only when a session ID exists. A vacant PC's fields are then reset
        ' before the form closes.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If

        If booP7Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        ' FormatCurrency throws on text it cannot read as a number. The box is then reset to 0 and
        ' keeps focus so the entry can be corrected.
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''", 1, , CompareMethod.Binary)
    End Sub

    ''' <summary>
    ''' Connects to port 63000 at the address in lblIPNo, sends one ###WARNING2### line and waits
    ''' for a single reply line.
    ''' </summary>
    Public Sub blockScreen()
        Dim fromClient As String
        Dim strIP As String = lblIPNo.Text
        Dim intPort As Integer = 63000
        Dim nwStream As NetworkStream
        Dim cnClient As TcpClient = Nothing
        Dim recReader As StreamReader
        Dim sendWriter As StreamWriter
        Try
            cnClient = New TcpClient(strIP, intPort)
            nwStream = cnClient.GetStream
            sendWriter = New StreamWriter(nwStream)
            sendWriter.WriteLine("###WARNING2###")
            ' Flush sends the line before the read begins, so the client receives the request it
            ' is expected to answer.
            sendWriter.Flush()
            recReader = New StreamReader(nwStream)
            ' ReadLine blocks until the client sends a line or closes. Only "###OK###" shows a
            ' confirmation, and any exception is shown.
            fromClient = recReader.ReadLine
            If fromClient = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If


            recReader.Close()
            sendWriter.Close()
            nwStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing in Finally releases the socket even when the connect, write or read throws.
            If cnClient IsNot Nothing Then cnClient.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fetches this session's row only while its stored AlarmSet is true, so unticking the box
    ''' stops the alarm once chkAlarm_CheckedChanged has saved the change.
    ''' </summary>
    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        Dim i As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Column 14 of the row is read by position, so reordering the Internet table's columns
            ' changes what is compared. A late tick still matches, and i stays 0, so the first row
            ' is used.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                ' StopUsage ends and records the session first. The message then goes out on a
                ' background thread, which does not keep the process alive on exit.
                Try
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch
                    MsgBox(Err.Number)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every toggle saves the alarm fields at once through UpdateInfo. When lblID matches no row,
    ''' such as before any session, the update changes nothing.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' The ID is the hex form of the hash of the current date-time string and this PC's name.
        lblID.Text = (System.DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
