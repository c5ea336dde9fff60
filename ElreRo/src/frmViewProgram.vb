Imports System.IO
Imports System.Net

''' <summary>
''' Lists each non-empty line of proc.txt, read from an ElreRo share on the host named by the form's
''' Text. The button's caption records the state: the first click loads the list, and the next click
''' closes the form.
''' </summary>
Public Class frmViewProgram

    Private Sub btnView_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        If btnView.Text = "View Running Program" Then
            readFile()
            btnView.Text = "Close"
        Else
            Me.Dispose()
        End If

    End Sub

    Private Sub ViewProgram()
        ' The form's Text is resolved through DNS so the UNC path uses the host's full name.
        Dim CNAME As String = Dns.GetHostEntry(Me.Text).HostName

        Try
            System.Diagnostics.Process.Start("\\" & CNAME & "\ElreRo\proc.txt")
        Catch ex As Exception
            MsgBox("Error copy :" & Err.Number & Err.Description)
        End Try

    End Sub

    Private Sub readFile()
        Dim CNAME As String = Dns.GetHostEntry(Me.Text).HostName

        Dim myFile As New System.IO.StreamReader("\\" & CNAME & "\ElreRo\proc.txt")

        Dim line As String
        Do
            line = myFile.ReadLine()
            ' At end of file ReadLine returns Nothing, which VB compares as equal to "", so it is
            ' never added before the loop ends.
            If line <> "" Then
                LBox.Items.Add(line)
            End If
        Loop Until line Is Nothing
        myFile.Close()
    End Sub
End Class
