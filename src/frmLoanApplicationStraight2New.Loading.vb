' Loads and saves one loan application window. On Load it reads the user's rights and three stored
' date settings, writing default values for any setting that is missing. On Shown it creates the
' adapters, fills the loan, amortization, co-maker, lookup, transaction, check and PDC data, and
' only then binds the controls to the loan binding source. Choosing a charge type runs
' Enter_InterestRate, which copies that type's rates, terms and fee into the form and recounts the
' payments. SaveDataTable commits pending edits in the loan, co-maker, transaction detail and PDC
' sets, writes them through their adapters, and recovers the id of a new loan.
Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

#Region "Load Form"
    ''' <summary>
    ''' Application.DoEvents follows each status or cursor change so the label and cursor repaint
    ''' before the next blocking step runs on the UI thread.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MDIParent1.StatusInitial.Text = "Loading..."
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'load right
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        ' Two separate rights are read: one for the loan application and one for cash
        ' disbursement.
        AddRight_CV = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")

        ' The Other Details tab is selected first so that page's controls are created, and then
        ' the Loan Application tab is selected again.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        DataGridViewAmortization.Dock = DockStyle.Fill

        Dim strValue As String = Nothing
        ' Each setting follows the same rule. If nothing is stored, the default is written, and
        ' the control is set only when that write succeeds. A failed write shows a message and
        ' leaves the control as designed.
        strValue = GetVariableValues("loan_variable_date_checkbox")
        If strValue = Nothing Then
            If SetVariableValues("loan_variable_date_checkbox", "0") = False Then
                MsgBox("Saving variable save failed.")
            Else
                CheckBoxVariableDates.Checked = False
            End If
        Else
            ' CBool on the stored text gives False for "0" and True for any other number, so the
            ' default "0" leaves the box unchecked.
            CheckBoxVariableDates.Checked = CBool(strValue)
        End If
        strValue = Nothing
        strValue = GetVariableValues("loan_variable_date_1stHalf")
        If strValue = Nothing Then
            ' The default written is "15", and the matching default for the second half below is
            ' "30".
            If SetVariableValues("loan_variable_date_1stHalf", "15") = False Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox1stHalf.Text = "15"
            End If
        Else
            TextBox1stHalf.Text = strValue
        End If
        strValue = Nothing
        strValue = GetVariableValues("loan_variable_date_2ndHalf")
        If strValue = Nothing Then
            If SetVariableValues("loan_variable_date_2ndHalf", "30") = False Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox2ndHalf.Text = "30"
            End If
        Else
            TextBox2ndHalf.Text = strValue
        End If

        ' The status text moves from "Registering..." to "Ready" around the V4_Alert_Net call.
        MDIParent1.StatusInitial.Text = "Registering..."
        Application.DoEvents()
        V4_Alert_Net("LOAN APPLICATION 1")
        Application.DoEvents()

        MDIParent1.StatusInitial.Text = "Ready"
        Application.DoEvents()
        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' All data preparation sits in one Try block. The first exception shows its message and
        ' skips every later fill and binding, but the Finally block still runs.
        Try
            MDIParent1.StatusInitial.Text = "Preparing data..."
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            'load first the data with bindingsource and dataset, then assign to databindings - do not change this sequence
            myAdapterLoan = CreateAdapterCommands_Loan()
            ' FillDataLoan replaces the DataSource of myBindingSourceLoan, so bindings can only be
            ' added once it has run.
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' The net proceeds detail is filtered by the current loan id. For a new loan, that id
            ' is zero or less.
            FillData_TranDet(CInt(Loan_ID))

            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            ' The cash voucher detail and the check data are filled with the fixed argument 0, not
            ' with the loan id.
            FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            Set_Proc_Check_Tran_Exist()


            ' If FillDataLoan failed in its own catch, no table exists and every control below
            ' stays unbound. Each binding is added once per form instance; adding a second binding
            ' to the same control property raises an exception.
            If myDataSetLoan.Tables.Count > 0 Then
                'loan_application
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                'order of info 
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                'loan application
                'it works because the bindingsource is already bind to my dataset "loan" for this form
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

                'add
                ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")
                ' Each option control is bound to its own boolean column, so every checked state
                ' is stored separately in the loan row.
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

                'payroll tagging
                RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")

                'balances
                TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' Concatenating with "" turns a Nothing SelectedValue into an empty string before
                ' the query. When charge types exist, the call also overwrites the rate, terms and
                ' fee boxes with that charge type's values.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")
                TableLayout_Disable()
                ButtonSearch.Enabled = True
                ' Runs after the bindings exist. The items are ordered by gl4_name, so for a new
                ' loan this selects the alphabetically last loan type.
                If ComboBoxLoanType.Items.Count > 0 AndAlso Loan_ID <= 0 Then
                    ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
                End If
            End If
        Catch ex As Exception
            ' Only the message is shown. The cursor and status are restored in Finally.
            MsgBox(ex.Message)
        Finally
            ' This flag is set even when a step above failed, so it marks that Shown has run, not
            ' that the data loaded.
            loaded_data = True
            MDIParent1.StatusInitial.Text = "Ready"
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub
#End Region
#Region "Table Loan"
    ''' <summary>
    ''' Both branches clear the dataset first, so Tables(0) is always the loan table just filled. A
    ''' Loan_ID of zero or less is sent as DBNull instead of its value. On failure the message is
    ''' shown and the binding source keeps its earlier DataSource.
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
#End Region
    ''' <summary>
    ''' Fills the mode-of-payment list in query order and then selects the fourth entry by position.
    ''' Enter_InterestRate later selects entries in this list by position as well.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim mytable As New DataTable
        Dim myadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            mytable.Clear()
            myadapter.SelectCommand = mycommand
            myadapter.Fill(myDataSetModePayment, "mode")
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ComboBoxModePayment.SelectedIndex = 3
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mytable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the charge types that belong to one loan type. The tables are cleared first, so
    ''' Tables(0) holds only this result. When rows exist, binding selects the first one, and its id
    ''' is passed to Enter_InterestRate. When the result is empty, the text is blanked and the combo
    ''' is bound to the empty table, so no stale charge type stays selectable.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim mytable As New DataTable
        Dim myadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            mycommand.Parameters.AddWithValue("@idgl4", idgl4)
            myDataSetLoanCharges.Tables.Clear()
            myadapter.SelectCommand = mycommand
            myadapter.Fill(myDataSetLoanCharges, "loan_charges")
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' SelectedValue is read only after ValueMember is set, so it holds the
                ' idloan_charges_type of the first row, not the display text.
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
            mytable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads one charge type row and copies its defaults into the form. If no row matches, nothing
    ''' changes. Null numeric columns fall back to 0. interest_type and terms_type are stored in
    ''' form-level fields without a null check.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim mytable As New DataTable
        Dim myadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            mycommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            mytable.Clear()
            myadapter.SelectCommand = mycommand

            myadapter.Fill(mytable)
            With mytable
                If mytable.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_rate As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim service_amount As Decimal = 0

                    If IsDBNull(.Rows(0)("interest_rate")) = False Then
                        interest_rate = CDec(.Rows(0)("interest_rate"))
                    End If
                    ' interest_type and terms_type are also used for the labels below; terms_type
                    ' is also compared with "DAY".
                    interest_type = (.Rows(0)("interest_type"))
                    If IsDBNull(.Rows(0)("terms")) = False Then
                        terms = CDec(.Rows(0)("terms"))
                    End If
                    terms_type = (.Rows(0)("terms_type"))
                    If IsDBNull(.Rows(0)("service_rate")) = False Then
                        service_rate = CDec(.Rows(0)("service_rate"))
                    End If

                    ' CBool is applied directly to the add-on columns, so these two must not be
                    ' null.
                    interest_add_on = CBool(.Rows(0)("interest_add_on"))
                    service_add_on = CBool(.Rows(0)("service_add_on"))

                    If IsDBNull(.Rows(0)("service_amount")) = False Then
                        service_amount = CDec(.Rows(0)("service_amount"))
                    End If

                    TextBoxInterestRate.Text = CStr(interest_rate)
                    ' If interest_type holds X, the label reads "Interest Rate / X %".
                    LabelInterestType.Text = "Interest Rate / " + interest_type + " %"
                    TextBoxTerms.Text = CStr(terms)
                    LabelTerms.Text = "Terms / " + terms_type
                    TextBoxServiceFeeRate.Text = CStr(service_rate)
                    ' FormatNumber uses two decimals, a leading zero and digit grouping, so 1500
                    ' becomes "1,500.00" and 0.5 becomes "0.50" under a culture that uses those
                    ' separators.
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True, TriState.UseDefault)

                    ' When add-on is false, the Deducted in Advance option is checked instead of
                    ' the add-on option being cleared.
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

                    ' The match is exact and case-sensitive. "DAY" selects the first mode of
                    ' payment by position in the modepayment query order.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Called last, after terms, rates, fee flags and the payment mode have been
                    ' set.
                    Calculate_NumberPayment()

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mytable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lists debit subsidiary GL accounts of the current project. short_name is shown when it is
    ''' not null, otherwise gl4_name. In MySQL, ORDER BY gl4_name resolves to the select alias, so
    ''' the list is sorted by the displayed name.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim mytable As New DataTable
        Dim myadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='0' AND debit='1' ORDER BY gl4_name"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            mytable.Clear()
            myadapter.SelectCommand = mycommand
            myadapter.Fill(myDataSetLoanType, "gl4")
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mytable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
#Region "Table Amortization"
    ''' <summary>
    ''' Loads the schedule rows for Loan_ID and fixes their column order. Each named column must be
    ''' in the query result; otherwise the indexer returns Nothing and the error goes to the catch.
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
#End Region
#Region "Table Co-maker"
    ''' <summary>
    ''' The navigator shares the grid's binding source, so rows added or deleted through it change
    ''' the same table that SaveDataTable writes through myAdapterComaker.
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
#End Region
    ''' <summary>
    ''' Works on the separate LoanSelect dataset. Validate pushes the focused control's value, and
    ''' EndEdit commits the current row, so HasChanges sees those edits. Answering No leaves the
    ''' changes pending in the dataset.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges() Then
                Dim msg As Microsoft.VisualBasic.MsgBoxResult = MsgBox(("Your changes haven't been saved yet. Do you want to save them?"), MsgBoxStyle.YesNo + MsgBoxStyle.Information, Text)
                If msg = MsgBoxResult.Yes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                End If

            End If
        Catch ex As Exception
            ' Like with "*" wildcards matches any message that contains the word, and messages are
            ' mapped to friendlier text in order.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns True whenever no exception occurs, including when nothing had changed, and returns
    ''' False after any failure.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim proceed As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Me.Validate()
            ' Every binding source is ended before HasChanges, because a row still being edited is
            ' not counted as a change until EndEdit commits it.
            myBindingSourceLoan.EndEdit()

            myBindingSourceComaker.EndEdit()

            myBindingSourceTranDet.EndEdit()

            myBindingSourcePDC.EndEdit()

            ' If any of the four sets changed, all four adapters run. An Update on a table with no
            ' changed rows sends nothing. The loan row is written first.
            If myDataSetLoan.HasChanges() Or myDataSetComaker.HasChanges() Or myDataSetTranDet.HasChanges() Or myDataSetPDC.HasChanges Then
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myAdapterPDC.Update(myDataSetPDC.Tables(0))

                ' Row 0 must exist here. A still-null idloan after the update is filled from
                ' GetLastID and written into the row.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0)("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0)("idloan")

                Format_TextBox()
            End If
            ' These buttons are re-enabled and the close button is relabeled after every
            ' successful run, whether or not anything was saved.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"

            proceed = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' The cursor is reset in Finally, so it returns to default on failure as well.
            Me.Cursor = Cursors.Default
        End Try
        Return proceed
    End Function


End Class
