' Builds the MySQL select adapters this form uses to list one loan's posted ledger lines, and
' handles the form's buttons and its loan-grid selection. Each adapter builder joins transaction
' detail lines through the loan link, the transaction header, the document type and the document
' number. Each keeps only one loan and only posted, uncancelled transactions, binds the account
' ids by value, and leaves the loan id for the caller to set. Once loaded_data is set, selecting a
' loan refills both detail views and then the interest view. The buttons open modal dialogs loaded
' from the current loan row or from the client id.
Imports MySql.Data.MySqlClient

' Members this form's code calls, as the other verification forms (and frmClient) have them.
Partial Public Class frmClientVerification3

    ''' <summary>
    ''' Lists every single detail line of the loan that posts to the principal, interest, service or
    ''' fines account, with the account's short name and code from gl4. Lines are ordered by
    ''' document date, then by transaction, so the lines of one transaction stay together. Nothing
    ''' is summed: a payment touching three accounts gives three rows.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,t.idtran", myConn)
        ' The loan id parameter gets a source column but no value, so the caller must set its
        ' Value before Fill; the account ids below are bound at once as strings.
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Gives one row per document (type plus number) for the loan's principal, interest and service
    ''' lines, with debit and credit summed over principal lines only. Interest and service lines
    ''' add zero but still make their document appear. Example: a receipt with principal credit 800
    ''' and interest credit 120 yields one row with credit 800 and debit 0, while an interest-only
    ''' receipt yields a row of zeros.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(principal_id As String, interest_id As String, service_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' Columns outside the sums, such as idtrandet, idgl4 and check_in, take their values from
        ' a line of the group, so they describe the document rather than one particular line.
        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Same columns and account filter as CreateAdapterCommands_Verification_LoanHistoryDetails2_3,
    ''' but lines within one date are ordered by ascending detail id instead of by transaction id.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetailsEdit_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapter

    End Function

    Private Function CreateAdapterCommands_Verification_LoansDetails_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)

        Return myAdapter

    End Function


    ' Handlers as in the sibling verification forms.
    Private Sub ButtonAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonAmortization.Click
        ' Needs at least one loan row; the amortization dialog receives the idloan of the current
        ' loan row.
        If DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fAmortization.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCoMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCoMaker.Click
        ' Guarded by the loan grid like the other loan buttons, but passes the client id, not a
        ' loan id, to the co-maker dialog.
        If DataGridViewLoans.Rows.Count > 0 Then
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCreditStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCreditStatement.Click
        ' Opens whether or not a loan is listed; the client code and name come from the values
        ' fSelectClient last returned.
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return

        fReportClientStatementCredit.ShowDialog()
    End Sub

    Private Sub ButtonNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonNotes.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            fNotes.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fNotes.ShowDialog()
        End If
    End Sub

    Private Sub ButtonPrintLoanDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonPrintLoanDetails.Click
        ' Only the client id is checked; the loan details that follow are read from the current
        ' loan row by column name, so those columns must exist in the loan grid.
        If Client_ID = 0 Then Exit Sub

        fPrintingPassbookLoanDetails.loan_type_pass = DataGridViewLoans.CurrentRow.Cells("short_name").Value
        fPrintingPassbookLoanDetails.loan_reference_pass = DataGridViewLoans.CurrentRow.Cells("doc_num1").Value
        fPrintingPassbookLoanDetails.total_loan_pass = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
        fPrintingPassbookLoanDetails.granted_pass = DataGridViewLoans.CurrentRow.Cells("date_granted").Value
        fPrintingPassbookLoanDetails.maturity_pass = DataGridViewLoans.CurrentRow.Cells("maturity").Value
        fPrintingPassbookLoanDetails.terms_pass = DataGridViewLoans.CurrentRow.Cells("terms").Value
        fPrintingPassbookLoanDetails.amortization_pass = DataGridViewLoans.CurrentRow.Cells("amortization").Value
        fPrintingPassbookLoanDetails.ShowDialog()


    End Sub

    Private Sub ButtonStatement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonStatement2.Click

        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return

        fReportClientStatement4.ShowDialog()
    End Sub

    Private Sub DataGridViewLoans_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridViewLoans.SelectionChanged
        ' Selection changes raised while loaded_data is False are ignored; after that, each change
        ' refills the two detail views before ViewInterest runs.
        If Not loaded_data Then Exit Sub
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the interest computation for the selected loan: its last running principal balance
    ''' and the date of its last detail line, with the loan's rate and rate type.
    ''' </summary>
    Private Sub ButtonInterestComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestComputation.Click
        If DataGridViewLoans.Rows.Count > 0 AndAlso DataGridViewLoansDetails.Rows.Count > 0 Then
            ' The balance and date come from the grid's last row, so that row is the latest line
            ' only when the details grid is filled in date order.
            With DataGridViewLoansDetails.Rows(DataGridViewLoansDetails.Rows.Count - 1)
                fInterestComputation.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                fInterestComputation.principal_last_balance_pass = .Cells("balance_loan").Value
                fInterestComputation.interest_rate_pass = DataGridViewLoans.CurrentRow.Cells("interest_rate").Value
                fInterestComputation.interest_type_pass = DataGridViewLoans.CurrentRow.Cells("interest_type").Value
                fInterestComputation.last_payment_date_pass = .Cells("doc_date").Value
            End With
            fInterestComputation.ShowDialog()
        End If
    End Sub

End Class
