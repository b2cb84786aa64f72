' Drives the client verification form's search, accounts and loans tabs. Picking a client in a
' selection dialog sets Client_ID and the header fields, then RefreshClient reloads the data. The
' loaded_data flag makes the grids' SelectionChanged handlers skip their detail loads until that
' refresh has started. Print, passbook, statement and image buttons copy the current client,
' account or transaction values into properties of other dialogs and show them modally.
' ViewInterest rebuilds the loan ledger grid from the transaction rows in myDataSetLoansDetails2,
' splitting each posting by general-ledger code into principal, interest, interest receivable,
' service and fines, then fills the balance boxes and running balances.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays 0 until a client is chosen through ButtonSearch; ButtonPrintName treats 0 as no client
    ''' selected.
    ''' </summary>
    Private Client_ID As Integer

#Region "NAVIGATION BUTTONS"
    Private Sub ButtonViewImage_Click(sender As Object, e As EventArgs) Handles ButtonViewImage.Click
        ' Passes whatever Client_ID holds, which is 0 if no search has been made yet.
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click

        If fSelectClient.ShowDialog = DialogResult.OK Then
            ' Lets pending window messages run, such as repainting where the selection dialog was,
            ' before the slower reload starts.
            Application.DoEvents()
            ' Turned off while the header fields change, so any grid SelectionChanged fired
            ' meanwhile returns before loading details.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            If fSelectClient.closed_account_return Then
                LabelClosedAccount.Text = "CLOSED ACCOUNT"
            Else
                LabelClosedAccount.Text = "ACTIVE"
            End If
            ' Turned back on before RefreshClient, so selection changes raised while the grids
            ' reload do fill their detail grids.
            loaded_data = True

            RefreshClient()
        End If

    End Sub
#End Region
#Region "ACCOUNTS TAB"
    Private Sub DataGridViewAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewAccounts.SelectionChanged
        ' loaded_data is False during a search and after a tab index change, and detail loading is
        ' skipped then.
        If Not loaded_data Then Return
        FillDataAccountsDetails()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        ' Runs only when the accounts grid has rows. The transaction id stays an empty string when
        ' the details grid has no current row.
        If DataGridViewAccounts.Rows.Count > 0 Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
                idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            End If

            fPassbookAccounts.idaccount_register_pass = idaccount_register
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()
        End If
    End Sub

    Private Sub TextBoxLineNumber_GotFocus(sender As Object, e As EventArgs) Handles TextBoxLineNumber.GotFocus
        TextBoxLineNumber.SelectAll()
    End Sub
    Private Sub TextBoxLineNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress

        ' ASCII 8 is backspace and 46 is the period. Any other key that is not a numeric character
        ' is swallowed by replacing it with the null character.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ChrW(0)
        End If

        ' Allows a single decimal point: with "12.5" already in the box, another "." is
        ' suppressed.
        If Asc(e.KeyChar) = 46 AndAlso InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) <> 0 Then
            e.KeyChar = ChrW(0)
        End If

    End Sub

    Private Sub ButtonPrintingSetup_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBoxLineNumber_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxLineNumber.Validating
        ' Val reads the leading number of the text, so "", "0" and "0.0" all give 0. Cancelling
        ' keeps focus in the box until a nonzero line number is entered.
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ButtonPrintName_Click(sender As Object, e As EventArgs) Handles ButtonPrintName.Click
        ' Returns when no client has been searched yet, since the client dataset row read below
        ' would not belong to a selection.
        If Client_ID = 0 Then Return
        Dim branch_name As String
        Dim group_name As String
        Dim cluster_name As String

        branch_name = ""
        If Not IsDBNull(ComboBoxBranch.Text) Then branch_name = ComboBoxBranch.Text
        group_name = ""
        If Not IsDBNull(ComboBoxGroup_Area.Text) Then group_name = ComboBoxGroup_Area.Text
        cluster_name = ""
        If Not IsDBNull(ComboBoxCluster.Text) Then cluster_name = ComboBoxCluster.Text

        Dim address1 As String
        Dim address2 As String
        Dim address3 As String
        Dim telephone As String
        Dim mobilephone As String

        address1 = ""
        ' Address and phone values come from the first row of the first table of myDataSetClient.
        ' Each one falls back to an empty string when the column holds DBNull.
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("street")) Then address1 = myDataSetClient.Tables(0).Rows(0).Item("street")
        address2 = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("town")) Then address2 = myDataSetClient.Tables(0).Rows(0).Item("town")
        address3 = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("city")) Then address3 = myDataSetClient.Tables(0).Rows(0).Item("city")
        telephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("telephonehome")) Then telephone = myDataSetClient.Tables(0).Rows(0).Item("telephonehome")
        mobilephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("mobilephone")) Then mobilephone = myDataSetClient.Tables(0).Rows(0).Item("mobilephone")

        ' Code and account name come from this tab's text boxes, not from the search header
        ' fields.
        fPrintingPassbookName.client_code_pass = TextBoxClientCode.Text
        fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
        fPrintingPassbookName.branch_name_pass = branch_name
        fPrintingPassbookName.group_name_pass = group_name
        fPrintingPassbookName.cluster_name_pass = cluster_name
        fPrintingPassbookName.address1_pass = address1
        fPrintingPassbookName.address2_pass = address2
        fPrintingPassbookName.address3_pass = address3
        fPrintingPassbookName.telephone_pass = telephone
        fPrintingPassbookName.mobilephone_pass = mobilephone
        fPrintingPassbookName.ShowDialog()
    End Sub
