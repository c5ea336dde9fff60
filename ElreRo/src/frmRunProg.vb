Imports System.IO

Public Class frmRunProg

    ''' <summary>
    ''' The button works as a two-step toggle: "Check" opens the client's list and becomes "Close",
    ''' and the next click disposes the form. An empty form caption means no client was set.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.Text = "" Then
            MsgBox("Client computer not detected. Try again.")
            Me.Dispose()
            Exit Sub
        End If
        Try

            If btnOK.Text = "Check" Then
                Call CopyFile()
                btnOK.Text = "Close"
            ElseIf btnOK.Text = "Close" Then
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox("Error: " & Err.Number & " " & Err.Description)
        End Try


    End Sub
    Private Sub CopyFile()

        Dim ipA As String
        ' The lookup of the caption is outside the Try, so a failed lookup reaches the caller's
        ' handler instead of the message below.
        ipA = System.Net.Dns.GetHostEntry(Me.Text).HostName

        Try
            ' This opens the shared file in its associated program and does not fill the list.
            Process.Start("\\" & ipA & "\" & "ElreRo\proc.txt")

        Catch ex As Exception
            MsgBox("Error copy :" & Err.Number & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the list with one entry per line of P:\proc.txt. If the file is missing, the current
    ''' entries stay.
    ''' </summary>
    Public Sub LoadProgram()
        Dim filename As String = "P:\proc.txt"
        Dim FileReader As StreamReader = Nothing
        Try
            If System.IO.File.Exists(filename) = True Then

                FileReader = New StreamReader(filename)
                lstProg.Items.Clear()
                lstProg.Items.Clear()

                Do While FileReader.Peek <> -1
                    lstProg.Items.Add(FileReader.ReadLine())
                Loop
                FileReader.Close()
            Else
                MsgBox("File Does Not Exist")
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            If FileReader IsNot Nothing Then FileReader.Close()
        End Try
    End Sub


    Private Sub frmRunProg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim r As Rectangle = SystemInformation.WorkingArea
        ' This puts the form in the bottom-right corner of the working area. For example, a
        ' 1920-wide area and a 287-wide form give x = 1633.
        Dim x As Integer = r.Left + r.Width - Me.Width
        Dim y As Integer = r.Top + r.Height - Me.Height

        Try
            Me.Location = New Point(x, y)
        Catch ex As Exception
        End Try
    End Sub
End Class
