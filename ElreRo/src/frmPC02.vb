' Runs one workstation's timed session from a form. Starting writes a new Internet row and turns
' the main dashboard's slot red. A timer then adds up ticks into a duration and a charge. Ending
' writes the end time, duration, charge and status back to the same row, keyed by the generated
' ID. Session state is kept outside the form in modGen's booP2Active and booP2Vacant flags and in
' a mySec2 counter not declared here. The text of MDIMain.toolPack picks which of four dashboard
' forms is updated.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Threading

Public Class frmPC02

    ''' <summary>
    ''' Holds the thread that runs blockScreen after an alarm ends a session. It is marked as
    ''' background, so it does not keep the process alive.
    ''' </summary>
    Dim trSendMessage As Thread

    Private Sub frmPC02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Active is checked first. If neither flag is set, the controls keep their designer state,
        ' but the IP lookup below still runs.
        If modGen.booP2Active = True Then
            StatActive()
        ElseIf modGen.booP2Vacant = True Then
            ' This is only a placeholder. StatVacant starts tmStart, and its ticks overwrite this
            ' with the current time.
            lblStart.Text = "00:00:00"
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
        ' Only the dashboard whose pack name matches toolPack is cleared and has its P2 timer
        ' stopped. An unrecognised name leaves every dashboard untouched.
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP2.Text = "0.00"
            frmMainInternet.tmP2.Enabled = False
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.lblP2.Text = "0.00"
            frmMainInternetHome.tmP2.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP2.Text = "0.00"
            frmMainInternet20.tmP2.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP2.Text = "0.00"
            frmMainInternetMC.tmP2.Enabled = False
        End If
        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' While the PC is vacant, tmStart keeps lblStart showing the current time, so the next
        ' session's recorded start is the time of the last tick.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' A note over 200 characters is rejected and wiped before anything is written, so no ID or
        ' row is created.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' The ID must exist before InsertInfo runs. lblID is the row key that UpdateInfo,
            ' UpdateEndInfo and CheckAlarm later match on.
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"

            ' The row is inserted while lblStatus reads Active and lblStart still holds the last
            ' tmStart time, so both values go into the record.
            InsertInfo()

            modGen.booP2Active = True : modGen.booP2Vacant = False

            If MDIMain.toolPack.Text = "10Pack" Then
                frmMainInternet.pic02.BackColor = Color.Red
                frmMainInternet.lblID2.Text = lblID.Text
                frmMainInternet.tmP2.Start()
                frmMainInternet.tmP2.Enabled = True
            ElseIf MDIMain.toolPack.Text = "20Pack" Then
                frmMainInternet20.pic02.BackColor = Color.Red
                frmMainInternet20.lblID2.Text = lblID.Text
                frmMainInternet20.tmP2.Start()
                frmMainInternet20.tmP2.Enabled = True
            ElseIf MDIMain.toolPack.Text = "Home" Then
                frmMainInternetHome.pic02.BackColor = Color.Red
                frmMainInternetHome.lblID2.Text = lblID.Text
                frmMainInternetHome.tmP2.Start()
                frmMainInternetHome.tmP2.Enabled = True
            ElseIf MDIMain.toolPack.Text = "MC" Then
                frmMainInternetMC.pic02.BackColor = Color.Red
                frmMainInternetMC.lblID2.Text = lblID.Text
                frmMainInternetMC.tmP2.Start()
                frmMainInternetMC.tmP2.Enabled = True
            End If

            ' The shared counter is reset before tmEnd starts, so the first tick sets it to 1.
            mySec2 = 0
            tmStart.Stop()
            tmStart.Enabled = False

            tmEnd.Start()
            tmEnd.Enabled = True

            OpenDBSetRate()

            btnSave.Text = "Save"
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Dim intResult As Integer

        intResult = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)

        If intResult = MsgBoxResult.Yes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' StatVacant runs first, so lblStatus already reads Vacant when UpdateEndInfo stores Status.
    ''' tmEnd is stopped so that lblEnd, txtDuration and txtCharge keep the values from the last
    ''' tick, and those are the values stored.
    ''' </summary>
    Private Sub StopUsage()
        StatVacant()
        modGen.booP2Vacant = True : modGen.booP2Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic02.BackColor = Color.LawnGreen
            frmMainInternet.lblID2.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic02.BackColor = Color.LawnGreen
            frmMainInternet20.lblID2.Text = ""
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.pic02.BackColor = Color.LawnGreen
            frmMainInternetHome.lblID2.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic02.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID2.Text = ""
        End If
    End Sub

    Private Sub InsertInfo()

        DBCommand = New OleDbCommand()

        ' EndTime is stored as an empty string here and filled in later by UpdateEndInfo. AlarmSet
        ' is the CheckState as an integer (Unchecked 0, Checked 1). Quotes are doubled only in the
        ' note, the paid amount and the user name.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values ('" & lblID.Text & "' , '" & Me.Text & "', '" & CDate(MainDate) & "', '" & lblStart.Text & "', '', '" & txtDuration.Text & "', '" & txtCharge.Text & "', '" & Replace(txtPCNote.Text, "'", "''") & "', '" & Replace(txtPaid.Text, "'", "''") & "', '" & lblStatus.Text & "', '" & CInt(chkAlarm.CheckState) & "', '" & dtpAlarm.Text & "','" & Replace(MDIMain.User.Text, "'", "''") & "')"
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Insert errors are shown and swallowed, so the session still starts even if no row
            ' was written. Later updates would then match nothing.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Writes the fields that can be edited (paid, note, alarm) to the row matched by lblID. Unlike
    ''' InsertInfo, it has no error handler, so a database failure reaches the caller.
    ''' </summary>
    Private Sub UpdateInfo()

        ' strPCNote must be refreshed first, because the statement reads this escaped copy rather
        ' than txtPCNote.
        ReplaceString()
        OpenDBConn()

        DBCommand.CommandText = "Update Internet Set Paid = '" & Replace(txtPaid.Text, "'", "''") & "', PCNote = '" & strPCNote & "', AlarmSet = '" & CInt(chkAlarm.CheckState) & "', AlarmTime = '" & dtpAlarm.Text & "'Where IntID = '" & lblID.Text & "'"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()

    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()

        ' Stores the last tick's end time, duration and charge, together with the status
        ' StatVacant has just set.
        DBCommand.CommandText = "Update Internet Set EndTime = '" & lblEnd.Text & "', Duration = '" & txtDuration.Text & "', Charge = '" & txtCharge.Text & "', Status = '" & lblStatus.Text & "'Where IntID = '" & lblID.Text & "'"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Public Sub BindIPNo()
        DBSet = New DataSet() : DBAdapter = New OleDbDataAdapter()
        OpenDBConn()
        ' Me.Text, the form caption, is the PCNo key both here and in InsertInfo, so the caption
        ' must match the PCNo values in the tables.
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo ='" & Me.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Appending an empty string turns a DBNull address into an empty string. When no row
            ' is found, lblIPNo keeps its previous text.
            lblIPNo.Text = DBRow.Item("IPAdd") & ""
        End If
        DBRow = Nothing
        DBAdapter.Dispose() : DBSet.Dispose() : DBConn.Close()
    End Sub

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec2 = mySec2 + 1
        ' Each tick adds one to mySec2, and the count is divided by 60. For example, 90 ticks give
        ' 1.50.
        txtDuration.Text = FormatNumber(mySec2 / 60)
        ' The charge is worked out from the rounded duration text. For example, 1.50 with an xRate
        ' of 30 gives 1.50 × 30 / 60 = 0.75.
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * modGen.xRate / 60)

        ' With the alarm on, the database is queried on every tick.
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click

        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        ' ShowDialog blocks this form until the monitor dialog closes.
        frmPCMonitor.ShowDialog()

    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' Without an ID there is no row to update, as when the form was opened while vacant
            ' and then closed.
            If lblID.Text <> "" Then
                UpdateInfo()
            End If

            ' Only a vacant form is cleared. An active session's duration and charge are left
            ' showing.
            If modGen.booP2Vacant = True Then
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
            ' FormatCurrency throws on text it cannot read as a number, which sends control to the
            ' handler.
            txtPaid.Text = FormatCurrency(txtPaid.Text)

        Catch ex As Exception
            MsgBox("Enter valid amount only.")
            txtPaid.Text = "0" : txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    ''' <summary>
    ''' Connects to port 63000 at lblIPNo and sends one line. Success is reported only if the reply
    ''' line is exactly ###OK###. Any other reply shows nothing, and a connect or read failure shows
    ''' the exception message. Finally closes the client in every case.
    ''' </summary>
    Public Sub blockScreen()
        Dim serverIP As String = lblIPNo.Text
        Dim port As Integer = 63000

        Dim client As TcpClient = Nothing
        Try
            client = New TcpClient(serverIP, port)
            Dim theStream As NetworkStream = client.GetStream()
            Dim theWriter As New StreamWriter(theStream)

            theWriter.WriteLine("###WARNING2###")
            theWriter.Flush()

            Dim theReader As New StreamReader(theStream)
            Dim whatYouGot As String = theReader.ReadLine()
            If whatYouGot = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            theReader.Close()
            theWriter.Close()
            theStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If client IsNot Nothing Then client.Close()
        End Try

    End Sub

    Private Sub CheckAlarm()
        DBSet = New DataSet() : DBAdapter = New OleDbDataAdapter()
        OpenDBConn()
        ' Item(14) below reads the row by position, so the column order of Internet under Select *
        ' decides which value is compared.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        ' The connection can be closed right after Fill, because the DataSet holds the rows
        ' itself.
        DBConn.Close()
        Dim X As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' The stored alarm time is checked once per tick, and a late tick still fires the
            ' stop. X is never assigned, so the first row is read.
            If AlarmReached(DBSet.Tables(0).Rows(X).Item(14), lblStart.Text) Then
                Try
                    ' StopUsage stops tmEnd and writes the end record. The client is then
                    ' signalled on a separate thread, so the TCP exchange runs off the UI thread.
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
        DBAdapter.Dispose() : DBSet.Dispose()
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Every toggle is saved at once. This includes toggles made while vacant, when lblID may
        ' still be empty.
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' The ID is a hex hash of the current time text and this PC's name, so starts on two PCs
        ' in the same second get different IDs.
        lblID.Text = (System.DateTime.Now.ToString() & Me.Text).GetHashCode().ToString("x")
    End Sub

    Private Sub lblStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
