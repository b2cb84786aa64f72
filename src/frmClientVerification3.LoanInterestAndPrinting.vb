' Rebuilds the client verification form's loan-detail grids from general-ledger entries and opens
' the print dialogs for passbooks and ledgers. ViewInterest works on the active-loan grids and
' ViewInterest2 on the loan-history grids. Both resolve the selected loan's GL accounts through
' GetGLCodeName and seed row 0 with opening principal, interest and service unless the first
' entry's doc_type is "FL". They then walk the ledger entries, match each one to a grid row by
' idtran through a binding source, and write the resulting balances to the form's text boxes. The
' print handlers copy the selected ids, the line-number text and the detail grid onto a dialog's
' properties before calling ShowDialog, so these are in place when the dialog opens.
Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the active-loan detail grid. It zeroes the component cells, seeds row 0 with
    ''' opening amounts and spreads each ledger entry's debit or credit into the row that holds its
    ''' idtran. It then derives each later row's payment, credit_loan, running balance_loan and
    ''' item_no. Any exception is caught and shown, leaving the grid as far as the work got.
    ''' </summary>
    Private Sub ViewInterest()

        Try

            ' These exits come before RefreshTotals, so with no tables loaded the balance boxes
            ' keep whatever they showed before.
            If myDataSetLoans.Tables.Count <= 0 Then Exit Sub

            If myDataSetLoansDetails2.Tables.Count <= 0 Then Exit Sub

            Dim has_addon As Boolean = False
            Dim has_addon_service As Boolean = False

            ' has_addon and has_addon_service come from the loan row's flags and only decide which
            ' components count toward credit_loan in the running balance at the end. They are
            ' separate from addOn below, which comes from the doc_type of the first ledger entry.
            If DataGridViewLoans.RowCount > 0 Then
                has_addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                has_addon_service = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If

            ' Clears the three balance boxes first, so if the ledger table has no rows they stay
            ' at 0.00.
            RefreshTotals()

            Dim dt_temp As DataTable
            dt_temp = myDataSetLoansDetails2.Tables(0)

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

                Dim total_payment As Double

                total_payment = 0

                Dim doc_type As String

                doc_type = ""

                ' Only the first ledger entry's doc_type is read, and it sets the mode for the
                ' whole loan.
                doc_type = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")

                Dim addOn As Boolean

                addOn = False

                ' An "FL" loan takes its opening amounts from the release transaction's debits on
                ' row 0. Any other type takes them from the amortization and the loan row instead.
                If doc_type = "FL" Then
                    addOn = True

                Else
                    addOn = False

                End If

                ' Every component and payment cell starts at zero because the loop below adds
                ' credits with +=; without this reset a second call would double the amounts.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoansDetails.Rows

                    rwLoanDetail.Cells("principal_loan").Value = 0
                    rwLoanDetail.Cells("interest_loan").Value = 0
                    rwLoanDetail.Cells("service").Value = 0
                    rwLoanDetail.Cells("fines").Value = 0
                    rwLoanDetail.Cells("payment").Value = 0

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

                ' GL accounts are resolved from the loan's principal account. A diminishing loan
                ' uses the *_dim interest and service accounts, while the fines account is the
                ' same either way. With no loan rows all codes stay empty.
                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    loan_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value


                    principal_code = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                    gl_code = GetGLCodeName(principal_code)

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
                ' Opening interest is the total from the loan's amortization; a total of zero or
                ' less leaves row 0 and the interest balance at zero.
                If Not addOn Then
                    'no payments yet

                    balance_interest_deduct = Get_TotalInterest_FromAmort(idloan)

                    If balance_interest_deduct > 0 Then
                        balance_interest = balance_interest_deduct
                        DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = balance_interest
                    End If

                End If

                If Not addOn Then

                    ' Service is the loan amount times the rate. The percent is turned into a
                    ' fraction rounded to four places and the product is rounded to cents, so a
                    ' loan of 10,000 at 1.5 gives 0.015 and 150.00. With no rate the service stays
                    ' 0, but row 0 is still written.
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        balance_principal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value

                        Dim rate As Double
                        rate = 0

                        rate = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        balance_service = Math.Round(balance_principal * rate, 2)

                    End If

                        DataGridViewLoansDetails.Rows(0).Cells("service").Value = balance_service


                End If

                ' Row 0 gets the loan amount as principal and total_loan_amount as its
                ' balance_loan, which is where the running balance at the end starts.
                If Not addOn Then
                    'no payments yet

                    balance_principal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value

                    DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = balance_principal
                    DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value

                End If

                ' Each ledger entry is routed by its GL account to one component of the grid row
                ' that has the same idtran.
                For ctr = 0 To dt_temp.Rows.Count - 1

                    Dim gl_code2 As String = Nothing
                    Dim gl_code_title As String = Nothing
                    Dim idtran As String = Nothing

                    Dim debit As Double
                    Dim credit As Double

                    debit = 0
                    credit = 0

                    ' An entry whose debit and credit are both null leaves idtran empty and is
                    ' skipped below.
                    If Not IsDBNull(dt_temp.Rows(ctr).Item("debit")) Or Not IsDBNull(dt_temp.Rows(ctr).Item("credit")) Then

                        debit = dt_temp.Rows(ctr).Item("debit")
                        credit = dt_temp.Rows(ctr).Item("credit")

                        idtran = dt_temp.Rows(ctr).Item("idtran")
                        gl_code2 = dt_temp.Rows(ctr).Item("idgl4")
                        gl_code_title = dt_temp.Rows(ctr).Item("gl4_code")
                    End If


                    'get total to determine whether new payment or additional payment

                    If idtran = Nothing Then
                        ' In Visual Basic, comparing a String to Nothing is also true for an empty
                        ' string, so entries with a blank idtran are skipped as well.
                        GoTo SkipTran
                    End If

                    Dim row_item As Integer

                    ' Find returns the index of the grid row bound to that idtran, or -1 when no
                    ' row has it; such entries change neither the cells nor the balances.
                    row_item = myBindingSourceLoansDetails.Find("idtran", idtran)

                    ' For an FL loan, the transaction on row 0 is the loan release. Its debits set
                    ' the opening balances by assignment, while later rows change them by credits.
                    If addOn And row_item = 0 Then

                        ' Select Case takes the first matching code, so if two GL codes were equal
                        ' an entry would count only toward the earlier one.
                        Select Case gl_code2

                            Case principal_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("principal_loan").Value = debit

                                balance_principal = debit

                            Case interest_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("interest_loan").Value = debit

                                balance_interest = debit

                            Case service_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("service").Value = debit

                                balance_service = debit


                        End Select

                    ElseIf row_item >= 0 Then

                        ' For later rows, and for row 0 of a non-FL loan, credits are payments:
                        ' each one adds to the row's component and lowers the balance. For
                        ' example, a principal balance of 10,000 and a 500 principal credit leave
                        ' 9,500, with 500 in the row.
                        Select Case gl_code2

                            Case principal_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("principal_loan").Value += credit
                                balance_principal -= credit

                            Case interest_code
                                If credit > 0 Then
                                    DataGridViewLoansDetails.Rows(row_item).Cells("interest_loan").Value += credit
                                    balance_interest -= credit

                                End If


                                ' An interest debit sets the row's interest cell to the debit,
                                ' replacing any amount the row already held, and raises the
                                ' interest balance by it.
                                If debit > 0 Then
                                    DataGridViewLoansDetails.Rows(row_item).Cells("interest_loan").Value = debit
                                    balance_interest += debit

                                End If

                            Case service_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("service").Value += credit
                                balance_service -= credit

                            ' Fines are recorded on the row but kept out of every balance.
                            Case fines_code
                                DataGridViewLoansDetails.Rows(row_item).Cells("fines").Value += credit

                        End Select

                    End If


