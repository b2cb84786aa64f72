' Builds a grid of balances as of one day, with one row per client and one column per account
' type. FillReport runs one or two balance queries into a shared table and takes the first eight
' account types in sort-key order as columns. It then spreads each client's balances into the
' AccountBalance1 to AccountBalance8 tables and into one client_data row per client with a kept
' balance. RefreshReport must call FillReport first, because it reads ColumnNames and
' TypesLeftOut, which FillReport resets, for the column names, totals and label.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Balances as of a day, one row per client and one column per account type
''' (dsAccountBalanceMultiColumns: client_data with balance1 to balance8, and AccountBalance1 to
''' AccountBalance8 with each column's client balances). The columns are the first eight types (by
''' code) that have a balance; their names go to the report as Column1 to Column8. ReportMode:
''' "Credit" client accounts of credit nature (savings, share capital: credits less debits);
''' "Debit" client accounts of debit nature (debits less credits); "Loan-Accounts" the loan types
''' (loan balance: debits less credits on the loan account) then the credit accounts. " Gender"
''' after a mode adds the client's gender, age, occupation and address.
''' </summary>
Public Class frmReportL_AccountMultiColumns

    ''' <summary>
    ''' The title and the debit flag compare this by exact match. The loan query checks its prefix,
    ''' and the gender fields and the report layout check its suffix.
    ''' </summary>
    Public ReportMode As String = "Credit"
    Public myDataSet As New dsAccountBalanceMultiColumns
    ''' <summary>The account types shown, in column order (gl4_code - gl4_name).</summary>
    Public ColumnNames As New List(Of String)
    ''' <summary>How many types with a balance did not fit in the eight columns.</summary>
    Public TypesLeftOut As Integer

    Public Const SqlClientTypes As String = "SELECT idclient_type AS id, client_type AS name FROM client_type ORDER BY client_type"

    Private Sub frmReportL_AccountMultiColumns_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "Credit Gender" : Me.Text = "Account Balance ( Multi-Columns ) Gender/Address"
            Case "Debit" : Me.Text = "Debit Account Balance ( Multi-Columns )"
            Case "Loan-Accounts" : Me.Text = "Loan-Accounts Balance ( Multi-Columns )"
            Case "Loan-Accounts Gender" : Me.Text = "Loan-Accounts Balance ( Multi-Columns ) With Gender"
            Case Else : Me.Text = "Account Balance ( Multi-Columns )"
        End Select
        LabelTitle.Text = Me.Text
        LabelFrom.Visible = False
        DateTimePickerFrom.Visible = False
        ReportFillCombo(ComboBoxFilter, SqlClientTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_to As Date, ByVal idclient_type As String, ByVal idproject As String) As dsAccountBalanceMultiColumns
        ' All three are reset so that a second refresh starts from nothing. RefreshReport reads
        ' ColumnNames and TypesLeftOut right after this returns.
        myDataSet.Clear()
        ColumnNames.Clear()
        TypesLeftOut = 0
        Dim with_gender As Boolean = ReportMode.EndsWith("Gender")
        ' This filter is shared by both queries and padded with spaces because it is concatenated
        ' straight after an AND. It keeps only posted, uncancelled transactions dated on or before
        ' the day, and only clients of the chosen type unless the type is '0'.
        Dim posted As String = " t.posted='1' AND t.cancelled='0' AND t.doc_date <= @date_to AND (@idclient_type='0' OR c.idclient_type=@idclient_type) "

        Dim balances As New DataTable
        ' Both queries fill the same balances table, with the loan query first and only in loan
        ' modes, so the passes below see loan rows and account rows together.
        If ReportMode.StartsWith("Loan-Accounts") Then
            ' The '1' prefix on sort_key puts loan types ahead of account types, which use '2'.
            ' Only entries on the loan's own account type count, and several loans of one type for
            ' one client add up in one row. HAVING drops zero balances.
            ReportFill(balances,
                "SELECT l.idclient, l.idgl4, CONCAT('1', g.gl4_code) AS sort_key, CONCAT(g.gl4_code, ' - ', g.gl4_name) AS type_name, SUM(td.debit - td.credit) AS balance" &
                " FROM loan l JOIN gl4 g ON l.idgl4=g.idgl4 JOIN client c ON l.idclient=c.idclient" &
                " JOIN trandet_loan tl ON tl.idloan=l.idloan JOIN trandet td ON td.idtrandet=tl.idtrandet AND td.idgl4=l.idgl4 JOIN tran t ON td.idtran=t.idtran" &
                " WHERE l.posted='1' AND l.cancelled='0' AND (@idproject='0' OR l.idproject=@idproject) AND" & posted &
                " GROUP BY l.idclient, l.idgl4 HAVING balance <> 0",
                "@date_to", date_to.Date, "@idclient_type", idclient_type, "@idproject", idproject)
        End If
        ' @debit is 1 only when the mode is exactly "Debit". The sign follows the type's nature: a
        ' credit-nature account with 1,000 in credits and 200 in debits gives 800.
        ReportFill(balances,
            "SELECT a.idclient, a.idgl4, CONCAT('2', g.gl4_code) AS sort_key, CONCAT(g.gl4_code, ' - ', g.gl4_name) AS type_name," &
            " SUM(IF(g.debit=1, td.debit - td.credit, td.credit - td.debit)) AS balance" &
            " FROM account_register a JOIN gl4 g ON a.idgl4=g.idgl4 JOIN client c ON a.idclient=c.idclient" &
            " JOIN trandet_account ta ON ta.idaccount_register=a.idaccount_register JOIN trandet td ON td.idtrandet=ta.idtrandet JOIN tran t ON td.idtran=t.idtran" &
            " WHERE g.debit=@debit AND (@idproject='0' OR a.idproject=@idproject) AND" & posted &
            " GROUP BY a.idclient, a.idgl4 HAVING balance <> 0",
            "@date_to", date_to.Date, "@debit", If(ReportMode = "Debit", 1, 0), "@idclient_type", idclient_type, "@idproject", idproject)

        ' The columns: the first eight types with a balance, loans first.
        Dim types As New SortedDictionary(Of String, String)
        ' Keyed by sort_key, so a type seen for many clients becomes one entry, and the dictionary
        ' hands the keys back in sorted order.
        For Each b As DataRow In balances.Rows
            types(b("sort_key").ToString) = b("type_name").ToString
        Next
        Dim column_of As New Dictionary(Of String, Integer)
        For Each kv As KeyValuePair(Of String, String) In types
            ' Past eight, a type is only counted, and its balances are dropped below.
            If column_of.Count = 8 Then
                TypesLeftOut += 1
                Continue For
            End If
            ' Count is read before the add, so the first type gets column 1 and ColumnNames(column
            ' - 1) holds its name.
            column_of(kv.Key) = column_of.Count + 1
            ColumnNames.Add(kv.Value)
        Next

        ' Clients come back in account_name order, which sets the row order of client_data. Age is
        ' whole years from birthdate to the day.
        Dim clients As New DataTable
        ReportFill(clients,
            "SELECT c.idclient, c.client_code, c.account_name, c.idgender, IFNULL(gd.gender, c.gender) AS gender," &
            " TIMESTAMPDIFF(YEAR, c.birthdate, @date_to) AS age, c.occupation, c.street, c.town" &
            " FROM client c LEFT JOIN gender gd ON c.idgender=gd.idgender WHERE (@idclient_type='0' OR c.idclient_type=@idclient_type)" &
            " ORDER BY c.account_name",
            "@date_to", date_to.Date, "@idclient_type", idclient_type)
        Dim client_balances As New Dictionary(Of String, Decimal())
        For Each b As DataRow In balances.Rows
            Dim col As Integer
            ' Balances of left-out types have no column and are skipped.
            If Not column_of.TryGetValue(b("sort_key").ToString, col) Then Continue For
            Dim id As String = b("idclient").ToString
            ' Nine slots, 0 to 8, so the column number indexes directly and slot 0 stays unused.
            If Not client_balances.ContainsKey(id) Then client_balances(id) = New Decimal(8) {}
            client_balances(id)(col) += CDec(b("balance"))
            ' Each kept balance also goes, unsummed, into the detail table of its column.
            myDataSet.Tables("AccountBalance" & col).Rows.Add(id, CDec(b("balance")))
        Next

        For Each c As DataRow In clients.Rows
            Dim amounts() As Decimal = Nothing
            If Not client_balances.TryGetValue(c("idclient").ToString, amounts) Then Continue For
            ' The gender, age, occupation and address fields stay empty unless the mode ends in
            ' "Gender".
            myDataSet.client_data.Addclient_dataRow(c("idclient").ToString, c("client_code").ToString, c("account_name").ToString,
                amounts(1), amounts(2), amounts(3), amounts(4), amounts(5), amounts(6), amounts(7), amounts(8), "", "",
                If(with_gender, c("idgender").ToString, ""), If(with_gender, c("gender").ToString, ""),
                If(with_gender, c("age").ToString, ""), If(with_gender, c("occupation").ToString, ""),
                If(with_gender, c("street").ToString, ""), If(with_gender, c("town").ToString, ""))
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            Dim params As New List(Of String)(New String() {"ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy")})
            Dim totals As String = ""
            ' All eight Column and Total pairs are always sent. A column past the last kept type
            ' gets an empty name.
            For i As Integer = 1 To 8
                Dim name As String = If(i <= ColumnNames.Count, ColumnNames(i - 1), "")
                Dim total As Decimal = ReportSum(myDataSet.client_data, "balance" & i)
                params.AddRange(New String() {"Column" & i, name, "Total" & i, total.ToString})
                If name <> "" Then totals &= "   " & name & ": " & Format(total, "#,##0.00")
            Next
            LabelTotals.Text = "Clients: " & myDataSet.client_data.Rows.Count & totals &
                If(TypesLeftOut > 0, "   (" & TypesLeftOut & " more type(s) left out)", "")
            ' Data source names are the dataset name, an underscore and the table name, with one
            ' for client_data and one for each AccountBalance table.
            Dim names As New List(Of String)(New String() {"dsAccountBalanceMultiColumns_client_data"})
            Dim tables As New List(Of DataTable)(New DataTable() {myDataSet.client_data})
            For i As Integer = 1 To 8
                names.Add("dsAccountBalanceMultiColumns_AccountBalance" & i)
                tables.Add(myDataSet.Tables("AccountBalance" & i))
            Next
            ReportShowTables(ReportViewer1, "PririBex.ReportAccountBalanceMultiColumns" & If(ReportMode.EndsWith("Gender"), "Gender", "") & ".rdlc", Me.Text,
                names.ToArray, tables.ToArray, params.ToArray)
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
