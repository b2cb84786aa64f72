' Handles client lookup on the verification form and rebuilds loan detail grids from
' general-ledger transaction rows. Picking a client in a selection dialog sets Client_ID and the
' header boxes, then RefreshClient reloads the form. Selection changes in the accounts and
' loan-history grids refill their detail grids, but only while the shared loaded_data flag is
' True; a tab change clears it and a client search sets it again. ViewInterest and ViewInterest2
' read transaction rows from a detail dataset, map each one to a grid row by finding its idtran in
' a binding source, and sort its amount into the principal, interest, service or fines column by
' comparing its GL id with codes looked up from the loan's idgl41. From those columns they derive
' balances and per-row payments. The other buttons copy values into another form's fields and then
' open that form modally.
Partial Public Class frmClientVerification4
    Inherits Form

    ''' <summary>
    ''' loaded_data is False only while the ID and header text are assigned. It is set back to True
    ''' before RefreshClient runs, so any grid SelectionChanged raised by that refresh goes on to
    ''' fill details. DoEvents lets pending window messages run once the dialog has closed.
    ''' </summary>
    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        If fSelectClient.ShowDialog() = DialogResult.OK Then
            Application.DoEvents()
            loaded_data = False
            Client_ID = CInt(fSelectClient.Idclient_return)
            TextBoxClientCodeHead.Text = CStr(fSelectClient.client_code_return)
            TextBoxClientNameHead.Text = CStr(fSelectClient.client_name_return)
            loaded_data = True
            RefreshClient()
        End If
    End Sub

    ''' <summary>
    ''' Skips filling whenever loaded_data is False, for example after a tab change, so details are
    ''' rebuilt only after a client search has re-enabled it.
    ''' </summary>
    Private Sub DataGridViewAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataAccountsDetails()
    End Sub

    ''' <summary>
    ''' At least one account row must exist, and its current row supplies the account id. The detail
    ''' grid is optional: with no current detail row, idtrandet stays an empty string. The values
    ''' are passed through the passbook form's fields before it is shown modally.
    ''' </summary>
    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""
        If DataGridViewAccounts.Rows.Count > 0 Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fPassbookAccounts.idaccount_register_pass = idaccount_register
            fPassbookAccounts.line_number_pass = Me.TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, backspace (8) and the period (46); replacing any other key with Chr(0)
    ''' suppresses it. A period is also suppressed when the text already has one, because InStr
    ''' returns its nonzero position, which converts to True. For example, with "12.5" in the box,
    ''' typing "." finds position 3 and is dropped.
    ''' </summary>
    Private Sub TextBoxLineNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(Me.TextBoxLineNumber.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Keeps focus in the box whenever Val reads the text as 0. That covers an empty box, "0" and
    ''' ".", while "3" or "2.5" pass.
    ''' </summary>
    Private Sub TextBoxLineNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        If Val(Me.TextBoxLineNumber.Text) = 0 Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Does nothing until a client has been chosen, so Client_ID must be nonzero.
    ''' </summary>
    Private Sub ButtonPrintName_Click(sender As Object, e As EventArgs) Handles ButtonPrintName.Click
        If Client_ID = 0 Then Exit Sub
        Dim street As String
        Dim town As String
        Dim city As String
        Dim telephone As String
        Dim mobilephone As String
        Dim branch_name As String = ""
        If Not IsDBNull(ComboBoxBranch.Text) Then branch_name = ComboBoxBranch.Text
        Dim group_name As String = ""
        If Not IsDBNull(ComboBoxGroup_Area.Text) Then group_name = ComboBoxGroup_Area.Text
        Dim cluster_name As String = ""
        If Not IsDBNull(ComboBoxCluster.Text) Then cluster_name = ComboBoxCluster.Text
        street = ""
        ' The address and phone fields come from row 0 of the first table in myDataSetClient, so
        ' that dataset must already hold the selected client's record. Each DBNull column becomes
        ' an empty string.
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("street")) Then street = myDataSetClient.Tables(0).Rows(0).Item("street")
        town = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("town")) Then town = myDataSetClient.Tables(0).Rows(0).Item("town")
        city = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("city")) Then city = myDataSetClient.Tables(0).Rows(0).Item("city")
        telephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("telephonehome")) Then telephone = myDataSetClient.Tables(0).Rows(0).Item("telephonehome")
        mobilephone = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("mobilephone")) Then mobilephone = myDataSetClient.Tables(0).Rows(0).Item("mobilephone")

        ' All values reach the printing form through its fields, which must be set before
        ' ShowDialog because the form reads them when it opens.
        fPrintingPassbookName.client_code_pass = TextBoxClientCode.Text
        fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
        fPrintingPassbookName.branch_name_pass = branch_name
        fPrintingPassbookName.group_name_pass = group_name
        fPrintingPassbookName.cluster_name_pass = cluster_name

        fPrintingPassbookName.address1_pass = street
        fPrintingPassbookName.address2_pass = town
        fPrintingPassbookName.address3_pass = city

        fPrintingPassbookName.telephone_pass = telephone
        fPrintingPassbookName.mobilephone_pass = mobilephone

        fPrintingPassbookName.ShowDialog()
    End Sub

    ''' <summary>
    ''' For the maturity column, a date earlier than the server date turns the whole row crimson,
    ''' and any other date resets it to black. Setting DefaultCellStyle on the row, not the cell,
    ''' colours every cell in it. GetServerDate is called once for each maturity cell that is
    ''' formatted.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim FieldName As String = DataGridViewLoans.Columns(e.ColumnIndex).Name
        Select Case FieldName
            Case "maturity"
                'Set formmating ON DUE DATE
                If e.Value < GetServerDate() Then
                    DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
                Else
                    DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Uses the same digit, backspace and single-period filter as TextBoxLineNumber_KeyPress, here
    ''' for the loans line-number box.
    ''' </summary>
    Private Sub TextBoxLineNumberLoans_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(Me.TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The id comes from Client_ID, but the code and name come from the selection dialog's last
    ''' returned values, so both describe the client from the latest search.
    ''' </summary>
    Private Sub ButtonStatement_Click(sender As Object, e As EventArgs) Handles ButtonStatement.Click
        fReportClientStatement3.idclient_pass = Client_ID
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub

    ''' <summary>
    ''' ViewInterest2 runs after both fill calls because it overwrites amount cells in
    ''' DataGridViewLoanHistoryDetail using myDataSetLoanHistoryDetails2.
    ''' </summary>
    Private Sub DataGridViewLoanHistory_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2
    End Sub

    ''' <summary>
    ''' Clearing loaded_data turns off both SelectionChanged handlers until something sets it True
    ''' again, as ButtonSearch_Click does.
    ''' </summary>
    Private Sub TabControl1_TabIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.TabIndexChanged
        Me.loaded_data = False
    End Sub

    ''' <summary>
    ''' Rebuilds the loan detail grid for the current loan. Row 0 is the opening row, and each later
    ''' row is filled from matched transactions. The method exits quietly when either dataset has no
    ''' tables, and any exception is reported in a message box titled with the form's caption.
    ''' </summary>
    Private Sub ViewInterest()

        Try
            If myDataSetLoans.Tables.Count <= 0 Then Exit Sub
            If myDataSetLoansDetails2.Tables.Count <= 0 Then Exit Sub

            Dim addon As Boolean = False
            Dim service_addon As Boolean = False
            If DataGridViewLoans.RowCount > 0 Then
                addon = CBool(DataGridViewLoans.CurrentRow.Cells("addon").Value)
                service_addon = CBool(DataGridViewLoans.CurrentRow.Cells("service_add_on").Value)
            End If

            ' The three balance boxes are zeroed first because they are only written again when
            ' the transaction table has rows, so an empty table leaves them at "0.00".
            RefreshTotals()

            Dim data_table As DataTable = myDataSetLoansDetails2.Tables(0)

            If data_table.Rows.Count > 0 Then

                Dim service_amount As Double = 0
                Dim interest_amount As Double = 0
                Dim service_credit As Double = 0
                Dim credit_amount As Double = 0
                Dim interest_credit As Double = 0
                Dim service_charge As Double = 0
                Dim fines As Double = 0
                Dim fines_credit As Double = 0

                Dim pay_single As Boolean = False

                Dim doc_type As String = ""
                ' The first transaction row's doc_type decides the mode. With "FL", row 0 is not
                ' preloaded from the loan; instead, debits that map to row 0 set the opening
                ' amounts.
                doc_type = CStr(myDataSetLoansDetails2.Tables(0).Rows(0)("doc_type"))
                If doc_type = "FL" Then pay_single = True Else pay_single = False

                'CLEAR AMOUNT COLUMNS
                For Each customRow As DataGridViewRow In Me.DataGridViewLoansDetails.Rows
                    ' Every amount cell is zeroed before the loop below adds to the cells with +=,
                    ' so running the method again does not double the totals.
                    customRow.Cells("principal_loan").Value = 0
                    customRow.Cells("interest_loan").Value = 0
                    customRow.Cells("service").Value = 0
                    customRow.Cells("fines").Value = 0
                    customRow.Cells("payment").Value = 0
                Next

                Dim gl_codes As New GL_INFO
                Dim idgl41 As String = ""
                Dim idgl_interest As String = ""
                Dim idgl_service_charge As String = ""
                Dim gl_fines As String = ""
                Dim isdiminishing As Boolean = False
                Dim idloan As Integer
                ' Interest and service GL codes come from Module2.GetGLCodeName for the loan's
                ' idgl41, with the diminishing variants chosen when the loan is diminishing. The
                ' fines code does not depend on that flag. With no loan rows, every code stays ""
                ' and idloan stays 0.
                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    isdiminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    idgl41 = CStr(DataGridViewLoans.CurrentRow.Cells("idgl41").Value)

                    gl_codes = Module2.GetGLCodeName(idgl41)

                    If isdiminishing Then
                        idgl_interest = gl_codes.interest_code_dim
                        idgl_service_charge = gl_codes.service_code_dim
                    Else
                        idgl_interest = gl_codes.interest_code
                        idgl_service_charge = gl_codes.service_code
                    End If
                    gl_fines = gl_codes.fines_code
                End If

                Dim total_interest As Double = 0
                If pay_single = False Then
                    ' For loans that are not FL, row 0 interest is the amortization total when it
                    ' is positive; otherwise both the cell and interest_amount stay 0.
                    total_interest = Get_TotalInterest_FromAmort(idloan)
                    If total_interest > 0 Then

                        interest_amount = total_interest
                        DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = interest_amount
                    End If
                End If
                'Then service charge
                If pay_single = False Then
                    ' The rate is divided by 100 and rounded to 4 places before use. For example,
                    ' loan 10,000 at rate 2.5 gives 0.025 and a charge of 250.00, while a rate of
                    ' 3.33333 becomes 0.0333 and gives 333.00. A DBNull rate leaves the row 0
                    ' service at 0.
                    If IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) = False Then
                        service_amount = CDbl(DataGridViewLoans.CurrentRow.Cells("loan_amount").Value)
                        Dim percent As Double = 0
                        percent = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        service_charge = Math.Round(service_amount * percent, 2)

                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = service_charge
                End If
                'First principal
                If pay_single = False Then
                    ' Row 0 gets the loan amount as principal and total_loan_amount as the opening
                    ' balance that the balance pass at the end starts from.
                    service_amount = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = service_amount
                    DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
                End If

                For i As Integer = 0 To data_table.Rows.Count - 1
                    Dim idgl As String = Nothing
                    Dim idtran As String = Nothing
                    Dim gl_code As String = Nothing
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    ' Values are read only when debit or credit is present. Otherwise idtran stays
                    ' Nothing, and the check below skips the row, because VB compares a Nothing
                    ' string as an empty one.
                    If IsDBNull(data_table.Rows(i).Item("debit")) = False Or IsDBNull(data_table.Rows(i).Item("credit")) = False Then
                        debit = data_table.Rows(i).Item("debit")
                        credit = data_table.Rows(i).Item("credit")
                        idtran = data_table.Rows(i).Item("idtran")
                        idgl = data_table.Rows(i).Item("idgl4")
                        gl_code = data_table.Rows(i).Item("gl4_code")
                    End If

                    If idtran <> Nothing Then
                        ' Find returns the index of the first binding-source item with this
                        ' idtran, or -1. That index is used directly as a grid row index, so the
                        ' grid must list rows in binding-source order.
                        Dim number_element_row As Integer = myBindingSourceLoansDetails.Find("idtran", idtran)

                        ' In FL mode, a transaction on row 0 sets the opening principal, interest
                        ' or service from its debit. Every other matched transaction adds its
                        ' credit to the row's column and lowers the running figure. In non-FL mode
                        ' this includes row 0 itself, on top of the preloaded values. For example,
                        ' an FL principal debit of 5,000 on row 0 followed by a credit of 1,000 on
                        ' row 2 leaves a principal balance of 4,000.
                        If pay_single AndAlso number_element_row = 0 Then
                            Select Case idgl

                                Case idgl41
                                    DataGridViewLoansDetails.Rows(number_element_row).Cells("principal_loan").Value = debit
                                    service_amount = debit
                                Case idgl_interest
                                    DataGridViewLoansDetails.Rows(number_element_row).Cells("interest_loan").Value = debit
                                    interest_amount = debit

                                Case idgl_service_charge
                                    DataGridViewLoansDetails.Rows(number_element_row).Cells("service").Value = debit
                                    service_charge = debit
                            End Select
                        Else
                            If number_element_row >= 0 Then
                                Select Case idgl

                                    Case idgl41
                                        DataGridViewLoansDetails.Rows(number_element_row).Cells("principal_loan").Value += credit
                                        service_amount = service_amount - credit
                                    Case idgl_interest
                                        ' A credit adds to the cell and reduces the interest
                                        ' balance. A debit replaces the cell and raises the
                                        ' balance: a row with credit 0 and debit 50 shows 50 and
                                        ' adds 50.
                                        If credit > 0 Then
                                            DataGridViewLoansDetails.Rows(number_element_row).Cells("interest_loan").Value += credit
                                            interest_amount = interest_amount - credit
                                        End If
                                        If debit > 0 Then
                                            DataGridViewLoansDetails.Rows(number_element_row).Cells("interest_loan").Value = debit
                                            interest_amount = interest_amount + debit
                                        End If

                                    Case idgl_service_charge
                                        DataGridViewLoansDetails.Rows(number_element_row).Cells("service").Value += credit
                                        service_charge = service_charge - credit

                                    ' Fines credits only fill the column; no running fines balance
                                    ' is kept here.
                                    Case gl_fines
                                        DataGridViewLoansDetails.Rows(number_element_row).Cells("fines").Value += credit

                                End Select
                            End If

                        End If

                    End If
                Next
                ' service_amount holds the principal balance at this point, not a service figure.
                ' It starts as the loan amount (for an FL loan, the debit on row 0), and every
                ' later principal credit reduces it.
                Me.TextBoxPrincipalBalance.Text = FormatNumber(service_amount, 2, True, True)
                ' The interest and service boxes show what remains after all the credits were
                ' subtracted from the opening amounts.
                Me.TextBoxInterestBalance.Text = FormatNumber(interest_amount, 2, True, True)
                Me.TextBoxServiceBalance.Text = FormatNumber(service_charge, 2, True, True)

                'update payment
                Dim row_total As Double = 0
                ' Row 0 is excluded. For example, principal 800 plus interest 150 plus fines 50
                ' writes a payment of 1,000.00, while a total of zero or less leaves the payment
                ' at the 0 set during clearing.
                For Each row As DataGridViewRow In Me.DataGridViewLoansDetails.Rows
                    If row.Index > 0 Then
                        row_total = row.Cells("principal_loan").Value + row.Cells("interest_loan").Value + row.Cells("service").Value + row.Cells("fines").Value
                        row_total = Math.Round(row_total, 2)
                        If row_total > 0 Then row.Cells("payment").Value = row_total
                    End If

                Next

                With DataGridViewLoansDetails
                    ' The running balance starts from row 0's balance_loan. Each later row copies
                    ' its principal into credit_loan and adds debit_loan minus that credit. For
                    ' example, opening 12,000 with a row-1 principal of 1,000 and a debit of 0
                    ' gives 11,000. item_no is the row index.
                    Dim balance As Double = DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value

                    Dim credit As Double = 0
                    Dim debit As Double = 0
                    For i As Integer = 1 To .Rows.Count - 1
                        If IsDBNull(.Rows(i).Cells("principal_loan").Value) = False Then credit = .Rows(i).Cells("principal_loan").Value
                        debit = .Rows(i).Cells("debit_loan").Value
                        .Rows(i).Cells("credit_loan").Value = credit

                        balance += debit - credit
                        DataGridViewLoansDetails.Rows(i).Cells("balance_loan").Value = balance
                        DataGridViewLoansDetails.Rows(i).Cells("item_no").Value = i
                    Next

                End With

            End If
            data_table = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    ''' <summary>
    ''' Uses the same pattern as ViewInterest for the loan-history grid, but each matched
    ''' transaction adds debit minus credit to its column. It also keeps per-row paid amounts for
    ''' payment_h. Only the interest and service balances are displayed.
    ''' </summary>
    Private Sub ViewInterest2()

        Try
            If myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
            If myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Exit Sub

            Dim data_table As DataTable = myDataSetLoanHistoryDetails2.Tables(0)

            If data_table.Rows.Count > 0 Then

                Dim service_amount As Double = 0
                Dim interest_amount As Double = 0
                Dim service_charge As Double = 0
                Dim fines As Double = 0
                Dim principal_paid As Double = 0
                Dim interest_paid As Double = 0
                Dim service_charge_paid As Double = 0
                Dim fines_paid As Double = 0
                Dim last_row As Integer = -1

                Dim pay_single As Boolean = False

                Dim doc_type As String = ""
                doc_type = CStr(myDataSetLoanHistoryDetails2.Tables(0).Rows(0)("doc_type"))
                ' pay_single is set only for "FL" and otherwise keeps its False default.
                If doc_type = "FL" Then pay_single = True

                'CLEAR AMOUNT COLUMNS
                For Each customRow As DataGridViewRow In Me.DataGridViewLoanHistoryDetail.Rows
                    ' The principal, interest and service cells are zeroed so that the += netting
                    ' below starts from zero on each run.
                    customRow.Cells("principal_hd").Value = 0
                    customRow.Cells("interest_hd").Value = 0
                    customRow.Cells("service_h").Value = 0
                Next

                Dim gl_codes As New GL_INFO
                Dim idgl41 As String = ""
                Dim idgl_interest As String = ""
                Dim idgl_service_charge As String = ""
                Dim gl_fines As String = ""
                Dim isdiminishing As Boolean = False
                Dim idloan As Integer
                ' The GL code lookup matches ViewInterest but reads the history grid's _h columns.
                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    isdiminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                    idgl41 = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value)

                    gl_codes = Module2.GetGLCodeName(idgl41)

                    If isdiminishing Then
                        idgl_interest = gl_codes.interest_code_dim
                        idgl_service_charge = gl_codes.service_code_dim
                    Else
                        idgl_interest = gl_codes.interest_code
                        idgl_service_charge = gl_codes.service_code
                    End If
                    gl_fines = gl_codes.fines_code
                End If

                Dim total_interest As Double = 0
                If pay_single = False Then
                    total_interest = Get_TotalInterest_FromAmort(idloan)
                    If total_interest > 0 Then

                        interest_amount = total_interest
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = interest_amount
                    End If
                End If
                'First service charge
                If pay_single = False Then
                    If IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) = False Then
                        service_amount = CDbl(DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value)
                        Dim percent As Double = 0
                        percent = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100, 4)
                        service_charge = Math.Round(service_amount * percent, 2)

                    End If
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = service_charge
                End If
                'Then principal
                If pay_single = False Then
                    ' Row 0 principal is the loan amount, and service_amount carries the running
                    ' principal from here on.
                    service_amount = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = service_amount
                End If
                'Fore Each row loans amortization
                For i As Integer = 0 To data_table.Rows.Count - 1
                    Dim idgl As String = Nothing
                    Dim idtran As String = Nothing
                    Dim gl_code As String = Nothing
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    ' A row with neither debit nor credit leaves idtran as Nothing and is skipped
                    ' at the check below.
                    If IsDBNull(data_table.Rows(i).Item("debit")) = False Or IsDBNull(data_table.Rows(i).Item("credit")) = False Then
                        debit = data_table.Rows(i).Item("debit")
                        credit = data_table.Rows(i).Item("credit")
                        idtran = CStr(data_table.Rows(i).Item("idtran"))
                        idgl = data_table.Rows(i).Item("idgl4")
                    End If
                    If idtran <> Nothing Then
                        Dim number_element_row As Integer = myBindingSourceLoanHistoryDetails.Find("idtran", idtran)
                        ' FL loans process every matched row, including row 0. Other loans skip
                        ' row 0, whose opening amounts were preloaded above. A Find result of -1
                        ' is rejected by the inner check.
                        If pay_single OrElse number_element_row <> 0 Then
                            If number_element_row >= 0 Then
                                ' The paid counters reset when a transaction maps to a different
                                ' grid row than the previous one. Because last_row starts at -1,
                                ' the first match always resets them. Each category then holds the
                                ' latest credit seen for that row.
                                If number_element_row <> last_row Then
                                    principal_paid = 0
                                    interest_paid = 0
                                    service_charge_paid = 0
                                    fines_paid = 0
                                    last_row = number_element_row
                                End If
                                Select Case idgl

                                    Case idgl41
                                        ' Netting debit minus credit makes payments negative: a
                                        ' principal credit of 1,000 puts -1,000 in the cell,
                                        ' lowers the running principal by 1,000 and records 1,000
                                        ' as principal paid.
                                        DataGridViewLoanHistoryDetail.Rows(number_element_row).Cells("principal_hd").Value += debit - credit
                                        service_amount += debit - credit
                                        principal_paid = credit
                                    Case idgl_interest
                                        DataGridViewLoanHistoryDetail.Rows(number_element_row).Cells("interest_hd").Value += debit - credit
                                        interest_amount += debit - credit
                                        interest_paid = credit
                                    Case idgl_service_charge
                                        DataGridViewLoanHistoryDetail.Rows(number_element_row).Cells("service_h").Value += debit - credit
                                        service_charge += debit - credit
                                        service_charge_paid = credit
                                    Case gl_fines
                                        DataGridViewLoanHistoryDetail.Rows(number_element_row).Cells("fines_h").Value += debit - credit
                                        fines += debit - credit
                                        fines_paid = credit
                                End Select
                                ' payment_h is rewritten after each matched transaction as the
                                ' rounded sum of the current paid values for that row.
                                DataGridViewLoanHistoryDetail.Rows(number_element_row).Cells("payment_h").Value = Math.Round(principal_paid + interest_paid + service_charge_paid + fines_paid, 2)
                            End If
                        End If

                    End If
                Next
                ' Only the interest and service balances are shown for the history view.
                Me.TextBoxInterestBalance2.Text = FormatNumber(interest_amount, 2, True, True)
                Me.TextBoxServiceBalance2.Text = FormatNumber(service_charge, 2, True, True)

                'update payment
                Dim row_total As Double = 0
                For Each row As DataGridViewRow In Me.DataGridViewLoanHistoryDetail.Rows

                    ' Row 0 is included here, and the sum is negated. A row of net credits such as
                    ' -1,000, -150, 0 and -50 gives 1,200.00, which replaces payment_h. Rows that
                    ' net positive keep the value set during the loop.
                    row_total = row.Cells("principal_hd").Value + row.Cells("interest_hd").Value + row.Cells("service_h").Value + row.Cells("fines_h").Value
                    row_total = Math.Round(row_total * -1, 2)
                    If row_total > 0 Then row.Cells("payment_h").Value = row_total

                Next
            End If
            data_table = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    ''' <summary>
    ''' Only the first tab's three balance boxes are reset; the history boxes are left untouched.
    ''' </summary>
    Private Sub RefreshTotals()

        Me.TextBoxPrincipalBalance.Text = "0.00"
        Me.TextBoxInterestBalance.Text = "0.00"
        Me.TextBoxServiceBalance.Text = "0.00"

    End Sub

    ''' <summary>
    ''' The image fill runs only on request, not on each client search.
    ''' </summary>
    Private Sub ButtonShowImages_Click(sender As Object, e As EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

End Class