SkipTran:


                Next


                ' FormatNumber with two decimals, a leading zero and parentheses for negatives, so
                ' -25.5 shows as (25.50).
                TextBoxPrincipalBalance.Text = FormatNumber(balance_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxInterestBalance.Text = FormatNumber(balance_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceBalance.Text = FormatNumber(balance_service, 2, TriState.True, TriState.True, TriState.UseDefault)

                Dim temp_total As Double

                temp_total = 0

                ' A row's payment is the sum of its four components rounded to cents, e.g. 500 +
                ' 120.50 + 0 + 10 = 630.50. Row 0 is skipped, so it keeps the zero payment set
                ' earlier, and a row summing to zero or less keeps its zero too.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoansDetails.Rows

                    If rwLoanDetail.Index > 0 Then
                        temp_total = rwLoanDetail.Cells("principal_loan").Value + rwLoanDetail.Cells("interest_loan").Value + rwLoanDetail.Cells("service").Value + rwLoanDetail.Cells("fines").Value
                        temp_total = Math.Round(temp_total, 2)

                        If temp_total > 0 Then
                            rwLoanDetail.Cells("payment").Value = temp_total

                        End If
                    End If

                Next

                With DataGridViewLoansDetails

                    Dim current_balance As Double
                    ' The running balance starts from row 0's balance_loan, which for a non-FL
                    ' loan is the total_loan_amount set above.
                    current_balance = DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value

                    Dim debit_calc As Double
                    Dim credit_calc As Double

                    credit_calc = 0
                    debit_calc = 0

                    ' For each later row, credit_loan is the principal paid, plus interest when
                    ' the loan's addon flag is set and service when service_add_on is set; the
                    ' balance then moves by debit_loan minus that credit. Starting at 12,000, a
                    ' row with 800 principal, 200 interest, addon set and no debit gives a credit
                    ' of 1,000 and a balance of 11,000. Without addon it gives 800 and 11,200.
                    For ctr_details As Integer = 1 To .Rows.Count - 1

                        If Not IsDBNull(.Rows(ctr_details).Cells("principal_loan").Value) Then
                            credit_calc = .Rows(ctr_details).Cells("principal_loan").Value
                        End If

                        If has_addon Then
                            If Not IsDBNull(.Rows(ctr_details).Cells("interest_loan").Value) Then
                                credit_calc += .Rows(ctr_details).Cells("interest_loan").Value
                            End If
                        End If

                        If has_addon_service Then
                            If Not IsDBNull(.Rows(ctr_details).Cells("service").Value) Then
                                credit_calc += .Rows(ctr_details).Cells("service").Value
                            End If
                        End If

                        debit_calc = .Rows(ctr_details).Cells("debit_loan").Value

                        .Rows(ctr_details).Cells("credit_loan").Value = credit_calc
                        current_balance += debit_calc - (credit_calc)
                        DataGridViewLoansDetails.Rows(ctr_details).Cells("balance_loan").Value = current_balance

                        ' item_no numbers the rows from 1 in grid order; row 0 keeps its own
                        ' value.
                        DataGridViewLoansDetails.Rows(ctr_details).Cells("item_no").Value = ctr_details

                    Next

                End With


            End If

            dt_temp = Nothing

        Catch ex As Exception

            ' ErrorMessage formats the exception for a message box titled with the form's caption.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the loan-history detail grid. Unlike ViewInterest, each row's cells hold net
    ''' debit minus credit per component, and the payment is derived from the credits of the row's
    ''' entries. No running balance is written, and only the interest and service balances are
    ''' shown.
    ''' </summary>
    Private Sub ViewInterest2()

        Try

            If myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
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
                ' last_row tracks the grid row whose entries are being read, so the *_current
                ' credits can restart when entries move to another row; -1 forces a restart on the
                ' first entry.
                Dim last_row As Integer = -1

                Dim doc_type As String

                doc_type = ""

                doc_type = myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type")

                Dim addOn As Boolean

                addOn = False

                If doc_type = "FL" Then
                    addOn = True

                End If

                ' Only the principal, interest and service cells are zeroed here; fines_h and
                ' payment_h are not reset by this method.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows

                    rwLoanDetail.Cells("principal_hd").Value = 0
                    rwLoanDetail.Cells("interest_hd").Value = 0
                    rwLoanDetail.Cells("service_h").Value = 0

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

                ' GL accounts are resolved the same way as in ViewInterest, but from the history
                ' grid's _h columns.
                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    loan_diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value

                    principal_code = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                    gl_code = GetGLCodeName(principal_code)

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

                ' Opening amounts for a non-FL loan come from the amortization and the loan row,
                ' as in ViewInterest, but no opening balance_loan is written.
                If Not addOn Then
                    'no payments yet

                    balance_interest_deduct = Get_TotalInterest_FromAmort(idloan)

                    If balance_interest_deduct > 0 Then
                        balance_interest = balance_interest_deduct
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = balance_interest
                    End If
                End If

                If Not addOn Then

                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) Then
                        balance_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value

                        Dim rate As Double
                        rate = 0

                        rate = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100, 4)
                        balance_service = Math.Round(balance_principal * rate, 2)

                    End If

                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = balance_service


                End If

                If Not addOn Then
                    'no payments yet


                    balance_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = balance_principal

                End If
                For ctr = 0 To dt_temp.Rows.Count - 1

                    Dim gl_code2 As String = Nothing
                    Dim gl_code_title As String = Nothing
                    Dim idtran As String = Nothing

                    Dim debit As Double
                    Dim credit As Double

                    debit = 0
                    credit = 0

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

                    ' Find returns -1 when no history row has this idtran.
                    row_item = myBindingSourceLoanHistoryDetails.Find("idtran", idtran)

                    ' For a non-FL loan, entries belonging to row 0 are skipped because that row
                    ' already holds the opening amounts. For an FL loan, row 0 takes its amounts
                    ' from the release entries like any other row.
                    If addOn Or row_item <> 0 Then

                        If row_item >= 0 Then

                            ' The entries of one row are expected to come together in the table. A
                            ' change of row_item restarts the current credits, so coming back to
                            ' an earlier row would restart its payment from that point.
                            If row_item <> last_row Then
                                principal_current = 0
                                interest_current = 0
                                service_current = 0
                                interest_current_fines = 0
                                last_row = row_item
                            End If
                            Select Case gl_code2

                                Case principal_code

                                    ' Cells and balances move by debit minus credit, so a payment
                                    ' row shows negative amounts: a 500 principal credit makes
                                    ' principal_hd -500 and lowers balance_principal by 500.
                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("principal_hd").Value += debit - credit
                                    balance_principal += debit - credit

                                    ' The *_current values are reset when the row changes, so the
                                    ' payment sum holds only this row's credits.
                                    principal_current = credit

                                Case interest_code


                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("interest_hd").Value += debit - credit
                                    balance_interest += debit - credit

                                    interest_current = credit

                                Case service_code

                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("service_h").Value += debit - credit
                                    balance_service += debit - credit

                                    service_current = credit

                                Case fines_code

                                    ' Fines are accumulated as debit minus credit, the same
                                    ' sign as the other components.
                                    DataGridViewLoanHistoryDetail.Rows(row_item).Cells("fines_h").Value += debit - credit
                                    balance_fines += debit - credit
                                    interest_current_fines = credit

                            End Select



                            ' The row's payment is the sum of the latest credit recorded for each
                            ' component of this row, rounded to cents; for example, 500 principal
                            ' and 120.50 interest give 620.50.
                            DataGridViewLoanHistoryDetail.Rows(row_item).Cells("payment_h").Value = Math.Round(principal_current + interest_current + service_current + interest_current_fines, 2)

                        End If


                    End If


