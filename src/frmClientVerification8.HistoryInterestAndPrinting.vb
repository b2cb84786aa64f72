' Recomputes the amount columns of the loan-history detail grid from posted ledger lines, and
' opens report, passbook and ledger dialogs fed from the current rows of the form's grids.
' ViewInterest2 first zeroes the detail grid's amount cells. For loans that are not fast loans it
' then seeds the first row with the loan amount, the amortization interest and a service charge.
' After that it adds each ledger line's net amount into the grid row found by its transaction id.
' The print handlers copy the current loan or account id, the current detail id, the typed line
' number and the grid into fields of a dialog object before showing it modally. Several functions
' build MySQL adapters that select posted, non-cancelled lines of one loan.
Imports MySql.Data

Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the history detail grid's principal, interest, service, fines and payment cells and
    ''' the two second balance text boxes; it returns nothing. It reads the current row of
    ''' DataGridViewLoanHistory for the loan id, the diminishing flag and the principal GL, so that
    ''' grid's selection must match the loaded detail tables. Any exception is shown in a message
    ''' box and the grid is left partly updated.
    ''' </summary>
    Private Sub ViewInterest2()
        Try
            ' Both datasets must already be filled; if either has no table the method leaves
            ' without a message and changes nothing.
            If Me.myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
            If Me.myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Exit Sub
            Dim dtb As DataTable = Me.myDataSetLoanHistoryDetails2.Tables(0)
            If dtb.Rows.Count > 0 Then
                Dim total_principal_2 As Double = 0
                Dim total_interest_2 As Double = 0
                Dim total_service_2 As Double = 0
                Dim total_fines_2 As Double = 0

                Dim total_principal_payment_2 As Double = 0
                Dim total_interest_payment_2 As Double = 0
                Dim total_service_payment_2 As Double = 0
                Dim total_fines_payment_2 As Double = 0

                Dim total_total_2 As Double
                Dim fast_loan_2 As Boolean = False

                Dim type_of_loan_2 As String = ""
                ' Only the first detail row's doc_type decides the mode: exactly "FL" sets
                ' fast_loan_2, which skips all opening balances and lets ledger lines land on row
                ' 0 too.
                type_of_loan_2 = Me.myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type")
                If type_of_loan_2 = "FL" Then fast_loan_2 = True

                Dim dr2 As DataGridViewRow
                ' The amount cells are reset before anything is added because the loop below uses
                ' += on them; without this, a second call would double every balance.
                For Each dr2 In Me.DataGridViewLoanHistoryDetail.Rows
                    dr2.Cells("principal_hd").Value = 0
                    dr2.Cells("interest_hd").Value = 0
                    dr2.Cells("service_h").Value = 0
                    dr2.Cells("fines_h").Value = 0
                Next

                Dim gl2 As GL_INFO
                gl2 = New GL_INFO
                Dim principal_id_2 As String = ""
                Dim interest_id_2 As String = ""
                Dim service_id_2 As String = ""
                Dim diminishing_2 As Boolean = False
                Dim fines_id_2 As String = ""
                Dim loan_id_2 As Integer
                ' With an empty history grid the GL ids stay empty strings and loan_id_2 stays 0,
                ' so no ledger line matches a GL case below.
                If Me.DataGridViewLoanHistory.Rows.Count > 0 Then
                    loan_id_2 = Me.DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    diminishing_2 = Me.DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                    principal_id_2 = Me.DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                    gl2 = GetGLCodeName(principal_id_2)
                    ' A diminishing loan uses the GL_INFO codes ending in _dim for interest and
                    ' service; fines use the same code either way.
                    If diminishing_2 = True Then
                        interest_id_2 = gl2.interest_code_dim
                        service_id_2 = gl2.service_code_dim
                    Else
                        interest_id_2 = gl2.interest_code
                        service_id_2 = gl2.service_code
                    End If
                    fines_id_2 = gl2.fines_code
                End If

                Dim interest_amount_2 As Double = 0
                ' The amortization total becomes the opening interest on row 0 only when it is
                ' positive; later ledger lines reduce it through the += below.
                If fast_loan_2 = False Then
                    interest_amount_2 = Get_TotalInterest_FromAmort(loan_id_2)
                    If interest_amount_2 > 0 Then
                        total_interest_2 = interest_amount_2
                        Me.DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = total_interest_2
                    End If
                End If
                If fast_loan_2 = False Then
                    ' Rate is a percentage rounded to four decimals before use, then the charge is
                    ' rounded to cents; e.g. loan 10,000 at rate 2.5 gives 0.025 and a service
                    ' charge of 250.00. If the rate is DBNull the charge stays 0, but row 0 is
                    ' still written.
                    If Not IsDBNull(Me.DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) Then
                        total_principal_2 = Me.DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                        Dim service_percent2 As Double = 0
                        service_percent2 = Math.Round(Me.DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100, 4)
                        total_service_2 = Math.Round(total_principal_2 * service_percent2, 2)
                    End If
                    Me.DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = total_service_2
                End If
                If fast_loan_2 = False Then
                    ' Row 0 always shows the full loan amount for non-fast loans, and
                    ' total_principal_2 restarts from it before the ledger lines are added.
                    total_principal_2 = Me.DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    Me.DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = total_principal_2
                End If

                Dim sum_debit2 As Double
                Dim sum_credit2 As Double

                Dim count_loan As Integer = 0

                Dim idtran2 As String
                Dim gl_id2 As String
                Dim idloan_detail2 As Integer

                ' Starts at -1, which Find never returns for a matched row, so the first matched
                ' line always clears the payment trackers.
                Dim last_detail2 As Integer = -1
                For count_loan = 0 To dtb.Rows.Count - 1

                    gl_id2 = Nothing
                    idloan_detail2 = Nothing
                    idtran2 = Nothing
                    sum_debit2 = 0
                    sum_credit2 = 0
                    ' A line is read when either debit or credit is present; lines with both
                    ' missing leave idtran2 empty and are skipped by the next test.
                    If Not IsDBNull(dtb.Rows(count_loan).Item("debit")) Or Not IsDBNull(dtb.Rows(count_loan).Item("credit")) Then
                        sum_debit2 = dtb.Rows(count_loan).Item("debit")
                        sum_credit2 = dtb.Rows(count_loan).Item("credit")
                        idtran2 = dtb.Rows(count_loan).Item("idtran")
                        gl_id2 = dtb.Rows(count_loan).Item("idgl4")
                    End If

                    ' Comparing a String with Nothing treats Nothing as an empty string, so lines
                    ' with no transaction id are ignored.
                    If idtran2 <> Nothing Then
                        ' Find gives the index of the first binding-source row with this idtran,
                        ' or -1; that index is used as the grid row index, so the grid must show
                        ' the binding source's rows in the same order.
                        idloan_detail2 = Me.myBindingSourceLoanHistoryDetails.Find("idtran", idtran2)
                        ' For non-fast loans a match on row 0 is skipped, so row 0 keeps only the
                        ' seeded opening balances; fast loans accept row 0.
                        If fast_loan_2 = True Or idloan_detail2 <> 0 Then
                            If idloan_detail2 >= 0 Then
                                ' The trackers restart whenever the target grid row changes, so
                                ' lines of one transaction must arrive consecutively; if a
                                ' transaction reappears after another one, its payment figure
                                ' restarts.
                                If idloan_detail2 <> last_detail2 Then
                                    total_principal_payment_2 = 0
                                    total_interest_payment_2 = 0
                                    total_service_payment_2 = 0
                                    total_fines_payment_2 = 0
                                    last_detail2 = idloan_detail2
                                End If
                                ' The first matching case wins, so if two GL ids are equal only
                                ' the earlier column receives the line. A line whose GL matches
                                ' none still rewrites payment_h with the current trackers.
                                Select Case gl_id2
                                    Case principal_id_2
                                        ' Principal, interest and service add debit minus credit,
                                        ' so a payment lowers the balance; e.g. a credit of 1,000
                                        ' with no debit lowers that row's principal by 1,000.
                                        Me.DataGridViewLoanHistoryDetail.Rows(idloan_detail2).Cells("principal_hd").Value += sum_debit2 - sum_credit2
                                        total_principal_2 += sum_debit2 - sum_credit2
                                        ' The payment variables keep only the credit of the latest
                                        ' line for their GL, not a running sum, and are reset when
                                        ' the grid row changes. payment_h combines the latest
                                        ' credit seen in that row for each of the four GLs.
                                        total_principal_payment_2 = sum_credit2
                                    Case interest_id_2
                                        Me.DataGridViewLoanHistoryDetail.Rows(idloan_detail2).Cells("interest_hd").Value += sum_debit2 - sum_credit2
                                        total_interest_2 += sum_debit2 - sum_credit2
                                        total_interest_payment_2 = sum_credit2
                                    Case service_id_2
                                        Me.DataGridViewLoanHistoryDetail.Rows(idloan_detail2).Cells("service_h").Value += sum_debit2 - sum_credit2
                                        total_service_2 += sum_debit2 - sum_credit2
                                        total_service_payment_2 = sum_credit2
                                    Case fines_id_2
                                        ' Fines use the opposite sign, credit minus debit, and the
                                        ' row total further down subtracts fines to match.
                                        Me.DataGridViewLoanHistoryDetail.Rows(idloan_detail2).Cells("fines_h").Value += sum_credit2 - sum_debit2
                                        total_fines_2 += sum_credit2 - sum_debit2
                                        total_fines_payment_2 = sum_credit2
                                End Select
                                ' Rewritten after every matched line; e.g. a row with a principal
                                ' credit of 1,000 and an interest credit of 150 ends with
                                ' payment_h 1,150.00.
                                Me.DataGridViewLoanHistoryDetail.Rows(idloan_detail2).Cells("payment_h").Value = Math.Round(total_principal_payment_2 + total_interest_payment_2 + total_service_payment_2 + total_fines_payment_2, 2)
                            End If
                        End If
                    End If
                Next

                ' Interest and service totals are the opening amounts plus the net of every
                ' matched line, including row 0 lines for fast loans.
                Me.TextBoxInterestBalance2.Text = FormatNumber(total_interest_2, 2, True, True)
                Me.TextBoxServiceBalance2.Text = FormatNumber(total_service_2, 2, True, True)

                total_total_2 = 0

                Dim dr As DataGridViewRow
                ' This second pass overwrites payment_h with the negated row net when it is
                ' positive. E.g. principal -1,000, interest -150, service 0, fines 0 sums to
                ' -1,150, giving 1,150.00. Rows whose net is zero or positive, such as a seeded
                ' row 0, keep the value from the first pass.
                For Each dr In Me.DataGridViewLoanHistoryDetail.Rows
                    total_total_2 = dr.Cells("principal_hd").Value + dr.Cells("interest_hd").Value + dr.Cells("service_h").Value - dr.Cells("fines_h").Value
                    total_total_2 = Math.Round(total_total_2 * -1, 2)
                    If total_total_2 > 0 Then dr.Cells("payment_h").Value = total_total_2
                Next
            End If
            dtb = Nothing
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the five first balance boxes; the second interest and service boxes filled by
    ''' ViewInterest2 are left as they are.
    ''' </summary>
    Private Sub RefreshTotals()
        Me.TextBoxCreditBalance.Text = "0.00"
        Me.TextBoxDebitBalance.Text = "0.00"
        Me.TextBoxPrincipalBalance.Text = "0.00"
        Me.TextBoxInterestBalance.Text = "0.00"
        Me.TextBoxServiceBalance.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Client images load only when this button is pressed.
    ''' </summary>
    Private Sub ButtonShowImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub


    ''' <summary>
    ''' Opens the loan passbook for the selected history loan and detail line. Nothing happens
    ''' unless both history grids have rows. The line number is passed as the raw text typed for the
    ''' loan history.
    ''' </summary>
    Private Sub ButtonPrintLoanHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoanHistory.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewLoanHistory.Rows.Count > 0 And Me.DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = Me.DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = Me.DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value
            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = Me.TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            ' Hands the history detail grid to the custom loan passbook's field before the
            ' passbook dialog is shown.
            fCustomPassbookLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fPassbookLoans.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for account passbooks: the selected account register id, its current detail
    ''' line and the accounts detail grid go to the custom account passbook.
    ''' </summary>
    Private Sub ButtonPrintCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintCustom.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewAccounts.Rows.Count > 0 And Me.DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = Me.DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = Me.DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = Me.TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            fCustomPassbookAccounts.dgvTrandet_pass = Me.DataGridViewAccountsDetails
            fCustomPassbookAccounts.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same account register, detail line and line number as the custom passbook, but
    ''' sends them to the ledger dialog.
    ''' </summary>
    Private Sub ButtonLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLedger.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewAccounts.Rows.Count > 0 And Me.DataGridViewAccountsDetails.Rows.Count > 0 Then
            idaccount_register = Me.DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = Me.DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fLedgerAccounts.idaccount_register_pass = idaccount_register
            fLedgerAccounts.line_number_pass = Me.TextBoxLineNumber.Text
            fLedgerAccounts.idtrandet_pass = idtrandet
            fLedgerAccounts.dgvTrandet_pass = Me.DataGridViewAccountsDetails
            fLedgerAccounts.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The loans grid and its current row index are passed as well, so the dialog can read the
    ''' loan's own columns from that row.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPassbookLoanCustom.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewLoans.Rows.Count > 0 And Me.DataGridViewLoansDetails.Rows.Count > 0 Then
            idloan = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = Me.DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value
            fCustomPassbookLoans.line_number_pass = Me.TextBoxLineNumberLoans.Text
            fCustomPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = Me.DataGridViewLoansDetails
            fCustomPassbookLoans.dgvLoan_pass = Me.DataGridViewLoans
            Dim row_number As Integer = Me.DataGridViewLoans.CurrentRow.Index
            fCustomPassbookLoans.dgvLoan_row_pass = row_number
            fCustomPassbookLoans.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' The loan ledger dialog is shared with the history print below; loan_history_pass set to
    ''' False tells it that the detail grid comes from the current loans view.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLedgerLoan.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewLoans.Rows.Count > 0 Then
            idloan = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
            idtrandet = Me.DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value
            fLedgerLoans.loan_history_pass = False
            fLedgerLoans.line_number_pass = Me.TextBoxLineNumberLoans.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = Me.DataGridViewLoansDetails
            fLedgerLoans.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same ledger dialog with loan_history_pass set to True, fed from the history grids and the
    ''' history line number.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLedgerLoan2.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewLoanHistory.Rows.Count > 0 And Me.DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = Me.DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = Me.DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value
            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = Me.TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fLedgerLoans.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' History counterpart of the custom loan passbook; it gets the history grids and the selected
    ''' history row index.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPassbookLoanCustom2.Click
        Dim idloan As String = ""
        Dim idtrandet As String = ""
        If Me.DataGridViewLoanHistory.Rows.Count > 0 And Me.DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = Me.DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
            idtrandet = Me.DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value
            fCustomPassbookLoansHistory.line_number_pass = Me.TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = Me.DataGridViewLoanHistoryDetail
            fCustomPassbookLoansHistory.dgvLoan_pass = Me.DataGridViewLoanHistory
            Dim row_number As Integer = Me.DataGridViewLoanHistory.CurrentRow.Index
            ' The history passbook uses the line number typed for the loan history.
            fCustomPassbookLoansHistory.dgvLoan_row_pass = row_number
            fCustomPassbookLoansHistory.ShowDialog()
        End If
    End Sub

    Private Sub ButtonRefreshClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefreshClient.Click
        RefreshClient()
    End Sub

    ''' <summary>
    ''' Selection events are ignored until loaded_data is set, so filling the grid does not trigger
    ''' detail loads midway.
    ''' </summary>
    Private Sub DataGridViewDebitAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDebitAccounts.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataDebitAccountsDetails()
    End Sub

    Private Sub ButtonStatement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement2.Click
        ' The client id comes from this form, while the code and name come from the last selection
        ' returned by fSelectClient.
        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement4.ShowDialog()
    End Sub

    Private Sub ButtonCreditStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreditStatement.Click
        ' Same inputs as the statement above, sent to the credit statement dialog.
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return
        fReportClientStatementCredit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Groups lines by document type and number, so each document gives one row. Debit and credit
    ''' sum only the principal GL's amounts, and documents without principal lines show 0. Columns
    ''' outside the grouping, such as idtrandet, come from one line of each group.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetails_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String) As MySqlClient.MySqlDataAdapter
        Dim da As New MySqlClient.MySqlDataAdapter
        da.SelectCommand = New MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' @idloan is bound only to the source column "idloan" with no value, so its Value must be
        ' set before Fill; being Int16, the id must fit a 16-bit integer.
        da.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        da.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        Return da
    End Function
    ''' <summary>
    ''' Returns one row per ledger line for five GLs, including interest receivable, with the GL
    ''' short name and code joined in, ordered by document date then line id.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetailsEdit_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String, ByVal interest_receivable_id As String) As MySqlClient.MySqlDataAdapter
        Dim da As New MySqlClient.MySqlDataAdapter
        da.SelectCommand = New MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@interest_receivable_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        da.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        da.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        da.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        da.SelectCommand.Parameters.AddWithValue("@interest_receivable_id", interest_receivable_id)
        da.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        da.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)
        Return da
    End Function
    ''' <summary>
    ''' Ungrouped lines for four GLs, ordered by date then transaction, carrying idtran, idgl4,
    ''' debit, credit and doc_type, the columns ViewInterest2's loop reads.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String, ByVal fines_id As String) As MySqlClient.MySqlDataAdapter
        Dim da As New MySqlClient.MySqlDataAdapter
        da.SelectCommand = New MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,t.idtran", myConn)
        da.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        da.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        da.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        da.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        da.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)
        Return da
    End Function
    ''' <summary>
    ''' Grouped per document like the first adapter, but restricted to three GLs. Debit and credit
    ''' still sum only principal lines, and idgl4 shows one line's GL per group.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlClient.MySqlDataAdapter
        Dim da As New MySqlClient.MySqlDataAdapter
        da.SelectCommand = New MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        da.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        da.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        da.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        da.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return da
    End Function

    ''' <summary>
    ''' Amortization opens only when a loan row exists and takes that row's id.
    ''' </summary>
    Private Sub ButtonAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAmortization.Click
        If Me.DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fAmortization.ShowDialog()
        End If
    End Sub

    Private Sub ButtonCoMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCoMaker.Click
        If Me.DataGridViewLoans.Rows.Count > 0 Then
            ' The co-maker dialog receives the client id, not the loan, though at least one loan
            ' row is still required.
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If
    End Sub
    Private Sub ButtonNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNotes.Click
        If Me.DataGridViewLoans.Rows.Count > 0 Then
            ' Notes are keyed by the selected loan's id.
            fNotes.Loan_ID_pass = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fNotes.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Colors the whole row, not just the cell, when the maturity column is formatted. A maturity
    ''' earlier than GetServerDate turns crimson and any other value black. GetServerDate is called
    ''' on every formatting event of that column.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting
        Dim strColumnName As String = Me.DataGridViewLoans.Columns(e.ColumnIndex).Name
        If strColumnName = "maturity" Then
            If e.Value < GetServerDate() Then
                Me.DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                Me.DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads both detail sets and then the interest view, in that order. DoEvents between steps
    ''' lets pending window messages, repaints included, be processed, so other handlers can run
    ''' before the next step.
    ''' </summary>
    Private Sub DataGridViewLoans_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoans.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataLoansDetails()
        Application.DoEvents()
        FillDataLoansDetails2()
        Application.DoEvents()
        ViewInterest()
        Application.DoEvents()
    End Sub

    Private Sub ButtonPrintLoanDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoanDetails.Click
        ' Needs a chosen client and a current loan row; otherwise it returns without a message.
        If Client_ID = 0 Then Exit Sub
        If Me.DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub
        ' Seven cells of the current loan row are copied as they are into the passbook details
        ' dialog before it is shown.
        fPrintingPassbookLoanDetails.loan_type_pass = Me.DataGridViewLoans.CurrentRow.Cells("short_name").Value
        fPrintingPassbookLoanDetails.loan_reference_pass = Me.DataGridViewLoans.CurrentRow.Cells("doc_num1").Value
        fPrintingPassbookLoanDetails.total_loan_pass = Me.DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
        fPrintingPassbookLoanDetails.granted_pass = Me.DataGridViewLoans.CurrentRow.Cells("date_granted").Value
        fPrintingPassbookLoanDetails.maturity_pass = Me.DataGridViewLoans.CurrentRow.Cells("maturity").Value
        fPrintingPassbookLoanDetails.terms_pass = Me.DataGridViewLoans.CurrentRow.Cells("terms").Value
        fPrintingPassbookLoanDetails.amortization_pass = Me.DataGridViewLoans.CurrentRow.Cells("amortization").Value
        fPrintingPassbookLoanDetails.ShowDialog()

    End Sub
End Class
