' Loads and lays out the straight-loan application form: the constructor adds fixed columns to the
' amortization and co-maker grids, keys are mapped to form actions, and the Shown handler loads
' the data. Shown builds each adapter before the fill that uses it. It fills the loan,
' amortization, co-maker, lookup and detail datasets, and only then binds the form's controls to
' myBindingSourceLoan, so the bindings meet an existing "loan" table. The loaded_data flag is
' False until loading ends and is cleared again while FillData_LoanCharges rebinds its combo box.
' Closing the form always runs CheckforChanges first.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three start empty or zero and are not assigned anywhere in this file.
    ''' </summary>
    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    'CREATE NewAdapter
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Each record set has its own adapter, DataSet and BindingSource, so refilling one table does
    ''' not replace the data source behind another set of bindings.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Dim myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    Dim myAdapterLoan As New MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource


    ''' <summary>
    ''' These lookup datasets have no adapter field; FillData_ModePayment and FillData_LoanCharges
    ''' fill them through short-lived adapters that are disposed after each fill.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet

    ''' <summary>
    ''' AddRight is set in the Load handler from Module2.GetAddRight. loaded_data stays False until
    ''' the Shown handler's Finally block runs.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False


    ''' <summary>
    ''' Filled in the Shown handler by GetDocTypeID("LOAN APPLICATION"); it stays empty if loading
    ''' fails before that call.
    ''' </summary>
    Dim DocType_ID As String = ""

    ''' <summary>
    ''' The selection and printing forms are created once per instance of this form, as fields, not
    ''' each time they are opened.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused()
    Dim fSelectStartingNumber As New frmSelectStartingNumber()
    Dim fSelectClient As New frmSelectClient()
    Dim fSelectAccountRegister As New frmSelectAccountRegister()
    Dim fSelectLoanAll As New frmSelectLoanAll()
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed()

    Dim fPrintingLoanApplication As New frmPrintingLoanApplication2

    ''' <summary>
    ''' InitializeComponent must run first, because the grids below are designer-created and do not
    ''' exist until it has run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The shared grid settings from ModuleDatagridview are applied before any columns are
        ' added.
        ModuleDatagridview.Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAmortization, 11, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)

        'AMORTIZATION DATAGRIDVIEW
        With Me.DataGridViewAmortization

            ' The columns are declared in one order but added in another further down; the
            ' Columns.Add sequence sets the on-screen order.
            Dim ColumnPayOrder As New DataGridViewTextBoxColumn
            Dim ColumnDatePayment As New DataGridViewTextBoxColumn
            Dim ColumnAmortization As New DataGridViewTextBoxColumn
            Dim ColumnServiceFee As New DataGridViewTextBoxColumn
            Dim ColumnServiceBalance As New DataGridViewTextBoxColumn
            Dim ColumnInterest As New DataGridViewTextBoxColumn
            Dim ColumnPrincipal As New DataGridViewTextBoxColumn
            Dim ColumnPrincipalBal As New DataGridViewTextBoxColumn
            Dim ColumnTotalAmortization As New DataGridViewTextBoxColumn
            Dim ColumnLoanBalance As New DataGridViewTextBoxColumn
            Dim ColumnIDAmort As New DataGridViewTextBoxColumn

            ' DataPropertyName must match a column name in the bound amortization table, or the
            ' column stays empty. The "MM-dd-yyyy" format puts the month first, so the fifth day
            ' of the third month shows as 03-05 followed by the year.
            With ColumnDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            ' The "n0" format rounds to no decimals and adds group separators, so pay order 1200
            ' displays as 1,200.
            With ColumnPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "No."
                .Name = "pay_order"
                .Width = 30
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            ' In the "N2" format the exact separators depend on the current culture; for example,
            ' 1234.5 shows as 1,234.50.
            With ColumnAmortization
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With ColumnPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With ColumnPrincipalBal
                .DataPropertyName = "balance"
                .HeaderText = "Principal Bal"
                .Name = "balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnServiceFee
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnServiceBalance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With ColumnTotalAmortization
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With ColumnLoanBalance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' This column is hidden but still bound, so each grid row keeps its amortization row's
            ' idamort value for code that reads the cells.
            With ColumnIDAmort
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With


            ' The resulting display order is No., Date, Principal, Interest, Amortization,
            ' Principal Bal, Service Fee, Service Balance, Total Amortization, Loan Balance, then
            ' the hidden idamort.
            .Columns.Add(ColumnPayOrder)
            .Columns.Add(ColumnDatePayment)
            .Columns.Add(ColumnPrincipal)
            .Columns.Add(ColumnInterest)
            .Columns.Add(ColumnAmortization)
            .Columns.Add(ColumnPrincipalBal)
            .Columns.Add(ColumnServiceFee)
            .Columns.Add(ColumnServiceBalance)
            .Columns.Add(ColumnTotalAmortization)
            .Columns.Add(ColumnLoanBalance)
            .Columns.Add(ColumnIDAmort)

        End With

        'CO MAKER
        With Me.DataGridViewCoMaker

            ' Four visible text columns are read-only, five hidden columns carry key values, and
            ' Amount is shown last.
            Dim ColumnDocNum As New DataGridViewTextBoxColumn
            Dim ColumnClientCode As New DataGridViewTextBoxColumn
            Dim ColumnAcctName As New DataGridViewTextBoxColumn
            Dim ColumnGL4Name As New DataGridViewTextBoxColumn
            Dim ColumnIDComaker As New DataGridViewTextBoxColumn
            Dim ColumnIDLoan As New DataGridViewTextBoxColumn
            Dim ColumnIDAccountRegister As New DataGridViewTextBoxColumn
            Dim ColumnIDClient As New DataGridViewTextBoxColumn
            Dim ColumnIDGL4 As New DataGridViewTextBoxColumn
            Dim ColumnAmount As New DataGridViewTextBoxColumn

            'ColumnDocNum
            With ColumnDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                ' MaxInputLength has no effect while ReadOnly is True, because the user cannot
                ' type into these cells.
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With ColumnClientCode
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With ColumnAcctName
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Fill mode lets the name column take whatever width the fixed-width columns
                ' leave, so it widens when the form is resized.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With ColumnGL4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            ' The hidden id columns keep the co-maker, loan, account register, client and idgl4
            ' keys in each row without showing them.
            With ColumnIDComaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With

            With ColumnIDLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With ColumnIDAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With ColumnIDClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With ColumnIDGL4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            ' Amount is the only visible co-maker column that is not marked ReadOnly at the column
            ' level here.
            With ColumnAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(ColumnDocNum)
            .Columns.Add(ColumnClientCode)
            .Columns.Add(ColumnAcctName)
            .Columns.Add(ColumnGL4Name)
            .Columns.Add(ColumnIDComaker)
            .Columns.Add(ColumnIDLoan)
            .Columns.Add(ColumnIDAccountRegister)
            .Columns.Add(ColumnIDClient)
            .Columns.Add(ColumnIDGL4)
            .Columns.Add(ColumnAmount)

        End With

    End Sub

    ' When the form is closing, ask about saving changes.

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, whether the user closes the form or code does.
        CheckforChanges()
    End Sub


    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The Select Case and the If checks below are evaluated separately for each key press.
        Select Case e.KeyCode
            Case Keys.F1
                F1Help()
            ' Keys.Add is the numeric keypad plus key. If no starting number has been picked yet,
            ' the selector button is clicked first so that AddNewRecord runs after it.
            Case Keys.Add 'insert
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                Call AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Tab
                ' Suppressing Tab here stops the KeyPress stage for that key.
                e.SuppressKeyPress = True
        End Select

        ' The Modifiers test is an exact match, so Ctrl+S triggers a save but Ctrl+Shift+S does
        ' not.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Ctrl+N calls AddNewRecord directly, without the empty starting-number check that the
        ' keypad plus key performs.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            Call AddNewRecord()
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

        ' Keys.Divide is the numeric keypad slash. PerformClick does nothing while ButtonSearch is
        ' disabled.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub


    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The right is looked up for the "TRANSACTION-LOAN APPLICATION" key of the current user
        ' gsUserID.
        AddRight = Module2.GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        'TO dispaly the tables other details
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        ' Switching back leaves the loan application tab selected when the form first appears.
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

    End Sub

    ' Load data when the form is shown for the first time.

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            ' DoEvents lets pending paint messages run, so the form is drawn before the database
            ' calls below block the UI thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")


            ' The adapter must be assigned before FillDataLoan, because that method writes the
            ' @idloan parameter on the adapter's SelectCommand.
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()


            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()
            ' At this point ComboBoxLoanType is not yet bound to the loan row, so this call uses
            ' whatever value the loan-type fill left selected.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            FillData_TranDet(Loan_ID)

            ' FillDataLoan clears the tables before filling, so Tables.Count is zero only when its
            ' fill failed; in that case no bindings are added and the controls stay unbound.
            If myDataSetLoan.Tables.Count > 0 Then


                ' Every binding below goes through the same myBindingSourceLoan, so all controls
                ' follow one current loan row.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")

                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")


                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' These second copies of the loan number and client fields are bound to the same
                ' columns, so they always show the same values as the first copies.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")

                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The combo box selections are written to idgl4 and idmodepayment through the
                ' bindings, so choosing an item changes the loan row's key value.
                ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")
                TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")

                TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
                ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")

                TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")

                TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")

                'ADD ON 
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

                ' Each radio button is bound to its own boolean column, so the loan row stores a
                ' separate flag for each option.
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

                ' Run again now that ComboBoxLoanType shows the loan's idgl4, so the charge types
                ' match the bound loan's type. Appending "" turns a Nothing SelectedValue into an
                ' empty string.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                ' The form opens with its input area disabled, but ButtonSearch is re-enabled so a
                ' loan can still be looked up.
                TableLayout_Disable()
                ButtonSearch.Enabled = True

            End If

        Catch ex As Exception
            ' Any exception during loading is shown in a message box and the form stays open with
            ' whatever had already loaded.
            MsgBox(ex.Message)
        Finally
            ' This runs even when loading failed, so loaded_data is True after Shown whatever the
            ' outcome.
            loaded_data = True
        End Try


    End Sub

    Private Sub FillDataLoan()
        Try
            ' A positive Loan_ID selects that loan. Otherwise the same query runs with a DBNull
            ' key, and Fill still creates the "loan" table and its columns for the bindings to
            ' attach to.
            If Loan_ID > 0 Then

                ' The tables are cleared first so Tables(0) is always the newly filled "loan"
                ' table; without this, Fill would merge the rows into the existing table.
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

            Else

                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The local ComboBoxTable is cleared and disposed but never filled; the rows go into
    ''' myDataSetModePayment.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim ComboBoxTable As New DataTable
        Dim adptrComboBox As New MySqlDataAdapter
        Dim cmdComboBox As New MySqlCommand
        Try

            cmdComboBox.Connection = myConn
            cmdComboBox.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "

            ComboBoxTable.Clear()
            adptrComboBox.SelectCommand = cmdComboBox

            ' myDataSetModePayment is not cleared before this fill, and the combo box uses
            ' Tables(0), the first table the dataset holds.
            adptrComboBox.Fill(myDataSetModePayment, "mode")

            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then

                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' This selects the row at index 3, the fourth row in query order, as the default
                ' mode of payment before the loan binding sets its own value.
                ComboBoxModePayment.SelectedIndex = 3


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ComboBoxTable.Dispose()
            adptrComboBox.Dispose()
            cmdComboBox.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' This reloads the charge types for one idgl4 value. For example, passing "" runs the query
    ''' with an empty key and usually returns no rows, which takes the Else branch.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim ComboBoxTable As New DataTable
        Dim adptrComboBox As New MySqlDataAdapter
        Dim cmdComboBox As New MySqlCommand
        Try

            cmdComboBox.Connection = myConn
            cmdComboBox.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            ' The value is passed as a parameter, not joined into the SQL text, and appending ""
            ' turns Nothing into an empty string.
            cmdComboBox.Parameters.AddWithValue("@idgl4", idgl4 & "")


            ' Clearing the tables makes Tables(0) the result of this call, not a table left over
            ' from an earlier loan type.
            myDataSetLoanCharges.Tables.Clear()
            adptrComboBox.SelectCommand = cmdComboBox
            adptrComboBox.Fill(myDataSetLoanCharges, "loan_charges")

            ' Setting DataSource below raises the combo box's selection events, and this flag
            ' marks that window.
            loaded_data = False 'data loaded is set to false so that when fillcombobox event will be skipped 
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)

                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' Enter_InterestRate receives the selected value, which by default is the first
                ' charge type in the new list.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

            Else
                ' The Text is cleared before the empty table is bound, so no earlier charge-type
                ' text stays visible when the new list has no rows.
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)

                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ComboBoxTable.Dispose()
            adptrComboBox.Dispose()
            cmdComboBox.Dispose()
            ' Because this Finally block sets loaded_data to True, the flag is already True after
            ' the first call from the Shown handler returns, before the rest of the loading has
            ' finished.
            loaded_data = True
        End Try
    End Sub


End Class
