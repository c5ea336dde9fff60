' Stand-in for the Windows networking that ElreRo asks, which does not work under Mono: WMI
' (System.Management) for the machine's domain and the WinNT:// provider of
' System.DirectoryServices for the computers of that domain. ElreRo compiles this file in on
' non-Windows builds; it holds only the members ElreRo calls and answers from this machine: its
' DNS domain, or WORKGROUP when it has none, and the computers it knows by name in its hosts file.
Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation

Namespace Global.System.Management
    Public Class SelectQuery
        Friend ReadOnly ClassName As String

        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            Me.Properties = properties
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly Query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            Me.Query = query
        End Sub

        ''' <summary>
        ''' Win32_ComputerSystem is this machine, with its name and its domain or workgroup.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim found As New ManagementObjectCollection
            If String.Equals(Query.ClassName, "Win32_ComputerSystem", StringComparison.OrdinalIgnoreCase) Then
                found.Add(New ManagementObject(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                    {"Name", Environment.MachineName}, {"Domain", MachineDomain()}}))
            End If
            Return found
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared Function MachineDomain() As String
            Dim domain = IPGlobalProperties.GetIPGlobalProperties().DomainName
            Return If(String.IsNullOrEmpty(domain) OrElse domain = "(none)", "WORKGROUP", domain)
        End Function
    End Class
End Namespace

Namespace Global.System.DirectoryServices
    Public Class DirectoryEntry
        Public ReadOnly Property Name As String
        Public ReadOnly Property Children As DirectoryEntries

        ''' <summary>
        ''' WinNT://domain lists the computers of this machine's domain; any other path none.
        ''' </summary>
        Public Sub New(ByVal path As String)
            Name = path.Substring(path.LastIndexOf("/"c) + 1)
            Dim computers As New List(Of DirectoryEntry)
            If String.Equals(path, "WinNT://" & Management.ManagementObjectSearcher.MachineDomain(), StringComparison.OrdinalIgnoreCase) Then
                For Each computer In KnownComputers()
                    computers.Add(New DirectoryEntry(computer, Nothing))
                Next
            End If
            Children = New DirectoryEntries(computers)
        End Sub

        Private Sub New(ByVal name As String, ByVal children As DirectoryEntries)
            Me.Name = name
            Me.Children = children
        End Sub

        ''' <summary>
        ''' This machine and the names its hosts file gives IPv4 addresses.
        ''' </summary>
        Private Shared Function KnownComputers() As List(Of String)
            Dim names As New List(Of String) From {Dns.GetHostName()}
            Dim hosts = If(Environment.OSVersion.Platform = PlatformID.Unix, "/etc/hosts", "")
            If File.Exists(hosts) Then
                For Each line In File.ReadAllLines(hosts)
                    Dim fields = line.Split("#"c)(0).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    Dim address As IPAddress = Nothing
                    If fields.Length > 1 AndAlso IPAddress.TryParse(fields(0), address) AndAlso address.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                        names.AddRange(fields.Skip(1))
                    End If
                Next
            End If
            Return names.Distinct(StringComparer.OrdinalIgnoreCase).ToList()
        End Function
    End Class

    Public Class DirectoryEntries
        Implements IEnumerable(Of DirectoryEntry)

        Private ReadOnly Entries As List(Of DirectoryEntry)
        Public ReadOnly Property SchemaFilter As New List(Of String)

        Friend Sub New(ByVal entries As List(Of DirectoryEntry))
            Me.Entries = entries
        End Sub

        ''' <summary>
        ''' Every entry is a computer, so a filter without "computer" leaves none.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator(Of DirectoryEntry) Implements IEnumerable(Of DirectoryEntry).GetEnumerator
            Dim shown = If(SchemaFilter.Count = 0 OrElse SchemaFilter.Contains("computer", StringComparer.OrdinalIgnoreCase), Entries, New List(Of DirectoryEntry))
            Return shown.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
