' Stand-in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), which
' Mono does not have. ElreRo compiles this file in on non-Windows builds; it holds only the
' members ElreRo calls and hands the work on to SQLite through Mono.Data.Sqlite. It opens the
' file named by Data Source, binds ? parameters by position, and carries the Jet SQL that ElreRo
' sends: Delete * From, Yes/No and True/False, DateValue(column) compared with a short date, and
' Sum over currency text.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Shared ReadOnly Factory As DbProviderFactory = DbProviderFactories.GetFactory("Mono.Data.Sqlite")
        Friend Inner As DbConnection
        Private ReadOnly File As String

        Public Sub New(ByVal connectionString As String)
            File = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\"c, "/"c)
        End Sub

        Public Sub Open()
            If Not IO.File.Exists(File) Then Throw New IO.FileNotFoundException("Could not find file '" & File & "'.", File)
            Inner = Factory.CreateConnection()
            Inner.ConnectionString = "Data Source=" & File & ";Version=3;Default Timeout=10"
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' Jet binds by position, so the name is not used.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd = Prepare()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' The rows are read at once, so no open reader holds the file locked as a Jet reader
        ''' would not.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd = Prepare(), reader = cmd.ExecuteReader()
                Return New OleDbDataReader(reader)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Function Prepare() As DbCommand
            Dim values As New List(Of Object)(Parameters.Values)
            Dim cmd = Connection.Inner.CreateCommand()
            cmd.CommandText = Translate(CommandText, values)
            For Each value In values
                Dim p = cmd.CreateParameter()
                p.Value = If(value, DBNull.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Private Shared Function Quote(ByVal text As String) As String
            Return "'" & text.Replace("'", "''") & "'"
        End Function

        ''' <summary>
        ''' Rewrites the Jet SQL that SQLite reads otherwise; text inside quotes is left alone.
        ''' </summary>
        Friend Shared Function Translate(ByVal sql As String, ByVal values As List(Of Object)) As String
            ' DateValue(column) = value: the value is read as a date and matched with the
            ' column's date part, stored as short-date text.
            Dim removed As Integer = 0
            sql = Regex.Replace(sql, "DateValue\s*\(\s*(\w+)\s*\)\s*=\s*(\?|'(?:[^']|'')*')", Function(m)
                Dim text As String
                If m.Groups(2).Value = "?" Then
                    Dim index = sql.Substring(0, m.Index).Count(Function(c) c = "?"c) - removed
                    text = CStr(values(index))
                    values.RemoveAt(index)
                    removed += 1
                Else
                    text = m.Groups(2).Value.Trim("'"c).Replace("''", "'")
                End If
                Dim day As Date
                If Date.TryParse(text, day) Then text = day.ToShortDateString()
                Return "(" & m.Groups(1).Value & " = " & Quote(text) & " OR " & m.Groups(1).Value & " LIKE " & Quote(text & " %") & ")"
            End Function, RegexOptions.IgnoreCase)
            Dim parts = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim part = Regex.Replace(parts(i), "Delete\s+\*\s+From", "Delete From", RegexOptions.IgnoreCase)
                part = Regex.Replace(part, "\b(Yes|True)\b", "1", RegexOptions.IgnoreCase)
                part = Regex.Replace(part, "\b(No|False)\b", "0", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(part, "\bSum\s*\(\s*(\w+)\s*\)", AddressOf SumOfCurrency, RegexOptions.IgnoreCase)
            Next
            Return String.Concat(parts)
        End Function

        ''' <summary>
        ''' Jet sums currency text such as FormatCurrency writes it; SQLite needs the plain number.
        ''' </summary>
        Private Shared Function SumOfCurrency(ByVal m As Match) As String
            Dim format = NumberFormatInfo.CurrentInfo
            Dim number = "REPLACE(REPLACE(" & m.Groups(1).Value & ", " & Quote(format.CurrencySymbol) & ", ''), " & Quote(format.CurrencyGroupSeparator) & ", '')"
            If format.CurrencyDecimalSeparator <> "." Then number = "REPLACE(" & number & ", " & Quote(format.CurrencyDecimalSeparator) & ", '.')"
            Return "Sum(CAST(" & number & " AS REAL))"
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Names As New List(Of String)
        Private ReadOnly Rows As New List(Of Object())
        Private Row As Integer = -1

        Friend Sub New(ByVal reader As DbDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                Names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                Rows.Add(values)
            End While
        End Sub

        Public Function Read() As Boolean
            Row += 1
            Return Row < Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Rows(Row)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Rows(Row)(Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using adapter = OleDbConnection.Factory.CreateDataAdapter(), cmd = SelectCommand.Prepare()
                adapter.SelectCommand = cmd
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
