' Shows one of several Crystal Reports in the repViewer control and picks which one from the
' form's caption (Me.Text). On load and on View All, ChekReport maps the caption to a loader. The
' loader reads a whole Access table through OleDb into a DataSet, binds it to a freshly loaded
' .rpt file and gives that ReportDocument to the viewer. View Date does the same with a one-day
' WHERE filter. The field rep carries the current report between calls, so each loader closes the
' previous one first. The SortDate and SortType helpers instead give the viewer a .rpt path plus a
' Crystal selection formula built from the date picker or the type text box.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRepViewer
    ''' <summary>
    ''' Report currently bound to repViewer. Every Load* method closes it before assigning a new
    ''' one, so each reload leaves just one report document open from this form.
    ''' </summary>
    Dim rep As ReportDocument
    ''' <summary>
    ''' Selection formula last built by SortDateBill. Unlike the local strings in the other SortDate
    ''' helpers, it is kept at form level.
    ''' </summary>
    Dim dateBill As String
    ''' <summary>
    ''' Selection formula last built by SortTypeBill for the Bill.BillType filter. It is held at
    ''' form level like dateBill.
    ''' </summary>
    Dim typeBill As String
    Private Sub btnViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAll.Click
        ChekReport()
    End Sub

    ''' <summary>
    ''' Dispatches on the exact caption text, so whoever opens this form must set Text to one of
    ''' these eight strings first. Any other caption matches no branch and leaves the viewer without
    ''' a report.
    ''' </summary>
    Private Sub ChekReport()
        If Me.Text = "Bill" Then
            LoadReportBill()
        ElseIf Me.Text = "Internet" Then
            LoadReportInternet()
        ElseIf Me.Text = "Printing" Then
            LoadReportPrinting()
        ElseIf Me.Text = "Photostat" Then
            LoadReportPhotostat()
        ElseIf Me.Text = "Food and Beverage" Then
            LoadReportFNB()
        ElseIf Me.Text = "Other Services" Then
            LoadReportOther()
        ElseIf Me.Text = "Collection" Then
            LoadReportCollection()
        ElseIf Me.Text = "User" Then
            LoadReportUser()
            ' The user report has no date or type filter in this form, so both sort group boxes
            ' are hidden for it.
            grpSort1.Visible = False
            grpSort2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The first report appears as soon as the form opens, using the same caption-based dispatch as
    ''' the View All button.
    ''' </summary>
    Private Sub frmRepViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChekReport()
    End Sub

    Private Sub LoadReportBill()
        ' Closing the previous document before replacing the reference keeps the old report from
        ' staying open after its last reference is dropped. On the first call rep is Nothing and
        ' this step is skipped.
        If rep IsNot Nothing Then rep.Close()
        rep = New repBill
        ' The connection opened here is closed in the Finally block below. It is therefore
        ' released even when Fill or Load throws, and the exception still reaches the caller.
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Bill"
            da = New OleDbDataAdapter(strQuery, DBConn)
            ' The DataSet table is named after the source table, which gives the report a table
            ' named Bill to bind to.
            da.Fill(ds, "Bill")
            rep.Load(Application.StartupPath & "\Reports\repBill.rpt")
            ' The report gets the rows just read into memory, so it shows the result of the query
            ' above.
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportBillByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repBill
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            ' OleDb uses positional ? placeholders. DateValue drops any time-of-day part of
            ' PayDate, so every bill from the chosen day matches whatever its time.
            strQuery = "Select * From Bill Where DateValue(PayDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            ' For positional placeholders the name "@date" plays no part in matching. Only the
            ' order of Add calls counts, and here there is one. The picker's display text is
            ' passed as a string for the provider to compare.
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Bill")
            rep.Load(Application.StartupPath & "\Reports\repBill.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportInternet()
        If rep IsNot Nothing Then rep.Close()
        rep = New repInternet
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Internet"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "Internet")
            rep.Load(Application.StartupPath & "\Reports\repInternet.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportInternetByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repInternet
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            ' Internet, Printing, Photostat, FNB and Others rows are all filtered on their ToDate
            ' column in the same way as the Bill query.
            strQuery = "Select * From Internet Where DateValue(ToDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Internet")
            rep.Load(Application.StartupPath & "\Reports\repInternet.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportPrinting()
        If rep IsNot Nothing Then rep.Close()
        rep = New repPrinting
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Printing"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "Printing")
            rep.Load(Application.StartupPath & "\Reports\repPrinting.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportPrintingByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repPrinting
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Printing Where DateValue(ToDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Printing")
            rep.Load(Application.StartupPath & "\Reports\repPrinting.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportPhotostat()
        If rep IsNot Nothing Then rep.Close()
        rep = New repPhotostat
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Photostat"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "Photostat")
            rep.Load(Application.StartupPath & "\Reports\repPhotostat.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportPhotostatByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repPhotostat
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Photostat Where DateValue(ToDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Photostat")
            rep.Load(Application.StartupPath & "\Reports\repPhotostat.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportFNB()
        If rep IsNot Nothing Then rep.Close()
        rep = New repFNB
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From FNB"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "FNB")
            rep.Load(Application.StartupPath & "\Reports\repFNB.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportFNBByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repFNB
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From FNB Where DateValue(ToDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "FNB")
            rep.Load(Application.StartupPath & "\Reports\repFNB.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportOther()
        If rep IsNot Nothing Then rep.Close()
        rep = New repOther
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Others"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "Others")
            rep.Load(Application.StartupPath & "\Reports\repOther.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportOtherByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repOther
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Others Where DateValue(ToDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Others")
            rep.Load(Application.StartupPath & "\Reports\repOther.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportCollection()
        If rep IsNot Nothing Then rep.Close()
        rep = New repCollection
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            strQuery = "Select * From Collection"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "Collection")
            rep.Load(Application.StartupPath & "\Reports\repCollection.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    ''' <summary>
    ''' The one-day collection loader follows the same close, open, fill, bind and close-connection
    ''' order as the other ByDate loaders.
    ''' </summary>
    Private Sub LoadReportCollectionByDate()
        If rep IsNot Nothing Then rep.Close()
        rep = New repCollection
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            ' Collection records are dated by ColDate and bills by PayDate; the other tables use ToDate.
            strQuery = "Select * From Collection Where DateValue(ColDate) = ?"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.SelectCommand.Parameters.AddWithValue("@date", dtpDate.Text)
            da.Fill(ds, "Collection")
            rep.Load(Application.StartupPath & "\Reports\repCollection.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    Private Sub LoadReportUser()
        If rep IsNot Nothing Then rep.Close()
        rep = New repUser
        OpenDBConn()
        Try
            Dim da As OleDbDataAdapter
            Dim ds As New DataSet
            Dim strQuery As String
            ' The user table is TBUser, but it is filled into a DataSet table named dsUser below,
            ' so the report is fed a table under that name rather than the source table's name.
            strQuery = "Select * From TBUser"
            da = New OleDbDataAdapter(strQuery, DBConn)
            da.Fill(ds, "dsUser")
            rep.Load(Application.StartupPath & "\Reports\repUser.rpt")
            rep.SetDataSource(ds)
            repViewer.ReportSource = rep
        Finally
            CloseDBConn()
        End Try
    End Sub

    ''' <summary>
    ''' This handler mirrors ChekReport but calls the one-day loaders. It has no User branch, so
    ''' with the User caption a click changes nothing.
    ''' </summary>
    Private Sub btnViewDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDate.Click
        If Me.Text = "Bill" Then
            LoadReportBillByDate()
        ElseIf Me.Text = "Internet" Then
            LoadReportInternetByDate()
        ElseIf Me.Text = "Printing" Then
            LoadReportPrintingByDate()
        ElseIf Me.Text = "Photostat" Then
            LoadReportPhotostatByDate()
        ElseIf Me.Text = "Food and Beverage" Then
            LoadReportFNBByDate()
        ElseIf Me.Text = "Other Services" Then
            LoadReportOtherByDate()
        ElseIf Me.Text = "Collection" Then
            LoadReportCollectionByDate()
        End If
    End Sub


    Private Sub btnViewDate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Uses the same caption dispatch to call the SortType helpers, which filter by the value typed
    ''' into txtType.
    ''' </summary>
    Private Sub btnViewType_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Text = "Bill" Then
            SortTypeBill()
        ElseIf Me.Text = "Internet" Then
            SortTypeInternet()
        ElseIf Me.Text = "Printing" Then
            SortTypePrinting()
        ElseIf Me.Text = "Photostat" Then
            SortTypePhotostat()
        ElseIf Me.Text = "Food and Beverage" Then
            SortTypeFNB()
        ElseIf Me.Text = "Other Services" Then
            SortTypeOther()
        ElseIf Me.Text = "Collection" Then
            SortTypeCollection()
        End If
    End Sub

    Private Sub SortDateBill()
        ' The formula compares the field with the picker text wrapped in Chr(34) double quotes, so
        ' the comparison is written as a quoted string.
        dateBill = "{Bill.PayDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = dateBill
        ' Assigning a file path instead of a ReportDocument makes the viewer open the .rpt itself.
        ' The selection formula set just before is then applied to that report rather than to the
        ' DataSet-bound rep.
        repViewer.ReportSource = Application.StartupPath & "\Reports\repBill.rpt"
    End Sub

    Private Sub SortDateInternet()
        Dim sort As String
        ' Same pattern as SortDateBill, with the Internet table's ToDate column as the filtered
        ' field.
        sort = "{Internet.ToDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repInternet.rpt"
    End Sub

    Private Sub SortDatePrinting()
        Dim sort As String
        sort = "{Printing.ToDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repPrinting.rpt"
    End Sub

    Private Sub SortDatePhotostat()
        Dim sort As String
        sort = "{Photostat.ToDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repPhotostat.rpt"
    End Sub

    Private Sub SortDateFNB()
        Dim sort As String
        sort = "{FNB.ToDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repFNB.rpt"
    End Sub

    Private Sub SortDateOther()
        Dim sort As String
        sort = "{Others.ToDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repOther.rpt"
    End Sub

    Private Sub SortDateCollection()
        Dim sort As String
        ' Collection rows are matched on ColDate, the same column LoadReportCollectionByDate
        ' filters.
        sort = "{Collection.ColDate}= " & Chr(34) & dtpDate.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repCollection.rpt"
    End Sub

    Private Sub SortTypeBill()
        ' Typed text becomes a quoted literal. For example, txtType.Text "Water" gives the formula
        ' {Bill.BillType}= "Water".
        typeBill = "{Bill.BillType}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = typeBill
        repViewer.ReportSource = Application.StartupPath & "\Reports\repBill.rpt"
    End Sub

    Private Sub SortTypeInternet()
        Dim sort As String
        ' For Internet the type box is matched against PCNo. Typing PC1 gives {Internet.PCNo}=
        ' "PC1", so only rows logged for that machine remain.
        sort = "{Internet.PCNo}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repInternet.rpt"
    End Sub

    Private Sub SortTypePrinting()
        Dim sort As String
        ' For Printing, Photostat, FNB, Others and Collection the type box is matched against
        ' LogBy rather than a type column.
        sort = "{Printing.LogBy}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repPrinting.rpt"
    End Sub

    Private Sub SortTypePhotostat()
        Dim sort As String
        sort = "{Photostat.LogBy}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repPhotostat.rpt"
    End Sub

    Private Sub SortTypeFNB()
        Dim sort As String
        sort = "{FNB.LogBy}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repFNB.rpt"
    End Sub

    Private Sub SortTypeOther()
        Dim sort As String
        sort = "{Others.LogBy}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repOther.rpt"
    End Sub

    Private Sub SortTypeCollection()
        Dim sort As String
        sort = "{Collection.LogBy}= " & Chr(34) & txtType.Text & Chr(34)

        repViewer.SelectionFormula = sort
        repViewer.ReportSource = Application.StartupPath & "\Reports\repCollection.rpt"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes the current report document before disposing the form, so the report is shut down
        ' together with the window.
        Me.rep.Close()
        Me.Dispose()

    End Sub
End Class
