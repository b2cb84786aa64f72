' Fills the loan-history grid of the client verification form with per-transaction principal,
' interest, service and fines amounts, and opens the dialogs that print passbooks, ledgers,
' statements and loan details. ViewInterest2 reads the already-loaded myDataSetLoanHistoryDetails2
' and writes into DataGridViewLoanHistoryDetail, matching rows through
' myBindingSourceLoanHistoryDetails. The adapter factories build the MySQL select commands for the
' loan detail sets. Each one leaves @idloan without a value, so the caller sets it before filling.
' The print and report handlers copy ids from the current grid rows, and sometimes the grid
' itself, into public fields of another form, then show that form modally.
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography


Partial Public Class frmClientVerification6
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Seeds row 0 of the history grid with the loan's opening principal, scheduled interest and
    ''' service charge, then walks each GL line of the loan and adds its net amount to the grid row
    ''' whose transaction it belongs to. It finishes by showing the interest and service totals and
    ''' filling in payment amounts. The history grid, its binding source and the loan grid's current
    ''' row must already hold the same loan.
    ''' </summary>
    Private Sub ViewInterest2()
        Try
            ' If either dataset holds no table, the method returns without changing the grid or
            ' the text boxes.
            If myDataSetLoanHistory.Tables.Count <= 0 Then
                Exit Sub
            End If

            If myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then
                Exit Sub
            End If

            Dim dtGrid As DataTable = myDataSetLoanHistoryDetails2.Tables(0)

            ' An empty detail table also leaves the grid and both balance text boxes as they were.
            If dtGrid.Rows.Count > 0 Then

                'first page fot the sub total
                Dim total_principal As Double = 0
                Dim total_interest As Double = 0
                Dim total_service_paid As Double = 0
                Dim total_fines As Double = 0

                Dim principal_paid As Double = 0
                Dim interest_paid As Double = 0
                Dim service_paid As Double = 0
                Dim fines_paid As Double = 0
                Dim principal_only_added As Boolean = False

                Dim doc_type_str As String = ""
                ' Only the first row's document type sets the mode. When it is "FL", row 0 is not
                ' seeded from the amortization, the service rate or the loan amount, and the
                ' per-row matching below accepts a match on row 0.
                doc_type_str = CStr(myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type"))

                If doc_type_str = "FL" Then
                    principal_only_added = True
                End If

                ' Principal, interest, service and fines are cleared on every row before accumulating, so
                ' running this again does not double the amounts.
                For Each dRow As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows
                    dRow.Cells("principal_hd").Value = 0
                    dRow.Cells("interest_hd").Value = 0
                    dRow.Cells("service_h").Value = 0
                    dRow.Cells("fines_h").Value = 0
                Next


                'GET GL FROM GRID and the loan
                Dim glInfo As New GL_INFO
                Dim principal_id As String = ""
                Dim interest_id As String = ""
                Dim service_id As String = ""
                Dim dim_rate As Boolean = False

                Dim fines_id As String = ""
                Dim loan_ID As Integer

                ' The GL ids come from the loan grid's current row. If that grid is empty, all
                ' four ids stay "" and loan_ID stays 0.
                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    loan_ID = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    dim_rate = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value

                    principal_id = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                    glInfo = GetGLCodeName(principal_id)

                    ' A diminishing-rate loan posts interest and service to separate GL codes, so
                    ' the flag decides which codes the lines are matched against.
                    If dim_rate = True Then
                        interest_id = glInfo.interest_code_dim
                        service_id = glInfo.service_code_dim
                    Else
                        interest_id = glInfo.interest_code
                        service_id = glInfo.service_code
                    End If


                    fines_id = glInfo.fines_code
                End If

                Dim interest_total As Double = 0

                If principal_only_added = False Then
                    ' Row 0 receives the amortization interest total only when it is positive. A
                    ' zero result leaves both the cell and total_interest at 0.
                    interest_total = ModuleFunctionLoan.Get_TotalInterest_FromAmort(loan_ID)
                    If interest_total > 0 Then
                        total_interest = interest_total
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = total_interest
                    End If
                End If


                'service charge adding
                If principal_only_added = False Then
                    ' Rate is a percent, rounded to four decimals after dividing by 100. For
                    ' example, a loan of 10,000 at 2.5 gives 0.025 and a service charge of 250.00.
                    ' A null rate still writes 0 into row 0.
                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) Then
                        total_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                        Dim temp_rate As Double = 0
                        temp_rate = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100, 4)
                        total_service_paid = Math.Round(total_principal * temp_rate, 2)
                    End If
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = total_service_paid
                End If

                'add only the 
                If principal_only_added = False Then
                    ' total_principal is reset to the loan amount here whether or not the service
                    ' block ran, so later lines adjust from the full loan.
                    total_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = total_principal
                End If

                ' Holds the grid row that is being filled, so the paid amounts reset only when the
                ' transaction moves to a different row. Lines of one transaction stay together
                ' because the query orders by date and then transaction.
                Dim last_index As Integer = -1
                For y As Integer = 0 To dtGrid.Rows.Count - 1
                    Dim gl4 As String = Nothing


                    Dim idtrandet As String = Nothing
                    Dim idtran As String = Nothing
                    Dim debit, credit As Double
                    debit = 0
                    credit = 0

                    ' When both amounts are null, idtran stays Nothing and the line is skipped
                    ' below.
                    If Not IsDBNull(dtGrid.Rows(y).Item("debit")) Or Not IsDBNull(dtGrid.Rows(y).Item("credit")) Then
                        debit = CDbl(dtGrid.Rows(y).Item("debit"))
                        credit = CDbl(dtGrid.Rows(y).Item("credit"))

                        idtran = CStr(dtGrid.Rows(y).Item("idtran"))
                        gl4 = CStr(dtGrid.Rows(y).Item("idgl4"))

                    End If

                    ' In Visual Basic a Nothing string compares equal to "", so lines with no
                    ' transaction id are ignored.
                    If idtran <> Nothing Then

                        Dim index_end As Integer

                        ' Find returns the first binding-source position with this transaction id,
                        ' or -1 when none exists. The code treats that position as the grid row
                        ' index, which holds only while the grid shows the binding source in its
                        ' own order.
                        index_end = myBindingSourceLoanHistoryDetails.Find("idtran", idtran)

                        ' Nothing converts to 0 for an Integer, so this test lets a match on row 0
                        ' through only in "FL" mode. A result of -1 passes here and is stopped by
                        ' the next check.
                        If principal_only_added = True OrElse index_end <> Nothing Then
                            If index_end >= 0 Then
                                If index_end <> last_index Then
                                    principal_paid = 0
                                    interest_paid = 0
                                    service_paid = 0
                                    fines_paid = 0
                                    last_index = index_end
                                End If

                                ' Select Case takes the first id that matches. If two GL codes
                                ' coincide, the line counts as principal before interest, and so
                                ' on. A line matching no id changes no amount, but payment_h is
                                ' still rewritten from the current paid values.
                                Select Case gl4
                                    Case principal_id
                                        With DataGridViewLoanHistoryDetail.Rows(index_end).Cells("principal_hd")
                                            ' Debit minus credit makes a payment lower the
                                            ' balance. Row 0 starting at 10,000 and a credit of
                                            ' 500 posted to that row leave 9,500, and
                                            ' total_principal drops by the same 500.
                                            .Value += debit - credit
                                            total_principal += debit - credit
                                            ' These hold the last credit seen for each GL, not a
                                            ' running sum, and are reset when the grid row
                                            ' changes. For example, an interest credit of 100 and
                                            ' a principal credit of 500 in the same transaction
                                            ' give that row a payment of 600.
                                            principal_paid = CDbl(credit)
                                        End With

                                    Case interest_id
                                        With DataGridViewLoanHistoryDetail.Rows(index_end).Cells("interest_hd")

                                            ' Interest accumulates on top of the amortization
                                            ' total seeded above, so total_interest ends as
                                            ' scheduled interest less what was credited.
                                            .Value += debit - credit
                                            total_interest += debit - credit

                                            interest_paid = CDbl(credit)
                                        End With

                                    Case service_id
                                        With DataGridViewLoanHistoryDetail.Rows(index_end).Cells("service_h")
                                            .Value += debit - credit

                                            ' The service total started at the computed charge, so
                                            ' after the loop it holds the charge that remains
                                            ' unpaid.
                                            total_service_paid += debit - credit

                                            service_paid = CDbl(credit)
                                        End With

                                    Case fines_id
                                        With DataGridViewLoanHistoryDetail.Rows(index_end).Cells("fines_h")

                                            ' Fines use credit minus debit, the reverse of the
                                            ' other three, so a fine payment shows as a positive
                                            ' amount.
                                            .Value += credit - debit

                                            total_fines += credit - debit

                                            fines_paid = CDbl(credit)
                                        End With
                                End Select
                                ' Rewritten after every line of the transaction, so the row ends
                                ' with the sum of the last credit seen for each GL, rounded to
                                ' cents.
                                DataGridViewLoanHistoryDetail.Rows(index_end).Cells("payment_h").Value = Math.Round(principal_paid + interest_paid + service_paid + fines_paid, 2)
                            End If
                        End If
                    End If
                Next

                ' Both boxes are filled even when no line matched, in which case they show the
                ' seeded amounts.
                TextBoxInterestBalance2.Text = FormatNumber(total_interest, 2, TriState.True, TriState.True)
                TextBoxServiceBalance2.Text = FormatNumber(total_service_paid, 2, TriState.True, TriState.True)

                Dim total_credit As Double = 0
                ' This overwrites payment_h wherever principal, interest and service less fines
                ' sum to a negative amount. Fines already carry the opposite sign. For example,
                ' principal -500, interest -100, service 0 and fines 50 give 650. Rows whose sum is
                ' zero or positive keep the value written in the loop above.
                For Each drv As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows
                    ' Cell values are Objects, so this sum uses late binding and needs every cell
                    ' to hold a number. The reset loop at the top sets all four cells to 0.
                    total_credit = CDbl(drv.Cells("principal_hd").Value + drv.Cells("interest_hd").Value + drv.Cells("service_h").Value - drv.Cells("fines_h").Value)
                    total_credit = Math.Round(total_credit * -1, 2)

                    If total_credit > 0 Then
                        drv.Cells("payment_h").Value = total_credit
                    End If

                Next

            End If
            dtGrid = Nothing

        Catch ex As Exception
            ' Any error shows the message with the form's caption as the title. Grid cells changed
            ' before the error keep their new values.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub


#Region "query commands"
    ''' <summary>
    ''' Sends the selected loan, the selected history line and the history grid to the passbook
    ''' forms, then opens the loan passbook dialog modally. Nothing happens unless both history
    ''' grids have rows.
    ''' </summary>
    Private Sub ButtonPrintLoanHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLoanHistory.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            fPassbookLoans.ShowDialog()

        End If
    End Sub

