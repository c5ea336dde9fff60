' Holds application-wide state shared by the forms: twenty numbered minute fields, twenty numbered
' Active/Vacant flag pairs, rates, login and workgroup values, and gradient colours. It also has
' helpers for time checks and error reporting. Most fields get their values once, when the module
' first initializes, from the clock and from MDIMain's status bar.
Option Explicit On
Imports System
Imports System.Linq
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing 'Use namespace Printing
Imports SoftwareLock
Imports System.Windows.Forms.ListViewItem
Module modGen
    Public SL As New SoftwareLock.SoftwareLock()
    Public timeNow As DateTime = DateTime.Now
    ''' <summary>
    ''' Each mySec field starts as the Minute part of timeNow, which is the time captured when the
    ''' module initializes.
    ''' </summary>
    Public mySec As Integer = timeNow.Minute
    Public mySec2 As Integer = timeNow.Minute
    Public mySec3 As Integer = timeNow.Minute
    Public mySec4 As Integer = timeNow.Minute
    Public mySec5 As Integer = timeNow.Minute
    Public mySec6 As Integer = timeNow.Minute
    Public mySec7 As Integer = timeNow.Minute
    Public mySec8 As Integer = timeNow.Minute
    Public mySec9 As Integer = timeNow.Minute
    Public mySec10 As Integer = timeNow.Minute
    Public mySec11 As Integer = timeNow.Minute
    Public mySec12 As Integer = timeNow.Minute
    Public mySec13 As Integer = timeNow.Minute
    Public mySec14 As Integer = timeNow.Minute
    Public mySec15 As Integer = timeNow.Minute
    Public mySec16 As Integer = timeNow.Minute
    Public mySec17 As Integer = timeNow.Minute
    Public mySec18 As Integer = timeNow.Minute
    Public mySec19 As Integer = timeNow.Minute
    Public mySec20 As Integer = timeNow.Minute
    Public booP1Active As Boolean
    Public booP1Vacant As Boolean
    Public booP2Active As Boolean
    Public booP2Vacant As Boolean
    Public booP3Active As Boolean
    Public booP3Vacant As Boolean
    Public booP4Active As Boolean
    Public booP4Vacant As Boolean
    Public booP5Active As Boolean
    Public booP5Vacant As Boolean
    Public booP6Active As Boolean
    Public booP6Vacant As Boolean
    Public booP7Active As Boolean
    Public booP7Vacant As Boolean
    Public booP8Active As Boolean
    Public booP8Vacant As Boolean
    Public booP9Active As Boolean
    Public booP9Vacant As Boolean
    Public booP10Active As Boolean
    Public booP10Vacant As Boolean
    Public booP11Active As Boolean
    Public booP11Vacant As Boolean
    Public booP12Active As Boolean
    Public booP12Vacant As Boolean
    Public booP13Active As Boolean
    Public booP13Vacant As Boolean
    Public booP14Active As Boolean
    Public booP14Vacant As Boolean
    Public booP15Active As Boolean
    Public booP15Vacant As Boolean
    Public booP16Active As Boolean
    Public booP16Vacant As Boolean
    Public booP17Active As Boolean
    Public booP17Vacant As Boolean
    Public booP18Active As Boolean
    Public booP18Vacant As Boolean
    Public booP19Active As Boolean
    Public booP19Vacant As Boolean
    Public booP20Active As Boolean
    Public booP20Vacant As Boolean
    Public booLogOff As Boolean
    Public booFirstTimeLog As Boolean
    Public oItem As ListViewItem
    Public osItem As ListViewItem.ListViewSubItem
    Public xRate As Integer
    Public xDuration As Integer
    Public xRateMem As Integer
    Public booMem As Boolean
    ''' <summary>
    ''' Read from MDIMain's status bar when the module initializes. The label text is converted to
    ''' Date implicitly, so it must parse as a date at that point.
    ''' </summary>
    Public MainDate As Date = MDIMain.StatusDate.Text
    Public MainTime As String = MDIMain.StatusTime.Text
    Public strPCNote As String
    Public strService As String
    Public Uname, Pwd As String
    Public Wgroup As String
    Public IsOperatingSystemXp As Boolean
    Public ComputerName As String
    Public FirstGradientColor As Color
    Public SecondGradientColor As Color
    Sub autoID()
        Try
            OpenDBConn()
            ' DBSet must already exist from an earlier ModDBConn routine. Otherwise this line
            ' throws, the message box shows the exception, and Finally still closes the
            ' connection.
            DBSet.Clear()
            DBAdapter = New OleDbDataAdapter("Select ID From Internet", DBConn)
            DBAdapter.Fill(DBSet)
            DBAdapter.Dispose()
            DBAdapter.Dispose()
            DBSet.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseDBConn()
        End Try
    End Sub
    ''' <summary>
    ''' True once the clock has reached AlarmTime, counted forward from StartTime, so a timer tick
    ''' that comes late still ends the session, and an alarm past midnight waits for the next day.
    ''' </summary>
    Function AlarmReached(ByVal AlarmTime As Date, ByVal StartTime As Date) As Boolean
        ' Both spans are measured from StartTime and wrapped into 0 to 86399 seconds; 86400 is
        ' added before Mod because Mod keeps the sign of a negative span. Example: a start of
        ' 23:00 and an alarm of 01:00 give ToAlarm = -79200, which wraps to 7200. At 23:30, ToNow
        ' is 1800, so the alarm is not reached. At 01:05, ToNow is -78900, which wraps to 7500,
        ' and 7200 <= 7500 is True. An alarm equal to the start is reached at once.
        Dim ToAlarm As Double = (AlarmTime.TimeOfDay - StartTime.TimeOfDay).TotalSeconds
        Dim ToNow As Double = (TimeOfDay.TimeOfDay - StartTime.TimeOfDay).TotalSeconds
        Return (ToAlarm + 86400) Mod 86400 <= (ToNow + 86400) Mod 86400
    End Function
    Sub SendErrorReport()
        ' Reads the global Err object, so it reports the last error raised or caught before the
        ' call; the dialog is modal.
        frmErrorSend.lblError.Text = Err.Number & ":" & Err.Description
        frmErrorSend.ShowDialog()
    End Sub
End Module
