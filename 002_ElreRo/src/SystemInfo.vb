Imports System.Management
Imports System.DirectoryServices
Public Class SystemInfo
    Public Function GetDomain() As String
        Dim strDomain As String = ""
        Dim objWMIService As New SelectQuery("Win32_ComputerSystem")
        Dim objSearch As New ManagementObjectSearcher(objWMIService)
        ' Returns the Domain of the last instance found, or "" when the query returns none.
        For Each ob As ManagementObject In objSearch.Get
            strDomain = ob("Domain")

        Next
        Return strDomain
    End Function
End Class
