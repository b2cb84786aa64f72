' Recomputes the loan history balances shown in the detail grid, and opens the print, ledger,
' statement and loan dialogs from the grids' selected rows. ViewInterest2 reads the table in
' myDataSetLoanHistoryDetails2 and takes GL codes from the current DataGridViewLoanHistory row. It
' uses myBindingSourceLoanHistoryDetails to map each transaction id to a
' DataGridViewLoanHistoryDetail row index, so that binding source and grid must list rows in the
' same order. The print handlers copy identifiers, the line-number text and grid references into
' fields of another form before calling ShowDialog. Selection handlers do nothing until
' loaded_data is set. The adapter builders return MySQL SELECT adapters whose @idloan value the
' caller supplies.
Partial Public Class frmClientVerification7
    Inherits Form


    ''' <summary>
    ''' Writes per-row principal, interest, service, fines and payment amounts into
    ''' DataGridViewLoanHistoryDetail and fills the interest and service balance boxes. It needs the
    ''' history grid to have a current row and both datasets to be filled first.
    ''' </summary>
    Private Sub ViewInterest2()

        Try

            ' With no tables loaded it returns before any grid cell is reset, so the grid keeps
            ' whatever it showed before.
            If myDataSetLoanHistory.Tables.Count <= 0 Then Return
            If myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Return

            Dim dtLoanHistoryDetails2 As DataTable = myDataSetLoanHistoryDetails2.Tables(0)

            If dtLoanHistoryDetails2.Rows.Count > 0 Then

                Dim principal_balance As Double = 0
                Dim interest_balance As Double = 0
                Dim service_balance As Double = 0
                Dim fines_balance As Double = 0
                Dim principal_payment As Double = 0
                Dim interest_payment As Double = 0
                Dim service_payment As Double = 0
                Dim fines_payment As Double = 0
                Dim diminishing As Boolean = False

                Dim docType As String = ""
                ' Only the first detail row's doc_type sets the mode. "FL" marks the loan as
                ' diminishing, which skips the opening amounts below and lets row 0's own
                ' transactions be added in the loop.
                docType = myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type")
                If docType = "FL" Then diminishing = True

                ' The four columns are zeroed before the loop adds into them with +=. Without
                ' this, each call would add onto the previous totals.
                For Each dgvRow As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows
                    dgvRow.Cells("principal_hd").Value = 0
                    dgvRow.Cells("interest_hd").Value = 0
                    dgvRow.Cells("service_h").Value = 0
                    dgvRow.Cells("fines_h").Value = 0
                Next

                Dim gl_info_h As GL_INFO = New GL_INFO
                Dim principal_code As String = ""
                Dim interest_code As String = ""
                Dim service_code As String = ""
                Dim diminishing_b As Boolean = False
                Dim fines_code As String = ""
                Dim loan_id_h As Integer

                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    ' When the history grid is empty, loan_id_h stays 0 and all GL codes stay
                    ' empty strings.
                    loan_id_h = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    diminishing_b = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                    principal_code = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                    ' The interest and service codes follow this row's diminishing_h cell, while
                    ' the opening-balance blocks below follow docType. The two flags are read
                    ' separately.
                    gl_info_h = GetGLCodeName(principal_code)

                    If diminishing_b = True Then
                        interest_code = gl_info_h.interest_code_dim
                        service_code = gl_info_h.service_code_dim
                    Else
                        interest_code = gl_info_h.interest_code
                        service_code = gl_info_h.service_code
                    End If
                    fines_code = gl_info_h.fines_code
                End If


                'INTEREST 
                Dim tot_interest As Double = 0
                ' For a non-diminishing loan, row 0 starts from the amortization's total interest,
                ' written only when that total is above zero.
                If diminishing = False Then
                    tot_interest = Get_TotalInterest_FromAmort(loan_id_h)

                    If tot_interest > 0 Then
                        interest_balance = tot_interest
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = interest_balance
                    End If
                End If

                If diminishing = False Then
                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) Then
                        principal_balance = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                        Dim service_rate As Double = 0
                        ' The rate is stored as a percent and rounded to four places after
                        ' dividing. For example, 2.5 becomes 0.025, and a loan of 10,000 gives a
                        ' service balance of 250.00.
                        service_rate = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100, 4)
                        service_balance = Math.Round(principal_balance * service_rate, 2)
                    End If
                    ' Row 0 gets the service amount even when the rate is DBNull, in which case it
                    ' is 0.
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = service_balance
                End If


                If diminishing = False Then
                    ' Row 0's principal is the full loan amount; later transactions on the
                    ' principal code move it from there.
                    principal_balance = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = principal_balance
                End If

                ' Starting at -1 makes sure the first matched transaction resets the payment
                ' holders.
                Dim last_index_id As Integer = -1
                For rowIndex As Integer = 0 To dtLoanHistoryDetails2.Rows.Count - 1

                    Dim idgl4 As String = Nothing
                    Dim credit_date As String = Nothing
                    Dim id_trandet As String = Nothing
                    Dim debit As Double = 0
                    Dim credit As Double = 0

                    ' A source row counts only when debit or credit holds a value. When both are
                    ' DBNull, id_trandet stays Nothing and the row is skipped below.
                    If Not IsDBNull(dtLoanHistoryDetails2.Rows(rowIndex).Item("debit")) Or Not IsDBNull(dtLoanHistoryDetails2.Rows(rowIndex).Item("credit")) Then
                        debit = dtLoanHistoryDetails2.Rows(rowIndex).Item("debit")
                        credit = dtLoanHistoryDetails2.Rows(rowIndex).Item("credit")
                        id_trandet = dtLoanHistoryDetails2.Rows(rowIndex).Item("idtran")
                        idgl4 = dtLoanHistoryDetails2.Rows(rowIndex).Item("idgl4")
                    End If


                    ' VB treats a Nothing string as empty here, so an empty idtran is also
                    ' skipped.
                    If id_trandet <> Nothing Then

                        ' Find gives the position of the first binding-source item with this
                        ' idtran, or -1. That position is used directly as the grid row index.
                        Dim index_id As Integer = myBindingSourceLoanHistoryDetails.Find("idtran", id_trandet)

                        ' Row 0 of a non-diminishing loan already holds the opening amounts
                        ' written above, so its transactions are not added a second time.
                        If Not diminishing AndAlso index_id = 0 Then Continue For

                        If index_id >= 0 Then
                            ' Rows of one transaction sit next to each other because the query
                            ' orders by doc_date then idtran, so a change of index marks a new
                            ' grid row.
                            If index_id <> last_index_id Then
                                principal_payment = 0
                                interest_payment = 0
                                service_payment = 0
                                fines_payment = 0
                                last_index_id = index_id
                            End If
                            ' idgl4 is matched against the codes in this order, and the first
                            ' equal code wins. A row whose code matches none of them still gets
                            ' its payment_h rewritten from the current holders.
                            Select Case idgl4
                                Case principal_code 'SELECTED GL CODE
                                    DataGridViewLoanHistoryDetail.Rows(index_id).Cells("principal_hd").Value += debit - credit
                                    principal_balance += debit - credit
                                    ' These hold the latest credit seen for each category, not a
                                    ' running sum, and are reset when the grid row changes. For
                                    ' example, a principal credit of 500 and an interest credit
                                    ' of 50 in the same transaction give that row a payment
                                    ' of 550.00.
                                    principal_payment = credit
                                Case interest_code
                                    DataGridViewLoanHistoryDetail.Rows(index_id).Cells("interest_hd").Value += debit - credit
                                    interest_balance += debit - credit
                                    interest_payment = credit
                                Case service_code
                                    DataGridViewLoanHistoryDetail.Rows(index_id).Cells("service_h").Value += debit - credit
                                    service_balance += debit - credit
                                    service_payment = credit
                                Case fines_code
                                    ' Fines move credit minus debit, the reverse sign of the other
                                    ' three columns. The final pass below relies on this.
                                    DataGridViewLoanHistoryDetail.Rows(index_id).Cells("fines_h").Value += credit - debit
                                    fines_balance += credit - debit
                                    fines_payment = credit
                            End Select
                            ' payment_h is rewritten after every matched row, so the value that
                            ' stays is the one set by the grid row's last transaction.
                            DataGridViewLoanHistoryDetail.Rows(index_id).Cells("payment_h").Value = Math.Round(principal_payment + interest_payment + service_payment + fines_payment, 2)
                        End If
                    End If

                Next

                ' Only the interest and service balances reach the form. The principal and fines
                ' totals stay local.
                TextBoxInterestBalance2.Text = FormatNumber(interest_balance, 2, True, True)
                TextBoxServiceBalance2.Text = FormatNumber(service_balance, 2, True, True)

                ' This pass overwrites payment_h with the negated sum of principal, interest and
                ' service less fines, whose sign is already the opposite, but only when that sum
                ' is below zero. For example, principal -500, interest -50, service 0 and fines 20
                ' gives 570.00. Rows that net to zero or to a debit keep the payment set in the
                ' loop above.
                Dim tot_payment As Double = 0
                For Each dgvRow As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows
                    ' Each grid row is read after the loop has finished, so the sum uses the
                    ' accumulated column values, not a single transaction.
                    tot_payment = dgvRow.Cells("principal_hd").Value + dgvRow.Cells("interest_hd").Value + dgvRow.Cells("service_h").Value - dgvRow.Cells("fines_h").Value
                    tot_payment = Math.Round(tot_payment * (-1), 2)
                    If tot_payment > 0 Then
                        dgvRow.Cells("payment_h").Value = tot_payment
                    End If
                Next

            End If

            ' Only the local reference is cleared; the table stays in
            ' myDataSetLoanHistoryDetails2.
            dtLoanHistoryDetails2 = Nothing

        Catch ex As Exception
            ' Any failure, such as a DBNull cell that cannot be converted, stops the update
            ' partway and shows the message. The grid keeps whatever cells were already written.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the five balance text boxes to "0.00". The second interest and service boxes filled
    ''' by ViewInterest2 are not touched.
    ''' </summary>
    Private Sub RefreshTotals()

        TextBoxCreditBalance.Text = "0.00"
        TextBoxDebitBalance.Text = "0.00"

        TextBoxPrincipalBalance.Text = "0.00"
        TextBoxInterestBalance.Text = "0.00"
        TextBoxServiceBalance.Text = "0.00"

    End Sub

    ''' <summary>
    ''' Loads the client images on demand rather than with the rest of the form.
    ''' </summary>
    Private Sub ButtonShowImages_Click(sender As Object, e As EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub


    ''' <summary>
    ''' Opens the loan passbook for the selected history loan, starting at the transaction detail
    ''' selected in the history detail grid.
    ''' </summary>
    Private Sub ButtonPrintLoanHistory_Click(sender As Object, e As EventArgs) Handles ButtonPrintLoanHistory.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        ' Both the loan history grid and its detail grid must have rows before the detail grid's
        ' current row is read.
        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value

            ' The values are set on the dialog's fields before ShowDialog so they are already in
            ' place when the form opens.
            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            fPassbookLoans.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Opens the custom account passbook for the selected account register, positioned at the
    ''' selected account transaction.
    ''' </summary>
    Private Sub ButtonPrintCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintCustom.Click

        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 And DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            ' The dialog gets the grid itself, not a copy of its rows, so it reads the same rows
            ' the user sees.
            fCustomPassbookAccounts.dgvTrandet_pass = DataGridViewAccountsDetails
            fCustomPassbookAccounts.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Wired to ButtonPrintLedger. It opens the account ledger with the same values the custom
    ''' passbook receives.
    ''' </summary>
    Private Sub ButtonLedger_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedger.Click

        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 And DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fLedgerAccounts.idaccount_register_pass = idaccount_register
            fLedgerAccounts.line_number_pass = TextBoxLineNumber.Text
            fLedgerAccounts.idtrandet_pass = idtrandet
            fLedgerAccounts.dgvTrandet_pass = DataGridViewAccountsDetails
            fLedgerAccounts.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opens the custom loan passbook. The loans grid and the current row index go with it, so the
    ''' dialog can read the loan's own columns.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoans.Rows.Count > 0 And DataGridViewLoansDetails.Rows.Count > 0 Then
            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            fCustomPassbookLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fCustomPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoansDetails
            fCustomPassbookLoans.dgvLoan_pass = DataGridViewLoans
            fCustomPassbookLoans.dgvLoan_row_pass = DataGridViewLoans.CurrentRow.Index

            fCustomPassbookLoans.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Opens the loan ledger from the active-loans grids. loan_history_pass False tells the ledger
    ''' form the rows come from DataGridViewLoansDetails.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedgerLoan.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoans.Rows.Count > 0 Then
            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            fLedgerLoans.loan_history_pass = False
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fLedgerLoans.idtrandet_pass = idtrandet

            fLedgerLoans.dgvTrandet_pass = DataGridViewLoansDetails

            fLedgerLoans.ShowDialog()

        End If

    End Sub

    Private Sub ButtonPrintLedgerLoan2_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedgerLoan2.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value

            ' True marks this call as coming from the loan history grids; it is the only
            ' difference from the active-loans ledger call besides the grid and line number.
            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail

            fLedgerLoans.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Does the same as the active-loans custom passbook, but with the history grids and
    ''' fCustomPassbookLoansHistory.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom2_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom2.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value


            fCustomPassbookLoansHistory.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            fCustomPassbookLoansHistory.dgvLoan_pass = DataGridViewLoanHistory
            fCustomPassbookLoansHistory.dgvLoan_row_pass = DataGridViewLoanHistory.CurrentRow.Index

            fCustomPassbookLoansHistory.ShowDialog()

        End If

    End Sub

    Private Sub ButtonRefreshClient_Click(sender As Object, e As EventArgs) Handles ButtonRefreshClient.Click

        ' Reloads the client's data through RefreshClient.
        RefreshClient()

    End Sub

    Private Sub DataGridViewDebitAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewDebitAccounts.SelectionChanged
        ' SelectionChanged is raised while grids are being bound. loaded_data holds back the
        ' detail fill until loading has finished.
        If Not loaded_data Then Return
        FillDataDebitAccountsDetails()
    End Sub

    ''' <summary>
    ''' The client id comes from this form, while the code and name come from fSelectClient's return
    ''' fields, so a client must have been picked there.
    ''' </summary>
    Private Sub ButtonStatement2_Click(sender As Object, e As EventArgs) Handles ButtonStatement2.Click
        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement4.ShowDialog()
    End Sub

    Private Sub ButtonCreditStatement_Click(sender As Object, e As EventArgs) Handles ButtonCreditStatement.Click
        ' Same inputs as the statement above, sent to the credit statement report.
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return
        fReportClientStatementCredit.ShowDialog()
    End Sub

    Private Function CreateAdapterCommands_Verification_LoansDetails_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Returns each posted, uncancelled transaction line of the loan on any of the four GL codes,
    ''' with the GL name and code, ordered by date then transaction-detail id.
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

    ''' <summary>
    ''' Same rows as the edit query but ordered by date then transaction id. Its columns (idtran,
    ''' doc_type, idgl4, debit, credit) are the ones ViewInterest2 reads, and this ordering keeps
    ''' each transaction's lines together.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Groups by document like the first builder but limits lines to the principal, interest and
    ''' service codes. Its sums still count principal lines only.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(principal_id As String, interest_id As String, service_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Shows the amortization schedule for the loan selected in the loans grid.
    ''' </summary>
    Private Sub ButtonAmortization_Click(sender As Object, e As EventArgs) Handles ButtonAmortization.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fAmortization.ShowDialog()
        End If
    End Sub

    Private Sub ButtonCoMaker_Click(sender As Object, e As EventArgs) Handles ButtonCoMaker.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            ' Only the client id is passed, so the co-maker form works at client level even though
            ' a loan row must exist.
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If
    End Sub
    Private Sub ButtonNotes_Click(sender As Object, e As EventArgs) Handles ButtonNotes.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            ' Notes are opened per loan, keyed by the selected loan's id.
            fNotes.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fNotes.ShowDialog()
        End If
    End Sub

    Private Sub DataGridViewLoans_CellFormatting1(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting

        Dim col As String = DataGridViewLoans.Columns(e.ColumnIndex).Name

        ' Each maturity cell is compared with the server date as it is formatted. A past maturity
        ' colours the whole row crimson, and anything else sets it back to black, since rows are
        ' reused when painted.
        If (col = "maturity") Then
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If

    End Sub

    Private Sub DataGridViewLoans_SelectionChanged1(sender As Object, e As EventArgs) Handles DataGridViewLoans.SelectionChanged
        ' Runs the two detail fills and the interest view in order, with DoEvents between steps so
        ' the form can repaint between the queries.
        If Not loaded_data Then Return
        FillDataLoansDetails()
        Application.DoEvents()
        FillDataLoansDetails2()
        Application.DoEvents()
        ViewInterest()
        Application.DoEvents()
    End Sub

    Private Sub ButtonPrintLoanDetails_Click(sender As Object, e As EventArgs) Handles ButtonPrintLoanDetails.Click

        ' Exits without opening anything when no client is loaded or no loan row is current.
        If Client_ID = Nothing Then Exit Sub
        If DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub

        ' Seven display values of the current loan row are passed as they are; the dialog does no
        ' lookup of its own here.
        fPrintingPassbookLoanDetails.loan_type_pass = DataGridViewLoans.CurrentRow.Cells("short_name").Value
        fPrintingPassbookLoanDetails.loan_reference_pass = DataGridViewLoans.CurrentRow.Cells("doc_num1").Value
        fPrintingPassbookLoanDetails.total_loan_pass = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
        fPrintingPassbookLoanDetails.granted_pass = DataGridViewLoans.CurrentRow.Cells("date_granted").Value
        fPrintingPassbookLoanDetails.maturity_pass = DataGridViewLoans.CurrentRow.Cells("maturity").Value

        fPrintingPassbookLoanDetails.terms_pass = DataGridViewLoans.CurrentRow.Cells("terms").Value
        fPrintingPassbookLoanDetails.amortization_pass = DataGridViewLoans.CurrentRow.Cells("amortization").Value

        fPrintingPassbookLoanDetails.ShowDialog()


    End Sub

End Class
