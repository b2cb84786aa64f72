' Builds the rows behind the client statement and passbook reports. Each fill routine runs one
' parameterized query on the shared myConn connection, reads the lines into a scratch DataTable
' and clears the caller's typed table before writing rows to it. The statement fills walk lines
' sorted by account or loan and date, keep a running balance, and fold lines dated before the
' period start into a BALANCE FORWARD row. The passbook fills group lines per transaction or per
' date. Flag, NullText and StatementAmount turn database values into booleans, text and
' two-decimal strings.
Imports MySql.Data.MySqlClient

''' <summary>
''' Fills the dsClientLedger tables that the client statement reports show: the client's account
''' lines with a running balance per account, the loan lines with a running principal balance per
''' loan, and the lists of the client's loans and co-maker loans. Only posted, not cancelled
''' transactions count. Lines dated before the period start are folded into one BALANCE FORWARD
''' line per account or loan.
''' </summary>
Module ModuleClientStatement

    ''' <summary>
    ''' Written as the doc_type of the folded row that carries an account's or loan's balance into
    ''' the period; its date is the day before date_from and its debit and credit are zero.
    ''' </summary>
    Public Const STATEMENT_FORWARD As String = "BALANCE FORWARD"

    ''' <summary>
    ''' One row with the client's id, code and name (dsClientLedger.Clients).
    ''' </summary>
    Public Sub Fill_StatementClient(ByVal table As DataTable, ByVal idclient As String, ByVal client_code As String, ByVal account_name As String)
        ' The Clients table always ends up holding exactly this one row.
        table.Clear()
        Dim r As DataRow = table.NewRow()
        r("idclient") = idclient
        r("client_code") = client_code
        r("account_name") = account_name
        table.Rows.Add(r)
    End Sub

    ''' <summary>
    ''' Account lines of the client up to date_to (dsClientLedger.ClientStatement, ClientStatement2
    ''' or ClientStatementDebit). nature "CREDIT" keeps the credit-nature accounts (savings, share
    ''' capital: balance = credits - debits), "DEBIT" the debit-nature accounts (balance = debits -
    ''' credits), anything else all accounts. Returns the number of lines added.
    ''' </summary>
    Public Function Fill_StatementAccounts(ByVal table As DataTable, ByVal idclient As String, ByVal date_from As Date, ByVal date_to As Date, ByVal nature As String) As Integer
        ' g.debit marks a debit-nature account. The ORDER BY keeps each account's lines together
        ' and in date order, which the loop below needs for its running balance and its look-ahead
        ' at the next row.
        Dim sql As String = "SELECT ar.idaccount_register, dna.doc_num AS acc_doc_num, g.gl4_name, g.debit AS debit_nature, " & _
            "t.doc_date, dt.doc_type, dn.doc_num, td.debit, td.credit " & _
            "FROM trandet td " & _
            "JOIN trandet_account ta ON ta.idtrandet = td.idtrandet " & _
            "JOIN account_register ar ON ar.idaccount_register = ta.idaccount_register " & _
            "JOIN tran t ON t.idtran = td.idtran " & _
            "LEFT JOIN doc_type dt ON dt.iddoc_type = t.iddoc_type " & _
            "LEFT JOIN doc_num dn ON dn.iddoc_num = t.iddoc_num " & _
            "LEFT JOIN doc_num dna ON dna.iddoc_num = ar.iddoc_num " & _
            "LEFT JOIN gl4 g ON g.idgl4 = ar.idgl4 " & _
            "WHERE ar.idclient = @idclient AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date <= @date_to " & _
            "ORDER BY ar.idaccount_register, t.doc_date, td.idtran, td.idtrandet"
        Dim dt_lines As New DataTable
        Using cmd As New MySqlCommand(sql, myConn)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            ' Only the date part is passed, so every line dated up to and including date_to is
            ' read.
            cmd.Parameters.AddWithValue("@date_to", date_to.Date)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt_lines)
            End Using
        End Using

        table.Clear()
        Dim added As Integer = 0
        Dim current_account As String = Nothing
        Dim balance As Decimal = 0
        Dim forward_pending As Boolean = False
        For i As Integer = 0 To dt_lines.Rows.Count - 1
            Dim line As DataRow = dt_lines.Rows(i)
            ' A missing nature flag counts as credit nature.
            Dim debit_nature As Boolean = Not IsDBNull(line("debit_nature")) AndAlso CBool(line("debit_nature"))
            ' Nature is taken from the account's GL, so these filters drop or keep an account's
            ' lines all together.
            If nature = "CREDIT" AndAlso debit_nature Then Continue For
            If nature = "DEBIT" AndAlso Not debit_nature Then Continue For

            Dim idaccount As String = line("idaccount_register").ToString()
            ' A new account restarts the balance at zero and arms the forward row, which is
            ' written at most once per account.
            If idaccount <> current_account Then
                current_account = idaccount
                balance = 0
                forward_pending = True
            End If
            Dim debit As Decimal = If(IsDBNull(line("debit")), 0D, CDec(line("debit")))
            Dim credit As Decimal = If(IsDBNull(line("credit")), 0D, CDec(line("credit")))
            ' Example: a credit-nature account with a credit of 100 and then a debit of 30 ends at
            ' 70; a debit-nature account with the same lines ends at -70.
            balance += If(debit_nature, debit - credit, credit - debit)
            Dim doc_date As Date = CDate(line("doc_date"))

            If doc_date < date_from.Date Then
                ' Folded into the forward line, written with the first line of the period or, when
                ' the period has no line, after the last earlier line of the account.
                Dim last_of_account As Boolean = (i = dt_lines.Rows.Count - 1) OrElse dt_lines.Rows(i + 1)("idaccount_register").ToString() <> idaccount OrElse CDate(dt_lines.Rows(i + 1)("doc_date")) >= date_from.Date
                ' forward_pending keeps the account to a single forward row. Example: earlier
                ' credit 100 and debit 30, then a credit of 50 in the period: a forward row of 70
                ' is dated date_from - 1, then the period line shows 120.
                If last_of_account AndAlso forward_pending Then
                    table.Rows.Add(StatementAccountRow(table, line, idclient, debit_nature, date_from.AddDays(-1), STATEMENT_FORWARD, "", 0, 0, balance))
                    forward_pending = False
                    added += 1
                End If
                Continue For
            End If
            ' An account with no earlier lines reaches here with the flag still armed; clearing it
            ' means no forward row is written for that account.
            forward_pending = False
            table.Rows.Add(StatementAccountRow(table, line, idclient, debit_nature, doc_date, NullText(line("doc_type")), NullText(line("doc_num")), debit, credit, balance))
            added += 1
        Next
        dt_lines.Dispose()
        Return added
    End Function

    ''' <summary>
    ''' Builds a detached row without adding it. All amounts become two-decimal text, and the nature
    ''' column is filled from the flag.
    ''' </summary>
    Private Function StatementAccountRow(ByVal table As DataTable, ByVal line As DataRow, ByVal idclient As String, ByVal debit_nature As Boolean, ByVal doc_date As Date, ByVal doc_type As String, ByVal doc_num As String, ByVal debit As Decimal, ByVal credit As Decimal, ByVal balance As Decimal) As DataRow
        Dim r As DataRow = table.NewRow()
        r("idaccount_register") = line("idaccount_register").ToString()
        r("acc_doc_num") = NullText(line("acc_doc_num"))
        r("gl4_name") = NullText(line("gl4_name"))
        r("nature") = If(debit_nature, "DEBIT", "CREDIT")
        r("doc_date") = doc_date.ToString("yyyy-MM-dd")
        r("doc_type") = doc_type
        r("doc_num") = doc_num
        r("debit") = StatementAmount(debit)
        r("credit") = StatementAmount(credit)
        r("balance") = StatementAmount(balance)
        ' The target tables differ; idclient is set only where the table has that column.
        If table.Columns.Contains("idclient") Then r("idclient") = idclient
        Return r
    End Function

    ''' <summary>
    ''' Loan lines of the client up to date_to (dsClientLedger.LoanStatement), one row per loan and
    ''' transaction: debit and credit on the loan's principal GL, interest and service paid (credits
    ''' on interest and service GLs), the total paid and the running principal balance. Returns the
    ''' number of rows added.
    ''' </summary>
    Public Function Fill_StatementLoans(ByVal table As DataTable, ByVal idclient As String, ByVal client_code As String, ByVal date_from As Date, ByVal date_to As Date) As Integer
        ' The is_ columns compare each line's GL with the loan's principal GL and with the
        ' interest and service GLs set on the loan product. A NULL GL id makes the comparison
        ' NULL, which Flag reads as false.
        Dim sql As String = "SELECT l.idloan, dnl.doc_num AS loan_doc_num, g.gl4_name, t.idtran, t.doc_date, dt.doc_type, dn.doc_num, " & _
            "td.idgl4, td.debit, td.credit, (td.idgl4 = l.idgl4) AS is_principal, (td.idgl4 IN (g.interest, g.interest_dim)) AS is_interest, (td.idgl4 IN (g.service, g.service_dim)) AS is_service, " & _
            "l.diminishing, l.addon, l.service_add_on, l.interest AS loan_interest, l.service_fee AS loan_service_fee, l.idgl4 AS loan_idgl4 " & _
            "FROM trandet td " & _
            "JOIN trandet_loan tl ON tl.idtrandet = td.idtrandet " & _
            "JOIN loan l ON l.idloan = tl.idloan " & _
            "JOIN tran t ON t.idtran = td.idtran " & _
            "LEFT JOIN doc_type dt ON dt.iddoc_type = t.iddoc_type " & _
            "LEFT JOIN doc_num dn ON dn.iddoc_num = t.iddoc_num " & _
            "LEFT JOIN doc_num dnl ON dnl.iddoc_num = l.iddoc_num " & _
            "LEFT JOIN gl4 g ON g.idgl4 = l.idgl4 " & _
            "LEFT JOIN gl4 gl ON gl.idgl4 = td.idgl4 " & _
            "WHERE l.idclient = @idclient AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date <= @date_to " & _
            "ORDER BY l.idloan, t.doc_date, t.idtran, td.idtrandet"
        Dim dt_lines As New DataTable
        Using cmd As New MySqlCommand(sql, myConn)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            cmd.Parameters.AddWithValue("@date_to", date_to.Date)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt_lines)
            End Using
        End Using

        table.Clear()
        Dim added As Integer = 0
        Dim i As Integer = 0
        Dim current_loan As String = Nothing
        Dim balance As Decimal = 0
        Dim forward As DataRow = Nothing
        ' Each pass of the outer loop takes one transaction of one loan. The inner loop moves i
        ' forward, so the outer loop needs no increment.
        While i < dt_lines.Rows.Count
            Dim first As DataRow = dt_lines.Rows(i)
            Dim idloan As String = first("idloan").ToString()
            Dim idtran As String = first("idtran").ToString()
            If idloan <> current_loan Then
                ' On a new loan, the pending forward row of the previous loan is written first, so
                ' it follows that loan's earlier lines.
                If forward IsNot Nothing Then table.Rows.Add(forward) : added += 1
                forward = Nothing
                current_loan = idloan
                balance = 0
            End If
            ' One row per transaction of the loan.
            Dim p_debit As Decimal = 0, p_credit As Decimal = 0, interest_pay As Decimal = 0
            Dim service_pay As Decimal = 0, payment As Decimal = 0
            ' This relies on the ORDER BY keeping a loan's lines of one transaction together,
            ' since a transaction has a single doc_date.
            While i < dt_lines.Rows.Count AndAlso dt_lines.Rows(i)("idloan").ToString() = idloan AndAlso dt_lines.Rows(i)("idtran").ToString() = idtran
                Dim line As DataRow = dt_lines.Rows(i)
                Dim debit As Decimal = If(IsDBNull(line("debit")), 0D, CDec(line("debit")))
                Dim credit As Decimal = If(IsDBNull(line("credit")), 0D, CDec(line("credit")))
                ' The principal check comes first, so a line on the principal GL is never counted
                ' as interest or service as well.
                If Flag(line("is_principal")) Then
                    p_debit += debit
                    p_credit += credit
                ElseIf Flag(line("is_interest")) Then
                    interest_pay += credit
                ElseIf Flag(line("is_service")) Then
                    service_pay += credit
                End If
                ' payment adds every credit, principal included. Example: principal 500, interest
                ' 50 and service 10 give payment 560 and lower the balance by 500.
                payment += credit
                i += 1
            End While
            ' Only principal moves the balance: releases add to it and principal credits subtract
            ' from it.
            balance += p_debit - p_credit

            Dim r As DataRow = table.NewRow()
            r("idloan") = idloan
            r("loan_doc_num") = NullText(first("loan_doc_num"))
            r("gl4_name") = NullText(first("gl4_name"))
            r("nature") = "DEBIT"
            r("client_code") = client_code
            r("idclient") = idclient
            r("idtran") = idtran
            r("idgl4") = NullText(first("loan_idgl4"))
            r("interest") = If(IsDBNull(first("loan_interest")), 0D, CDec(first("loan_interest")))
            r("service_fee") = If(IsDBNull(first("loan_service_fee")), 0D, CDec(first("loan_service_fee")))
            r("diminishing") = Flag(first("diminishing"))
            r("add_on_interest") = Flag(first("addon"))
            r("add_on_service") = Flag(first("service_add_on"))
            r("balance") = StatementAmount(balance)
            ' Every earlier transaction builds a new forward row that replaces the last one, so
            ' only the latest, carrying the full earlier balance, can be written.
            If CDate(first("doc_date")) < date_from.Date Then
                ' Earlier transactions: only the balance is carried, on one forward row.
                r("doc_date") = date_from.AddDays(-1).ToString("yyyy-MM-dd")
                r("doc_type") = STATEMENT_FORWARD
                r("doc_num") = ""
                r("debit") = StatementAmount(0)
                r("credit") = StatementAmount(0)
                r("principal") = 0D
                r("interest_pay") = 0D
                r("service_pay") = 0D
                r("payment") = 0D
                forward = r
            Else
                ' The held forward row is added before the first in-period row so it comes first
                ' in the table.
                If forward IsNot Nothing Then table.Rows.Add(forward) : added += 1
                forward = Nothing
                r("doc_date") = CDate(first("doc_date")).ToString("yyyy-MM-dd")
                r("doc_type") = NullText(first("doc_type"))
                r("doc_num") = NullText(first("doc_num"))
                r("debit") = StatementAmount(p_debit)
                r("credit") = StatementAmount(p_credit)
                ' The principal paid is the credit on the principal GL, kept as a number, while
                ' debit and credit are stored as text.
                r("principal") = p_credit
                r("interest_pay") = interest_pay
                r("service_pay") = service_pay
                r("payment") = payment
                table.Rows.Add(r)
                added += 1
            End If
        End While
        ' A loan whose transactions all predate the period gets its forward row here or at the
        ' next loan change, never through the in-period branch.
        If forward IsNot Nothing Then table.Rows.Add(forward) : added += 1
        dt_lines.Dispose()
        Return added
    End Function

    ''' <summary>
    ''' The client's loans (dsClientLedger.LoanCurrent for open loans, LoanHistory for closed ones)
    ''' and the loans the client co-signs (CoMakerHistory). Cancelled loans are left out.
    ''' </summary>
    Public Sub Fill_StatementLoanList(ByVal current As DataTable, ByVal history As DataTable, ByVal comaker As DataTable, ByVal idclient As String)
        ' Only posted, not cancelled loans are read. Loans are sorted by grant date and then id,
        ' so rows come out in order of grant.
        Dim sql As String = "SELECT l.idloan, g.gl4_name, dn.doc_num, l.loan_amount, l.date_granted, l.maturity, l.terms, l.loan_status, l.closed, l.diminishing " & _
            "FROM loan l LEFT JOIN gl4 g ON g.idgl4 = l.idgl4 LEFT JOIN doc_num dn ON dn.iddoc_num = l.iddoc_num " & _
            "WHERE l.idclient = @idclient AND l.posted = '1' AND l.cancelled = '0' ORDER BY l.date_granted, l.idloan"
        Dim dt_loans As New DataTable
        Using cmd As New MySqlCommand(sql, myConn)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt_loans)
            End Using
        End Using
        current.Clear()
        history.Clear()
        For Each l As DataRow In dt_loans.Rows
            ' The closed flag alone decides the table, and a closed loan shows status CLOSED
            ' whatever its loan_status says.
            Dim target As DataTable = If(Flag(l("closed")), history, current)
            Dim r As DataRow = target.NewRow()
            r("idloan") = l("idloan").ToString()
            r("gl4_name") = NullText(l("gl4_name"))
            r("doc_num") = NullText(l("doc_num"))
            r("loan_amount") = If(IsDBNull(l("loan_amount")), 0D, CDec(l("loan_amount")))
            r("date_granted") = If(IsDBNull(l("date_granted")), "", CDate(l("date_granted")).ToString("yyyy-MM-dd"))
            r("maturity") = If(IsDBNull(l("maturity")), "", CDate(l("maturity")).ToString("yyyy-MM-dd"))
            r("terms") = NullText(l("terms"))
            r("status") = If(Flag(l("closed")), "CLOSED", NullText(l("loan_status")))
            r("diminishing") = If(Flag(l("diminishing")), "YES", "NO")
            target.Rows.Add(r)
        Next
        dt_loans.Dispose()

        ' The co-maker table is optional; passing Nothing fills only the two loan tables.
        If comaker Is Nothing Then Exit Sub
        comaker.Clear()
        ' c.idclient is the co-maker. maker_name comes from the loan's own client, the borrower.
        Dim sql_c As String = "SELECT c.idcomaker, c.idloan, c.idaccount_register, c.idclient, l.idgl4, c.amount, g.gl4_name, dn.doc_num, " & _
            "l.date_granted, l.loan_amount, cl.account_name AS maker_name, l.closed " & _
            "FROM comaker c JOIN loan l ON l.idloan = c.idloan LEFT JOIN client cl ON cl.idclient = l.idclient " & _
            "LEFT JOIN gl4 g ON g.idgl4 = l.idgl4 LEFT JOIN doc_num dn ON dn.iddoc_num = l.iddoc_num " & _
            "WHERE c.idclient = @idclient AND l.cancelled = '0' ORDER BY l.date_granted, l.idloan"
        Dim dt_c As New DataTable
        Using cmd As New MySqlCommand(sql_c, myConn)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt_c)
            End Using
        End Using
        For Each c As DataRow In dt_c.Rows
            Dim r As DataRow = comaker.NewRow()
            r("idcomaker") = c("idcomaker").ToString()
            r("idloan") = c("idloan").ToString()
            r("idaccount_register") = NullText(c("idaccount_register"))
            r("idclient") = c("idclient").ToString()
            r("idgl4") = NullText(c("idgl4"))
            r("amount") = If(IsDBNull(c("amount")), 0D, CDec(c("amount")))
            r("gl4_name") = NullText(c("gl4_name"))
            r("doc_num") = NullText(c("doc_num"))
            r("date_granted") = If(IsDBNull(c("date_granted")), "", CDate(c("date_granted")).ToString("yyyy-MM-dd"))
            r("loan_amount") = If(IsDBNull(c("loan_amount")), 0D, CDec(c("loan_amount")))
            r("maker_name") = NullText(c("maker_name"))
            r("loan_closed") = If(Flag(c("closed")), "CLOSED", "OPEN")
            comaker.Rows.Add(r)
        Next
        dt_c.Dispose()
    End Sub

    ''' <summary>
    ''' Passbook lines of one loan (dsPassbookLoans.PassbookLoans), one line per transaction from the
    ''' transaction of idtrandet on (all transactions when idtrandet is empty), numbered from
    ''' start_line: release (debit), principal paid (credit), running principal balance, interest,
    ''' service fee and fines paid, and the total paid. Returns the number of lines added.
    ''' </summary>
    Public Function Fill_PassbookLoan(ByVal table As DataTable, ByVal idloan As String, ByVal idtrandet As String, ByVal start_line As Integer) As Integer
        ' Every posted, not cancelled line linked to the loan is read regardless of date, sorted
        ' by date, then transaction, then line, so lines of one transaction stay together.
        Dim sql As String = "SELECT t.idtran, t.doc_date, dn.doc_num, td.idtrandet, td.debit, td.credit, td.check_in, " & _
            "(td.idgl4 = l.idgl4) AS is_principal, (td.idgl4 IN (gl.interest, gl.interest_dim)) AS is_interest, (td.idgl4 IN (gl.service, gl.service_dim)) AS is_service, (td.idgl4 = gl.fines) AS is_fines " & _
            "FROM trandet td " & _
            "JOIN trandet_loan tl ON tl.idtrandet = td.idtrandet " & _
            "JOIN loan l ON l.idloan = tl.idloan " & _
            "JOIN tran t ON t.idtran = td.idtran " & _
            "LEFT JOIN doc_num dn ON dn.iddoc_num = t.iddoc_num " & _
            "LEFT JOIN gl4 gl ON gl.idgl4 = l.idgl4 " & _
            "WHERE tl.idloan = @idloan AND t.posted = '1' AND t.cancelled = '0' " & _
            "ORDER BY t.doc_date, t.idtran, td.idtrandet"
        Dim dt_lines As New DataTable
        Using cmd As New MySqlCommand(sql, myConn)
            cmd.Parameters.AddWithValue("@idloan", idloan)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt_lines)
            End Using
        End Using

        ' The transaction of the chosen line is where printing starts.
        Dim start_tran As String = Nothing
        ' An idtrandet that matches no line leaves start_tran empty, and then every transaction is
        ' printed.
        If idtrandet <> "" Then
            For Each line As DataRow In dt_lines.Rows
                If line("idtrandet").ToString() = idtrandet Then
                    start_tran = line("idtran").ToString()
                    Exit For
                End If
            Next
        End If

        table.Clear()
        ' The running balance builds up from the first transaction even while printing is off, so
        ' the first printed line already shows the true principal balance.
        Dim printing As Boolean = (start_tran Is Nothing)
        Dim line_no As Integer = start_line
        Dim balance As Decimal = 0
        Dim i As Integer = 0
        While i < dt_lines.Rows.Count
            Dim first As DataRow = dt_lines.Rows(i)
            Dim idtran As String = first("idtran").ToString()
            Dim p_debit As Decimal = 0, p_credit As Decimal = 0, interest As Decimal = 0
            Dim service As Decimal = 0, fines As Decimal = 0, total As Decimal = 0
            ' One pass of this loop sums all of a transaction's lines into one passbook line.
            While i < dt_lines.Rows.Count AndAlso dt_lines.Rows(i)("idtran").ToString() = idtran
                Dim line As DataRow = dt_lines.Rows(i)
                Dim debit As Decimal = If(IsDBNull(line("debit")), 0D, CDec(line("debit")))
                Dim credit As Decimal = If(IsDBNull(line("credit")), 0D, CDec(line("credit")))
                ' The checks go in order, so a line counts under at most one of principal,
                ' interest, service and fines; total still adds every credit.
                If Flag(line("is_principal")) Then
                    p_debit += debit
                    p_credit += credit
                ElseIf Flag(line("is_interest")) Then
                    interest += credit
                ElseIf Flag(line("is_service")) Then
                    service += credit
                ElseIf Flag(line("is_fines")) Then
                    fines += credit
                End If
                total += credit
                i += 1
            End While
            balance += p_debit - p_credit
            If Not printing AndAlso idtran = start_tran Then printing = True
            If printing Then
                Dim r As DataRow = table.NewRow()
                r("line_number") = line_no.ToString()
                r("doc_date") = CDate(first("doc_date")).ToString("MM/dd/yyyy")
                r("doc_num") = NullText(first("doc_num"))
                r("debit") = StatementAmount(p_debit)
                r("credit") = StatementAmount(p_credit)
                r("balance") = StatementAmount(balance)
                r("principal") = StatementAmount(p_credit)
                r("interest") = StatementAmount(interest)
                r("service_fee") = StatementAmount(service)
                r("fines") = StatementAmount(fines)
                r("total_pay") = StatementAmount(total)
                r("check_in") = NullText(first("check_in"))
                table.Rows.Add(r)
                line_no += 1
            End If
        End While
        dt_lines.Dispose()
        ' Only printed transactions make rows, so this is the number of lines printed.
        Return table.Rows.Count
    End Function

    ''' <summary>
    ''' Passbook name page lines (dsPassbookName.PassbookName): blank lines before start_line, then one
    ''' line per non-empty text. With center_fold set, the lines after page_1_line up to page_2_line
    ''' stay blank, so no text falls on the fold. Returns the number of text lines written.
    ''' </summary>
    Public Function Fill_PassbookName(ByVal table As DataTable, ByVal texts As String(), ByVal start_line As Integer, ByVal page_1_line As Integer, ByVal page_2_line As Integer, ByVal center_fold As Boolean) As Integer
        table.Clear()
        ' line_no counts every row written, blank ones included, and is the printed line position.
        Dim line_no As Integer = 1
        Dim written As Integer = 0
        For Each text As String In texts
            ' Empty texts are skipped and use up no line.
            If String.IsNullOrEmpty(text) Then Continue For
            Do While line_no < start_line OrElse (center_fold AndAlso line_no > page_1_line AndAlso line_no <= page_2_line)
                Dim blank As DataRow = table.NewRow()
                blank("line_print") = ""
                table.Rows.Add(blank)
                line_no += 1
            Loop
            Dim r As DataRow = table.NewRow()
            r("line_print") = text
            table.Rows.Add(r)
            line_no += 1
            written += 1
        Next
        Return written
    End Function

    ''' <summary>
    ''' The client's share capital and loan passbook (dsCapcon.CapconLoan), one line per date: share
    ''' capital paid (credits on share GLs) and withdrawn (debits), its running balance, loans
    ''' released (debits on the loans' principal GL) and paid (credits), and the running loan
    ''' balance. Only posted, not cancelled transactions count. Returns the number of lines.
    ''' </summary>
    Public Function Fill_CapconLoan(ByVal table As DataTable, ByVal idclient As String) As Integer
        ' The inner union tags share-capital lines as S and loan principal lines as L. The outer
        ' query then keeps posted, not cancelled transactions and sums each column per document
        ' date.
        Dim sql As String = "SELECT t.doc_date, " & _
            "SUM(IF(src = 'S', credit, 0)) AS capcon, SUM(IF(src = 'S', debit, 0)) AS withdrawal, " & _
            "SUM(IF(src = 'L', debit, 0)) AS loan, SUM(IF(src = 'L', credit, 0)) AS payment FROM (" & _
            " SELECT 'S' AS src, td.idtran, td.debit, td.credit FROM trandet td " & _
            " JOIN trandet_account ta ON ta.idtrandet = td.idtrandet JOIN account_register a ON a.idaccount_register = ta.idaccount_register " & _
            " JOIN gl4 g ON g.idgl4 = td.idgl4 WHERE a.idclient = @idclient AND g.share = 1 " & _
            " UNION ALL " & _
            " SELECT 'L', td.idtran, td.debit, td.credit FROM trandet td " & _
            " JOIN trandet_loan tl ON tl.idtrandet = td.idtrandet JOIN loan l ON l.idloan = tl.idloan " & _
            " WHERE l.idclient = @idclient AND td.idgl4 = l.idgl4" & _
            ") x JOIN tran t ON t.idtran = x.idtran WHERE t.posted = '1' AND t.cancelled = '0' " & _
            "GROUP BY t.doc_date ORDER BY t.doc_date"
        ' Capcon and withdrawal form the first balance, loan released and payment the second.
        Return FillRunningBalances(table, sql, idclient, "capcon", "withdrawal", "balance_capcon", "loan", "payment", "balance_loan")
    End Function

    ''' <summary>
    ''' The client's savings and time deposit passbook (dsSavingsTime.SavingsTime), one line per
    ''' date: deposits (credits) and withdrawals (debits) on savings GLs and on time deposit GLs,
    ''' with their running balances. Returns the number of lines.
    ''' </summary>
    Public Function Fill_SavingsTime(ByVal table As DataTable, ByVal idclient As String) As Integer
        ' A line on a GL flagged both savings and time deposit is counted in both pairs of
        ' columns.
        Dim sql As String = "SELECT t.doc_date, " & _
            "SUM(IF(g.savings = 1, td.credit, 0)) AS savings, SUM(IF(g.savings = 1, td.debit, 0)) AS withdrawal1, " & _
            "SUM(IF(g.timedep = 1, td.credit, 0)) AS time_dep, SUM(IF(g.timedep = 1, td.debit, 0)) AS withdrawal2 " & _
            "FROM trandet td JOIN trandet_account ta ON ta.idtrandet = td.idtrandet " & _
            "JOIN account_register a ON a.idaccount_register = ta.idaccount_register JOIN gl4 g ON g.idgl4 = td.idgl4 " & _
            "JOIN tran t ON t.idtran = td.idtran " & _
            "WHERE a.idclient = @idclient AND (g.savings = 1 OR g.timedep = 1) AND t.posted = '1' AND t.cancelled = '0' " & _
            "GROUP BY t.doc_date ORDER BY t.doc_date"
        Return FillRunningBalances(table, sql, idclient, "savings", "withdrawal1", "balance_savings", "time_dep", "withdrawal2", "balance_time")
    End Function

    ' Lines per date with two running balances, each the running sum of its "in" column less its
    ' "out" column (for loans: released less paid).
    Private Function FillRunningBalances(ByVal table As DataTable, ByVal sql As String, ByVal idclient As String, ByVal in1 As String, ByVal out1 As String, ByVal bal1 As String, ByVal in2 As String, ByVal out2 As String, ByVal bal2 As String) As Integer
        ' The SQL must return doc_date and the four named amount columns, and the target table
        ' must have those columns plus the two balance columns.
        Dim dt As New DataTable
        Using cmd As New MySqlCommand(sql, myConn)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        table.Clear()
        Dim b1 As Double = 0, b2 As Double = 0
        For Each line As DataRow In dt.Rows
            Dim r As DataRow = table.NewRow()
            r("doc_date") = CDate(line("doc_date"))
            For Each c As String In New String() {in1, out1, in2, out2}
                ' Each amount is rounded to two decimals, and a NULL sum becomes 0.
                r(c) = If(IsDBNull(line(c)), 0, Math.Round(CDbl(line(c)), 2))
            Next
            ' The balances are rounded at each step. Example: day 1 capcon 500 and loan 10000 give
            ' 500 and 10000; day 2 capcon 100 and payment 1500 give 600 and 8500.
            b1 = Math.Round(b1 + CDbl(r(in1)) - CDbl(r(out1)), 2)
            b2 = Math.Round(b2 + CDbl(r(in2)) - CDbl(r(out2)), 2)
            r(bal1) = b1
            r(bal2) = b2
            table.Rows.Add(r)
        Next
        dt.Dispose()
        Return table.Rows.Count
    End Function

    ''' <summary>
    ''' True for "1" or "True" in any case, so it accepts MySQL 0/1 results as well as booleans;
    ''' NULL, Nothing and any other value give False.
    ''' </summary>
    Private Function Flag(ByVal value As Object) As Boolean
        If IsDBNull(value) OrElse value Is Nothing Then Return False
        Dim s As String = value.ToString()
        Return s = "1" OrElse String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' NULL and Nothing become an empty string, so text columns never hold DBNull.
    ''' </summary>
    Private Function NullText(ByVal value As Object) As String
        If IsDBNull(value) OrElse value Is Nothing Then Return ""
        Return value.ToString()
    End Function

    ''' <summary>
    ''' Decimal Math.Round rounds halves to even, so 2.345 gives "2.34" and 2.355 gives "2.36". The
    ''' invariant culture always writes "." as the decimal point.
    ''' </summary>
    Public Function StatementAmount(ByVal value As Decimal) As String
        Return Math.Round(value, 2).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
