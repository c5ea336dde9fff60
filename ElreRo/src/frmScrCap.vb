Imports System.IO
Public Class frmScrCap
    Public FirstGradientColor As Color = Color.Black
    Public SecondGradientColor As Color = Color.Maroon

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Any exception from the capture step sends a report and closes the form.
    ''' </summary>
    Private Sub btnCap_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCap.Click
        If Me.Text = "" Then
            MsgBox("Client computer not detected. Try again.")
            Me.Dispose()
            Exit Sub
        End If

        Try
            If btnCap.Text = "Capture" Then
                ' The old image is cleared so a stale capture is not shown while fetching.
                pic.Image = Nothing
                Call CopyPic()
                btnCap.Text = "Close"
            ElseIf btnCap.Text = "Close" Then
                Me.Dispose()
            End If
        Catch ex As Exception
            SendErrorReport()
            Me.Dispose()

        End Try
    End Sub

    Private Sub unMapNetwork()

    End Sub
    Private Sub MapNetwork()

        Dim ipA As String
        Dim drive As String
        Dim share As String
        Dim obj As Object

        ipA = System.Net.Dns.GetHostEntry(Me.Text).HostName
        Try

            drive = "P:"
            share = "\\" & ipA & "\" & "ElreRo"

            obj = CreateObject("Wscript.Network")

            obj.MapNetworkDrive(drive, share)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub CopyPic()

        Dim ipA As String
        ipA = System.Net.Dns.GetHostEntry(Me.Text).HostName

        Try
            ' This opens the shared bitmap in its associated viewer and does not load it into pic.
            Process.Start("\\" & ipA & "\" & "ElreRo\img.bmp")

        Catch ex As Exception
            MsgBox("Error copy :" & Err.Number & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Reads from a fixed local path, not from the share.
    ''' </summary>
    Public Sub LoadPic()
        Try
            pic.Refresh()

            Dim fs As New FileStream("C:\Users\Public\Pictures\img.bmp", FileMode.Open, FileAccess.Read)
            pic.Image = Image.FromStream(fs)
            fs.Close()
        Catch ex As Exception
            MsgBox("error load" & Err.Number & " :" & Err.Description)
        End Try
    End Sub

    Private Sub frmScrCap_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        pic.Image = Nothing

    End Sub

    Private Sub PanelHead_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelHead.Paint

        Dim MyPanelRec As New Rectangle(0, 0, _
            PanelHead.Width, PanelHead.Height)
        ' At an angle of 1 degree the gradient runs almost horizontally, from FirstGradientColor
        ' on the left to SecondGradientColor on the right.
        Dim MyGradientBrush As New _
           Drawing2D.LinearGradientBrush(MyPanelRec, _
           FirstGradientColor, SecondGradientColor, 1.0F, False)

        ' For a 666x49 header this fills x 1 to 665 and y 0 to 47.
        e.Graphics.FillRectangle( _
            MyGradientBrush, New Rectangle(1, 0, _
            PanelHead.Width - 1, PanelHead.Height - 1))
        e.Dispose()

    End Sub

End Class
