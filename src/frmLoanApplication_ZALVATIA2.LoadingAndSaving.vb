' Loads one loan record and its related data when the form is shown, binds the loan row's columns
' to the detail controls, and writes pending edits back to MySQL. The form-level Loan_ID is shared
' state: the fill routines read it as the @idloan parameter, and SaveDataTable sets it after a new
' loan is inserted. Each adapter is created before its fill routine, because the fills set
' parameters on that adapter's SelectCommand. The loan type chosen picks the charge types, and the
' chosen charge type pushes its interest rate, terms and service fee defaults into the bound text
' boxes.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the database queries block the UI
            ' thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            ' The adapter must exist before FillDataLoan, which writes @idloan into its
            ' SelectCommand; swapping the two lines would raise an error that the Catch only
            ' reports, and the rest of the load would be skipped.
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' The net-proceeds detail is filled for the current Loan_ID, while the CV detail and
            ' the checks below are filled with a parameter of 0.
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

            ' FillDataLoan clears all tables before filling, so a failed fill leaves no table and
            ' every binding is skipped.
            If myDataSetLoan.Tables.Count > 0 Then

                ' DataBindings.Add throws if a property is already bound, so this block can run
                ' only once per form instance.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")

                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The second set of controls binds the same columns through the same binding
                ' source, so both sets always show the current row.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")


                ' SelectedValue bindings match the row's id against the combo's ValueMember, which
                ' FillData_LoanType and FillData_ModePayment set above.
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

                ' Appending "" turns a Nothing SelectedValue into an empty string, so the query
                ' runs and simply matches no charge types.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")
                TableLayout_Disable()

                ButtonSearch.Enabled = True
                ' Moves the selection to the last loan type in the list, which is ordered by
                ' display name.
                If ComboBoxLoanType.Items.Count > 0 Then ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1


            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' Set in Finally, so the flag turns True even when loading failed part way.
            loaded_data = True
        End Try
    End Sub

    Private Sub FillDataLoan()
        Try

            If Loan_ID <= 0 Then ' clear dataset if empty parameters
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                ' Tables(0) is the "loan" table only because Clear removed every earlier table
                ' first.
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

            Else  ' fill table if there are parameters
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the payment-mode combo. myDataSetModePayment is not cleared here, so Tables(0) is the
    ''' "mode" table from this fill.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "

            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetModePayment, "mode")

            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then

                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Index 3 needs at least four mode rows; with fewer, the assignment throws and the
                ' Catch shows the message.
                ComboBoxModePayment.SelectedIndex = 3

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the charge types that belong to one loan type (idgl4). With rows, the first charge
    ''' type's defaults are applied at once; with none, the combo is bound to the empty table and
    ''' its text cleared.
    ''' </summary>
    Private Sub FillData_LoanCharges(idgl4 As String)
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Clearing first keeps Tables(0) pointing at this query's result instead of an older
            ' table.
            myDataSetLoanCharges.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanCharges, "loan_charges")

            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' Right after DataSource is set, SelectedValue is the first row's
                ' idloan_charges_type, so its rates are loaded.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

            Else
                ' Text is cleared before rebinding so the previous charge type's name does not
                ' stay visible.
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies one charge type's defaults into the loan controls. Numeric columns fall back to 0
    ''' when null. interest_type, terms_type and both add-on flags are read with no null check, so a
    ''' DBNull there raises an error that the Catch reports.
    ''' </summary>
    Private Sub Enter_InterestRate(idloan_charges_type As String)
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myTable)

            With myTable
                If myTable.Rows.Count > 0 Then
                    Dim intRate As Decimal = 0
                    Dim service_fee As Decimal = 0
                    Dim term As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim service_fee_fix As Decimal = 0

                    If Not IsDBNull(.Rows(0).Item("interest_rate")) Then intRate = .Rows(0).Item("interest_rate")
                    ' interest_type and terms_type are form-level fields, so their values stay
                    ' available after this method returns.
                    interest_type = .Rows(0).Item("interest_type")
                    If Not IsDBNull(.Rows(0).Item("terms")) Then term = .Rows(0).Item("terms")
                    terms_type = .Rows(0).Item("terms_type")
                    If Not IsDBNull(.Rows(0).Item("service_rate")) Then service_fee = .Rows(0).Item("service_rate")
                    interest_add_on = .Rows(0).Item("interest_add_on")
                    service_add_on = .Rows(0).Item("service_add_on")
                    If Not IsDBNull(.Rows(0).Item("service_amount")) Then service_fee_fix = .Rows(0).Item("service_amount")


                    ' These controls are bound to the loan row, so the values set here become row
                    ' edits once the bindings write them back.
                    TextBoxInterestRate.Text = intRate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = term
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_fee
                    ' Two decimals with group separators: a service_amount of 1500 shows as
                    ' "1,500.00".
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_fee_fix, 2, TriState.True, TriState.True, TriState.UseDefault)

                    ' An add-on interest flag checks the add-on radio button; otherwise the
                    ' deducted-in-advance radio button is checked.
                    If interest_add_on = True Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_add_on = True Then
                        CheckBoxServiceFeeAddOn.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Only "DAY" terms change the payment mode; other terms types leave the
                    ' current mode as it is.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0 ' Daily Mode
                    End If
                    ' Runs last so the payment count is worked out from the terms and mode just
                    ' set.
                    Calculate_NumberPayment()

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loan types are gl4 accounts of the current ProjectID flagged subsidiary and debit.
    ''' short_name is shown when present, otherwise gl4_name, sorted by that displayed name.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanType, "gl4")

            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then

                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the amortization schedule for Loan_ID into the grid. The reordering expects these
    ''' exact column names in the result; a missing one makes Columns(...) return Nothing, and the
    ''' error is reported by the Catch.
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
    ''' Loads the co-makers for Loan_ID. The navigator shares the grid's binding source, so its add
    ''' and delete act on the same table that SaveDataTable later updates.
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
    ''' Works on the LoanSelect data set, not the loan being edited. It offers to save pending
    ''' changes and maps known database errors to short messages.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)

                End If
            End If

        Catch ex As Exception
            ' Like is a pattern match, so any message containing "Column" (for example one about a
            ' column that cannot be null) gets the empty-column message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf (ex.Message Like "*Duplicate*") Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when there was nothing to save or all four updates finished; returns False
    ''' after any error.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim success As Boolean = False
        Try

            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and EndEdit push the value still being typed into the rows; without them,
            ' HasChanges could miss the last edit.
            Me.Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            ' When any set has changes, all four adapters run, in this order; for sets with no
            ' changed rows, Update writes nothing. If a later update fails, the earlier ones stay
            ' written.
            If myDataSetLoan.HasChanges() Or myDataSetComaker.HasChanges() Or myDataSetTranDet.HasChanges() Or myDataSetPDC.HasChanges() Then

                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))

                ' Rows(0) assumes a loan row exists. A null idloan after the insert is filled in
                ' from GetLastID so that Loan_ID and the row agree.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                ' Reformats the displayed values after saving.
                Format_TextBox()
            End If

            ' These buttons are enabled and the close caption is reset even when nothing had
            ' changed.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"
            success = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            ' Restored in Finally so the wait cursor never stays after an error.
            Cursor = Cursors.Default


        End Try
        Return success
    End Function

    ''' <summary>
    ''' Only admins or users with AddRight can save, and posted loans are never saved. Failures are
    ''' already shown inside SaveDataTable, so this handler reports only success.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        Try

            If gbAdminStatus = True Or AddRight = True Then
                ' A posted loan falls into this empty branch, so the click does nothing and shows
                ' no message.
                If CheckBoxPosted.Checked = True Then

                Else
                    If SaveDataTable() = True Then
                        MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                        ButtonCalculateAmort2.Focus()
                    End If
                End If
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub


End Class
