' Lists the audit_trail rows of a date range, for one user or for all, with the user's details,
' and shows them in a ReportViewer. Load defaults the range to the first of the current month
' through today. RefreshReport calls FillReport with the pickers and the user combo, puts the row
' count in the label and passes the range as the DateRange parameter.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Audit trail: the activities the users recorded (audit_trail, written by Add_Audit_Trail) in the
''' period, of one user or all, with the user's name and login.
''' </summary>
Public Class frmReportAuditTrail

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsAuditTrail

    Private Sub frmReportAuditTrail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlUsers)
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idusers As String) As dsAuditTrail
        myDataSet.AuditTrail.Clear()
        ' DATE() drops the time of last_update and both ends are passed as bare dates, so the
        ' whole first and last day fall inside the BETWEEN; an @idusers of '0' keeps every user.
        ' The LEFT JOIN keeps activities whose user row is gone, with blank name fields, and
        ' idaudit_trail breaks ties between equal timestamps.
        ReportFill(myDataSet.AuditTrail,
            "SELECT u.user_name, u.user_login, IF(u.admin = 1, 'Yes', 'No') AS admin, DATE_FORMAT(a.last_update, '%Y-%m-%d %H:%i:%s') AS last_update," &
            " a.user_activity, a.section, a.description FROM audit_trail a LEFT JOIN users u ON a.idusers=u.idusers" &
            " WHERE DATE(a.last_update) BETWEEN @date_from AND @date_to AND (@idusers='0' OR a.idusers=@idusers)" &
            " ORDER BY a.last_update, a.idaudit_trail",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idusers", idusers)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            LabelTotals.Text = "Activities: " & myDataSet.AuditTrail.Rows.Count
            ReportShow(ReportViewer1, "PririBex.ReportAuditTrail.rdlc", Me.Text, "dsAuditTrail_AuditTrail", myDataSet.AuditTrail,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"))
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
