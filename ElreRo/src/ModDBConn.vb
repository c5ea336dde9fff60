' Keeps one shared set of OLE DB objects for the Access database in the application's Database
' folder. Its routines open a connection, run one query or a batch of deletes, and close the
' connection again. The rate readers copy the first row into the modGen fields xRate and xRateMem.
' Every routine reassigns the shared DBConn, DBAdapter and DBSet, so the routines are not meant to
' overlap.
Imports System.Data
Imports System.Data.OleDb
Module ModDBConn
    Public DBConn As OleDbConnection
    Public DBString As String
    Public DBCommand As OleDb.OleDbCommand
    Public DBRead As OleDbDataReader
    Public DBSet As DataSet
    Public DBAdapter As OleDbDataAdapter
    Public DBRow As DataRow
    Public DBSetRate As DataSet
    Public DBSetDuration As DataSet
    Public AppPath = Application.StartupPath
    ''' <summary>
    ''' The trailing semicolon ends the Data Source part, so OpenDBConn can append the next
    ''' connection-string setting directly after it.
    ''' </summary>
    Public DBPath = AppPath & "\Database\DBElreRo.mdb;"
    Public Sub OpenDBConn()
        DBString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & "Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        ' Each call replaces DBConn with a new connection; CloseDBConn closes and disposes
        ' whichever connection is current.
        DBConn = New OleDbConnection(DBString)
        DBConn.Open()
    End Sub
    Public Sub CloseDBConn()
        DBConn.Close()
        DBConn.Dispose()
    End Sub
    Public Sub OpenDBSetRate()
        DBSetRate = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSetRate.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select IntRate from TBRate", DBConn)
        DBAdapter.Fill(DBSetRate)
        Dim m As Integer
        ' m is never assigned, so it is 0 and the first row of TBRate is read; an empty table
        ' makes Rows(0) throw.
        xRate = DBSetRate.Tables(0).Rows(m).Item(0)
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSetRate.Dispose()
        ' The connection is closed but not disposed, and DBConn stays assigned until the next
        ' OpenDBConn replaces it.
        DBConn.Close()
    End Sub
    Public Sub OpenDBSetRateMember()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select MemRate from TBRate", DBConn)
        DBAdapter.Fill(DBSet)
        Dim m As Integer
        xRateMem = DBSet.Tables(0).Rows(m).Item(0)
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub
    Public Sub OpenTrial()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * From Lice Where Status = 'Trial'", DBConn)
        DBAdapter.Fill(DBSet)
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub
    Public Sub ResetData()
        OpenDBConn()
        DBCommand = New OleDbCommand
        ' The eight deletes share one command and connection with no transaction. A failure
        ' part-way leaves the earlier tables emptied, and the exception skips CloseDBConn.
        DBCommand.CommandText = "Delete * From Internet"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From Photostat"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From Printing"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From Others"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From FNB"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From Bill"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From BillType"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.CommandText = "Delete  From Collection"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()

    End Sub
End Module
