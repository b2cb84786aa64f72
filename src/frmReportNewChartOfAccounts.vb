' Lists the accounts of the current project with the names of the levels above them and shows them
' in the report viewer. RefreshReport resets the viewer, calls FillChartOfAccounts to reload
' dsReport, and only then binds that table, so each showing and each Refresh reflects the database
' at that moment. The report is built on Shown, once the form is on screen.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Chart of Accounts List (the List button of Chart of Accounts): every detailed account of the
''' current project under its 1st, 2nd and 3rd levels, in dsChartofAccounts.ChartofAccounts, shown
''' in the report viewer.
''' </summary>
Public Class frmReportNewChartOfAccounts
    Private dsReport As New dsChartofAccounts

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReportNewChartOfAccounts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        RefreshReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Fills the ChartofAccounts table of the report's DataSet; returns the number of accounts.
    ''' </summary>
    Public Function FillChartOfAccounts() As Integer
        dsReport.ChartofAccounts.Clear()
        ' The LEFT JOINs keep an account even when a level above it is missing; that level's
        ' columns then come back null. Rows are ordered by account code.
        Using adapter As New MySqlDataAdapter("SELECT g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, " & _
                "g4.gl4_code, g4.gl4_name, g4.short_name, g3.gl3_code_level FROM gl4 g4 " & _
                "LEFT JOIN gl3 g3 ON g4.idgl3=g3.idgl3 LEFT JOIN gl2 g2 ON g3.idgl2=g2.idgl2 LEFT JOIN gl1 g1 ON g2.idgl1=g1.idgl1 " & _
                "WHERE g4.idproject=@idproject ORDER BY g4.gl4_code", myConn)
            adapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            Dim table As New DataTable
            adapter.Fill(table)
            For Each row As DataRow In table.Rows
                ' Appending "" turns a null from the outer joins into an empty string before the
                ' row is added.
                dsReport.ChartofAccounts.AddChartofAccountsRow(row("gl1_name") & "", row("gl2_nolevel") & "", row("gl2_name") & "", _
                    row("gl3_nolevel") & "", row("gl3_name") & "", row("gl4_code") & "", row("gl4_name") & "", row("short_name") & "", row("gl3_code_level") & "")
            Next
        End Using
        ' RefreshReport ignores this count.
        Return dsReport.ChartofAccounts.Rows.Count
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor appear before the query blocks the form.
            Application.DoEvents()
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Chart of Accounts"
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportNewChartOfAccounts.rdlc"
            FillChartOfAccounts()
            ' The data source is added only after the fill, under the name the report definition
            ' expects.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsChartofAccounts_ChartofAccounts", dsReport.ChartofAccounts))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
