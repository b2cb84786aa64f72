' Runs the startup side of a loan-entry form: the constructor builds the column layouts for the
' amortization and co-maker grids, Load picks the starting tab, and Shown creates the adapters,
' fills the datasets, then binds the loan's fields to the controls through myBindingSourceLoan.
' Each adapter, DataSet and BindingSource trio is a form-level field shared by these methods and
' the rest of the class. Each CreateAdapterCommands_ call must run before the fill that uses its
' adapter. Keyboard shortcuts route to add, post, cancel, save, tab switching, release and search.
' loaded_data turns True only once Shown has finished, whether or not its steps succeeded.
Partial Public Class frmLoanApplication_ZALVATIA
    Inherits Form

    ''' <summary>
    ''' The button has two roles chosen by its caption. While it reads "Cancel" it abandons the
    ''' pending add: it resets the caption, passes the new record's document number to
    ''' DocumentUnUsed, restores Loan_ID from Loan_ID_BeforeAdd, then calls RefreshLoan and
    ''' TableLayout_Enable. Any other caption closes the form.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            ' Reads from the first row of the loan table, so that row must exist when Cancel is
            ' clicked.
            Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
            DocumentUnUsed(iddoc_num)
            ' Loan_ID is put back before RefreshLoan runs, so anything RefreshLoan reads from
            ' Loan_ID sees the value from before the add.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            ' Closing raises FormClosing, so CheckforChanges still runs on this path.
            Me.Close()
        End If
    End Sub
    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0
    ''' <summary>
    ''' Each adapter below is replaced in BasicForm_Shown by the object that its
    ''' CreateAdapterCommands_ call returns. The instance made here only exists until then.
    ''' </summary>
    Dim myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetTran As New DataSet()
    Dim myBindingSourceTran As New BindingSource()
    Dim myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetTranDet As New DataSet()
    Dim myBindingSourceTranDet As New BindingSource()
    Dim myAdapterTranDetCV As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetTranDetCV As New DataSet()
    Dim myBindingSourceTranDetCV As New BindingSource()
    Dim myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetCheck As New DataSet()
    Dim myBindingSourceCheck As New BindingSource()
    Dim myAdapterPDC As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetPDC As New DataSet()
    Dim myBindingSourcePDC As New BindingSource()
    Dim myAdapterLoanSelect As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoanSelect As New DataSet()
    Dim myBindingSourceLoanSelect As New BindingSource()
    Dim myAdapterLoan As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoan As New DataSet()
    Dim myBindingSourceLoan As New BindingSource()
    Dim myAdapterAmortization As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetAmortization As New DataSet()
    Dim myBindingSourceAmortization As New BindingSource()
    Dim myAdapterComaker As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetComaker As New DataSet()
    Dim myBindingSourceComaker As New BindingSource()
    ''' <summary>
    ''' These datasets have no adapter field; their FillData_ methods fill them with local adapters,
    ''' as FillData_ModePayment does.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet()
    Dim myDataSetLoanCharges As New DataSet()
    Dim myDataSetLoanType As New DataSet()
    ''' <summary>
    ''' Set in BasicForm_Load from GetAddRight for the loan application transaction.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Set True in the Finally block of BasicForm_Shown, after startup loading has ended.
    ''' </summary>
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' The selection and printing dialogs are created together with this form, so each instance
    ''' lasts as long as this form does.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused()
    Dim fSelectStartingNumber As New frmSelectStartingNumber()
    Dim fSelectClient As New frmSelectClient()
    Dim fSelectAccountRegister As New frmSelectAccountRegister()
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed
    Dim fPrintingLoanApplication As frmPrintingLoanApplication = New frmPrintingLoanApplication()

    ''' <summary>
    ''' The shared grid settings are applied before any columns are added. The amortization and
    ''' co-maker grids then get their columns in code, with each DataPropertyName matching a result
    ''' column so that binding fills the cells.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)
        dgvTranDet.Dock = DockStyle.Fill

        ' Every grid gets its own new column objects, because a DataGridViewColumn can belong to
        ' only one grid at a time.
        Dim colAmount, colBalance, colLoanBalance, colDatePayment, colInterest, colPayOrder, colPrincipal, colService, colServiceBalance, colTotalAmort, colAccountName, colCoMakerAmount, colClientCode, colDocNum, colGL4Name, colIDAccountRegister, colIDClient, colIDComaker, colIDGL4, colIDLoan As DataGridViewTextBoxColumn

        ' Column Names repeat the data column names, so other code can address cells as, for
        ' example, Cells("balance").
        With DataGridViewAmortization
            colPayOrder = New DataGridViewTextBoxColumn()
            colDatePayment = New DataGridViewTextBoxColumn()
            colAmount = New DataGridViewTextBoxColumn()
            colService = New DataGridViewTextBoxColumn()
            colInterest = New DataGridViewTextBoxColumn()
            colPrincipal = New DataGridViewTextBoxColumn()
            colBalance = New DataGridViewTextBoxColumn()
            colServiceBalance = New DataGridViewTextBoxColumn()
            colTotalAmort = New DataGridViewTextBoxColumn()
            colLoanBalance = New DataGridViewTextBoxColumn()

            With colDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Payment dates show month first, for example 03-15-2024.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colService
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' The three hidden columns stay in the grid, so their bound values can still be read
            ' through the cells.
            With colServiceBalance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With colTotalAmort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With colLoanBalance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            ' The add order, not the creation order above, sets what is shown: Pay No., Date,
            ' Principal, Interest, Service Fee, Amortization, Balance, followed by the hidden
            ' columns.
            .Columns.Add(colPayOrder)
            .Columns.Add(colDatePayment)
            .Columns.Add(colPrincipal)
            .Columns.Add(colInterest)
            .Columns.Add(colService)
            .Columns.Add(colAmount)
            .Columns.Add(colBalance)
            .Columns.Add(colServiceBalance)
            .Columns.Add(colTotalAmort)
            .Columns.Add(colLoanBalance)
        End With

        ' Co-maker rows show four read-only descriptive columns and an amount. Five hidden columns
        ' hold the key values for each row.
        With DataGridViewCoMaker
            colDocNum = New DataGridViewTextBoxColumn()
            colClientCode = New DataGridViewTextBoxColumn()
            colAccountName = New DataGridViewTextBoxColumn()
            colGL4Name = New DataGridViewTextBoxColumn()
            colIDComaker = New DataGridViewTextBoxColumn()
            colIDLoan = New DataGridViewTextBoxColumn()
            colIDAccountRegister = New DataGridViewTextBoxColumn()
            colIDClient = New DataGridViewTextBoxColumn()
            colIDGL4 = New DataGridViewTextBoxColumn()
            colCoMakerAmount = New DataGridViewTextBoxColumn()

            With colDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            With colClientCode
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            With colAccountName
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Only the name column is set to Fill, so it takes whatever width the fixed
                ' columns leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With
            With colGL4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            ' The id columns are hidden but still bound, so a row's keys stay available to code
            ' through its cells.
            With colIDComaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With
            With colIDLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            With colIDAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            With colIDClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            With colIDGL4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            ' Unlike the four text columns above, this column is not marked ReadOnly here. It
            ' shares the name "amount" with an amortization column without conflict, because they
            ' live in different grids.
            With colCoMakerAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(colDocNum)
            .Columns.Add(colClientCode)
            .Columns.Add(colAccountName)
            .Columns.Add(colGL4Name)
            .Columns.Add(colIDComaker)
            .Columns.Add(colIDLoan)
            .Columns.Add(colIDAccountRegister)
            .Columns.Add(colIDClient)
            .Columns.Add(colIDGL4)
            .Columns.Add(colCoMakerAmount)
        End With
    End Sub

    ''' <summary>
    ''' Runs on every close, both from btnClose and from the window's own close box.
    ''' </summary>
    Private Sub BasicForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub
    Private Sub BasicForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' On the keypad plus key, if no starting number has been chosen, the starting-number
            ' button is clicked first. AddNewRecord runs either way.
            Case Keys.Add
                If Me.TextBoxStartingNumber.Text = "" Then
                    Me.ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Tab
                ' Swallows the Tab keystroke so it is not passed on as a character.
                e.SuppressKeyPress = True
        End Select
        ' Comparing e.Modifiers with Keys.Control means only Ctrl on its own triggers these
        ' shortcuts; Ctrl+Shift+S, for example, does nothing.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Me.ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            ' Unlike the keypad plus key, Ctrl+N adds a record without the starting-number check.
            AddNewRecord()
        End If
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ReleaseLoan()
        End If
        ' The keypad divide key opens the search.
        If e.KeyCode = Keys.Divide Then
            Me.ButtonSearch.PerformClick()
        End If

    End Sub

    Private Sub BasicForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Looks up the user's add permission for the loan application transaction and keeps it in
        ' AddRight.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        If gbAdminStatus = False Then
            If AddRight = False Then
            End If
        End If

        ' Selects the other-details page and then the application page. Both pages have therefore
        ' been shown once before the bindings made in Shown, and the application page is left
        ' selected.
        Me.TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        Me.TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        Me.DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try


            ' Lets pending window messages, such as painting the form that was just shown, run
            ' before the queries start.
            Application.DoEvents()

            ' The loan adapter is built and filled first, because the bindings at the end of this
            ' method depend on myDataSetLoan having a table.
            DocType_ID = GetDocTypeID("LOAN APPLICATION")
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()
            ' Loan types are filled on the line above, so ComboBoxLoanType already has a selected
            ' value to pass here.
            FillData_LoanCharges(CStr(ComboBoxLoanType.SelectedValue))

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' The transaction details are filled for the loan selected at startup. The voucher
            ' details and checks below are filled with 0 as the key.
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


            ' FillDataLoan catches its own errors, so a failed loan query leaves no table. In that
            ' case the form is left unbound rather than stopping here.
            If myDataSetLoan.Tables.Count > 0 Then
                ' Each control gets one binding per property. A second call that bound the same
                ' property again would throw, so this block must run only once.
                Me.DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                Me.TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                Me.TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                Me.TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                Me.TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                ' The second loan-number, client-code and client-name boxes bind to the same
                ' columns as the first set, so both sets always show the current row's values.
                Me.TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                Me.TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                Me.TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                ' The loan type combo binds its SelectedValue to idgl4, so moving to another loan
                ' row changes the selected type.
                Me.ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")
                Me.TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
                Me.TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
                Me.ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
                Me.TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")
                Me.TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                Me.TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")
                Me.CheckBoxServiceFeeAmortize.DataBindings.Add("checked", myBindingSourceLoan, "service_amortize")
                Me.CheckBoxServiceFeeAddOn.DataBindings.Add("checked", myBindingSourceLoan, "service_add_on")

                Me.CheckBoxReleased.DataBindings.Add("checked", myBindingSourceLoan, "released")
                Me.CheckBoxPosted.DataBindings.Add("checked", myBindingSourceLoan, "posted")
                Me.CheckBoxClosed.DataBindings.Add("checked", myBindingSourceLoan, "closed")
                Me.CheckBoxCancelled.DataBindings.Add("checked", myBindingSourceLoan, "cancelled")

                Me.DateTimePickerDateGranted.DataBindings.Add("Text", myBindingSourceLoan, "date_granted")
                Me.DateTimePickerFirstPayment.DataBindings.Add("Text", myBindingSourceLoan, "first_paydate")
                Me.DateTimePickerMaturityDate.DataBindings.Add("Text", myBindingSourceLoan, "maturity")

                Me.TextBoxAmortization.DataBindings.Add("Text", myBindingSourceLoan, "amortization")
                Me.TextBoxPrincipal.DataBindings.Add("Text", myBindingSourceLoan, "principal")
                Me.TextBoxInterest.DataBindings.Add("Text", myBindingSourceLoan, "interest")
                Me.TextBoxServiceFee.DataBindings.Add("Text", myBindingSourceLoan, "service_fee")
                Me.TextBoxServiceFeeFixAmt.DataBindings.Add("Text", myBindingSourceLoan, "service_amount")


                Me.ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")

                Me.RadioButtonDiminishing.DataBindings.Add("checked", myBindingSourceLoan, "diminishing")
                Me.CheckBoxDeclining.DataBindings.Add("checked", myBindingSourceLoan, "declining")
                Me.RadioButtonAddOn1.DataBindings.Add("checked", myBindingSourceLoan, "addon")
                Me.RadioButtonDeductedInAdvance1.DataBindings.Add("checked", myBindingSourceLoan, "deducted")
                Me.CheckBoxLitigation.DataBindings.Add("checked", myBindingSourceLoan, "litigation")
                Me.CheckBoxRestructured.DataBindings.Add("checked", myBindingSourceLoan, "restructured")

                Me.TextBoxNotes.DataBindings.Add("Text", myBindingSourceLoan, "notes")
                Me.DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceLoan, "date_created")
                Me.DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceLoan, "last_update")
                Me.TextBoxCreatedBy.DataBindings.Add("Text", myBindingSourceLoan, "user_name")
                Me.RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                Me.TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                Me.TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")
                ' The principal-forward box is bound to the loan_balance column.
                Me.TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                Me.TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' Runs again now that the loan type combo is bound, so the charges follow the
                ' current loan row's type. Appending an empty string turns a missing selection
                ' into an empty string.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")
                TableLayout_Disable()
                Me.ButtonSearch.Enabled = True

                ' After loading, the loan type combo is set to its last item.
                If Me.ComboBoxLoanType.Items.Count > 0 Then
                    Me.ComboBoxLoanType.SelectedIndex = Me.ComboBoxLoanType.Items.Count - 1
                End If
            End If
        Catch ex As Exception
            ' Any failure skips the remaining steps and shows only the message text.
            MsgBox(ex.Message)
        Finally
            ' Set even after an error, so code that checks loaded_data treats startup as finished
            ' once this method has ended.
            loaded_data = True
        End Try
    End Sub

    Private Sub FillDataLoan()
        Try
            If (Loan_ID <= 0) Then
                ' Clearing the tables first makes Tables(0) the freshly filled "loan" table rather
                ' than an older one. The binding source is then pointed at that new table.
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
    ''' Fills the payment-mode list through a local adapter and command on myConn. It binds the list
    ''' to ComboBoxModePayment only when at least one row comes back.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim tableMode As New DataTable
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mySelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            mySelectCommand.Connection = myConn
            mySelectCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            tableMode.Clear()

            myAdapter.SelectCommand = mySelectCommand
            ' Fill adds its rows to the "mode" table of the form-level dataset, which keeps them
            ' after the local adapter is disposed.
            myAdapter.Fill(myDataSetModePayment, "mode")
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Picks the fourth row as the default. With fewer than four rows, this assignment
                ' throws, and the Catch below shows the message.
                ComboBoxModePayment.SelectedIndex = 3
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block disposes the local command, adapter and table on both success and
            ' failure. The combo box keeps working, because its data lives in
            ' myDataSetModePayment.
            tableMode.Dispose()
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub


End Class
