Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Data and viewer steps that the report forms of the Report menu share: a parameterized fill of a
''' (typed) DataTable from myConn, the filter combo boxes and the hand-over to the report viewer.
''' </summary>
Public Module ModReportData

    ''' <summary>
    ''' Posted entries with their level 1 to 4 accounts (td, t, g, g3, g2, g1, dt, d).
    ''' </summary>
    Public Const ReportGLJoin As String = " FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran" &
        " LEFT JOIN gl4 g ON td.idgl4=g.idgl4 LEFT JOIN gl3 g3 ON g.idgl3=g3.idgl3" &
        " LEFT JOIN gl2 g2 ON g3.idgl2=g2.idgl2 LEFT JOIN gl1 g1 ON g2.idgl1=g1.idgl1" &
        " LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num "
    ''' <summary>
    ''' Only posted, uncancelled transactions count; @idproject '0' means all projects.
    ''' </summary>
    Public Const ReportPosted As String = " t.posted='1' AND t.cancelled='0' AND (@idproject='0' OR t.idproject=@idproject) "
    ''' <summary>
    ''' Ledger reports leave out the subsidiary forward balances (document types 5 FL and 6 FB), as
    ''' the financial statements do.
    ''' </summary>
    Public Const ReportLedgerPosted As String = ReportPosted & " AND t.iddoc_type <> '5' AND t.iddoc_type <> '6' "

    Public Const ReportSqlProjects As String = "SELECT idproject AS id, project_name AS name FROM project ORDER BY idproject"
    Public Const ReportSqlCollectors As String = "SELECT idcollector AS id, CONCAT(firstname, ' ', surname) AS name FROM collector ORDER BY surname, firstname"
    Public Const ReportSqlUsers As String = "SELECT idusers AS id, user_name AS name FROM users ORDER BY user_name"
    Public Const ReportSqlAccounts As String = "SELECT idgl4 AS id, CONCAT(gl4_code, ' - ', gl4_name) AS name FROM gl4 ORDER BY gl4_code"
    Public Const ReportSqlLoanTypes As String = "SELECT DISTINCT g.idgl4 AS id, CONCAT(g.gl4_code, ' - ', g.gl4_name) AS name FROM loan l JOIN gl4 g ON l.idgl4=g.idgl4 ORDER BY 2"
    Public Const ReportSqlAccountTypes As String = "SELECT DISTINCT g.idgl4 AS id, CONCAT(g.gl4_code, ' - ', g.gl4_name) AS name FROM account_register a JOIN gl4 g ON a.idgl4=g.idgl4 ORDER BY 2"

    ''' <summary>
    ''' Runs sql on myConn with the given name/value pairs ("@name", value, ...) and adds the rows
    ''' to table. Columns are matched by name, so the SELECT aliases are the typed table's columns.
    ''' </summary>
    Public Function ReportFill(ByVal table As DataTable, ByVal sql As String, ByVal ParamArray params() As Object) As DataTable
        Dim cmd As New MySqlCommand(sql, myConn)
        Dim da As New MySqlDataAdapter(cmd)
        Try
            cmd.CommandTimeout = 600
            For i As Integer = 0 To params.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(params(i)), If(params(i + 1) Is Nothing, DBNull.Value, params(i + 1)))
            Next
            da.Fill(table)
        Finally
            da.Dispose()
            cmd.Dispose()
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Fills a filter combo from sql (columns id and name). The first item is "(All)" with id 0.
    ''' </summary>
    Public Sub ReportFillCombo(ByVal combo As ComboBox, ByVal sql As String, ByVal ParamArray params() As Object)
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(String))
        dt.Columns.Add("name", GetType(String))
        dt.Rows.Add("0", "(All)")
        Try
            ReportFill(dt, sql, params)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        combo.DataSource = dt
        combo.DisplayMember = "name"
        combo.ValueMember = "id"
    End Sub

    ''' <summary>
    ''' The id chosen in a filter combo, "0" for "(All)" or no choice.
    ''' </summary>
    Public Function ReportComboValue(ByVal combo As ComboBox) As String
        If combo Is Nothing OrElse combo.SelectedValue Is Nothing Then Return "0"
        Return combo.SelectedValue.ToString
    End Function

    ''' <summary>
    ''' Hands one table to the viewer under dataSourceName, with the report parameters given as
    ''' name/value pairs, and renders it.
    ''' </summary>
    Public Sub ReportShow(ByVal viewer As ReportViewer, ByVal reportResource As String, ByVal displayName As String, ByVal dataSourceName As String, ByVal table As DataTable, ByVal ParamArray params() As String)
        ReportShowTables(viewer, reportResource, displayName, New String() {dataSourceName}, New DataTable() {table}, params)
    End Sub

    Public Sub ReportShowTables(ByVal viewer As ReportViewer, ByVal reportResource As String, ByVal displayName As String, ByVal dataSourceNames() As String, ByVal tables() As DataTable, ByVal params() As String)
        viewer.Reset()
        viewer.LocalReport.DataSources.Clear()
        viewer.LocalReport.DisplayName = displayName
        viewer.LocalReport.ReportEmbeddedResource = reportResource
        For i As Integer = 0 To tables.Length - 1
            viewer.LocalReport.DataSources.Add(New ReportDataSource(dataSourceNames(i), tables(i)))
        Next
        Dim plist As New List(Of ReportParameter)
        plist.Add(New ReportParameter("CompanyName", gsCompanyName & ""))
        For i As Integer = 0 To params.Length - 2 Step 2
            plist.Add(New ReportParameter(params(i), params(i + 1) & ""))
        Next
        viewer.LocalReport.SetParameters(plist)
        viewer.RefreshReport()
    End Sub

    ''' <summary>
    ''' Sum of a numeric column, 0 for no rows.
    ''' </summary>
    Public Function ReportSum(ByVal table As DataTable, ByVal column As String, Optional ByVal filter As String = "") As Decimal
        Dim total As Decimal = 0
        For Each r As DataRow In table.Select(filter)
            If Not IsDBNull(r(column)) Then total += CDec(r(column))
        Next
        Return total
    End Function
End Module
