' Loads one loan application and its related records into data sets through MySQL adapters, binds
' the loan's header columns to the form's controls, and writes the edits back when the user saves.
' On Shown, each adapter is created just before its fill method runs, because every fill method
' writes the select command's parameters on the adapter it is handed. Loan_ID is the shared key:
' the loan, amortization, comaker and transaction-detail fills read it, and SaveDataTable sets it
' once a new loan has been inserted. Loan type, loan charges and mode of payment work as a chain
' of lookups: the selected loan type filters the charge types, and the selected charge type copies
' its default rates and terms into the bound controls.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure2
    Inherits Form

    ''' <summary>
    ''' Runs all loading in one Try, so an exception in any fill skips every later step, including
    ''' all control bindings. The Finally block sets loaded_data to True even after a failure.
    ''' </summary>
    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try

            ' Lets the form finish painting before the database calls block the UI thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()

            FillData_ModePayment()

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            FillData_TranDet(Loan_ID)

            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            Set_Proc_Check_Tran_Exist()

            ' FillDataLoan clears Tables before it fills, so if its fill failed the count is 0 and
            ' no control gets bound.
            If myDataSetLoan.Tables.Count > 0 Then

                ' A control property can be bound only once; running these Add calls a second time
                ' on the same controls would throw an ArgumentException.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' These second text boxes share myBindingSourceLoan with the first set, so both
                ' always show the same row's values.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")
                TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
                TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")

                ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
                TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")

                TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")
                CheckBoxServiceFeeAmortize.DataBindings.Add("checked", myBindingSourceLoan, "service_amortize")
                CheckBoxServiceFeeAddOn.DataBindings.Add("checked", myBindingSourceLoan, "service_add_on")

                CheckBoxReleased.DataBindings.Add("checked", myBindingSourceLoan, "released")
                CheckBoxPosted.DataBindings.Add("checked", myBindingSourceLoan, "posted")
                CheckBoxClosed.DataBindings.Add("checked", myBindingSourceLoan, "closed")
                CheckBoxCancelled.DataBindings.Add("checked", myBindingSourceLoan, "cancelled")

                DateTimePickerDateGranted.DataBindings.Add("Text", myBindingSourceLoan, "date_granted")
                DateTimePickerFirstPayment.DataBindings.Add("Text", myBindingSourceLoan, "first_paydate")
                DateTimePickerMaturityDate.DataBindings.Add("Text", myBindingSourceLoan, "maturity")

                TextBoxAmortization.DataBindings.Add("Text", myBindingSourceLoan, "amortization")
                TextBoxPrincipal.DataBindings.Add("Text", myBindingSourceLoan, "principal")
                TextBoxInterest.DataBindings.Add("Text", myBindingSourceLoan, "interest")
                TextBoxServiceFee.DataBindings.Add("Text", myBindingSourceLoan, "service_fee")
                TextBoxServiceFeeFixAmt.DataBindings.Add("Text", myBindingSourceLoan, "service_amount")
                ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")

                RadioButtonDiminishing.DataBindings.Add("checked", myBindingSourceLoan, "diminishing")
                CheckBoxDeclining.DataBindings.Add("checked", myBindingSourceLoan, "declining")
                RadioButtonAddOn1.DataBindings.Add("checked", myBindingSourceLoan, "addon")
                RadioButtonDeductedInAdvance1.DataBindings.Add("checked", myBindingSourceLoan, "deducted")
                CheckBoxLitigation.DataBindings.Add("checked", myBindingSourceLoan, "litigation")
                CheckBoxRestructured.DataBindings.Add("checked", myBindingSourceLoan, "restructured")

                TextBoxNotes.DataBindings.Add("Text", myBindingSourceLoan, "notes")

                DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceLoan, "date_created")
                DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceLoan, "last_update")
                TextBoxCreatedBy.DataBindings.Add("Text", myBindingSourceLoan, "user_name")

                RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")

                TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' Builds the charge-type list from the loan type bound from the current loan row.
                ' Concatenating with "" turns a Nothing SelectedValue into an empty string, so the
                ' query still runs.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                TableLayout_Disable()

                ButtonSearch.Enabled = True
                ' This happens after the charge list was built, and it moves the combo to the last
                ' item of the list sorted by gl4_name.
                If ComboBoxLoanType.Items.Count > 0 Then
                    ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            loaded_data = True

        End Try

    End Sub

    Private Sub FillDataLoan()
        Try
            ' Both branches clear the tables first so that Tables(0) is always the freshly filled
            ' loan table. A Loan_ID of 0 or less sends DBNull as @idloan instead of the number.
            If Loan_ID <= 0 Then
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            Else
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_ModePayment()

        Dim myTable As DataTable = New DataTable
        Dim myData As MySqlDataAdapter = New MySqlDataAdapter
        Dim mySQL As New MySqlCommand


        Try

            mySQL.Connection = myConn
            mySQL.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            myTable.Clear()
            myData.SelectCommand = mySQL
            myData.Fill(myDataSetModePayment, "mode")
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Sets the fourth mode as the default, so the table needs at least four rows. With
                ' one to three rows this line throws, and the Catch shows the message after
                ' DataSource, DisplayMember and ValueMember are already set.
                ComboBoxModePayment.SelectedIndex = 3
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            myTable.Dispose()
            myData.Dispose()
            mySQL.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Clears the charge data set before filling, so Tables(0) holds only the charge types of the
    ''' given loan type. In the empty case the blank text and the empty bound table keep a previous
    ''' type's charges from staying in the combo.
    ''' </summary>
    Private Sub FillData_LoanCharges(idgl4 As String)

        Dim myTable As DataTable = New DataTable
        Dim myData As MySqlDataAdapter = New MySqlDataAdapter
        Dim mySQL As New MySqlCommand

        Try

            mySQL.Connection = myConn
            mySQL.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            mySQL.Parameters.AddWithValue("@idgl4", idgl4)
            myDataSetLoanCharges.Tables.Clear()
            myData.SelectCommand = mySQL
            myData.Fill(myDataSetLoanCharges, "loan_charges")
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

                ' After DataSource is assigned, the combo has normally selected the first row, so
                ' that row's id picks the default rates.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

            Else
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            myTable.Dispose()
            myData.Dispose()
            mySQL.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Copies one charge type's defaults into the loan controls. Null interest_rate, terms,
    ''' service_rate and service_amount fall back to 0. The other four columns are read directly, so
    ''' a DBNull in any of them throws a cast exception that the Catch reports, leaving only the
    ''' controls set before it changed. interest_type and terms_type are class-level fields, so
    ''' their new values stay visible to the rest of the class.
    ''' </summary>
    Private Sub Enter_InterestRate(idloan_charges_type As String)
        Dim myTable As DataTable = New DataTable
        Dim myData As MySqlDataAdapter = New MySqlDataAdapter
        Dim mySQL As New MySqlCommand

        Try

            mySQL.Connection = myConn
            mySQL.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            mySQL.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            myTable.Clear()
            myData.SelectCommand = mySQL
            myData.Fill(myTable)
            With myTable
                If myTable.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0D
                    Dim Terms As Decimal = 0D
                    Dim service_rate As Decimal = 0D
                    Dim interest_add_on, service_add_on As Boolean
                    Dim service_amount As Decimal = 0D

                    If Not IsDBNull(.Rows(0)("interest_rate")) Then
                        interest_rate = .Rows(0)("interest_rate")
                    End If
                    interest_type = .Rows(0)("interest_type")
                    If Not IsDBNull(.Rows(0)("terms")) Then
                        Terms = .Rows(0)("terms")
                    End If
                    terms_type = .Rows(0)("terms_type")

                    If Not IsDBNull(.Rows(0)("service_rate")) Then
                        service_rate = .Rows(0)("service_rate")
                    End If
                    interest_add_on = .Rows(0)("interest_add_on")
                    service_add_on = .Rows(0)("service_add_on")
                    If Not IsDBNull(.Rows(0)("service_amount")) Then
                        service_amount = .Rows(0)("service_amount")
                    End If

                    ' These controls are bound to the loan row, so the defaults become the loan's
                    ' own values once the bindings write back, for example on Validate in
                    ' SaveDataTable.
                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = Terms
                    LabelTerms.Text = "Terms / " & terms_type

                    TextBoxServiceFeeRate.Text = service_rate
                    ' Two decimals, a leading zero, negatives in parentheses and regional
                    ' grouping. For example, 1500 shows as 1,500.00 under a comma-grouping locale,
                    ' and -25 shows as (25.00).
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True, TriState.UseDefault)

                    ' A false interest_add_on checks the deducted-in-advance option instead of
                    ' clearing the add-on one.
                    If interest_add_on Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_add_on Then
                        CheckBoxServiceFeeAddOn.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Index 0 is the first row that FillData_ModePayment's query returned. That
                    ' query has no ORDER BY, so which mode this picks depends on the table's row
                    ' order.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Runs last so that it sees the new terms and payment mode.
                    Calculate_NumberPayment()

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myData.Dispose()
            mySQL.Dispose()
        End Try


    End Sub

    Private Sub FillData_LoanType()

        Dim myTable As DataTable = New DataTable
        Dim myData As MySqlDataAdapter = New MySqlDataAdapter
        Dim mySQL As New MySqlCommand

        Try

            mySQL.Connection = myConn
            ' Shows short_name when it exists and otherwise gl4_name. It lists only the current
            ' project's subsidiary debit accounts. MySQL resolves ORDER BY gl4_name to the alias,
            ' so the rows sort by the displayed name.
            mySQL.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            mySQL.Parameters.AddWithValue("@idproject", ProjectID)
            myTable.Clear()
            myData.SelectCommand = mySQL
            myData.Fill(myDataSetLoanType, "gl4")
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then

                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            myTable.Dispose()
            myData.Dispose()
            mySQL.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Passes Loan_ID as it stands, including 0 or less, unlike FillDataLoan. The DisplayIndex
    ''' lines need every named column in the adapter's result: a missing name returns Nothing and
    ''' throws, and the Catch reports it.
    ''' </summary>
    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization

            With DataGridViewAmortization
                .Columns("pay_order").DisplayIndex = 0
                .Columns("date_payment").DisplayIndex = 1
                .Columns("principal").DisplayIndex = 2
                .Columns("interest").DisplayIndex = 3
                .Columns("service").DisplayIndex = 4
                .Columns("amount").DisplayIndex = 5
                .Columns("balance").DisplayIndex = 6
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The navigator and the grid share one binding source, so the navigator's add and delete
    ''' buttons act on the same comaker rows the grid shows.
    ''' </summary>
    Private Sub FillData_Comaker()
        Try
            myDataSetComaker.Tables.Clear()
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")
            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSourceComaker
            BindingNavigatorComaker.BindingSource = myBindingSourceComaker
            With DataGridViewCoMaker
                .Columns("doc_num").DisplayIndex = 0
                .Columns("client_code").DisplayIndex = 1
                .Columns("account_name").DisplayIndex = 2
                .Columns("gl4_name").DisplayIndex = 3
                .Columns("amount").DisplayIndex = 4
                .Columns("idcomaker").DisplayIndex = 5
                .Columns("idloan").DisplayIndex = 6
                .Columns("idaccount_register").DisplayIndex = 7
                .Columns("idclient").DisplayIndex = 8
                .Columns("idgl4").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validate pushes control values into their bindings, and EndEdit commits the pending row, so
    ''' HasChanges sees the user's latest typing. Answering No keeps the changes in the data set
    ''' unsaved.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges Then
                Dim response As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Me.Text)
                If response = MsgBoxResult.Yes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            ' Like matches substrings case-sensitively under the default Option Compare Binary.
            ' For example, "Column 'doc_num' cannot be null" gets the first message, and a message
            ' without either word is shown as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when it reaches the end without an exception. Validate and the four
    ''' EndEdit calls must come before HasChanges, or edits still in the controls or in the current
    ''' row would be missed.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Me.Validate()

            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            If myDataSetLoan.HasChanges Or myDataSetComaker.HasChanges Or
                myDataSetTranDet.HasChanges Or myDataSetPDC.HasChanges Then
                ' Once any one data set has changes, all four adapters run in this order. An
                ' adapter whose table is unchanged sends nothing. An exception from a later Update
                ' leaves the earlier adapters' rows already written and the function returns
                ' False.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                ' Rows(0) requires the loan table to hold a row; an empty table throws here, and
                ' the error is reported after the adapters have already run.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    ' Writing the id into the row marks an unchanged row as Modified, so the next
                    ' save sends an update for it.
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")
                Format_TextBox()
            End If

            ' These buttons are re-enabled after every successful call, even when nothing needed
            ' saving.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True

            btnClose.Text = "Close"

            SaveDataTable = True

        Catch ex As Exception
            ' The checks run in order, so a message containing both "Column" and "Duplicate" gets
            ' the column message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Users without admin status or AddRight, and loans whose Posted box is checked, leave
    ''' silently without any message.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Try

            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If CheckBoxPosted.Checked Then Exit Sub

            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                ' Moves focus to the amortization calculation button, which leaves the controls
                ' edited before the save.
                ButtonCalculateAmort2.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
