''' <summary>
''' Lets the user pick one report category with radio buttons and act on it. OK opens that
''' category's own report form modally. Print writes the category's display name into the caption of
''' the shared viewer form, then opens the viewer modally. Cancel disposes this form.
''' </summary>
Public Class frmReportSummary

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' Only the first checked button is acted on, and with none checked no report form opens.
        If radUser.Checked Then
            frmRepUser.ShowDialog()
        ElseIf radInternet.Checked Then
            frmRepInternet.ShowDialog()
        ElseIf radFNB.Checked Then
            frmRepFNB.ShowDialog()
        ElseIf radPhotostat.Checked Then
            frmRepPhotostat.ShowDialog()
        ElseIf radPrinting.Checked Then
            frmRepPrinting.ShowDialog()
        ElseIf radOther.Checked Then
            frmRepOther.ShowDialog()
        ElseIf radBill.Checked Then
            frmRepBill.ShowDialog()
        ElseIf radCollection.Checked Then
            frmRepCollection.ShowDialog()
        End If

    End Sub

    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' With no button checked, the viewer keeps whatever caption it last had and still opens.
        If radUser.Checked Then
            frmRepViewer.Text = "User"
        ElseIf radInternet.Checked Then
            frmRepViewer.Text = "Internet"
        ElseIf radFNB.Checked Then
            frmRepViewer.Text = "Food and Beverage"
        ElseIf radPhotostat.Checked Then
            frmRepViewer.Text = "Photostat"
        ElseIf radPrinting.Checked Then
            frmRepViewer.Text = "Printing"
        ElseIf radOther.Checked Then
            frmRepViewer.Text = "Other Services"
        ElseIf radBill.Checked Then
            frmRepViewer.Text = "Bill"
        ElseIf radCollection.Checked Then
            frmRepViewer.Text = "Collection"
        End If

        ' ShowDialog blocks here until the viewer is closed.
        frmRepViewer.ShowDialog()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub

    Private Sub radUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUser.CheckedChanged

    End Sub
End Class
