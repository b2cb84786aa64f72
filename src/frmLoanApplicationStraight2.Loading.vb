' Runs a loan-application form: keyboard shortcuts, per-user rights and stored date settings on
' load, then on first show it creates data adapters, fills the loan, amortization, co-maker,
' lookup, net-proceeds, disbursement, check and PDC data, and binds the loan row's fields to
' controls. Each adapter must be created before its fill method runs. The loan-type and
' payment-mode combo boxes are filled before the bindings that set their SelectedValue. The loan
' type decides which charge types load, and the chosen charge type then fills the rate, terms and
' service-fee fields. Form-level datasets and binding sources hold this state, and Loan_ID picks
' which loan is fetched.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the bare key code is tested in the Select Case, so the Ctrl checks below run separately
    ''' and can match on the same key press.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'shortcut keys
        Select Case e.KeyCode
            ' Keys whose branches are empty are matched but do nothing; F2, F5, F6, F7, the
            ' numeric-keypad Add key and Tab are the ones that act.
            Case Windows.Forms.Keys.F1
            Case Windows.Forms.Keys.F2
                ButtonStartingNumber.PerformClick()
            Case Windows.Forms.Keys.F3
            Case Windows.Forms.Keys.F4
            Case Windows.Forms.Keys.F5
                PostTran()
            Case Windows.Forms.Keys.F6
                CancelTran()
            Case Windows.Forms.Keys.F7
                ButtonSetDate.PerformClick()
            Case Windows.Forms.Keys.F8
            Case Windows.Forms.Keys.F9
            Case Windows.Forms.Keys.F10
            Case Windows.Forms.Keys.F11
            Case Windows.Forms.Keys.F12
            Case Windows.Forms.Keys.ShiftKey
            Case Windows.Forms.Keys.Add
                ' With no starting number yet, the starting-number button is clicked first, so
                ' AddNewRecord runs after that button's handler.
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()
            Case Windows.Forms.Keys.Subtract
            Case Windows.Forms.Keys.Tab
                ' Suppressing the key press keeps the Tab character from reaching the focused
                ' control.
                e.SuppressKeyPress = True
        End Select

        'control
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            'ctrl + s 
            ButtonSave.PerformClick()
        End If
        ' Modifiers is compared with equality, so only Ctrl alone matches; Ctrl+Shift+N, for
        ' example, does nothing here.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            'ctrl + n
            AddNewRecord()
        End If
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            'ctrl + m
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            'ctrl + k
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            'ctrl + l
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If
        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            'ctrl + r
            ReleaseLoan()
        End If
        ' Keys.Divide is the keypad slash, not the slash on the main keyboard.
        If e.KeyCode = Keys.Divide Then
            'forward slash / 
            ButtonSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Sets up rights and the variable-date settings; this runs before the form is shown, and the
    ''' heavier data loading is left to the Shown handler.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MDIParent1.StatusInitial.Text = "Loading..."
        ' DoEvents lets the status text and wait cursor repaint before the blocking work that
        ' follows.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Rights are looked up separately for loan applications and for cash disbursement, so a
        ' user can hold one without the other.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        AddRight_CV = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")

        If gbAdminStatus Then

        Else
            If AddRight Then

            Else

            End If
        End If

        'LABELS
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails : TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        DataGridViewAmortization.Dock = DockStyle.Fill

        Dim var_value As String = Nothing

        'VARIABLE DATE 
        var_value = GetVariableValues("loan_variable_date_checkbox")
        ' When a setting is missing, its default is saved first and the control is set only if
        ' that save succeeded; on a failed save the control keeps its designer value.
        If var_value = Nothing Then
            If Not SetVariableValues("loan_variable_date_checkbox", "0") Then
                MsgBox("Saving variable save failed.")
            Else
                CheckBoxVariableDates.Checked = False
            End If
        Else
            ' CBool converts a stored "0" or "1" to False or True; text that is neither a boolean
            ' nor a number throws, and this handler has no Try to catch it.
            CheckBoxVariableDates.Checked = CBool(var_value)
        End If

        '1ST HALF
        var_value = Nothing
        var_value = GetVariableValues("loan_variable_date_1stHalf")
        If var_value = Nothing Then
            ' The first-half day defaults to 15 and the second-half day to 30, matching the values
            ' written back to storage.
            If Not SetVariableValues("loan_variable_date_1stHalf", "15") Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox1stHalf.Text = "15"
            End If
        Else
            TextBox1stHalf.Text = var_value
        End If

        '2ND HALF
        var_value = Nothing
        var_value = GetVariableValues("loan_variable_date_2ndHalf")
        If var_value = Nothing Then
            If Not SetVariableValues("loan_variable_date_2ndHalf", "30") Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox2ndHalf.Text = "30"
            End If
        Else
            TextBox2ndHalf.Text = var_value
        End If
        'END VARIABLE DATE

        MDIParent1.StatusInitial.Text = "Registering..."
        Application.DoEvents()
        MDIParent1.StatusInitial.Text = "Ready"
        Application.DoEvents()
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs once the window is on screen, so the form appears before the long chain of fills; any
    ''' exception stops the chain and is shown, and the Finally still marks loaded_data True and
    ''' resets the cursor.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            MDIParent1.StatusInitial.Text = "Preparing data..."
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            'DOCTYPE LOAN APPLICATION
            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            'LOAN
            myAdapterLoan = CreateAdapterCommands_Loan()
            ' FillDataLoan uses Loan_ID, so Loan_ID must be set before the form is shown for an
            ' existing loan to load.
            FillDataLoan()

            'AMORTIZATION
            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            'CO-MAKER 
            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            'LOAN TYPE
            FillData_LoanType()
            FillData_ModePayment()

            'NET PROCEEDS
            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' Net-proceeds details are filtered by the current loan, while the disbursement detail
            ' and check fills below are started with 0.
            FillData_TranDet(Loan_ID)

            'CASH DISBURSEMENT
            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()
            'CASH DISBURSEMENT DETAIL
            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            FillData_TranDetCV(0)
            'CHECK RELEASES
            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)
            'PDC
            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            'check if there is existing ccv tran
            Set_Proc_Check_Tran_Exist()

            ' FillDataLoan clears the dataset before filling, so if that fill failed no table is
            ' present and every binding below is skipped.
            If myDataSetLoan.Tables.Count > 0 Then
                'binding methods
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                ' Loan number, client code and name are bound a second time to other text boxes so
                ' both sets of controls follow the same row.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                ' SelectedValue bindings only match items because the loan-type and
                ' mode-of-payment lists were filled earlier in this handler.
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

                ' Appending "" turns a Nothing SelectedValue into an empty string, so the
                ' charge-type query always receives a string parameter.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                'disable tablelayout
                TableLayout_Disable()

                'enable buttons
                ButtonSearch.Enabled = True

                ' Moves the loan-type selection to the last item in the list; the charge types
                ' above were loaded from the value before this change.
                If ComboBoxLoanType.Items.Count > 0 Then ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
            End If
            'END LOAN

            ' The system date as it is set now (Setup > Project may have set it after the login).
            Get_SystemDate()
            ' Assigned after the bindings, so this is the date the picker shows when loading
            ' finishes.
            DateTimePickerDocDate.Value = gsSystemDate
            ButtonStartingNumber.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loaded_data = True
            MDIParent1.StatusInitial.Text = "Ready"
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Both branches clear the dataset first, so Tables(0) is always the freshly filled "loan"
    ''' table; a Loan_ID of zero or less sends a database null instead of an id.
    ''' </summary>
    Private Sub FillDataLoan()
        Try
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

    ''' <summary>
    ''' Fills the form-level mode-of-payment dataset without clearing it, then binds the combo box
    ''' to its first table.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myDataTableModePay As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            myDataTableModePay.Clear()
            da.SelectCommand = cmd
            da.Fill(myDataSetModePayment, "mode")
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Picks the fourth entry; with fewer than four rows this throws, and the Catch
                ' shows the message.
                ComboBoxModePayment.SelectedIndex = 3
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTableModePay.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the charge types for one loan type; the dataset is cleared first so Tables(0) holds
    ''' only this query's rows.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim myDataTableLoanCharges As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            cmd.Parameters.AddWithValue("@idgl4", idgl4)
            myDataSetLoanCharges.Tables.Clear()
            da.SelectCommand = cmd
            da.Fill(myDataSetLoanCharges, "loan_charges")
            ' Both branches rebind the combo box, so an empty result also replaces the old list,
            ' but only a non-empty result copies rates through Enter_InterestRate.
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' After binding, SelectedValue is the id of the selected charge type, which here
                ' drives the rate, terms and fee fields.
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
            myDataTableLoanCharges.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one charge-type row and copies its interest, terms and service-fee settings into the
    ''' form, then recalculates the number of payments.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim myDataTableLoanCharges As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            myDataTableLoanCharges.Clear()
            da.SelectCommand = cmd
            da.Fill(myDataTableLoanCharges)
            With myDataTableLoanCharges
                If myDataTableLoanCharges.Rows.Count > 0 Then
                    Dim interestrate_amount As Decimal = 0
                    Dim terms_num As Decimal = 0
                    Dim service_rate_num As Decimal = 0

                    Dim interestaddon_bool As Boolean = False 'False = deducted in advance
                    Dim serviceaddon_bool As Boolean = False

                    Dim service_fix_amt As Decimal = 0

                    ' Numeric columns that are null fall back to 0; interest_add_on and
                    ' service_add_on have no null check, and CBool of a database null throws
                    ' before any control is updated, which the Catch reports.
                    If Not IsDBNull(.Rows(0)("interest_rate")) Then interestrate_amount = CDec(.Rows(0)("interest_rate"))
                    interest_type = .Rows(0)("interest_type") 'FLAT OR EMBEDDED
                    If Not IsDBNull(.Rows(0)("terms")) Then terms_num = CDec(.Rows(0)("terms"))
                    terms_type = .Rows(0)("terms_type") 'DAY, MONTH, QUARTER, YEAR
                    If Not IsDBNull(.Rows(0)("service_rate")) Then service_rate_num = CDec(.Rows(0)("service_rate"))
                    interestaddon_bool = CBool(.Rows(0)("interest_add_on"))
                    serviceaddon_bool = CBool(.Rows(0)("service_add_on"))
                    If Not IsDBNull(.Rows(0)("service_amount")) Then service_fix_amt = CDec(.Rows(0)("service_amount"))

                    ' Each decimal is converted to text on assignment; only the fixed service
                    ' amount is formatted.
                    TextBoxInterestRate.Text = interestrate_amount
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = terms_num
                    LabelTerms.Text = "Terms / " & terms_type

                    TextBoxServiceFeeRate.Text = service_rate_num
                    ' Two decimals with grouping: for example, 1500 shows as "1,500.00".
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_fix_amt, 2, TriState.True, TriState.True, TriState.UseDefault) 'format number with 2 decimals and commas

                    ' An add-on interest flag checks the add-on radio button; otherwise the
                    ' deducted-in-advance radio button is checked.
                    If interestaddon_bool Then
                        RadioButtonAddOn1.Checked = interestaddon_bool
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If serviceaddon_bool Then
                        CheckBoxServiceFeeAddOn.Checked = serviceaddon_bool
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Daily terms force the first payment mode in the list, which also overrides
                    ' the fourth-entry default set when the list was filled.
                    If terms_type = "DAY" Then ComboBoxModePayment.SelectedIndex = 0

                    ' Called last so the payment count uses the terms and payment mode just set
                    ' above.
                    Calculate_NumberPayment()

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTableLoanCharges.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the current project's gl4 accounts flagged subsidiary 1, account 0 and debit 1,
    ''' showing short_name when present and gl4_name otherwise.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim myDataTableLoanType As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='0' AND debit='1' ORDER BY gl4_name"
            ' ProjectID is joined to "" so the parameter is passed as a string.
            cmd.Parameters.AddWithValue("@idproject", ProjectID & "")
            myDataTableLoanType.Clear()
            da.SelectCommand = cmd
            da.Fill(myDataSetLoanType, "gl4")
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTableLoanType.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the amortization rows for Loan_ID and orders the grid columns; a column name missing
    ''' from the query result makes Columns return Nothing, which raises an exception that the Catch
    ''' shows.
    ''' </summary>
    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            ' The grid is bound through the binding source, not directly to the table, so other
            ' controls on that source share its current row.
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
    ''' Reloads the co-maker rows for Loan_ID; the navigator and grid share one binding source, so
    ''' moving with the navigator also moves the grid's current row.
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

                ' Id columns are placed after the readable columns so they sit at the right-hand
                ' end of the grid.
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
    ''' Validate pushes the focused control's edit into its binding, and EndEdit commits the pending
    ''' row, so HasChanges sees every edit before asking to save.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    ' Saves only when the user answers Yes; answering No leaves the changes
                    ' pending in the dataset.
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are mapped by message text: any message containing "Column" is shown as empty
            ' columns, any containing "Duplicate" as a duplicate entry, and anything else is shown
            ' as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

End Class
