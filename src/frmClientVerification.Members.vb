' Members of the client verification form that show loan detail history and open the related
' dialogs. ViewInterest2 rebuilds the principal, interest, service and payment cells of the loan
' history detail grid. It starts from the opening amounts of the selected history loan and adds
' each transaction of myDataSetLoanHistoryDetails2 to the grid row found by its idtran.
' CreateAdapterCommands_Verification_LoansDetails_3 builds a per-document principal query for a
' loan. The button handlers pass the current row of the loans, history or accounts grids, and the
' line number boxes, into shared dialog forms before showing them. The tab and selection handlers
' refill account details only once loaded_data is set.
Imports MySql.Data.MySqlClient

' Members this form's code calls, as the other verification forms have them.
Partial Public Class frmClientVerification

    ' The custom loan passbook that takes the loans grid and row (frmClientVerification3's).
    Private fCustomPassbookLoans3 As New frmPrintingCustomPassbookLoans3
    ''' <summary>
    ''' Its grid and row properties are set from the loan history grids by
    ''' ButtonPassbookLoanCustom2_Click.
    ''' </summary>
    Private fCustomPassbookLoansHistory As New frmPrintingCustomPassbookLoans3h

    Private Function CreateAdapterCommands_Verification_LoansDetails_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' The opening row (row 0) receives the loan amount, the interest from the amortization and the
    ''' service charge, unless the first detail's doc_type is "FL". Every later transaction then
    ''' adds debit minus credit to its grid row, and the payment cells are filled from the credits.
    ''' The running balances feed the interest and service text boxes.
    ''' </summary>
    Private Sub ViewInterest2()

        Try

            If myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
            ' Both data sets must have a table, since the loan row and its detail rows are read
            ' from them.
            If myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Exit Sub

            Dim dt_temp As DataTable
            dt_temp = myDataSetLoanHistoryDetails2.Tables(0)

            Dim ctr As Integer

            If dt_temp.Rows.Count > 0 Then

                Dim balance_principal As Double
                Dim balance_interest As Double
                Dim balance_service As Double

                balance_interest = 0
                balance_service = 0
                balance_principal = 0

                Dim interest_current As Double
                Dim service_current As Double
                Dim principal_current As Double

                interest_current = 0
                service_current = 0
                principal_current = 0

                Dim balance_fines As Double

                balance_fines = 0

                Dim interest_current_fines As Double

                interest_current_fines = 0
                Dim last_row As Integer = -1

                Dim doc_type As String

                doc_type = ""

                ' Only the first detail row decides the mode; when it is "FL", row 0 is not
                ' prefilled and is handled like any other transaction.
                doc_type = myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type")

                Dim addOn As Boolean

                addOn = False

                If doc_type = "FL" Then
                    addOn = True

                End If

                ' Cells are zeroed first because the loop below adds to them with +=.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows

                    rwLoanDetail.Cells("principal").Value = 0
                    rwLoanDetail.Cells("interest").Value = 0
                    rwLoanDetail.Cells("service").Value = 0

                Next

                Dim gl_code As GL_INFO = New GL_INFO

                Dim principal_code As String
                Dim interest_code As String
                Dim service_code As String
                Dim fines_code As String

                principal_code = ""
                interest_code = ""
                service_code = ""
                fines_code = ""


                Dim loan_diminishing As Boolean

                loan_diminishing = False


                Dim idloan As Integer

                ' With no history row selected, the codes stay empty and idloan stays 0.
                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value
                    loan_diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_history").Value

                    principal_code = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_history").Value
                    gl_code = GetGLCodeName(principal_code)

                    ' A diminishing loan posts its interest and service to the "_dim" codes of the
                    ' principal's GL, so matching uses those instead.
                    If loan_diminishing Then

                        interest_code = gl_code.interest_code_dim

                        service_code = gl_code.service_code_dim


                    Else

                        interest_code = gl_code.interest_code

                        service_code = gl_code.service_code


                    End If

                    fines_code = gl_code.fines_code

                End If

                Dim balance_interest_deduct As Double

                balance_interest_deduct = 0

                If Not addOn Then
                    'no payments yet

                    balance_interest_deduct = Get_TotalInterest_FromAmort(idloan)

                    If balance_interest_deduct > 0 Then
                        balance_interest = balance_interest_deduct
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest").Value = balance_interest
                    End If
                End If

                If Not addOn Then

                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_history").Value) Then
                        balance_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_history").Value

                        Dim rate As Double
                        rate = 0

                        ' The percentage is divided by 100 and rounded to four places: a rate of
                        ' 2.5 on a loan of 10,000 gives 0.025 and a service charge of 250.00.
                        rate = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_history").Value / 100, 4)
                        balance_service = Math.Round(balance_principal * rate, 2)

                    End If

                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service").Value = balance_service


                End If

                If Not addOn Then
                    'no payments yet


                    balance_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_history").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal").Value = balance_principal

                End If
                For ctr = 0 To dt_temp.Rows.Count - 1

                    Dim gl_code2 As String = Nothing
                    Dim gl_code_title As String = Nothing
                    Dim idtran As String = Nothing

                    Dim debit As Double
                    Dim credit As Double

                    debit = 0
                    credit = 0

                    ' A row is used when either column has a value; a row where both are null
                    ' leaves idtran unset and is skipped.
                    If Not IsDBNull(dt_temp.Rows(ctr).Item("debit")) Or Not IsDBNull(dt_temp.Rows(ctr).Item("credit")) Then

                        debit = dt_temp.Rows(ctr).Item("debit")
                        credit = dt_temp.Rows(ctr).Item("credit")

                        idtran = dt_temp.Rows(ctr).Item("idtran")
                        gl_code2 = dt_temp.Rows(ctr).Item("idgl4")
                    End If


                    'get total to determine whether new payment or additional payment

                    If idtran = Nothing Then
                        GoTo SkipTran
                    End If

                    Dim row_item As Integer

                    ' Find gives the index of the first row with this idtran, or -1, and that
                    ' index is used as the grid row.
                    row_item = myBindingSourceLoanHistoryDetails.Find("idtran", idtran)

                    ' Row 0 already holds the opening amounts, so transactions found there are
                    ' added only when addOn is set; -1 passes here but fails the next test.
                    If addOn Or row_item <> 0 Then

                        If row_item >= 0 Then

                            ' Several detail rows can share one idtran; the current sums restart
                            ' only when the target row changes, so the components of one
                            ' transaction end up in one payment.
                            If row_item <> last_row Then
                                principal_current = 0
                                interest_current = 0
                                service_current = 0
                                interest_current_fines = 0
                                last_row = row_item
                            End If
                            ' Cases are tried in order, so if two codes are equal only the first
                            ' matching component receives the amount.
                            Select Case gl_code2

                                Case principal_code

                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("principal").Value += debit - credit
                                    balance_principal += debit - credit

                                    ' The *_current values are reset when the row changes, so the
                                    ' payment sum holds only this row's credits.
                                    principal_current = credit

                                Case interest_code


                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("interest").Value += debit - credit
                                    balance_interest += debit - credit

                                    interest_current = credit

                                Case service_code

                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("service").Value += debit - credit
                                    balance_service += debit - credit

                                    service_current = credit

                                Case fines_code

                                    ' Fines are accumulated as credit minus debit, the opposite
                                    ' sign from the other components.
                                    ' This form's loan history detail grid has no fines column; fines are kept in
                                    ' balance_fines and in the payment below.
                                    balance_fines += credit - debit
                                    interest_current_fines = credit

                            End Select



                            ' Recomputed after each component: a transaction crediting 500 to
                            ' principal and 50 to interest ends with payment 550.00.
                            DataGridViewLoanHistoryDetail.Rows(row_item).Cells("payment").Value = Math.Round(principal_current + interest_current + service_current + interest_current_fines, 2)

                        End If


                    End If