SkipTran:


                Next

                ' The principal balance is computed but not displayed here; only interest and
                ' service go to the history boxes.
                TextBoxInterestBalance2.Text = FormatNumber(balance_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceBalance2.Text = FormatNumber(balance_service, 2, TriState.True, TriState.True, TriState.UseDefault)



                Dim temp_total As Double

                temp_total = 0

                ' In a second pass, a row whose four net components sum below zero has more
                ' credits than debits, and its payment becomes that sum with the sign flipped:
                ' -500, -120.50, 0 and -10 give 630.50. Rows at zero or above, such as row 0 of a
                ' non-FL loan, keep the payment set in the loop.
                For Each rwLoanDetail As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows

                    temp_total = rwLoanDetail.Cells("principal_hd").Value + rwLoanDetail.Cells("interest_hd").Value + rwLoanDetail.Cells("service_h").Value + rwLoanDetail.Cells("fines_h").Value
                    temp_total *= -1
                    temp_total = Math.Round(temp_total, 2)

                    If temp_total > 0 Then
                        rwLoanDetail.Cells("payment_h").Value = temp_total

                    End If

                Next

            End If

            dt_temp = Nothing

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Sub


    ''' <summary>
    ''' Resets only the active-loan balance boxes; the history boxes are left as they are.
    ''' </summary>
    Private Sub RefreshTotals()

        TextBoxPrincipalBalance.Text = ("0.00")
        TextBoxInterestBalance.Text = ("0.00")
        TextBoxServiceBalance.Text = ("0.00")

    End Sub

    Private Sub ButtonShowImages_Click(sender As Object, e As EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

    ''' <summary>
    ''' Hands the selected history loan and transaction line to the passbook dialog through its
    ''' properties before opening it modally.
    ''' </summary>
    Private Sub ButtonPrintLoanHistory_Click(sender As Object, e As EventArgs) Handles ButtonPrintLoanHistory.Click

        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 Then

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value

            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fPassbookLoans.ShowDialog()

        End If


    End Sub

    ''' <summary>
    ''' Opens the custom account passbook for the selected account register. With no detail row
    ''' selected, idtrandet is passed as an empty string.
    ''' </summary>
    Private Sub ButtonPrintCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintCustom.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 Then

            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            fCustomPassbookAccounts.dgvTrandet_pass = Me.DataGridViewAccountsDetails
            fCustomPassbookAccounts.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Makes the same hand-off as the custom passbook, but to the account ledger dialog.
    ''' </summary>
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

    Private Sub ButtonPassbookLoanCustom_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom.Click
        ' The custom loan passbook is refused on subscription plan "B" before anything is read
        ' from the grids.
        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." + vbCrLf + "Please subscribe.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        ' Both grids must have rows because the current row of each is read. Besides the selected
        ' transaction, the dialog gets both grids and the index of the selected loan row, so it
        ' can read the loan's columns itself.
        If DataGridViewLoans.Rows.Count > 0 And DataGridViewLoansDetails.Rows.Count > 0 Then

            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            fCustomPassbookLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fCustomPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = Me.DataGridViewLoansDetails
            fCustomPassbookLoans.dgvLoan_pass = Me.DataGridViewLoans

            Dim idx As Integer = DataGridViewLoans.CurrentRow.Index
            fCustomPassbookLoans.dgvLoan_row_pass = idx

            fCustomPassbookLoans.ShowDialog()

        End If
    End Sub

    Private Sub ButtonPrintLedgerLoan_Click(sender As Object, e As EventArgs) Handles ButtonPrintLedgerLoan.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoans.Rows.Count > 0 Then

            idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value

            ' One ledger dialog serves both loan grids, and loan_history_pass False tells it that
            ' the active-loan detail grid was passed.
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

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value

            ' True marks the passed grid as the loan-history detail grid.
            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail

            fLedgerLoans.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' History version of the custom loan passbook: it passes the history grids and the index of
    ''' the selected history loan row.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom2_Click(sender As Object, e As EventArgs) Handles ButtonPassbookLoanCustom2.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then

            idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value

            fCustomPassbookLoansHistory.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fCustomPassbookLoansHistory.dgvLoan_pass = Me.DataGridViewLoanHistory
            Dim idx As Integer = DataGridViewLoanHistory.CurrentRow.Index
            fCustomPassbookLoansHistory.dgvLoan_row_pass = idx
            fCustomPassbookLoansHistory.ShowDialog()

        End If
    End Sub

    Private Sub ButtonRefreshClient_Click(sender As Object, e As EventArgs) Handles ButtonRefreshClient.Click
        RefreshClient()
    End Sub

    Private Sub DataGridViewDebitAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewDebitAccounts.SelectionChanged
        ' Selection events raised before loaded_data is set are ignored, so the details are not
        ' filled while the form is still loading.
        If Not loaded_data Then Exit Sub
        FillDataDebitAccountsDetails()
    End Sub



End Class
