' Lets a clerk pick a client, then hands the client's and account's details to separate printing
' and statement dialogs, and rebuilds a loan's payment history with running balances. ButtonSearch
' stores the chosen client in Client_ID and turns on loaded_data, and the grid selection handlers
' do nothing until that flag is set. The print-name handler reads myDataSetClient, and
' ViewInterest reads myDataSetLoansDetails2 and the current loan row, so both expect those data
' sets to be filled before they run. ViewInterest first seeds row 0 of the details grid with the
' opening amounts, then applies each transaction's debits or credits to the matching row, then
' totals each row and carries a running balance down the grid.
Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification6
    Inherits System.Windows.Forms.Form

    Dim myDataSetClient As New DataSet
    Dim myDataSetLoans As New DataSet
    Dim myBindingSourceLoansDetails As New BindingSource
    Dim myDataSetLoansDetails2 As New DataSet
    ''' <summary>
    ''' Gate for the SelectionChanged handlers: while False they return at once, so grid reloads
    ''' don't trigger detail queries halfway through.
    ''' </summary>
    Dim loaded_data As Boolean
    ''' <summary>
    ''' Zero until a client is chosen; ButtonPrintName stops on zero.
    ''' </summary>
    Dim Client_ID As Integer
    ''' <summary>
    ''' These dialog forms are created once with this form and reused, so any value set on them
    ''' stays until it is set again.
    ''' </summary>
    Dim fPassbookAccounts As New frmPrintingPassbookAccounts
    Dim fPrintingPassbookName As New frmPrintingCustomPassbookName
    Dim fReportClientStatement3 As New frmReportClientStatement3
    Dim fSelectClient As New frmSelectClient
    Dim interest_code As String

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        ' Nothing changes unless the selection dialog returns OK, so cancelling keeps the current
        ' client on screen.
        If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            ' The flag stays False while the header fields change and is set True just before
            ' RefreshClient. Any selection events raised while RefreshClient runs therefore reach
            ' the detail fills.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            ' The returned closed-account flag only picks the label text, for example True shows
            ' "CLOSED ACCOUNT".
            If fSelectClient.closed_account_return Then
                LabelClosedAccount.Text = "CLOSED ACCOUNT"
            Else
                LabelClosedAccount.Text = "ACTIVE"
            End If
            loaded_data = True
            RefreshClient()
        End If

    End Sub
    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        ' Ignores selection changes raised before a client is loaded or after the flag has been
        ' cleared.
        If Not loaded_data Then
            Exit Sub
        End If

        FillDataAccountsDetails()

    End Sub
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        ' Both an account row and a current transaction row must exist. Otherwise the click does
        ' nothing, because the two ids below are read from the current rows.
        If DataGridViewAccounts.Rows.Count > 0 AndAlso DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fPassbookAccounts.idaccount_register_pass = idaccount_register
            ' The line number goes over as raw text. The KeyPress and Validating handlers of this
            ' box limit it to a non-zero decimal number.
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()
        End If

    End Sub

    Private Sub TextBoxLineNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLineNumber.GotFocus
        TextBoxLineNumber.SelectAll()
    End Sub
    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        ' Lets through digits, backspace (8) and the period (46). Any other key is swallowed by
        ' turning it into the null character.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then
            ' A second period is swallowed, so "12.5" can be typed but "12.5." cannot.
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        ' Val gives 0 for empty text, "0" or ".", so any of these keeps focus in the box until a
        ' non-zero value is entered.
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click

        ' Needs a client chosen through ButtonSearch first.
        If Client_ID = 0 Then
            Exit Sub
        End If


        Dim branch_name As String = ""
        Dim group_name As String = ""
        Dim cluster_name As String = ""
        Dim address1 As String
        Dim address2 As String
        Dim address3 As String
        Dim mobilephone As String
        Dim telephone As String


        'Branch
        If Not IsDBNull(ComboBoxBranch.Text) Then
            branch_name = ComboBoxBranch.Text
        End If
        'Group_Area
        If Not IsDBNull(ComboBoxGroup_Area.Text) Then
            group_name = ComboBoxGroup_Area.Text
        End If
        'Cluster
        If Not IsDBNull(ComboBoxCluster.Text) Then
            cluster_name = ComboBoxCluster.Text
        End If

        address1 = ""
        ' The address and phone fields come from row 0 of the client data set, so that set must
        ' already hold the client's row. DBNull fields become empty strings.
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("street")) Then
            address1 = myDataSetClient.Tables(0).Rows(0)("street")
        End If
        address2 = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("town")) Then
            address2 = myDataSetClient.Tables(0).Rows(0)("town")
        End If
        address3 = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("city")) Then
            address3 = myDataSetClient.Tables(0).Rows(0)("city")
        End If

        telephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("telephonehome")) Then
            telephone = myDataSetClient.Tables(0).Rows(0)("telephonehome")
        End If
        mobilephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("mobilephone")) Then
            mobilephone = myDataSetClient.Tables(0).Rows(0)("mobilephone")
        End If

        ' Client code and account name come from the detail text boxes, not from the header boxes
        ' that ButtonSearch fills.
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
    Private Sub DataGridViewLoans_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Dim column_name As String = DataGridViewLoans.Columns(e.ColumnIndex).Name

        ' Only the maturity column is checked. A maturity earlier than the date from GetServerDate
        ' colours the whole row crimson, and any other maturity sets it back to black.
        If column_name = "maturity" Then
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If
    End Sub
    Private Sub TextBoxLineNumberLoans_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLineNumberLoans.GotFocus
        TextBoxLineNumberLoans.SelectAll()
    End Sub
    Private Sub TextBoxLineNumberLoans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        ' Same filter as the passbook line-number box: digits, backspace and at most one period.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub
    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click

        ' Takes the code and name from the last values the selection dialog returned rather than
        ' from the text boxes. Before any search, Client_ID is 0.
        fReportClientStatement3.idclient_pass = Client_ID
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()

    End Sub

    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        If Not loaded_data Then
            Exit Sub
        End If
        ' The two detail fills run before ViewInterest, which reads the details grid and
        ' myDataSetLoansDetails2 that they prepare.
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged
        ' Clears the gate, so selection changes are ignored until ButtonSearch sets loaded_data
        ' again.
        loaded_data = False
    End Sub

    Private Sub ViewInterest()
        Try
            ' Leaves without changing anything if either data set has no table yet, for example
            ' before any client is loaded.
            If myDataSetLoans.Tables.Count <= 0 Then
                Exit Sub
            End If

            If myDataSetLoansDetails2.Tables.Count <= 0 Then
                Exit Sub
            End If

            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False
            If DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If
            ' RefreshTotals runs before the details grid is cleared and rebuilt below.
            RefreshTotals()


            Dim dt As DataTable

            dt = myDataSetLoansDetails2.Tables(0)
            If dt.Rows.Count > 0 Then
                Dim amount_service As Double = 0
                Dim amount_interest As Double = 0
                Dim amount_service_calc As Double
                Dim interest_rate As Double = 0
                Dim service_rate As Double = 0
                Dim principal_bal As Double = 0
                Dim payment As Double = 0
                Dim insurance As Double = 0
                Dim commission As Double = 0
                Dim total_debit As Double = 0
                Dim total_credit As Double = 0
                Dim first_pay As Boolean = False
                Dim doc_type As String = ""

                ' The document type of the first transaction decides the mode. "FL" means the
                ' opening amounts come from that row's debits, and any other type means they come
                ' from the loan record.
                doc_type = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")

                If doc_type = "FL" Then 'Forward Balance Loan
                    first_pay = True
                Else
                    first_pay = False
                End If

                'First of all we clear the data, then we load amortization values

                'Filling GL Codes and Descriptions of Loans
                Dim myGL_INFO As GL_INFO = New GL_INFO
                Dim idloan As Integer
                Dim idgl41_principal As String = ""
                Dim gl_interest_code As String = ""
                Dim gl_service_code As String = ""
                Dim gl_fines_code As String = ""
                Dim diminishing As Boolean = False

                ' Every amount column is reset to 0 so that the credits added below start from
                ' zero rather than from earlier values.
                For Each dr As DataGridViewRow In DataGridViewLoansDetails.Rows
                    dr.Cells("principal_loan").Value = 0
                    dr.Cells("interest_loan").Value = 0
                    dr.Cells("service").Value = 0
                    dr.Cells("fines").Value = 0
                    dr.Cells("payment").Value = 0
                Next

                ' With no loan rows, idloan stays 0 and the GL codes stay empty, so no transaction
                ' matches a GL case below.
                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    idgl41_principal = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                    myGL_INFO = GetGLCodeName(idgl41_principal)
                    ' Diminishing loans use their own interest and service GL codes. The principal
                    ' code is the loan's own idgl41.
                    If diminishing Then
                        gl_interest_code = myGL_INFO.interest_code_dim
                        gl_service_code = myGL_INFO.service_code_dim
                    Else
                        gl_interest_code = myGL_INFO.interest_code
                        gl_service_code = myGL_INFO.service_code
                    End If


                    gl_fines_code = myGL_INFO.fines_code
                End If

                'we follow a valid algorithm for these 3 concepts:
                Dim total_interest_from_amort As Double = 0
                If Not first_pay Then
                    ' For non-FL loans, the opening interest is the total from the amortization
                    ' schedule. It is written to row 0 only when positive, and otherwise the
                    ' interest balance starts at 0.
                    total_interest_from_amort = Get_TotalInterest_FromAmort(idloan)

                    If total_interest_from_amort > 0 Then
                        amount_interest = total_interest_from_amort
                        DataGridViewLoansDetails.Rows.Item(0).Cells("interest_loan").Value = amount_interest
                    End If

                End If


                If Not first_pay Then
                    'SERVICE CALC
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        amount_service_calc = 0.0
                        ' The rate is a percentage turned into a fraction rounded to 4 places, and
                        ' the charge is rounded to cents. Example: loan_amount 10,000 at 2.5 gives
                        ' 0.025, so the service is 250.00. A rate of 1.23456 becomes 0.0123, which
                        ' gives 123.00.
                        amount_service_calc = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        amount_service = Math.Round(principal_bal * amount_service_calc, 2)
                    End If
                    ' Row 0 gets the service amount even when the rate is DBNull, in which case it
                    ' is 0.
                    DataGridViewLoansDetails.Rows.Item(0).Cells("service").Value = amount_service
                End If

                If Not first_pay Then
                    principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    ' Row 0 holds the original loan amount as principal and total_loan_amount as
                    ' the opening balance. The running balance further down starts from that
                    ' balance.
                    DataGridViewLoansDetails.Rows.Item(0).Cells("principal_loan").Value = principal_bal
                    DataGridViewLoansDetails.Rows.Item(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
                End If

                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim gl4_code As String = Nothing
                    Dim idtran As String = Nothing
                    Dim idgl4 As String = Nothing
                    Dim debit As Double = 0
                    Dim credit As Double = 0

                    ' Rows whose debit and credit are both DBNull leave idtran as Nothing, so the
                    ' check below skips them.
                    If Not IsDBNull(dt.Rows(i).Item("debit")) Or Not IsDBNull(dt.Rows(i).Item("credit")) Then
                        debit = dt.Rows(i).Item("debit")
                        credit = dt.Rows(i).Item("credit")
                        idtran = dt.Rows(i).Item("idtran")
                        gl4_code = dt.Rows(i).Item("idgl4")
                        idgl4 = dt.Rows(i).Item("gl4_code")
                    End If

                    If idtran <> Nothing Then 'if not find, returns -1
                        ' The position found in the binding source is used directly as the grid
                        ' row index, so the grid rows must be in the same order as the binding
                        ' source.
                        Dim position As Integer = myBindingSourceLoansDetails.Find("idtran", idtran)
                        ' For an FL loan, row 0 is the release row: its debits set the opening
                        ' principal, interest and service. Every later row takes credits off those
                        ' balances. Example: a principal debit of 10,000 on row 0, then credits of
                        ' 1,000 and 1,500, leaves principal_bal at 7,500.
                        If first_pay = True AndAlso position = 0 Then

                            Select Case gl4_code
                                Case idgl41_principal
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("principal_loan").Value = debit
                                    principal_bal = debit
                                Case gl_interest_code
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("interest_loan").Value = debit
                                    amount_interest = debit
                                Case gl_service_code
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("service").Value = debit
                                    amount_service = debit
                            End Select

                        ElseIf position >= 0 Then

                            ' Later rows add credits to the row's amount and take them off the
                            ' running balance. Example: an interest balance of 600 with a credit
                            ' of 200 leaves 400.
                            Select Case gl4_code
                                Case idgl41_principal
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("principal_loan").Value += credit
                                    principal_bal -= credit
                                Case gl_interest_code
                                    If credit > 0 Then
                                        DataGridViewLoansDetails.Rows.Item(position).Cells("interest_loan").Value += credit
                                        amount_interest -= credit
                                    End If
                                    If debit > 0 Then 'Interest can only be reversed (by mistake), but never debited
                                        DataGridViewLoansDetails.Rows.Item(position).Cells("interest_loan").Value = debit
                                        amount_interest += debit
                                    End If
                                Case gl_service_code
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("service").Value += credit
                                    amount_service -= credit
                                Case gl_fines_code
                                    ' Fines credits are shown on the row but change none of the
                                    ' three balance fields.
                                    DataGridViewLoansDetails.Rows.Item(position).Cells("fines").Value += credit
                            End Select
                        End If

                    End If

                Next

                ' Two decimals with a leading zero, and negatives in parentheses: -50 shows as
                ' "(50.00)".
                TextBoxPrincipalBalance.Text = FormatNumber(principal_bal, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxInterestBalance.Text = FormatNumber(amount_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceBalance.Text = FormatNumber(amount_service, 2, TriState.True, TriState.True, TriState.UseDefault)


                'TOTALS
                Dim row_total As Double = 0
                For Each dr As DataGridViewRow In DataGridViewLoansDetails.Rows
                    If dr.Index > 0 Then '<<<handle destroyes cell first value
                        ' A row's payment is its principal plus interest plus service plus fines,
                        ' rounded to cents. Example: 1,000 + 120 + 25 + 0 = 1,145.00. A row whose
                        ' total is zero or less keeps the payment of 0 set by the reset.
                        row_total = dr.Cells("principal_loan").Value + dr.Cells("interest_loan").Value + dr.Cells("service").Value + dr.Cells("fines").Value
                        row_total = Math.Round(row_total, 2)
                        If row_total > 0 Then
                            dr.Cells("payment").Value = row_total
                        End If
                    End If
                Next

                'BALANCE
                'Balance column
                With DataGridViewLoansDetails

                    ' The running balance starts from row 0's balance_loan, which is
                    ' total_loan_amount for non-FL loans.
                    Dim prev_balance As Double = DataGridViewLoansDetails.Rows.Item(0).Cells("balance_loan").Value
                    Dim debit_loan As Double = 0
                    Dim credit_loan As Double = 0


                    ' Starts at row 1 because row 0 is the opening row. Example: an opening
                    ' balance of 12,000 and a row with principal 1,000 and debit_loan 0 gives a
                    ' balance of 11,000.
                    For x As Integer = 1 To .Rows.Count - 1
                        If Not IsDBNull(.Rows.Item(x).Cells("principal_loan").Value) Then
                            ' When principal_loan is DBNull, credit_loan keeps the value from the
                            ' previous row.
                            credit_loan = .Rows.Item(x).Cells("principal_loan").Value
                        End If
                        debit_loan = .Rows.Item(x).Cells("debit_loan").Value

                        .Rows.Item(x).Cells("credit_loan").Value = credit_loan
                        prev_balance += debit_loan - credit_loan
                        DataGridViewLoansDetails.Rows.Item(x).Cells("balance_loan").Value = prev_balance
                        ' Item numbers count from 1 on the first row after the opening row.
                        DataGridViewLoansDetails.Rows.Item(x).Cells("item_no").Value = x
                        total_debit += .Rows.Item(x).Cells("debit_loan").Value  'total de cuota
                        total_credit += .Rows.Item(x).Cells("credit_loan").Value
                    Next

                End With

                TextBoxDebitBalance.Text = FormatNumber(total_debit, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxCreditBalance.Text = FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault)

            End If
            dt = Nothing


        Catch ex As Exception
            ' Any error while rebuilding is shown in a message box titled with the form's caption.
            ' The grid keeps whatever was written before the error.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
