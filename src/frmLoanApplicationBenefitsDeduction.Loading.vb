' Builds and loads the loan application form. The constructor styles four grids and adds fixed
' columns, each named after a data property, to the amortization and co-maker grids. Load reads
' the user's add right and settles the tab pages. Shown creates each MySQL adapter and fills its
' data set in turn, then binds the loan header controls to myBindingSourceLoan. The form-level
' fields hold one adapter, data set and binding source per data area, and the
' CreateAdapterCommands_ calls must replace the adapters before any fill runs. Keyboard shortcuts
' route to add, post, cancel, save, release, search and tab selection, and loaded_data turns True
' once Shown finishes, whether or not loading succeeded.
Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()

        ' Grid styling runs after InitializeComponent because the grids only exist once it has
        ' created them; the numeric and Boolean arguments are passed through to the shared helpers
        ' as they stand.
        Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)

        ' Fill makes the transaction detail grid take the whole client area of its container.
        dgvTranDet.Dock = DockStyle.Fill

        ' One set of column variables serves both grids; each variable is assigned exactly once
        ' below, inside the With block of the grid it belongs to.
        Dim colAmount, colBalance, colLoanBalance, colDatePayment, colIDAmort, colInterest, colPayOrder, colPrincipal, colService, colServiceBalance, colTotalAmort, colAccountName, colComakerAmount, colClientCode, colDocNum, colGL4Name, colIDAccountRegister, colIDClient, colIDComaker, colIDGL4, colIDLoan As DataGridViewTextBoxColumn

        ' Each DataPropertyName has to match a column name of the table later bound to this grid,
        ' and each Name is the key used to read that cell from a row.
        With DataGridViewAmortization
            colIDAmort = New DataGridViewTextBoxColumn
            colPayOrder = New DataGridViewTextBoxColumn
            colDatePayment = New DataGridViewTextBoxColumn
            colAmount = New DataGridViewTextBoxColumn
            colService = New DataGridViewTextBoxColumn
            colInterest = New DataGridViewTextBoxColumn
            colPrincipal = New DataGridViewTextBoxColumn
            colBalance = New DataGridViewTextBoxColumn
            colServiceBalance = New DataGridViewTextBoxColumn
            colTotalAmort = New DataGridViewTextBoxColumn
            colLoanBalance = New DataGridViewTextBoxColumn

            ' Kept as a hidden column rather than left out, so each row's id can still be read
            ' through Cells("idamort") without being shown.
            With colIDAmort
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
            End With

            With colDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The format applies only when the cell holds a DateTime value; a string value is
                ' displayed as stored.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' n0 shows whole numbers with group separators and no decimals, so a pay order of
                ' 12 shows as 12 and 1234 as 1,234 under a comma-grouping culture.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' N2 rounds the display to two decimals with group separators, so 1234.5 shows as
                ' 1,234.50 under a comma-grouping culture; the underlying value is not changed.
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

            With colServiceBalance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Service balance, total amortization and loan balance are bound but hidden, so
                ' their values travel with each row without taking grid space.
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

            ' Add order, not creation order, sets the display order: the hidden id, then pay
            ' number, date, principal, interest, service fee, amortization amount and balance,
            ' with the three hidden columns last.
            .Columns.Add(colIDAmort)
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

        ' The co-maker columns follow the same pattern; the text columns are made read-only, while
        ' the amount column's editability is left to the grid-wide setting.
        With DataGridViewCoMaker
            colDocNum = New DataGridViewTextBoxColumn
            colClientCode = New DataGridViewTextBoxColumn
            colAccountName = New DataGridViewTextBoxColumn
            colGL4Name = New DataGridViewTextBoxColumn
            colIDComaker = New DataGridViewTextBoxColumn
            colIDLoan = New DataGridViewTextBoxColumn
            colIDAccountRegister = New DataGridViewTextBoxColumn
            colIDClient = New DataGridViewTextBoxColumn
            colIDGL4 = New DataGridViewTextBoxColumn
            colComakerAmount = New DataGridViewTextBoxColumn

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
                ' Fill gives the name column whatever width the other visible columns leave, so it
                ' stretches with the grid; the columns marked NotSet follow the grid's own
                ' AutoSizeColumnsMode.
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

            With colComakerAmount
                ' Name and DataPropertyName are both amount, as in the amortization grid; a column
                ' name only has to be unique within one grid's column collection.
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
            .Columns.Add(colComakerAmount)
        End With
    End Sub

