' Runs one rental PC's session, with the form caption used as the PC number in every query. Start
' inserts a row into the Internet table, each tmEnd tick adds one to the shared counter mySec16
' and re-derives duration and charge, and End or a reached alarm ends the session through
' StopUsage, which writes the final values. State is shared through module-level flags
' (booP16Active, booP16Vacant), DBSet, DBCommand and DBConn, and the main form's pic16, lblID16
' and tmP16. When the alarm ends a session, a lock message is also sent over TCP to the client's
' IP address.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading

Public Class frmPC16

    ''' <summary>
    ''' Holds the background thread that runs blockScreen; each alarm that fires replaces it with a
    ''' new thread.
    ''' </summary>
    Dim trSendMessage As Thread

#Region "Form Events"

    ''' <summary>
    ''' The shared flags choose which layout to show. If neither flag is set, neither layout is
    ''' applied. The IP label is always loaded.
    ''' </summary>
    Private Sub frmPC16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP16Active = True Then
            StatActive()
        ElseIf booP16Vacant = True Then
            StatVacant()
            btnSave.Text = "Close"
        End If
        Call BindIPNo()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If

        ' The new ID is the row count of the first table in the shared DBSet plus one, so it
        ' depends on what AutoID leaves there. Because + binds tighter than &, 41 rows gives
        ' "I-42".
        AutoID()
        lblID.Text = "I-" & DBSet.Tables(0).Rows.Count + 1
        ' StatActive and the zeroed fields must come before InsertInfo, so the new row is stored
        ' with Status "Active" and 0.00 amounts.
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"
        Call InsertInfo()
        booP16Active = True
        booP16Vacant = False
        frmMainInternet20.pic16.BackColor = Color.Red
        frmMainInternet20.lblID16.Text = lblID.Text
        frmMainInternet20.tmP16.Start()
        frmMainInternet20.tmP16.Enabled = True
        ' The counter restarts at zero, and tmStart stops so lblStart keeps the start time that
        ' was just inserted.
        mySec16 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True
        OpenDBSetRate()
        btnSave.Text = "Save"
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim intType As Integer
        intType = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        Select Case intType
            Case MsgBoxResult.Yes
                StopUsage()
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        ' Duration is the tick count over 60, and charge is duration times xRate over 60. For
        ' example, 90 ticks gives "1.50", and with xRate 30 the charge is 0.75. The charge is read
        ' back from the formatted text, so it uses the rounded two-decimal duration.
        mySec16 = mySec16 + 1
        txtDuration.Text = FormatNumber(mySec16 / 60)
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate) / 60)
        If chkAlarm.Checked Then
            Call CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same 200-character limit as btnStart. UpdateInfo runs before a vacant form's fields are
    ''' cleared, so the values typed by the user are the ones saved.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Exit Sub
        End If
        If lblID.Text <> "" Then
            Call UpdateInfo()
        End If
        If booP16Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on text that is not numeric. In that case the field is reset to "0"
    ''' and keeps focus.
    ''' </summary>
    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Storing the checkbox right away lets CheckAlarm's query see the new AlarmSet value. With
        ' no ID, the update matches no rows.
        Call UpdateInfo()
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub

#End Region

#Region "Subrotines"

    Private Sub StatActive()
        btnStart.Enabled = False
        btnEnd.Enabled = True
        lblStatus.Text = "Active"
        lblStatus.ForeColor = Color.Red
        lblStart.Enabled = False
        lblEnd.Enabled = True
    End Sub

    ''' <summary>
    ''' Besides the local controls, this clears the main form's amount label, stops its tmP16 timer
    ''' and restarts the live start clock.
    ''' </summary>
    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        frmMainInternet20.lblP16.Text = "0.00"
        frmMainInternet20.tmP16.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub StopUsage()
        ' StatVacant runs first, so UpdateEndInfo stores Status "Vacant". tmEnd stops before the
        ' write, so the stored duration and charge are final.
        StatVacant()
        booP16Vacant = True
        booP16Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        frmMainInternet20.pic16.BackColor = Color.LawnGreen
        frmMainInternet20.lblID16.Text = ""
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDbCommand
        ' OleDb parameters are positional, so the "?" names mean nothing and the order of
        ' AddWithValue calls must match the column list. EndTime is a literal '', which leaves 12
        ' placeholders for 12 values.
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
        ' The CheckState enum is stored as text: "0" for unchecked, "1" for checked, "2" for
        ' indeterminate.
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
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
        ' This reuses the shared DBCommand rather than creating a new one. The parameters are
        ' cleared so that those left from an earlier command do not shift the positional order.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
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
        ' Writes the end-of-session columns, which are separate from the note, paid and alarm
        ' columns written by UpdateInfo. StopUsage calls both.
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
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)
        DBAdapter.Fill(DBSet)
        ' Uses only the first matching row. Appending "" turns a DBNull address into an empty
        ' string. If no row matches, lblIPNo keeps its previous text.
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            lblIPNo.Text = DBRow.Item("IPAdd") & ""
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    Public Sub blockScreen()
        Dim HOST As String = lblIPNo.Text
        ' The exchange is one line in each direction: the client gets "###WARNING2###" on port
        ' 63000, and only a reply of "###OK###" brings up the confirmation.
        Dim PORT As Integer = 63000
        Try
            Using TcpClient As New TcpClient(HOST, PORT)
                Dim ns As NetworkStream = TcpClient.GetStream()
                Dim sw As New StreamWriter(ns)
                sw.WriteLine("###WARNING2###")
                sw.Flush()
                Dim sr As New StreamReader(ns)
                ' ReadLine blocks until the client answers or closes the connection. A closed
                ' connection returns Nothing, which is not "###OK###", so no message appears.
                Dim okMessage As String = sr.ReadLine
                If okMessage = "###OK###" Then
                    MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
                End If
                sr.Close()
                sw.Close()
                ns.Close()
            End Using
        Catch ex As Exception
            ' Connection failures, including an empty or unresolvable lblIPNo, end up here and
            ' show the exception text.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Called on every tmEnd tick while chkAlarm is checked, so the database is queried once per
    ''' tick. Only a saved row with AlarmSet true can trigger the stop.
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
            ' The stop time is read from the saved row, column 14, not from dtpAlarm, so a changed
            ' time takes effect only after UpdateInfo stores it. It fires on the first tick at or
            ' after that time. i is never assigned, so the first row is used.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    ' StopUsage already disables tmEnd and writes the end values before the lock
                    ' message is sent.
                    StopUsage()
                    tmEnd.Enabled = False
                    ' The TCP connect and ReadLine block, so the lock message is sent off the UI
                    ' thread. Any network error is caught and reported in a message.
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    ' Shows only the error number, without a description.
                    MsgBox(Err.Number)
                End Try
            End If
        End If
    End Sub

#End Region

End Class
