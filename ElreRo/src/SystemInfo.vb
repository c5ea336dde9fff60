' Queries WMI's Win32_ComputerSystem for its Domain property and returns it. With several results
' the last one wins, and with none the result is an empty string.
Imports System.Management
Imports System.DirectoryServices
Public Class SystemInfo
    Public Function GetDomain() As String
        Dim strDomain As String = ""
        Dim objWMIService As New SelectQuery("Win32_ComputerSystem")
        Using objSearch As New ManagementObjectSearcher(objWMIService)
            Using objResults As ManagementObjectCollection = objSearch.Get
                For Each ob As ManagementObject In objResults
                    strDomain = ob("Domain")

                Next
            End Using
        End Using
        Return strDomain
    End Function
End Class