#Region "Form Manipulation"

    ''' <summary>
    ''' CheckforChanges runs on every close request; e is never touched here, so this handler itself
    ''' does not cancel the close.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            ' Keys.Add is the numeric keypad plus key. With no starting number yet, the
            ' starting-number button is clicked first, and AddNewRecord then runs either way,
            ' whether or not a number was chosen.
            Case Keys.Add
                If Me.TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If

                AddNewRecord()

            Case Keys.F5
                PostTran()

            Case Keys.F6
                CancelTran()

            Case Keys.Tab
                'Disable Tab Key
                e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Keys.Control exactly, so Ctrl+Shift+S or Ctrl+Alt+S do not trigger
        ' a save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Ctrl+N adds a record directly, skipping the starting-number check that the keypad plus
        ' key makes.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        'On Key Press Selects TabPage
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

        ' Keys.Divide is the numeric keypad slash, not the slash key on the main keyboard.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If


    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The right is looked up by the signed-in user id and this module's name and kept in
        ' AddRight.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        ' Selecting TabPageOtherDetails once makes WinForms create that page's child controls,
        ' which it otherwise defers until the page is first shown; the form then ends on the loan
        ' application page.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets pending messages, including the form's first paint, be processed
            ' before the database loading below holds the UI thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            ' Each CreateAdapterCommands_ call replaces the placeholder adapter from the field
            ' declarations before its fill runs; a default MySqlDataAdapter has no SelectCommand,
            ' so FillDataLoan could not set @idloan on it.
            myAdapterLoan = CreateAdapterCommands_Loan()
            Call FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            Call FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            Call FillData_Comaker()

            Call FillData_LoanType()
            Call FillData_ModePayment()

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' The transaction detail fill uses the current Loan_ID, while the CV detail and check
            ' fills start from 0.
            Call FillData_TranDet(Loan_ID)

            myAdapterTran = CreateAdapterCommands_Tran()
            Call FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            Call FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            Call FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            Call FillData_PDC()

            Call Set_Proc_Check_Tran_Exist()

            ' The header bindings are added only when FillDataLoan produced a table. Each binding
            ' names a column of that table; a name missing from it throws on Add, which skips the
            ' remaining bindings and reaches the Catch.
            If myDataSetLoan.Tables.Count > 0 Then

                ' Shown is raised only on the form's first display, so these bindings are added
                ' once; adding a second binding for the same control property would throw.
                Me.DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                Me.TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                Me.TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                Me.TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                Me.TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The second loan number, code and name boxes share myBindingSourceLoan with the
                ' first set, so both sets always show the same current row.
                Me.TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                Me.TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                Me.TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' Combo boxes bind SelectedValue, so the stored idgl4 and idmodepayment pick items
                ' by ValueMember; their item lists were filled above, before these bindings were
                ' added.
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

                Me.TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                Me.TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' Concatenating with "" turns a Nothing selection into an empty string, so the
                ' charges query still runs with a string parameter.
                Call FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                Call TableLayout_Disable()

                Me.ButtonSearch.Enabled = True

                ' The last loan type is the default only when no loan row is loaded; an existing
                ' row keeps the idgl4 it holds. FillData_LoanCharges above ran with the
                ' value selected before this line.
                If Me.ComboBoxLoanType.Items.Count > 0 AndAlso myBindingSourceLoan.Count = 0 Then
                    'default last 
                    Me.ComboBoxLoanType.SelectedIndex = Me.ComboBoxLoanType.Items.Count - 1
                End If

            End If

        Catch ex As Exception
            ' Any failure in the sequence shows its message and skips the steps after it in the
            ' Try.
            MsgBox(ex.Message)
        Finally
            ' Set in Finally, so loaded_data becomes True after a failed load as well as a
            ' successful one.
            loaded_data = True

        End Try
    End Sub

#End Region

#Region "Fill"

    ''' <summary>
    ''' Fills the loan table for the current Loan_ID and points myBindingSourceLoan at it. Both
    ''' branches clear the data set's tables first, so Tables(0) is always the freshly filled loan
    ''' table rather than rows appended to an earlier one.
    ''' </summary>
    Private Sub FillDataLoan()
        Try

            ' A Loan_ID of zero or below sends DBNull as @idloan instead of an id, so the rows
            ' loaded are whatever the loan select returns for a null parameter.
            If Loan_ID <= 0 Then
                'TEMPORARY AYAW MU KUHA SA THAT LAST CREATED
                Me.myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                ' Reassigning DataSource moves every control bound to myBindingSourceLoan onto the
                ' new table.
                Me.myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
                Exit Sub
            End If

            Me.myDataSetLoan.Tables.Clear()
            myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterLoan.Fill(myDataSetLoan, "loan")
            Me.myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the payment modes into myDataSetModePayment and binds the mode combo to its first
    ''' table.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim dtModePayment As New DataTable

        Dim my_adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim my_command As New MySql.Data.MySqlClient.MySqlCommand
        Try

            my_command.Connection = myConn
            my_command.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "

            dtModePayment.Clear()
            my_adapter.SelectCommand = my_command

            ' The data set is not cleared first; BasicForm_Shown calls this once, and a further
            ' call would append the same rows to the existing mode table.
            my_adapter.Fill(myDataSetModePayment, "mode")

            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then

                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Index 3 makes the fourth mode the initial selection, so the list needs at least
                ' four rows or this assignment throws and the Catch shows the message. The
                ' SelectedValue binding added later in Shown then takes the current loan row's
                ' idmodepayment.
                ComboBoxModePayment.SelectedIndex = 3

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            dtModePayment.Dispose()
            my_adapter.Dispose()
            my_command.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the charge types for one loan type id into myDataSetLoanCharges and rebinds
    ''' ComboBoxChargesType1. The tables are cleared first, so Tables(0) holds only this query's
    ''' result on every call.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim dtLoanCharges As New DataTable

        Dim my_adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim my_command As New MySql.Data.MySqlClient.MySqlCommand
        Try

            my_command.Connection = myConn
            my_command.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            ' The id is passed as a string parameter; the empty string that BasicForm_Shown sends
            ' when no loan type is selected is compared like any other value.
            my_command.Parameters.AddWithValue("@idgl4", idgl4)

            myDataSetLoanCharges.Tables.Clear()
            my_adapter.SelectCommand = my_command

            my_adapter.Fill(myDataSetLoanCharges, "loan_charges")

            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' Binding the data source selects the first row, so Enter_InterestRate receives
                ' that row's idloan_charges_type.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

            Else
                ' With no charge types, the text is blanked and the empty table is still bound, so
                ' the combo keeps no items from the previous loan type.
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            dtLoanCharges.Dispose()
            my_adapter.Dispose()
            my_command.Dispose()

        End Try

    End Sub

#End Region

#Region "Variables"

    ' Bind Datasource for Transaction
    Private myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' Each data area keeps its own adapter, data set and binding source, so refilling one area
    ''' leaves the other areas' bound controls untouched.
    ''' </summary>
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    ' Bind Datasource for Transaction Detail
    Private myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    ' Bind Datasource for CV TranDet
    Private myAdapterTranDetCV As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDetCV As New DataSet
    Private myBindingSourceTranDetCV As New BindingSource

    ' Bind Datasource for Check
    Private myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Private myBindingSourceCheck As New BindingSource

    ' Bind Datasource for PDC
    Private myAdapterPDC As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetPDC As New DataSet
    Private myBindingSourcePDC As New BindingSource

    ' Bind Datasource for Select Loan Application
    Private myAdapterLoanSelect As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanSelect As New DataSet
    Private myBindingSourceLoanSelect As New BindingSource

    ' Bind Datasource for Loan Application
    Private myAdapterLoan As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    ''' <summary>
    ''' This binding source drives the header bindings added in BasicForm_Shown; FillDataLoan
    ''' replaces its table and points it at the new one.
    ''' </summary>
    Private myBindingSourceLoan As New BindingSource

    ' Bind Datasource for Amortization
    Private myAdapterAmortization As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAmortization As New DataSet
    Private myBindingSourceAmortization As New BindingSource

    ' Bind Datasource for Co-Maker
    Private myAdapterComaker As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetComaker As New DataSet
    Private myBindingSourceComaker As New BindingSource

    'Dataset for Mode Payment
    Private myDataSetModePayment As New DataSet

    ''' <summary>
    ''' Cleared and refilled on each FillData_LoanCharges call.
    ''' </summary>
    Private myDataSetLoanCharges As New DataSet
    Private myDataSetLoanType As New DataSet

    Private dt, dtCheck, dtPDC, dtLoan As DataTable

    ''' <summary>
    ''' False until BasicForm_Load reads the user's right.
    ''' </summary>
    Private AddRight As Boolean = False

    ''' <summary>
    ''' Stays False while BasicForm_Shown loads and is set True in its Finally block.
    ''' </summary>
    Private loaded_data As Boolean = False
    Private Add_Mode As Boolean = False

    ''' <summary>
    ''' Filled from GetDocTypeID in BasicForm_Shown; empty before that.
    ''' </summary>
    Private DocType_ID As String = ""

    ''' <summary>
    ''' Each selection and printing form is constructed together with this form, one instance per
    ''' field.
    ''' </summary>
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectStartingNumber As New frmSelectStartingNumber
    Private fSelectClient As New frmSelectClient
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectLoanAll As New frmSelectLoanAll
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Private fPrintingLoanApplication As New frmPrintingLoanApplication

    Private myCommandTranExist As New MySql.Data.MySqlClient.MySqlCommand

    Private IDTran As Integer = 0
    Private IDBank As Integer = 0
    Private IDBankPDC As Integer = 0
    Private IDBankGL As Integer = 0
    Private IDCheck As Integer = 0

    Private fSelectBank As New frmSelectBankCompany
    Private fSelectBankPDC As New frmSelectBank
    Private fSelectCheckNumber As New frmSelectCheckNumber
    Private fReportClientStatement As New frmReportClientStatement2
    Private fImportAmortization As New frmImportAmortization

    Private CV_iddoc_num As String = ""

    Private decimal_point As Boolean = False

    Private interest_type As String = ""
    Private terms_type As String = ""
    Private days_divisor As Integer = 0

    Private r_straight As Boolean = False
    Private r_dim As Boolean = False
    Private r_addon As Boolean = False
    Private r_deducted As Boolean = False

#End Region

End Class
