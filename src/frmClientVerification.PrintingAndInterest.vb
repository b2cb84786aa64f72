' Handles the client verification form's printing buttons, the line-number inputs and the
' recomputation of the selected loan's ledger. Print buttons copy the current grid selection and
' text-box values into fields of fPassbookAccounts, fPassbookLoans, fPrintingPassbookName or
' fReportClientStatement3, then open that form modally. Loan-grid selection changes are ignored
' while loaded_data is False; once it is set they refill the detail grids and call ViewInterest.
' ViewInterest rebuilds the principal, interest, service, payment and balance columns of
' DataGridViewLoansDetails from myDataSetLoansDetails2 and the selected loan row.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Partial Public Class frmClientVerification
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when the accounts grid is empty. The detail id stays an empty string when no
    ''' detail row is selected, and the line number is passed as raw text.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim temp_idaccount_register As String = ""
        Dim temp_idtrandet As String = ""
        If DataGridViewAccounts.Rows.Count > 0 Then
            temp_idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then temp_idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fPassbookAccounts.idaccount_register_pass = temp_idaccount_register
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = temp_idtrandet
            fPassbookAccounts.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Filters keys so the box accepts only digits, backspace (8) and at most one period (46).
    ''' </summary>
    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        ' Any other key is blanked, so the keystroke never reaches the text box.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ""

        End If

        ' A key blanked above no longer has code 46, so this test sees only an allowed period.
        ' InStr returns the position of an existing period, and any nonzero position counts as
        ' True, which rejects a second period.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) Then e.KeyChar = ""
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Val returns 0 for empty text, non-numeric text or "0", so focus stays in the box until a
    ''' nonzero number is entered. For example, "12" passes and "" is held.
    ''' </summary>
    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Exits when Client_ID still holds its default value. It reads row 0 of myDataSetClient's
    ''' first table, so that table needs at least one row.
    ''' </summary>
    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click
        If Client_ID = Nothing Then Exit Sub

        Dim branch_name_pass As String = ""
        Dim group_name_pass As String = ""
        Dim cluster_name_pass As String = ""
        Dim address1_pass As String = ""
        Dim address2_pass As String = ""
        Dim address3_pass As String = ""
        Dim telephone_pass As String = ""
        Dim mobilephone_pass As String = ""

        If Not (IsDBNull(ComboBoxBranch.Text)) Then branch_name_pass = ComboBoxBranch.Text
        If Not (IsDBNull(ComboBoxGroup_Area.Text)) Then group_name_pass = ComboBoxGroup_Area.Text
        If Not (IsDBNull(ComboBoxCluster.Text)) Then cluster_name_pass = ComboBoxCluster.Text

        ' Each address and phone field starts as an empty string and is overwritten only when the
        ' column is not DBNull, so the printing form never receives DBNull.
        address1_pass = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("street")) Then address1_pass = myDataSetClient.Tables(0).Rows(0)("street")
        address2_pass = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("town")) Then address2_pass = myDataSetClient.Tables(0).Rows(0)("town")
        address3_pass = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("city")) Then address3_pass = myDataSetClient.Tables(0).Rows(0)("city")
        telephone_pass = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("telephonehome")) Then telephone_pass = myDataSetClient.Tables(0).Rows(0)("telephonehome")
        mobilephone_pass = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0)("mobilephone")) Then mobilephone_pass = myDataSetClient.Tables(0).Rows(0)("mobilephone")

        fPrintingPassbookName.client_code_pass = TextBoxClientCode.Text
        fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
        fPrintingPassbookName.branch_name_pass = branch_name_pass
        fPrintingPassbookName.group_name_pass = group_name_pass
        fPrintingPassbookName.cluster_name_pass = cluster_name_pass
        fPrintingPassbookName.address1_pass = address1_pass
        fPrintingPassbookName.address2_pass = address2_pass
        fPrintingPassbookName.address3_pass = address3_pass
        fPrintingPassbookName.telephone_pass = telephone_pass
        fPrintingPassbookName.mobilephone_pass = mobilephone_pass
        fPrintingPassbookName.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs for each cell being formatted. Only the "maturity" column acts, and it colours the
    ''' whole row, not just the cell. A maturity earlier than the server date turns the row crimson;
    ''' otherwise the colour is reset to black.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting
        Dim temp_columnname As String
        temp_columnname = DataGridViewLoans.Columns(e.ColumnIndex).Name
        If temp_columnname = "maturity" Then

            ' GetServerDate is called again for every maturity cell that is formatted.
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If
    End Sub


    ''' <summary>
    ''' loaded_data is False while the form is loading data, so selection events raised then are
    ''' skipped.
    ''' </summary>
    Private Sub DataGridViewLoans_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoans.SelectionChanged
        If loaded_data = False Then
            Exit Sub
        End If


        FillDataLoansDetails()

        FillDataLoansDetails2()

        ' ViewInterest runs last because it reads DataGridViewLoansDetails and
        ' myDataSetLoansDetails2.
        ViewInterest()

    End Sub

    ''' <summary>
    ''' Uses the same key filter as TextBoxLineNumber: digits, backspace and one period.
    ''' </summary>
    Private Sub TextBoxLineNumberLoans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ""

        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) Then e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Sends the current loan id, the line number text, the selected detail row's idtrandet_loan
    ''' and the whole myDataSetLoansDetails to the loan passbook form.
    ''' </summary>
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        Dim temp_idloan As String = ""
        Dim temp_idtrandet As String = ""
        If DataGridViewLoans.Rows.Count > 0 Then
            temp_idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            ' Reads CurrentRow of the details grid without checking it for Nothing.
            temp_idtrandet = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value
            fPassbookLoans.idloan_pass = temp_idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fPassbookLoans.idtrandet_pass = temp_idtrandet
            fPassbookLoans.dsLoan_pass = myDataSetLoansDetails
            fPassbookLoans.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The client code and name come from fSelectClient's return fields, not from this form's text
    ''' boxes.
    ''' </summary>
    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click
        fReportClientStatement3.idclient_pass = Client_ID
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub

    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        If loaded_data = False Then
            Exit Sub
        End If
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub

    ''' <summary>
    ''' Clearing loaded_data makes the two SelectionChanged handlers return at once until it is set
    ''' again.
    ''' </summary>
    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.TabIndexChanged
        loaded_data = False
    End Sub

    ''' <summary>
    ''' Recomputes the selected loan's ledger. Row 0 of the details grid holds the release amounts
    ''' and later rows hold payments; the final balances go to the three balance text boxes.
    ''' </summary>
    Private Sub ViewInterest()
        Try
            ' Both datasets must already hold a table; otherwise nothing is changed.
            If myDataSetLoans.Tables.Count <= 0 Then Exit Sub
            If myDataSetLoansDetails2.Tables.Count <= 0 Then Exit Sub

            ' addon and service_add_on decide whether interest and service are added into the
            ' running balance built at the end.
            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False
            If DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If

            RefreshTotals()

            With myDataSetLoansDetails2.Tables(0)
                If .Rows.Count > 0 Then
                    Dim balance As Double = 0
                    Dim interest As Double = 0
                    Dim service As Double = 0
                    Dim doc_type As String = ""
                    Dim is_loan_loan As Boolean = False
                    ' A doc_type of "FL" on the first transaction line marks a loan whose release
                    ' amounts come from posted debits. Other loans get row 0 from the amortization
                    ' total, the service rate and loan_amount.
                    doc_type = myDataSetLoansDetails2.Tables(0).Rows(0)("doc_type")
                    If doc_type = "FL" Then
                        is_loan_loan = True
                    End If

                    ' Zeroes every detail row first, so a column that no transaction line fills
                    ' shows 0 rather than a previous loan's value.
                    For Each RowLoanHist As DataGridViewRow In DataGridViewLoansDetails.Rows
                        RowLoanHist.Cells("principal_loan").Value = 0
                        RowLoanHist.Cells("interest_loan").Value = 0
                        RowLoanHist.Cells("service").Value = 0
                        RowLoanHist.Cells("payment").Value = 0
                    Next


                    Dim glInfo As New GL_INFO
                    Dim idgl41 As String = ""
                    Dim interest_code As String = ""
                    Dim service_code As String = ""
                    Dim dim_on As Boolean = False


                    Dim idloan As Integer
                    If DataGridViewLoans.Rows.Count > 0 Then
                        idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                        dim_on = DataGridViewLoans.CurrentRow.Cells("diminishing").Value


                        idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                        glInfo = GetGLCodeName(idgl41)


                        ' Diminishing loans post interest and service to the _dim GL codes. These
                        ' codes, with idgl41 for principal, are how transaction lines are sorted
                        ' into columns below.
                        If dim_on Then
                            interest_code = glInfo.interest_code_dim
                            service_code = glInfo.service_code_dim
                        Else
                            interest_code = glInfo.interest_code
                            service_code = glInfo.service_code
                        End If


                    End If

                    Dim interest_total As Double = 0
                    If is_loan_loan = False Then

                        ' The interest is written to row 0 only when the amortization total is
                        ' positive; otherwise interest stays 0.
                        interest_total = Get_TotalInterest_FromAmort(idloan)
                        If interest_total > 0 Then
                            interest = interest_total
                            DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = interest
                        End If
                    End If

                    If is_loan_loan = False Then

                        If Not (IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value)) Then

                            balance = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                            Dim temp_svc_rate As Double = 0
                            ' The percentage is turned into a fraction rounded to 4 places before
                            ' use. For example, loan_amount 10,000 at rate 2.5 gives 0.025 and a
                            ' service of 250.00.
                            temp_svc_rate = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                            service = Math.Round(balance * temp_svc_rate, 2)
                        End If
                        DataGridViewLoansDetails.Rows(0).Cells("service").Value = service
                    End If

                    If is_loan_loan = False Then
                        balance = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = balance
                    End If


                    ' Each transaction line is placed in the grid row whose binding-source index
                    ' matches its idtran. This relies on the grid showing the binding source's
                    ' rows in the same order.
                    For row = 0 To .Rows.Count - 1
                        Dim gl4_code As String = vbNullString
                        Dim idgl4 As String = vbNullString
                        Dim idtran As String = vbNullString
                        Dim debit_loan As Double = 0
                        Dim credit_loan As Double = 0


                        If Not IsDBNull(.Rows(row)("debit")) Or Not IsDBNull(.Rows(row)("credit")) Then
                            debit_loan = .Rows(row)("debit")
                            credit_loan = .Rows(row)("credit")
                            idtran = .Rows(row)("idtran")
                            idgl4 = .Rows(row)("idgl4")
                            gl4_code = .Rows(row)("gl4_code")
                        End If

                        ' An unset idtran compares equal to Nothing, so lines whose debit and
                        ' credit are both DBNull are skipped.
                        If idtran <> Nothing Then

                            ' Find returns -1 when idtran is missing, and neither branch below
                            ' runs for it.
                            Dim idtran_index As Integer = myBindingSourceLoansDetails.Find("idtran", idtran)
                            ' For "FL" loans, debits on the release row set the opening balances.
                            ' For other loans, row-0 lines are ignored because row 0 was filled
                            ' above.
                            If is_loan_loan = True AndAlso idtran_index = 0 Then

                                ' Lines posted to a GL id other than the three codes are ignored.
                                Select Case idgl4
                                    Case idgl41
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("principal_loan").Value = debit_loan
                                        balance = debit_loan
                                    Case interest_code
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("interest_loan").Value = debit_loan
                                        interest = debit_loan
                                    Case service_code
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("service").Value = debit_loan
                                        service = debit_loan
                                End Select

                            ElseIf idtran_index > 0 Then

                                ' Lines on later rows are payments: each credit fills its column
                                ' and is subtracted from the matching running balance.
                                Select Case idgl4
                                    Case idgl41
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("principal_loan").Value = credit_loan
                                        balance -= credit_loan
                                    Case interest_code
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("interest_loan").Value = credit_loan
                                        interest -= credit_loan
                                    Case service_code
                                        DataGridViewLoansDetails.Rows(idtran_index).Cells("service").Value = credit_loan
                                        service -= credit_loan
                                End Select

                            End If
                        End If
                    Next
                    ' FormatNumber gives 2 decimals with a leading zero and shows negatives in
                    ' parentheses, so -5 appears as "(5.00)".
                    TextBoxPrincipalBalance.Text = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxInterestBalance.Text = FormatNumber(interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxServiceBalance.Text = FormatNumber(service, 2, TriState.True, TriState.True, TriState.UseDefault)

                    'Recompute Loan slips
                    Dim pay_total As Double = 0
                    ' Each payment row's payment is principal plus interest plus service, rounded
                    ' to 2 places; for example 500 + 120 + 30 = 650.00. A total of 0 or less
                    ' leaves the 0 set by the reset.
                    For Each rowData As DataGridViewRow In DataGridViewLoansDetails.Rows
                        If rowData.Index > 0 Then

                            pay_total = rowData.Cells("principal_loan").Value + rowData.Cells("interest_loan").Value + rowData.Cells("service").Value
                            pay_total = Math.Round(pay_total, 2)
                            If pay_total > 0 Then
                                rowData.Cells("payment").Value = pay_total
                            End If

                        End If
                    Next

                    ' Builds the running balance. Row 0 starts with principal, plus interest when
                    ' addon is True and service when service_add_on is True.
                    With DataGridViewLoansDetails
                        Dim balance_temp As Double = 0
                        Dim amount As Double = 0
                        Dim credit_temp As Double = 0
                        If Not IsDBNull(.Rows(0).Cells("principal_loan").Value) Then
                            amount = .Rows(0).Cells("principal_loan").Value
                        End If
                        If addon Then
                            If Not IsDBNull(.Rows(0).Cells("interest_loan").Value) Then
                                amount += .Rows(0).Cells("interest_loan").Value
                            End If
                        End If
                        If service_add_on Then
                            If Not IsDBNull(.Rows(0).Cells("service").Value) Then
                                amount += .Rows(0).Cells("service").Value
                            End If
                        End If

                        balance_temp = amount
                        .Rows(0).Cells("balance_loan").Value = balance_temp
                        ' Each later row's credit is built from the same parts as row 0, and the
                        ' balance moves by debit_loan minus credit. For example, with addon True,
                        ' row 0 holds 10,000 principal and 1,200 interest, giving 11,200. A row
                        ' paying 800 principal and 100 interest with no debit then gives 10,300.
                        For row = 1 To .Rows.Count - 1
                            If Not IsDBNull(.Rows(row).Cells("principal_loan").Value) Then
                                credit_temp = .Rows(row).Cells("principal_loan").Value
                            End If

                            If addon Then
                                If Not IsDBNull(.Rows(row).Cells("interest_loan").Value) Then
                                    credit_temp += .Rows(row).Cells("interest_loan").Value
                                End If
                            End If
                            If service_add_on Then
                                If Not IsDBNull(.Rows(row).Cells("service").Value) Then
                                    credit_temp += .Rows(row).Cells("service").Value
                                End If
                            End If

                            amount = .Rows(row).Cells("debit_loan").Value
                            .Rows(row).Cells("credit_loan").Value = credit_temp
                            balance_temp += amount - credit_temp
                            DataGridViewLoansDetails.Rows(row).Cells("balance_loan").Value = balance_temp
                            ' item_no numbers the payment rows 1, 2, 3 in grid order.
                            DataGridViewLoansDetails.Rows(row).Cells("item_no").Value = row

                        Next

                    End With


                End If
            End With
        Catch ex As Exception
            ' Any error during the rebuild is shown in a message box. Grid cells already changed
            ' keep their new values.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
