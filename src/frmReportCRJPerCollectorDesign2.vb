' Totals the posted official receipts of a date range by collector and shows one line per
' collector in a ReportViewer. Load sets the default range and the caption. RefreshReport runs
' FillReport with the pickers and project combo, sums the collector totals for the label and the
' TotalCollection parameter, then renders through ReportShow.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Cash receipt summary: one line per collector with the total of the period's posted official
''' receipts. ReportMode "All Collectors" is the menu's Summary All Collectors (a month by default).
''' </summary>
Public Class frmReportCRJPerCollectorDesign2

    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsCollectionSummary

    Private Sub frmReportCRJPerCollectorDesign2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        ' Both pickers default to today, and only the All Collectors mode moves the start back to
        ' the first of the month; ReportCaption, when set, overrides either caption.
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
        If ReportMode = "All Collectors" Then
            Me.Text = "Report Cash Receipt Journal - Summary All Collectors"
            LabelTitle.Text = Me.Text
            DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        End If
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsCollectionSummary
        myDataSet.CollectionSummary.Clear()
        ' Receipts with no tran_collector row fall into one NULL group; CONCAT returns NULL there,
        ' which IFNULL shows as (No Collector). Each total is the debit side of the receipts'
        ' entry lines, so two receipts with debits of 500 and 750 under one collector give 1,250.
        ReportFill(myDataSet.CollectionSummary,
            "SELECT IFNULL(CONCAT(co.firstname, ' ', co.surname), '(No Collector)') AS collector_name, SUM(td.debit) AS total_collection" &
            ReportGLJoin & " LEFT JOIN tran_collector tc ON tc.idtran=t.idtran LEFT JOIN collector co ON tc.idcollector=co.idcollector" &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'OR' AND t.doc_date BETWEEN @date_from AND @date_to" &
            " GROUP BY tc.idcollector ORDER BY collector_name",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            ' The grand total is summed from the grouped rows, so it equals the sum of the printed
            ' lines.
            Dim total As Decimal = ReportSum(myDataSet.CollectionSummary, "total_collection")
            LabelTotals.Text = "Total Collection: " & Format(total, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportCollectionSummary.rdlc", Me.Text, "dsCollectionSummary_CollectionSummary", myDataSet.CollectionSummary,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "TotalCollection", total.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
