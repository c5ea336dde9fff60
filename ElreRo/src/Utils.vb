Imports System.DirectoryServices
''' <summary>
''' Lists the computers of this machine's domain, found as ListNetworkComputers finds them.
''' </summary>
Public Class Utils
    Public Function NetworkComputers() As List(Of String)
        Dim Computers As New List(Of String)
        Dim mEntry As New DirectoryEntry("WinNT://" & New SystemInfo().GetDomain())
        mEntry.Children.SchemaFilter.Add("computer")
        For Each objComputer As DirectoryEntry In mEntry.Children
            Computers.Add(objComputer.Name)
        Next
        Return Computers
    End Function
End Class