SkipTran:


                Next

                ' Only interest and service are written here; the principal balance is not shown
                ' by this method.
                TextBoxInterestBalance2.Text = FormatNumber(balance_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceBalance2.Text = FormatNumber(balance_service, 2, TriState.True, TriState.True, TriState.UseDefault)



                Dim temp_total As Double

                temp_total = 0

                ' A row whose components sum to a negative gets the opposite as its payment:
                ' principal -500, interest -50, service 0 gives 550.00, replacing the value set in
                ' the loop.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows

                    temp_total = rwLoanDetail.Cells("principal").Value + rwLoanDetail.Cells("interest").Value + rwLoanDetail.Cells("service").Value
                    temp_total *= -1
                    temp_total = Math.Round(temp_total, 2)

                    If temp_total > 0 Then
                        rwLoanDetail.Cells("payment").Value = temp_total

                    End If

                Next

            End If

            dt_temp = Nothing

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the three balance boxes to zero.
    ''' </summary>
    Private Sub RefreshTotals()

        TextBoxPrincipalBalance.Text = ("0.00")
        TextBoxInterestBalance.Text = ("0.00")
        TextBoxServiceBalance.Text = ("0.00")

    End Sub

    ' Handlers as in the sibling verification forms.
    ' Handlers as in the sibling verification forms.
    Private Sub ButtonAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonAmortization.Click
        ' The dialogs read the current row, which a grid with no rows lacks, so each handler
        ' checks the count first.
        If DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fAmortization.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCoMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCoMaker.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            ' The co-maker dialog receives the client rather than the selected loan.
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCreditStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCreditStatement.Click
        fReportClientStatementCredit.idclient_pass = Client_ID
        ' Code and name come from the selection form's last returned client.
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

    Private Sub ButtonPassbookLoanCustom_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom.Click
        ' Plan "B" is stopped here before any grid is read.
        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." + vbCrLf + "Please subscribe.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        ' And evaluates both counts; both grids need rows because a current row is read from each.
        If DataGridViewLoans.Rows.Count > 0 And DataGridViewLoansDetails.Rows.Count > 0 Then

            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            fCustomPassbookLoans3.line_number_pass = TextBoxLineNumberLoans.Text
            fCustomPassbookLoans3.idtrandet_pass = idtrandet
            fCustomPassbookLoans3.dgvTrandet_pass = Me.DataGridViewLoansDetails
            fCustomPassbookLoans3.dgvLoan_pass = Me.DataGridViewLoans

            ' The row index is passed along with the grid, so the dialog reads the loan from that
            ' grid row.
            Dim idx As Integer = DataGridViewLoans.CurrentRow.Index
            fCustomPassbookLoans3.dgvLoan_row_pass = idx

            fCustomPassbookLoans3.ShowDialog()

        End If
    End Sub

    Private Sub ButtonPassbookLoanCustom2_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom2.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet").Value

            fCustomPassbookLoansHistory.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fCustomPassbookLoansHistory.dgvLoan_pass = Me.DataGridViewLoanHistory
            Dim idx As Integer = DataGridViewLoanHistory.CurrentRow.Index
            fCustomPassbookLoansHistory.dgvLoan_row_pass = idx
            fCustomPassbookLoansHistory.ShowDialog()

        End If
    End Sub

    Private Sub ButtonPrintCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintCustom.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 Then

            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            ' Without a current detail row the id stays empty and the dialog gets "".
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            fCustomPassbookAccounts.dgvTrandet_pass = Me.DataGridViewAccountsDetails
            fCustomPassbookAccounts.ShowDialog()

        End If
    End Sub

    Private Sub ButtonLedger_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedger.Click


        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 Then

            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fLedgerAccounts.idaccount_register_pass = idaccount_register
            fLedgerAccounts.line_number_pass = TextBoxLineNumber.Text
            fLedgerAccounts.idtrandet_pass = idtrandet
            fLedgerAccounts.dgvTrandet_pass = Me.DataGridViewAccountsDetails
            fLedgerAccounts.ShowDialog()

        End If

    End Sub

    Private Sub ButtonPrintLedgerLoan_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedgerLoan.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoans.Rows.Count > 0 Then

            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            ' False tells the shared ledger dialog that the loans grids are passed; the history
            ' handler below sets True.
            fLedgerLoans.loan_history_pass = False
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = Me.DataGridViewLoansDetails

            fLedgerLoans.ShowDialog()

        End If
    End Sub

    Private Sub ButtonPrintLedgerLoan2_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedgerLoan2.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 Then

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet").Value

            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail

            fLedgerLoans.ShowDialog()
        End If
    End Sub

    Private Sub ButtonPrintLoanHistory_Click(sender As Object, e As EventArgs) Handles ButtonPrintLoanHistory.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 Then

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet").Value

            ' The loan id and line number go to fPassbookLoans itself.
            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fPassbookLoans.ShowDialog()

        End If


    End Sub

    Private Sub ButtonRefreshClient_Click(sender As Object, e As EventArgs) Handles ButtonRefreshClient.Click
        RefreshClient()
    End Sub

    Private Sub ButtonShowImages_Click(sender As Object, e As EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

    Private Sub ButtonStatement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonStatement2.Click

        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return

        fReportClientStatement4.ShowDialog()
    End Sub

    Private Sub DataGridViewDebitAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewDebitAccounts.SelectionChanged
        ' Skipped until loaded_data is set, so selection events raised during loading do not
        ' refill the details.
        If Not loaded_data Then Exit Sub
        FillDataDebitAccountsDetails()
    End Sub

    ' The details of the accounts tabs are read from their grid's current row, which a grid on a
    ' page not shown does not have yet; on showing the page they follow it.
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If Not loaded_data Then Exit Sub
        If TabControl1.SelectedTab Is TabPageAccounts Then FillDataAccountsDetails()
        If TabControl1.SelectedTab Is TabPageDebitAccounts Then FillDataDebitAccountsDetails()
    End Sub

End Class
