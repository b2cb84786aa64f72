' Prints one loan's application form. On Shown, the form sets its caption and title, then
' RefreshReport calls FillLoanApplication for idloan_pass. It passes the four resulting tables,
' under fixed data set names, to ReportShowTables with the document date. Of the pass fields, only
' idloan_pass and doc_date_pass are read in this class. Report_resource and report_title are read
' at Shown and refresh time, so a changed value must be set before then.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' The printed loan application of one loan (idloan_pass): the loan and client, its net proceeds
''' lines and its amortization schedule, filled into dsLoanApplication and handed to the report
''' viewer. The loan application screens set the pass values and call ShowDialog.
''' </summary>
Public Class frmReportLoanApplicationWithShare

    ''' <summary>
    ''' An id that matches no loan leaves every table empty, and the report renders without data.
    ''' </summary>
    Public idloan_pass As Integer = 0
    Public idclient_pass As Integer = 0
    Public doc_date_pass As Date = Now
    Public printing_font_size_pass As Integer = 0
    Public printing_font_style_pass As String = ""

    ''' <summary>The report definition (embedded .rdlc) and its title; the variants change these.</summary>
    Protected report_resource As String = "PririBex.ReportLoanApplicationWithShare.rdlc"
    Protected report_title As String = "Loan Application"

    ''' <summary>
    ''' Fills the four dsLoanApplication tables for the loan. Public so the tests can read what the
    ''' report is given.
    ''' </summary>
    Public Function FillLoanApplication(ByVal idloan As Integer) As dsLoanApplication
        ' A new data set is built on each call, so refreshes never accumulate rows.
        Dim ds As New dsLoanApplication
        ' LEFT JOINs keep the loan row even when its client, account, charges type, document
        ' number or payment mode is missing. total_amort sums the amort rows, or 0 when there are
        ' none.
        ReportFill(ds.LoanApplication, "SELECT c.client_code, c.account_name, g.short_name, l.first_paydate, l.maturity, l.loan_amount, " &
            "l.interest AS interest_amount, l.service_fee AS service_amount, l.total_loan_amount, l.terms, l.interest_rate, l.service_rate, " &
            "l.amortization, 0 AS bank_wide, l.diminishing, lct.loan_charges_type, l.service_fee, " &
            "(SELECT IFNULL(SUM(a.amount),0) FROM amort a WHERE a.idloan=l.idloan) AS total_amort, l.loan_amount AS gross_amount, " &
            "d.doc_num, m.modepayment " &
            "FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " &
            "LEFT JOIN loan_charges_type lct ON l.idloan_charges_type=lct.idloan_charges_type " &
            "LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN modepayment m ON l.idmodepayment=m.idmodepayment " &
            "WHERE l.idloan=@idloan", "@idloan", idloan)
        ' Lines with a debit are labelled ADD and all others LESS. The account's short name is
        ' used unless it is NULL or empty, and lines keep their entry order.
        ReportFill(ds.NetProceeds, "SELECT IF(tn.debit>0,'ADD','LESS') AS add_less, g.gl4_code, " &
            "IF((ISNULL(g.short_name) OR g.short_name=''),g.gl4_name,g.short_name) AS gl4_name, tn.debit, tn.credit " &
            "FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 WHERE tn.idloan=@idloan ORDER BY tn.idtrandet_netproceed", "@idloan", idloan)
        ' One row for each earlier loan linked from this loan's proceeds through idloan_previous;
        ' the last condition drops a line pointing back to the loan itself. Figures come from the
        ' earlier loan's own columns, and interest_amort is a constant 0.
        ReportFill(ds.OutStandingBalance, "SELECT d.doc_num, g.gl4_code, g.short_name, l.loan_amount AS principal, l.amortization AS principal_amort, " &
            "l.interest, 0 AS interest_amort FROM trandet_netproceed tn JOIN loan l ON tn.idloan_previous=l.idloan " &
            "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " &
            "WHERE tn.idloan=@idloan AND tn.idloan_previous<>tn.idloan", "@idloan", idloan)
        ReportFill(ds.Amortization, "SELECT pay_order, date_payment, principal, interest, service, amount, balance, service_balance, " &
            "total_amort, loan_balance, share_amort, savings_amort FROM amort WHERE idloan=@idloan ORDER BY pay_order", "@idloan", idloan)
        Return ds
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ds As dsLoanApplication = FillLoanApplication(idloan_pass)
            ' Data set names and tables are paired by position, so the two arrays must keep the
            ' same order; DocDate is the only report parameter.
            ReportShowTables(ReportViewer1, report_resource, report_title,
                New String() {"dsLoanApplication_LoanApplication", "dsLoanApplication_NetProceeds", "dsLoanApplication_OutStandingBalance", "dsLoanApplication_Amortization"},
                New DataTable() {ds.LoanApplication, ds.NetProceeds, ds.OutStandingBalance, ds.Amortization},
                New String() {"DocDate", Format(doc_date_pass, "MMM dd, yyyy")})
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The title is read here, after construction, so a value set in a subclass constructor is the
    ''' one shown.
    ''' </summary>
    Private Sub frmReportLoanApplicationWithShare_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = report_title
        LabelTitle.Text = report_title
        RefreshReport()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