#End Region


#Region "clientimage"

    Private Sub ButtonShowImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

    ''' <summary>
    ''' Clears only the five main balance boxes. The boxes written by ViewInterest2 are left as they
    ''' are.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxCreditBalance.Text = "0.00"
        TextBoxDebitBalance.Text = "0.00"
        TextBoxPrincipalBalance.Text = "0.00"
        TextBoxInterestBalance.Text = "0.00"
        TextBoxServiceBalance.Text = "0.00"
    End Sub
#End Region

#Region "buttons"

    ''' <summary>
    ''' Passes the selected account, its selected detail line, the line number text and the detail
    ''' grid to the custom account passbook form, then shows it modally. The detail grid is passed
    ''' by reference, so the form reads the live rows.
    ''' </summary>
    Private Sub ButtonPrintCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonPrintCustom.Click
        Dim idaccount_register, idtrandet As String
        idaccount_register = ""
        idtrandet = ""

        If DataGridViewAccounts.Rows.Count > 0 And DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = CStr(DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value)
            idtrandet = CStr(DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value)

            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            fCustomPassbookAccounts.dgvTrandet_pass = DataGridViewAccountsDetails

            fCustomPassbookAccounts.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Works like the custom passbook handler, but with the ledger form as the target for the same
    ''' account, line and grid.
    ''' </summary>
    Private Sub ButtonLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles ButtonPrintLedger.Click
        Dim idaccount_register, idtrandet As String
        idaccount_register = ""
        idtrandet = ""

        If DataGridViewAccounts.Rows.Count > 0 And DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = CStr(DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value)
            idtrandet = CStr(DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value)

            fLedgerAccounts.idaccount_register_pass = idaccount_register
            fLedgerAccounts.line_number_pass = TextBoxLineNumber.Text
            fLedgerAccounts.idtrandet_pass = idtrandet
            fLedgerAccounts.dgvTrandet_pass = DataGridViewAccountsDetails

            fLedgerAccounts.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Besides the detail line and grid, this handler passes the loans grid and its current row
    ''' index, so the passbook form can read the loan fields from that row.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPassbookLoanCustom.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoans.Rows.Count > 0 And DataGridViewLoansDetails.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
            idtrandet = CStr(DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value)

            fCustomPassbookLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fCustomPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoansDetails
            fCustomPassbookLoans.dgvLoan_pass = DataGridViewLoans
            Dim index As Integer
            index = DataGridViewLoans.CurrentRow.Index
            fCustomPassbookLoans.dgvLoan_row_pass = index
            fCustomPassbookLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Sets loan_history_pass to False, so the ledger form reads the active loan details grid
    ''' rather than the history grid. Only the loans grid row count is checked here.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLedgerLoan.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoans.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
            idtrandet = CStr(DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value)

            fLedgerLoans.loan_history_pass = False
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = DataGridViewLoansDetails
            fLedgerLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Uses the same ledger form with loan_history_pass set to True, the history line number box
    ''' and the history detail grid.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLedgerLoan2.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            fLedgerLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Matches the custom loan passbook handler, but takes its rows from the loan history grids and
    ''' targets the history passbook form.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles ButtonPassbookLoanCustom2.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            fCustomPassbookLoansHistory.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = DataGridViewLoanHistoryDetail

            fCustomPassbookLoansHistory.dgvLoan_pass = DataGridViewLoanHistory
            Dim index As Integer
            index = DataGridViewLoanHistory.CurrentRow.Index
            fCustomPassbookLoansHistory.dgvLoan_row_pass = index
            fCustomPassbookLoansHistory.ShowDialog()

        End If
    End Sub

