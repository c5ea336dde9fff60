''' <summary>
''' Launcher window whose header panel is painted with a gradient and whose buttons start the Admin
''' or Client setup program or open the help file, all from paths under the application's startup
''' folder. Any start failure from a button is shown in a message box, while the link opens a web
''' page and ignores failures.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Both gradient colors are read on each header paint, so a change shows at the next repaint.
    ''' </summary>
    Public FirstGradientColor As Color = Color.Black
    Public SecondGradientColor As Color = color.Maroon

    ''' <summary>
    ''' The startup folder is captured when the form is created and joined with paths that begin
    ''' with a backslash.
    ''' </summary>
    Public AppPath = Application.StartupPath

    Private Sub PanelHead_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelHead.Paint
        ' An angle of 1 degree gives an almost horizontal blend from the first color to the second
        ' across the whole panel.
        Dim b As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, PanelHead.Width, PanelHead.Height), FirstGradientColor, SecondGradientColor, 1.0F, False)
        ' For a 200 by 40 panel, the fill covers x 1 to 200 and y 0 to 39, leaving the first
        ' column and the bottom row unpainted.
        e.Graphics.FillRectangle(b, New Rectangle(1, 0, PanelHead.Width - 1, PanelHead.Height - 1))
        b.Dispose()
        e.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdmin.Click
        Try
            ' Any failure to start is shown, so a missing setup.exe is reported.
            Process.Start(AppPath & "\Admin\setup.exe")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        Try
            Process.Start(AppPath & "\Client\setup.exe")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' The help file has no program named, so it opens with the program associated with its
            ' file type.
            Process.Start(AppPath & "\ElreRo.chm")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LinkURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkURL.LinkClicked
        Try
            ' Unlike the buttons, a failure here is caught and dropped without any message.
            Process.Start("http://www.vendorsite.example")
        Catch ex As Exception

        End Try
    End Sub
End Class
