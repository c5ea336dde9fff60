' Runs one computer's usage session for the desk form named PC13. Start creates an ID, inserts a
' row into the Internet table and starts tmEnd. Each tick of tmEnd then adds to the duration and
' charge, and checks the alarm when it is set. End, or a reached alarm, writes the final values
' back to the same row through the shared DBCommand and DBConn. Shared flags booP13Active and
' booP13Vacant, together with controls on frmMainInternet20, keep the main screen's tile for this
' PC in step.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading
Public Class frmPC13

    ''' <summary>
    ''' Holds the last alarm thread that CheckAlarm started; it is only assigned in this file.
    ''' </summary>
    Private trSendMessage As System.Threading.Thread

#Region " Form Load "

    Private Sub frmPC13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The shared flags pick the layout. When neither flag is set, no status method runs and
        ' the designer defaults stay.
        If booP13Active = True Then
            StatActive()
        ElseIf booP13Vacant = True Then
            StatVacant()
            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub

#End Region

#Region " Status "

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

        ' Resets this PC's tile on the main form and stops its timer, so the main form stops
        ' counting once the session ends.
        frmMainInternet20.lblP13.Text = "0.00"
        frmMainInternet20.tmP13.Enabled = False

        lblStart.Enabled = True
        lblEnd.Enabled = False

        ' Restarts the clock on lblStart so the next Start records the current time.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

#End Region

#Region " Button Start / End "

    'Start 
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' createID must run before InsertInfo so the new row carries the fresh ID. The three
        ' fields are zeroed first because InsertInfo stores them as the starting values.
        createID()
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        InsertInfo()
        booP13Active = True
        booP13Vacant = False

        frmMainInternet20.pic13.BackColor = Color.Red
        frmMainInternet20.lblID13.Text = lblID.Text
        frmMainInternet20.tmP13.Start()
        frmMainInternet20.tmP13.Enabled = True

        ' mySec13 is the tick counter that tmEnd_Tick turns into duration, so it must be zero
        ' before tmEnd starts.
        mySec13 = 0
        ' lblStart stops changing here, so it keeps the start time just inserted.
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True

        ModDBConn.OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    'End 
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim intMsg As Integer
        ' Only Yes ends the session; No returns with nothing changed.
        intMsg = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If intMsg = MsgBoxResult.Yes Then
            StopUsage()
            Exit Sub
        ElseIf intMsg = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()

        ' StatVacant runs first so lblStatus already reads "Vacant" when UpdateEndInfo stores
        ' Status. tmEnd is stopped before the updates, so the end time, duration and charge
        ' written are final.
        StatVacant()
        booP13Vacant = True
        booP13Active = False

        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        frmMainInternet20.pic13.BackColor = Color.LawnGreen
        frmMainInternet20.lblID13.Text = ""
    End Sub

#Region " insert update "

    Private Sub InsertInfo()
        DBCommand = New System.Data.OleDb.OleDbCommand
        ' OleDb parameters are positional, so the twelve AddWithValue calls must follow the twelve
        ' ? marks in order. EndTime is stored as an empty string until UpdateEndInfo sets it.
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
        ' The CheckState value is stored as text: Unchecked is 0, Checked is 1 and Indeterminate
        ' is 2.
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", MDIMain.User.Text)
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is only shown and is not rethrown. The command is still disposed and the
            ' connection closed.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub UpdateInfo()
        ReplaceString()

        OpenDBConn()

        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        ' DBCommand is shared, so its parameters are cleared before the five new ones are added in
        ' ? order.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)

        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()

        ' Writes the end-of-session values to the row made at Start, found by the ID in lblID.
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

#End Region

#End Region

#Region " Bind IP "

    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()

        ' Looks up the client IP by this form's caption. Only the first matching row is used.
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Appending "" turns a DBNull into an empty string. When no row matches, lblIPNo keeps
            ' its current text.
            lblIPNo.Text = DBRow.Item("IPAdd") & ""
        End If

        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

#End Region

#Region " Timer "

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        ' mySec13 counts ticks, and the duration is ticks divided by 60. For example, 90 ticks
        ' gives 1.50, and with xRate 30 the charge is 1.50 * 30 / 60 = 0.75.
        mySec13 += 1
        txtDuration.Text = FormatNumber(mySec13 / 60)
        ' The charge reads the duration back from the formatted text, so it uses the same rounded
        ' value shown on screen.
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60)

        ' The alarm is checked on every tick only while the box is ticked, and each check queries
        ' the database.
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If

    End Sub

#End Region

#Region " Button Action / Save "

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


        ' An empty lblID means no session was ever started, so there is no row to update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If
        ' On a vacant PC the fields are cleared after the save, so the next session on this form
        ' starts blank.
        If booP13Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If

        Me.Close()
    End Sub

#End Region

#Region " Check Money "

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not numeric. The catch resets the field to 0
            ' and returns focus to it.
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

#End Region

#Region " Replace "


    ' the text you enter sometimes conflicts with the query; replace ' with '' to avoid that
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

#End Region

#Region " Send warning "

#Region " Block screen "

    Public Sub blockScreen()

        Dim Client As String = lblIPNo.Text
        Dim myPort As Integer = 63000
        Dim myClient As TcpClient = Nothing

        Try
            ' Initialize TCP Client
            myClient = New TcpClient(Client, myPort)

            ' Initialize Stream that we will be communicating with
            Dim myStream As NetworkStream = myClient.GetStream()

            ' Initialize Writer and Reader that allow us to send and receive strings
            Dim writer As New StreamWriter(myStream)
            ' The client is sent one line and is expected to answer with the line "###OK###". Any
            ' other reply shows nothing, and any exception is shown.
            writer.WriteLine("###WARNING2###")
            writer.Flush()

            Dim reader As New StreamReader(myStream)

            'This will hold the reply string we're receiving from the remote computer (if any)
            Dim reply As String
            ' ReadLine blocks until the client answers or closes the link. When CheckAlarm starts
            ' this method, it runs on a background thread, so the form is not frozen.
            reply = reader.ReadLine()

            If reply = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            ' Close the StreamReader, StreamWriter and NetworkStream
            reader.Close()
            writer.Close()
            myStream.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the connection on both success and failure, including when the constructor's
            ' connect attempt threw.
            If myClient IsNot Nothing Then myClient.Close()
        End Try

    End Sub

#End Region

    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()

        ' Only the row for this session with its alarm flag set is fetched. The connection is
        ' closed right after Fill, before the row is read.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()

        If DBSet.Tables(0).Rows.Count > 0 Then
            With DBSet.Tables(0)
                ' Column 14 of "Select *" is read by position, so the column order of the Internet
                ' table matters. The stored alarm time is compared with the current time of day
                ' once per tick, so the first tick at or after it stops the session.
                If AlarmReached(.Rows(0)(14), lblStart.Text) Then
                    Try
                        StopUsage()
                        tmEnd.Enabled = False

                        ' blockScreen runs on a background thread so the network wait does not
                        ' hold up the form. IsBackground lets the program exit while it is still
                        ' waiting.
                        Dim trBlockScreen As New System.Threading.Thread(AddressOf blockScreen)
                        trBlockScreen.IsBackground = True
                        trSendMessage = trBlockScreen
                        trBlockScreen.Start()
                    Catch ex As Exception
                        MsgBox(Err.Number)
                    End Try
                End If
            End With
        End If
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Saves the alarm flag and time to the session row at once, so the next tick's CheckAlarm
        ' query sees the change.
        UpdateInfo()
    End Sub

#End Region

#Region " Create ID "

    Private Sub createID()
        ' The ID is the hex form of the hash of the current time text and this PC's name. Starts
        ' on two PCs within the same second get two IDs.
        lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

#End Region

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