#End Region

#Region "reset"


    ''' <summary>
    ''' Hands the reload to RefreshClient.
    ''' </summary>
    Private Sub ButtonRefreshClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonRefreshClient.Click
        RefreshClient()
    End Sub

#End Region

#Region "select_index"

    ''' <summary>
    ''' loaded_data keeps selection events raised while the grids are being bound from loading
    ''' details too early.
    ''' </summary>
    Private Sub DataGridViewDebitAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridViewDebitAccounts.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataDebitAccountsDetails()
    End Sub
    ''' <summary>
    ''' Takes the client id from this form and the code and name from fSelectClient's return fields,
    ''' so a client must have been chosen there first.
    ''' </summary>
    Private Sub ButtonStatement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonStatement2.Click

        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return

        fReportClientStatement4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the same three values as the statement handler above, but opens the credit statement
    ''' report instead.
    ''' </summary>
    Private Sub ButtonCreditStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCreditStatement.Click
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return

        fReportClientStatementCredit.ShowDialog()
    End Sub
    Private Function CreateAdapterCommands_Verification_LoansDetails_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String) As MySqlDataAdapter

        Dim myDataAdapter_LoansDetails As New MySqlDataAdapter

        'select command
        myDataAdapter_LoansDetails.SelectCommand = New MySqlCommand(
            "SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td " & _
            "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' " & _
            "GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)

        ' Int16 with size 2 limits the loan id this parameter carries to the range of a 16-bit
        ' integer.
        myDataAdapter_LoansDetails.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myDataAdapter_LoansDetails.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)

        Return myDataAdapter_LoansDetails
    End Function
    ''' <summary>
    ''' Returns each line of the loan posted to one of the four GL ids, with its GL short name and
    ''' code, ordered by document date and then line id.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetailsEdit_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String) As MySqlDataAdapter

        Dim myDataAdapter_LoansDetails As New MySqlDataAdapter

        'select command
        myDataAdapter_LoansDetails.SelectCommand = New MySqlCommand(
            "SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
            "LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
            "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        myDataAdapter_LoansDetails.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myDataAdapter_LoansDetails.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myDataAdapter_LoansDetails.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myDataAdapter_LoansDetails.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myDataAdapter_LoansDetails.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myDataAdapter_LoansDetails
    End Function


    ''' <summary>
    ''' Same lines and filter as the Edit version, but ordered by date and then transaction. That
    ''' order keeps each transaction's lines next to each other for ViewInterest2's row tracking.
    ''' </summary>
    Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String) As MySqlDataAdapter


        Dim myDataAdapter_LoanHistoryDetails As New MySqlDataAdapter

        'select command
        myDataAdapter_LoanHistoryDetails.SelectCommand = New MySqlCommand(
            "SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
            "LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND " & _
            "(td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) " & _
            "ORDER BY t.doc_date,t.idtran", myConn)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myDataAdapter_LoanHistoryDetails
    End Function

    ''' <summary>
    ''' Groups posted lines on the principal, interest and service GLs by document and sums only the
    ''' principal amounts. idtrandet, idtran and idgl4 are not aggregated, so each group reports the
    ''' values of one of its lines.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter


        Dim myDataAdapter_LoanHistoryDetails As New MySqlDataAdapter

        'select command
        myDataAdapter_LoanHistoryDetails.SelectCommand = New MySqlCommand(
            "SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td " & _
            "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
            "LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND " & _
            "(td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) " & _
            "GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myDataAdapter_LoanHistoryDetails.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myDataAdapter_LoanHistoryDetails
    End Function

#End Region

#Region "amortization"
    ''' <summary>
    ''' Opens the amortization schedule for the selected loan only when the loans grid has rows.
    ''' </summary>
    Private Sub ButtonAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonAmortization.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fAmortization.ShowDialog()
        End If

    End Sub

#End Region

#Region "comaker"


    ''' <summary>
    ''' Needs at least one loan row, but passes the client id, not a loan id, to the co-maker form.
    ''' </summary>
    Private Sub ButtonCoMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCoMaker.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If

    End Sub


#End Region


#Region "notes"


    ''' <summary>
    ''' Opens the notes form for the selected loan's id.
    ''' </summary>
    Private Sub ButtonNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonNotes.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            fNotes.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fNotes.ShowDialog()
        End If
    End Sub

#End Region

#Region "datagridview_info"

    ''' <summary>
    ''' Runs for every cell the grid formats. Only maturity cells change the style, and they set the
    ''' colour of the whole row.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
        Handles DataGridViewLoans.CellFormatting

        Dim column_name As String = DataGridViewLoans.Columns(e.ColumnIndex).Name

        If column_name = "maturity" Then
            ' A maturity earlier than the server date turns the row crimson, and any other value
            ' sets it back to black, since rows are reused when formatting runs again.
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If


    End Sub
#End Region

    ''' <summary>
    ''' After the initial load, a new loan selection refills both detail sets, then runs
    ''' ViewInterest.
    ''' </summary>
    Private Sub DataGridViewLoans_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridViewLoans.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()

    End Sub


    ''' <summary>
    ''' Returns without opening the form when no client is loaded or no loan row is current. The
    ''' loan's type, reference, total, dates, terms and amortization are copied from the current row
    ''' into the printing form.
    ''' </summary>
    Private Sub ButtonPrintLoanDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonPrintLoanDetails.Click
        If Client_ID = 0 Then Exit Sub
        If DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub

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
