Imports MySql.Data.MySqlClient


Partial Public Class frmClientVerification7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds 0, the Integer default, until a client is chosen in fSelectClient.
    ''' </summary>
    Dim Client_ID As Integer    ' current client_id
    '---------------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------

    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        ' The image is shown for Client_ID, which is 0 before any client is selected.
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Lets pending window messages run, such as the repaint after the dialog closes,
            ' before the header fields change.
            Application.DoEvents()
            loaded_data = False
            ' do not allow event SelectionChanged to load client_id details, becasue it will be loaded at end of block
            Client_ID = fSelectClient.Idclient_return

            ' show the client code and name
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return

            ' show if the account is closed
            If fSelectClient.closed_account_return Then
                LabelClosedAccount.Text = "CLOSED ACCOUNT"
            Else : LabelClosedAccount.Text = "ACTIVE"
            End If

            ' Turned back on before RefreshClient, so SelectionChanged events raised from then on
            ' load details again.
            loaded_data = True
            RefreshClient()
        End If
    End Sub

    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataAccountsDetails()
    End Sub


    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' printing variables save then if printing need to be repeated, the data can be called back into the form
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""

        If DataGridViewAccounts.Rows.Count > 0 AndAlso DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
            ' A current row is needed in both the accounts grid and the details grid.
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value

            fPassbookAccounts.idaccount_register_pass = idaccount_register
            ' The line number is passed as the text typed, after the digit and decimal point
            ' filter below.
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()

        End If
    End Sub

    Private Sub TextBoxLineNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLineNumber.GotFocus
        TextBoxLineNumber.SelectAll()
    End Sub
    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        ' Only digits, Backspace (8) and the decimal point (46) are kept. Any other character is
        ' blanked.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ""
        End If
        ' Only one decimal point is allowed in the line number.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        ' An empty or zero line number keeps focus in the box.
        If Trim(TextBoxLineNumber.Text) = "" OrElse Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click
        ' Client_ID compared with Nothing means 0, so nothing is printed before a client is
        ' selected.
        If Client_ID = Nothing Then Exit Sub

        Dim branch_name As String = ""
        If IsDBNull(ComboBoxBranch.Text) = False Then
            branch_name = ComboBoxBranch.Text
        End If

        Dim group_name As String = ""
        If IsDBNull(ComboBoxGroup_Area.Text) = False Then
            group_name = ComboBoxGroup_Area.Text
        End If

        Dim cluster_name As String = ""
        If IsDBNull(ComboBoxCluster.Text) = False Then
            cluster_name = ComboBoxCluster.Text
        End If

        Dim address1 As String = ""
        ' The address fields come from the first row of the client data set. DBNull values print
        ' as empty text.
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("street")) = False Then
            address1 = myDataSetClient.Tables(0).Rows(0).Item("street")
        End If
        Dim address2 As String = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("town")) = False Then
            address2 = myDataSetClient.Tables(0).Rows(0).Item("town")
        End If
        Dim address3 As String = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("city")) = False Then
            address3 = myDataSetClient.Tables(0).Rows(0).Item("city")
        End If
        Dim telephone As String = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("telephonehome")) = False Then
            telephone = myDataSetClient.Tables(0).Rows(0).Item("telephonehome")
        End If
        Dim mobilephone As String = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("mobilephone")) = False Then
            mobilephone = myDataSetClient.Tables(0).Rows(0).Item("mobilephone")
        End If

        ' The code and name sent here come from TextBoxClientCode and TextBoxAccountName, not the
        ' header boxes.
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

    Private Sub DataGridViewLoans_CellFormatting( _
               ByVal sender As System.Object, _
               ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)

        Dim columnName As String = DataGridViewLoans.Columns(e.ColumnIndex).Name

        If columnName = "maturity" Then
            ' The whole row turns crimson once the maturity date is earlier than the server's date
            ' rather than the local clock.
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
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click
        fReportClientStatement3.idclient_pass = Client_ID
        ' The statement takes code and name from the last selection dialog result, matching
        ' Client_ID set from the same dialog.
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub

    '***************************************************************************************************************************
    '*************************************************************************************** LOANS SUB PANEL
    '***************************************************************************************************************************

    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub

    '******************************************************************************************************************************

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged
        ' look to refresh when the sub tab is being use

        loaded_data = False

    End Sub

    Private Sub ViewInterest()
        Try

            ' The method leaves quietly when either data set has no table loaded yet.
            If myDataSetLoans.Tables.Count <= 0 Then
                Exit Sub
            End If

            If myDataSetLoansDetails2.Tables.Count <= 0 Then
                Exit Sub
            End If

            '*** get data from datagridview loans - diminishing, addon
            Dim addon As Boolean = False    ' t 1 true
            Dim service_add_on As Boolean = False    ' tbl 1 true
            ' data for this record of loan - idloan -  does not have transaction header
            If DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If

            '*** clear the totals data lables
            RefreshTotals()

            '*** get data from databse - mysql

            ' values to calculate interest to be used for data entry
            Dim loan_amount, interest_value, pay_value, service_value As Double
            Dim total_debit_loan, total_credit_loan As Double

            Dim myDataTableLoansDetails2 As DataTable = myDataSetLoansDetails2.Tables(0)   ' amortisation table
            ' With no amortisation rows, no balances or totals are written, and the labels stay
            ' cleared by RefreshTotals.
            If myDataTableLoansDetails2.Rows.Count > 0 Then     ' check that table containd records

                loan_amount = 0
                interest_value = 0
                service_value = 0
                total_debit_loan = 0
                total_credit_loan = 0
                Dim FlatRateLoan As Boolean = False
                Dim doc_type As String = ""

                ' The loan type is read from the first amortisation row only.
                doc_type = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")    ' get the value for this loan selected for Transactions
                If doc_type = "FL" Then
                    FlatRateLoan = True
                Else : FlatRateLoan = False  ' 2 OCT 2017
                End If


                ' if interest already exists then align accordingly
                '      get interest to show as a guide for posting
                '      'calculate service fee
                Dim myRowDetails As DataGridViewRow

                ' The reset keeps amounts from a previously selected loan out of the layout. It
                ' also gives the += lines below a starting value of 0.
                For Each myRowDetails In DataGridViewLoansDetails.Rows    ' initialise controls - data entry
                    myRowDetails.Cells("principal_loan").Value = 0
                    myRowDetails.Cells("interest_loan").Value = 0
                    myRowDetails.Cells("service").Value = 0
                    myRowDetails.Cells("fines").Value = 0
                    myRowDetails.Cells("payment").Value = 0
                Next

                '*** get the variables reqired specific for diminishing ***
                ' only get data when role has being selected
                Dim stock_code As String = ""
                ' This local hides the class-level interest_code, so the field is not changed by
                ' this method.
                Dim interest_code As String = ""
                Dim service_code As String = ""
                Dim gl4_code As String = ""

                Dim gl41_info As GL_INFO = Nothing
                Dim idloan As Integer
                Dim diminishing As Boolean = False

                If DataGridViewLoans.Rows.Count > 0 Then    ' use current row
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                    ' get the gl codes from the 4th order gl account or generate default codes
                    stock_code = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                    gl41_info = GetGLCodeName(stock_code)
                    ' Diminishing loans post interest and service to their own codes. The fines
                    ' code is the same for both kinds.
                    If diminishing = True Then
                        interest_code = gl41_info.interest_code_dim
                        service_code = gl41_info.service_code_dim
                    Else
                        interest_code = gl41_info.interest_code
                        service_code = gl41_info.service_code

                    End If
                    gl4_code = gl41_info.fines_code

                End If
                '*** initialise, in case user wants to calculate
                Dim total_interest As Double = 0

                If FlatRateLoan = False Then
                    total_interest = Get_TotalInterest_FromAmort(idloan)
                    ' Interest from the amortisation is placed on row 0 only when it is above
                    ' zero.
                    If total_interest > 0 Then     ' check existing interest
                        interest_value = total_interest   ' if interest exists then use it to align to budget, total interest_value will be done with datagridviewloaded_row validating
                        DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = interest_value
                    End If
                End If

                If FlatRateLoan = False Then
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        loan_amount = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        Dim parameter_principal As Double = 0
                        ' The service rate is a percentage turned into a fraction rounded to 4
                        ' places. The amount is rounded to 2. Example: rate 2.5 and loan 10,000
                        ' give 0.025 and 250.00.
                        parameter_principal = System.Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        service_value = System.Math.Round(loan_amount * parameter_principal, 2)
                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = service_value
                End If

                If FlatRateLoan = False Then
                    ' show the principal balance
                    loan_amount = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    ' Row 0 shows the loan amount as principal and the total loan amount as its
                    ' balance.
                    DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = loan_amount    ' since counter is 0 based and not recording the info on myRowDetails
                    DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value    ' since counter is 0 based and not recording the info on myRowDetails
                End If

                ' show when the dataset is completed, then the program will attempt to add interest when data grid loaded row is completed
                Dim row_idtran, row_idgl4, row_gl4_code As String
                Dim row_debit, row_credit As Double ' assign data base values after being checked for null before loading
                For i = 0 To myDataTableLoansDetails2.Rows.Count - 1

                    row_idgl4 = Nothing
                    row_gl4_code = Nothing
                    row_idtran = Nothing
                    row_debit = 0
                    row_credit = 0
                    If Not IsDBNull(myDataTableLoansDetails2.Rows(i).Item("debit")) Or Not IsDBNull(myDataTableLoansDetails2.Rows(i).Item("credit")) Then
                        row_debit = myDataTableLoansDetails2.Rows(i).Item("debit")
                        row_credit = myDataTableLoansDetails2.Rows(i).Item("credit")
                        row_idtran = myDataTableLoansDetails2.Rows(i).Item("idtran")
                        row_idgl4 = myDataTableLoansDetails2.Rows(i).Item("idgl4")
                        row_gl4_code = myDataTableLoansDetails2.Rows(i).Item("gl4_code")
                    End If

                    ' Rows where both debit and credit are DBNull keep row_idtran as Nothing and
                    ' are skipped. In a VB string comparison an empty idtran equals Nothing, so it
                    ' is skipped as well.
                    If row_idtran <> Nothing Then

                        ' Find returns -1 when the transaction is not in the binding source, and
                        ' such lines are then skipped. The index it returns is used directly as a
                        ' grid row, so the binding source and the grid rows must stay in the same
                        ' order.
                        Dim row_index As Integer = myBindingSourceLoansDetails.Find("idtran", row_idtran) ' look for the index, if first being loaded with no interest
                        ' begin data entry - entered as in the excel sheet
                        If FlatRateLoan = True AndAlso row_index = 0 Then ' for first row - initialise values - in case  interest does not exist
                            Select Case row_idgl4
                                Case stock_code
                                    DataGridViewLoansDetails.Rows(row_index).Cells("principal_loan").Value = row_debit
                                    loan_amount = row_debit
                                Case interest_code
                                    DataGridViewLoansDetails.Rows(row_index).Cells("interest_loan").Value = row_debit
                                    interest_value = row_debit
                                Case service_code
                                    DataGridViewLoansDetails.Rows(row_index).Cells("service").Value = row_debit
                                    service_value = row_debit
                            End Select
                        ElseIf row_index >= 0 Then
                            ' Select Case takes the first matching code. If two GL codes are
                            ' equal, the earlier Case wins and the later one never receives
                            ' amounts.
                            Select Case row_idgl4
                                Case stock_code
                                    ' Adding to the cell rather than replacing it lets several
                                    ' credit lines of one transaction sum into a single grid row,
                                    ' which starts at 0 from the reset loop.
                                    DataGridViewLoansDetails.Rows(row_index).Cells("principal_loan").Value += row_credit
                                    ' Example: a 10,000.00 opening debit followed by credits of
                                    ' 1,000.00 and 500.00 leaves a principal balance of 8,500.00.
                                    loan_amount = loan_amount - row_credit
                                Case interest_code
                                    If row_credit > 0 Then
                                        DataGridViewLoansDetails.Rows(row_index).Cells("interest_loan").Value += row_credit
                                        interest_value = interest_value - row_credit
                                    End If
                                    ' An interest debit replaces the cell value but raises the
                                    ' remaining interest balance. Example: balance 300.00, credit
                                    ' 100.00, then debit 50.00 leaves 250.00.
                                    If row_debit > 0 Then
                                        DataGridViewLoansDetails.Rows(row_index).Cells("interest_loan").Value = row_debit
                                        interest_value = interest_value + row_debit
                                    End If
                                Case service_code
                                    DataGridViewLoansDetails.Rows(row_index).Cells("service").Value += row_credit
                                    service_value = service_value - row_credit
                                ' Fines are only shown per row. No fines balance is kept.
                                Case gl4_code
                                    DataGridViewLoansDetails.Rows(row_index).Cells("fines").Value += row_credit
                            End Select
                        End If
                    End If
                Next

                ' show interest remainder, service remainder as balance to be paid
                TextBoxPrincipalBalance.Text = FormatNumber(loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxInterestBalance.Text = FormatNumber(interest_value, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceBalance.Text = FormatNumber(service_value, 2, TriState.True, TriState.True, TriState.UseDefault)

                ' show the payment
                pay_value = 0
                ' Row 0 is the opening row and is left out of payments. Payment is principal plus
                ' interest plus service plus fines, rounded to 2 places, e.g. 1,000 + 150 + 20 + 0
                ' = 1,170.00. A result of zero or less leaves the 0 set by the reset loop.
                For Each RowPayment As DataGridViewRow In DataGridViewLoansDetails.Rows
                    If RowPayment.Index > 0 Then
                        pay_value = RowPayment.Cells("principal_loan").Value + RowPayment.Cells("interest_loan").Value + RowPayment.Cells("service").Value + RowPayment.Cells("fines").Value
                        pay_value = System.Math.Round(pay_value, 2)
                        If pay_value > 0 Then
                            RowPayment.Cells("payment").Value = pay_value
                        End If
                    End If
                Next

                ' check that the reducing schedule shows the balance properly
                '* check the balance from the debit and credit 

                ' check each row statement

                Dim running_loan_amount As Double = DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value    ' running loan amout
                Dim debit_amount As Double = 0  ' amount last used for debit
                Dim credit_amount As Double = 0 ' amount last used for credit


                '*** (Loan Received) monitor the total balance remaining from the running loan amount i.e., add any amount that is debited and substract any amount credited on the principal loan
                ' done for condition run for flat rate or reducing balance rate

                'changes of columns from debit et to debit_loan, credit_loan, balance_loan

                For EachRow = 1 To DataGridViewLoansDetails.Rows.Count - 1

                    ' When principal_loan is DBNull, credit_amount keeps the value from the
                    ' previous row.
                    If Not IsDBNull(DataGridViewLoansDetails.Rows(EachRow).Cells("principal_loan").Value) Then
                        credit_amount = DataGridViewLoansDetails.Rows(EachRow).Cells("principal_loan").Value    ' get the amount credited 
                    End If
                    debit_amount = DataGridViewLoansDetails.Rows(EachRow).Cells("debit_loan").Value    ' get the amount debited, for borrowing more funds
                    DataGridViewLoansDetails.Rows(EachRow).Cells("credit_loan").Value = credit_amount   ' show the amount credited


                    ' Example: start 10,000.00, debit 0, credit 1,000.00 gives 9,000.00. Then a
                    ' debit of 2,000.00 with no credit gives 11,000.00.
                    running_loan_amount = running_loan_amount + (debit_amount - credit_amount)
                    DataGridViewLoansDetails.Rows(EachRow).Cells("balance_loan").Value = running_loan_amount   ' present the running balance
                    DataGridViewLoansDetails.Rows(EachRow).Cells("item_no").Value = EachRow   ' present the running balance

                    total_debit_loan = total_debit_loan + DataGridViewLoansDetails.Rows(EachRow).Cells("debit_loan").Value
                    total_credit_loan = total_credit_loan + DataGridViewLoansDetails.Rows(EachRow).Cells("credit_loan").Value

                Next


                ' show year totals
                TextBoxDebitBalance.Text = FormatNumber(total_debit_loan, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxCreditBalance.Text = FormatNumber(total_credit_loan, 2, TriState.True, TriState.True, TriState.UseDefault)


            End If
            ' Only the local reference is cleared. myDataSetLoansDetails2 still holds the table.
            myDataTableLoansDetails2 = Nothing

        Catch ex As Exception
            ' Any error stops the layout where it happened and shows the message, so the grid may
            ' be only partly filled.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

End Class