#End Region

#Region "LOANS TAB"
    Private Sub DataGridViewLoans_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim col_name As String = DataGridViewLoans.Columns(e.ColumnIndex).Name

        If col_name = "maturity" Then
            ' The whole row, not just the cell, is coloured. A maturity date earlier than the
            ' server date turns the row crimson, otherwise black. The server date is fetched again
            ' each time a maturity cell is formatted.
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If

    End Sub
    Private Sub TextBoxLineNumberLoans_GotFocus(sender As Object, e As EventArgs) Handles TextBoxLineNumberLoans.GotFocus
        TextBoxLineNumberLoans.SelectAll()
    End Sub

    Private Sub TextBoxLineNumberLoans_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress

        ' Same filter as the accounts line-number box: digits, backspace and at most one period.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ChrW(0)
        End If

        If Asc(e.KeyChar) = 46 AndAlso InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) <> 0 Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ButtonStatement_Click(sender As Object, e As EventArgs) Handles ButtonStatement.Click
        ' Code and name are read from the selection dialog's last returned values, so they match
        ' the most recent search, not the text boxes.
        fReportClientStatement3.idclient_pass = Client_ID
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub

    Private Sub DataGridViewLoanHistory_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        ' no events triggered when loading form
        If Not loaded_data Then Return
        ' Three loads run in this order on every history selection, but only after loaded_data has
        ' been set.
        FillDataLoanHistoryDetails()

        FillDataLoanHistoryDetails2()
        ViewInterest2()

    End Sub

    Private Sub TabControl1_TabIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.TabIndexChanged
        ' Clears the gate flag, so SelectionChanged handlers stay inactive until the next search
        ' sets it again.
        loaded_data = False
    End Sub


    ''' <summary>
    ''' Recomputes the ledger shown in DataGridViewLoansDetails for the loan selected in
    ''' DataGridViewLoans. It assumes the details grid rows line up with
    ''' myBindingSourceLoansDetails, so that an index found there addresses the same grid row. Any
    ''' exception is reported in a message box titled with the form's caption.
    ''' </summary>
    Private Sub ViewInterest()

        Try

            ' Both datasets must already hold a table; otherwise nothing is recalculated.
            If myDataSetLoans.Tables.Count <= 0 Then Return
            If myDataSetLoansDetails2.Tables.Count <= 0 Then Return

            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False

            If DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If

            ' RefreshTotals runs before any ledger cell is rewritten.
            RefreshTotals()

            With myDataSetLoansDetails2.Tables(0)
                If .Rows.Count > 0 Then
                    Dim loan_amount As Double = 0
                    Dim interest As Double = 0
                    Dim service As Double = 0
                    Dim fines As Double = 0
                    Dim interest_loan As Double
                    Dim interest_receivable As Double = 0

                    Dim service_rate As Double = 0
                    Dim interest_rate As Double = 0
                    Dim total_loan_amount As Double = 0

                    Dim balance As Double = 0
                    Dim debit As Double = 0
                    Dim credit As Double = 0

                    Dim doc_type As String

                    Dim gl_interest As String
                    Dim gl_service As String
                    Dim gl_fines As String
                    Dim gl_interest_receivable As String

                    Dim diminishing As Boolean = False

                    doc_type = ""
                    ' The first transaction row's doc_type decides the mode: "FL" means
                    ' diminishing, and any other value means the amounts are taken from the loan
                    ' record and the amortization total.
                    doc_type = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")
                    If doc_type = "FL" Then
                        diminishing = True
                    Else
                        diminishing = False
                    End If

                    Dim row As DataGridViewRow
                    ' Every computed column starts at 0, so the += steps below add to a clean
                    ' value and payment stays 0 where nothing is posted.
                    For Each row In DataGridViewLoansDetails.Rows
                        row.Cells("principal_loan").Value = 0
                        row.Cells("interest_loan").Value = 0
                        row.Cells("service").Value = 0
                        row.Cells("fines").Value = 0
                        row.Cells("payment").Value = 0
                    Next

                    Dim gl_loan_info As GL_INFO
                    Dim idloan As Integer
                    Dim idgl41 As String
                    Dim diminishing_loan As Boolean

                    gl_loan_info = New GL_INFO()
                    idgl41 = ""
                    gl_interest = ""
                    gl_service = ""
                    gl_fines = ""
                    diminishing_loan = False
                    gl_interest_receivable = ""
                    ' GL codes come from the loan's principal account idgl41. The diminishing
                    ' column of the loan picks the *_dim interest and service codes. This flag is
                    ' separate from the doc_type flag above.
                    If DataGridViewLoans.Rows.Count > 0 Then
                        idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                        diminishing_loan = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                        idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                        gl_loan_info = GetGLCodeName(idgl41)
                        If diminishing_loan Then
                            gl_interest = gl_loan_info.interest_code_dim
                            gl_service = gl_loan_info.service_code_dim
                        Else
                            gl_interest = gl_loan_info.interest_code
                            gl_service = gl_loan_info.service_code
                        End If
                        gl_fines = gl_loan_info.fines_code

                        gl_interest_receivable = gl_loan_info.interest_receivable_code
                    End If

                    interest_loan = 0

                    If Not diminishing Then
                        ' In non-diminishing mode, interest comes from the amortization total for
                        ' the loan and is written on row 0 only when it is positive.
                        interest_loan = Get_TotalInterest_FromAmort(idloan)
                        If interest_loan > 0 Then
                            interest = interest_loan

                            DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = interest
                        End If
                    End If

                    'Service
                    If Not diminishing Then
                        If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                            loan_amount = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                            Dim service_rate_final_loan As Double = 0
                            ' The percentage rate is rounded to 4 places before use. For example,
                            ' a loan of 10,000 at rate 2.5 gives 0.025 and a service charge of
                            ' 250.00. With a DBNull rate, service stays 0.
                            service_rate_final_loan = Math.Round((DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100), 4)
                            service = Math.Round((loan_amount * service_rate_final_loan), 2)

                        End If

                        DataGridViewLoansDetails.Rows(0).Cells("service").Value = service
                    End If

                    If Not diminishing Then
                        loan_amount = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        ' Row 0 holds the release: principal from loan_amount and the starting
                        ' balance from total_loan_amount, which seeds the running balance further
                        ' down.
                        DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = loan_amount
                        DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
                    End If

                    Dim index_row As Integer
                    Dim idgl4 As String
                    Dim gl4_code As String
                    Dim idtran As String
                    Dim debit_val As Double
                    Dim credit_val As Double
                    Dim index_gldetails As Integer


                    ' Walks every posting in the transaction table, and each posting is applied to
                    ' the grid row whose idtran matches.
                    For index_row = 0 To .Rows.Count - 1

                        idgl4 = Nothing
                        gl4_code = Nothing
                        idtran = Nothing
                        debit_val = 0
                        credit_val = 0

                        ' A row counts as a posting when debit or credit is not DBNull. idtran is
                        ' left Nothing otherwise, so the row is skipped below.
                        If Not IsDBNull(.Rows(index_row).Item("debit")) Or _
                            Not IsDBNull(.Rows(index_row).Item("credit")) Then

                            debit_val = .Rows(index_row).Item("debit")
                            credit_val = .Rows(index_row).Item("credit")

                            idtran = .Rows(index_row).Item("idtran")

                            idgl4 = .Rows(index_row).Item("idgl4")
                            gl4_code = .Rows(index_row).Item("gl4_code")
                        End If

                        ' A String compared with Nothing in VB is also equal to "", so an empty
                        ' idtran is skipped as well.
                        If Not idtran = Nothing Then
                            ' BindingSource.Find returns -1 when no row has this idtran, and such
                            ' postings fall through without effect.
                            index_gldetails = myBindingSourceLoansDetails.Find("idtran", idtran)

                            Select Case True
                                ' Diminishing mode only: postings on the first grid row are the
                                ' release. Their debit amounts replace the cell values and set the
                                ' running totals rather than adding to them.
                                Case diminishing AndAlso index_gldetails = 0
                                    ' Select Case takes the first matching code, so if two GL
                                    ' codes are equal, the earlier case (principal, then interest)
                                    ' wins.
                                    Select Case idgl4
                                        Case idgl41
                                            DataGridViewLoansDetails.Rows(index_gldetails).Cells("principal_loan").Value = debit_val
                                            loan_amount = debit_val
                                        Case gl_interest
                                            DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_loan").Value = debit_val
                                            interest = debit_val

                                        Case gl_interest_receivable
                                            DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_receivable").Value = debit_val
                                            interest_receivable = debit_val

                                        Case gl_service
                                            DataGridViewLoansDetails.Rows(index_gldetails).Cells("service").Value = debit_val
                                            service = debit_val
                                    End Select
                                Case Else

                                    If index_gldetails >= 0 Then

                                        Select Case idgl4
                                            Case idgl41
                                                ' Principal credits accumulate in the row's cell and
                                                ' reduce loan_amount. For example, 10,000 less
                                                ' credits of 1,000 and 500 leaves 8,500.
                                                DataGridViewLoansDetails.Rows(index_gldetails).Cells("principal_loan").Value += credit_val
                                                loan_amount -= credit_val
                                            Case gl_interest
                                                ' Interest credits and debits both increase the
                                                ' interest total. A debit replaces the cell value,
                                                ' while a credit adds to it.
                                                If credit_val > 0 Then
                                                    DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_loan").Value += credit_val
                                                    interest += credit_val
                                                End If
                                                If debit_val > 0 Then
                                                    DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_loan").Value = debit_val
                                                    interest += debit_val
                                                End If
                                            Case gl_service
                                                ' Service credits add to the cell and reduce the
                                                ' outstanding service total.
                                                DataGridViewLoansDetails.Rows(index_gldetails).Cells("service").Value += credit_val
                                                service -= credit_val


                                            Case gl_fines
                                                ' Fines are only shown per row; they feed the
                                                ' payment column but no balance box.
                                                DataGridViewLoansDetails.Rows(index_gldetails).Cells("fines").Value += credit_val
                                            Case gl_interest_receivable
                                                ' Interest receivable rises with credits and falls
                                                ' with debits, both in the cell and in the total.
                                                If credit_val > 0 Then
                                                    DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_receivable").Value += credit_val
                                                    interest_receivable += credit_val
                                                End If
                                                If debit_val > 0 Then
                                                    DataGridViewLoansDetails.Rows(index_gldetails).Cells("interest_receivable").Value -= debit_val
                                                    interest_receivable -= debit_val
                                                End If
                                        End Select

                                    End If

                            End Select
                        End If
                    Next

                    ' FormatNumber with two decimals, a leading zero and parentheses for
                    ' negatives, so -12.5 shows as (12.50).
                    TextBoxPrincipalBalance.Text = FormatNumber(loan_amount, 2, TriState.True, TriState.True)
                    TextBoxInterestBalance.Text = FormatNumber(interest, 2, TriState.True, TriState.True)
                    TextBoxIRBalance.Text = FormatNumber(interest_receivable, 2, TriState.True, TriState.True)
                    TextBoxServiceBalance.Text = FormatNumber(service, 2, TriState.True, TriState.True)

                    Dim total_payment As Double = 0

                    For Each row In DataGridViewLoansDetails.Rows
                        ' Row 0 is the release row and gets no payment. Later rows sum principal,
                        ' interest, service and fines, rounded to 2 decimals, and write the sum
                        ' only if positive.
                        If row.Index > 0 Then
                            total_payment = row.Cells("principal_loan").Value + _
                            row.Cells("interest_loan").Value + row.Cells("service").Value + row.Cells("fines").Value
                            total_payment = Math.Round(total_payment, 2)
                            If total_payment > 0 Then
                                row.Cells("payment").Value = total_payment
                            End If
                        End If
                    Next

                    With DataGridViewLoansDetails
                        ' Running balance starting from row 0's balance. Each later row adds
                        ' debit_loan and subtracts its principal as credit_loan. For example,
                        ' 12,000 with principal payments of 1,000 and 1,500 gives 11,000 and then
                        ' 9,500.
                        Dim loan_bal As Double = DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value
                        Dim debit_loan_val As Double = 0
                        Dim credit_loan_val As Double = 0
                        For index_row = 1 To .Rows.Count - 1
                            ' A DBNull principal leaves credit_loan_val holding the previous row's
                            ' value, because the variable is not reset inside the loop.
                            If Not IsDBNull(.Rows(index_row).Cells("principal_loan").Value) Then
                                credit_loan_val = .Rows(index_row).Cells("principal_loan").Value
                            End If
                            debit_loan_val = .Rows(index_row).Cells("debit_loan").Value
                            .Rows(index_row).Cells("credit_loan").Value = credit_loan_val
                            loan_bal += debit_loan_val - credit_loan_val
                            DataGridViewLoansDetails.Rows(index_row).Cells("balance_loan").Value = loan_bal
                            ' Rows are renumbered by position, starting at 1 after the release
                            ' row.
                            DataGridViewLoansDetails.Rows(index_row).Cells("item_no").Value = index_row
                            debit += .Rows(index_row).Cells("debit_loan").Value
                            credit += .Rows(index_row).Cells("credit_loan").Value
                        Next
                    End With

                    ' Debit and credit totals cover rows 1 onward only; row 0's amounts are not
                    ' included.
                    TextBoxDebitBalance.Text = FormatNumber(debit, 2, TriState.True, TriState.True)
                    TextBoxCreditBalance.Text = FormatNumber(credit, 2, TriState.True, TriState.True)

                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub
#End Region


End Class
