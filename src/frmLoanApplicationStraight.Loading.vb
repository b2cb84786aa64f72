' Windows form for entering and browsing straight loan applications against a MySQL database. The
' constructor builds the amortization and co-maker grid columns in code. The Shown handler then
' creates the adapters and fills the loan, amortization, co-maker, lookup and transaction-detail
' data, and binds the editing controls to myBindingSourceLoan. Keyboard shortcuts and the close
' button drive adding, posting, cancelling, saving and searching through methods kept elsewhere in
' the class. Each data area keeps its own adapter, DataSet and BindingSource trio declared at the
' end, and loaded_data becomes true once loading has run.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

#Region " SELF CLOSE "

    ''' <summary>
    ''' One button serves two purposes: while an add is in progress its caption is "Cancel" and a
    ''' click undoes the add; otherwise a click closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            ' Reads the document number id from the first row of the loan table, so the loan
            ' DataSet must hold at least one row when a cancel happens.
            Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
            DocumentUnUsed(iddoc_num)
            ' Restores the loan id saved before the add began, so the RefreshLoan call below
            ' reloads that record instead of the abandoned new one.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Grid columns are created in code rather than in the designer, so any DataPropertyName
    ''' changed here must still match a column name returned by the loan queries.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' DATAGRID DOC ITEM
        Set_DataGridview_Properties(dgvTranDet, CtrlType.TranDet, False, False)
        ' The amortization grid is the only one of the three whose third argument is True; the
        ' meaning of that flag lives in Set_DataGridview_Properties.
        Set_DataGridview_Properties(DataGridViewAmortization, CtrlType.Amortization, True, False)
        Set_DataGridview_Properties(DataGridViewCoMaker, CtrlType.CoMaker_No_Rate, False, False)


        ' None of the amortization columns can be sorted, so rows keep the order of the bound
        ' table, which is pay_order order as loaded.
        With Me.DataGridViewAmortization

            Dim Column_id As New DataGridViewTextBoxColumn
            Dim Column_date_payment As New DataGridViewTextBoxColumn
            Dim Column_amount As New DataGridViewTextBoxColumn
            Dim Column_service As New DataGridViewTextBoxColumn
            Dim Column_interest As New DataGridViewTextBoxColumn
            Dim Column_principal As New DataGridViewTextBoxColumn
            Dim Column_balance As New DataGridViewTextBoxColumn

            With Column_date_payment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The payment date shows as month-day-year, for example 03-15-2024, whatever the
                ' machine's regional date format is.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_id
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "n0" shows the payment number as a whole number with group separators and no
                ' decimals.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With


            With Column_amount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_service
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_principal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Balance is the last column added, and Fill makes it take whatever width the
                ' fixed 100-pixel columns leave over.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            ' The Add calls set the on-screen order, which differs from the declaration order: Pay
            ' No., Date, Principal, Interest, Service Fee, Amortization, Balance. Principal plus
            ' interest plus service fee appear just before the amortization they make up.
            .Columns.Add(Column_id)
            .Columns.Add(Column_date_payment)
            .Columns.Add(Column_principal)
            .Columns.Add(Column_interest)
            .Columns.Add(Column_service)
            .Columns.Add(Column_amount)
            .Columns.Add(Column_balance)
        End With

        ' All co-maker text columns are read-only, so rows are filled from data rather than typed
        ' in, and MaxInputLength only matters if ReadOnly is later removed.
        With Me.DataGridViewCoMaker
            'doc_num
            Dim Column64 As New System.Windows.Forms.DataGridViewTextBoxColumn
            'client_code
            Dim Column63 As New System.Windows.Forms.DataGridViewTextBoxColumn
            'name
            Dim Column62 As New System.Windows.Forms.DataGridViewTextBoxColumn
            'gl4_name
            Dim Column65 As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Column68 is bound to idcomaker. Like the other id columns below, it is hidden but
            ' still bound, so each grid row carries its keys for saving.
            Dim Column68 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim Column_idloan As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim Column_idaccount_register As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim Column_idclient As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim Column_idgl4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim Column73 As New System.Windows.Forms.DataGridViewTextBoxColumn

            With Column64
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With Column63
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With Column62
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The name column is the only co-maker column set to Fill, so it stretches while
                ' the others keep their fixed widths.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With Column65
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With Column68
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With


            With Column_idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With Column_idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With Column_idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With Column_idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            ' The amount column is left editable, unlike the descriptive columns above, and uses
            ' the same two-decimal right-aligned format as the amortization grid.
            With Column73
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Visible columns come first in display order. The five hidden key columns sit between
            ' Account and Amount, so Amount appears right after Account.
            .Columns.Add(Column64)
            .Columns.Add(Column63)
            .Columns.Add(Column62)
            .Columns.Add(Column65)
            .Columns.Add(Column68)
            .Columns.Add(Column_idloan)
            .Columns.Add(Column_idaccount_register)
            .Columns.Add(Column_idclient)
            .Columns.Add(Column_idgl4)
            .Columns.Add(Column73)


        End With


    End Sub

#Region " FORM LOAD "

    ''' <summary>
    ''' CheckforChanges runs on every close, including the one started by btnClose. This handler
    ''' never sets e.Cancel itself.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CheckforChanges()
    End Sub


    ''' <summary>
    ''' Keyboard shortcuts are handled at form level. Modifier checks use equality with
    ''' Keys.Control, so for example Ctrl+Shift+S does not trigger the save.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode

            ' Keys.Add is the numeric keypad plus key. If no starting number has been chosen yet,
            ' the starting-number button is clicked first, so AddNewRecord runs with a number in
            ' place.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()

            Case Keys.F5
                PostTran()

            Case Keys.F6
                CancelTran()

            ' Tab is swallowed at form level, so it does not reach the focused control as a
            ' keystroke.
            Case Keys.Tab
                e.SuppressKeyPress = True
        End Select

        ' Ctrl+S goes through ButtonSave.PerformClick, so saving follows the same path as a mouse
        ' click, including any Enabled check on the button.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        ' Ctrl+M, Ctrl+K and Ctrl+L switch directly to the amortization, co-maker and
        ' loan-application tabs.
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ReleaseLoan()
        End If

        ' Keys.Divide is the numeric keypad slash and opens the search, but only while
        ' ButtonSearch is enabled, because PerformClick does nothing on a disabled button.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' Only the add right is read at load time, from the user's rights for the loan application
    ''' transaction.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' FILL AUTHORIZATION RIGHTS TO USER
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        ' Selecting the other-details tab and then returning to the loan-application tab shows
        ' both pages once before the Shown handler adds data bindings. The loan tab is left
        ' active.
        Me.TabControlLoanApplication.SelectedTab = Me.TabPageOtherDetails
        Me.TabControlLoanApplication.SelectedTab = Me.TabPageLoanApplication

    End Sub


    ''' <summary>
    ''' Data loading happens in Shown rather than Load, so the form is already on screen while the
    ''' queries run.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets pending paint messages run, so the form finishes drawing before the
            ' database calls block the UI thread.
            Application.DoEvents()
            '----------------

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            ' Each adapter must be created before its Fill runs, because the fill methods use the
            ' adapter fields and their parameters, such as @idloan.
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()
            ' The charge list is first filled with the loan-type combo's default value; it is
            ' filled again after the bindings, once the combo reflects the bound record.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' Transaction details are loaded for the current Loan_ID, the same id FillDataLoan
            ' used a few lines earlier.
            FillData_TranDet(Loan_ID)

            ' Bindings are added only when FillDataLoan produced a table. This block adds every
            ' binding, so running it a second time would raise a duplicate-binding error on these
            ' controls.
            If myDataSetLoan.Tables.Count > 0 Then
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")

                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The loan number, client code and name are bound twice, to controls on different
                ' tabs, and both sets follow the same current row.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' Combo boxes bind SelectedValue, so the stored id columns must match the
                ' ValueMember of lists filled before this point; the mode-of-payment list is
                ' filled just above for that reason.
                ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")
                TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
                TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
                ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
                TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")
                TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")
                ' Check boxes and radio buttons bind "checked" to the record's flag columns, so
                ' the loan's released, posted, closed and cancelled states show directly from the
                ' row.
                CheckBoxServiceFeeAmortize.DataBindings.Add("checked", myBindingSourceLoan, "service_amortize")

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
                ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")
                ' The diminishing, add-on and deducted radio buttons each have their own column,
                ' so the row rather than the radio group decides which ones appear selected.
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

                CheckBoxPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")

                TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' Appending an empty string turns a Nothing SelectedValue into "", so
                ' FillData_LoanCharges gets a string even when no loan type is selected.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                ' The form starts read-only apart from the search button, so a record is browsed
                ' until an add or edit enables the layout again.
                TableLayout_Disable()
                ButtonSearch.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' loaded_data is set in Finally, so it becomes True even when a step above failed and
            ' only a message box was shown.
            loaded_data = True
        End Try
    End Sub


#End Region

#Region " FILL DATA "

    Private Sub FillDataLoan()
        Try
            If Loan_ID <= 0 Then
                ' Clearing the tables drops the old table the binding source pointed to, so
                ' DataSource is reassigned right after each fill.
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
    ''' Mode-of-payment rows are read with a command built here on the shared myConn connection. The
    ''' adapter and command are disposed in Finally whether or not the fill succeeds.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myAdapter As MySqlDataAdapter
        Dim myCommand As MySqlCommand
        Dim myDataTable As New DataTable
        myAdapter = New MySqlDataAdapter
        myCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            myDataTable.Clear()
            myAdapter.SelectCommand = myCommand
            ' The rows go into the form-level myDataSetModePayment, which the combo uses as its
            ' data source after this method returns.
            myAdapter.Fill(myDataSetModePayment, "mode")
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Once rows exist, the combo defaults to the fourth entry of the query result
                ' (index 3) until a bound record sets its own value.
                ComboBoxModePayment.SelectedIndex = 3
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

#End Region

#Region "VARIABLE DECLARATION"

    ''' <summary>
    ''' These three public fields are preset to an empty string and zero and are not read within the
    ''' code shown here.
    ''' </summary>
    Public interest_type As String = "" ' fixed,diminishing,diminishing-declining
    Public terms_type As String = "" ' fixed, range
    Public days_divisor As Integer = 0

    ''' <summary>
    ''' Each data area (transaction detail, loan selection, loan, amortization, co-maker) pairs an
    ''' adapter with its own DataSet and BindingSource. WithEvents allows handlers for adapter
    ''' events to be attached to these fields.
    ''' </summary>
    Friend WithEvents myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    Friend WithEvents myAdapterLoanSelect As New MySqlDataAdapter
    Private myDataSetLoanSelect As New DataSet
    Private myBindingSourceLoanSelect As New BindingSource


    Friend WithEvents myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource


    Friend WithEvents myAdapterAmortization As New MySqlDataAdapter
    Private myDataSetAmortization As New DataSet
    Private myBindingSourceAmortization As New BindingSource


    Friend WithEvents myAdapterComaker As New MySqlDataAdapter
    Private myDataSetComaker As New DataSet
    Private myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' The lookup DataSets need no adapter field, because their fill methods build a temporary
    ''' adapter, as FillData_ModePayment does.
    ''' </summary>
    Private myDataSetModePayment As New DataSet
    Private myDataSetLoanCharges As New DataSet
    Private myDataSetLoanType As New DataSet


    Private AddRight As Boolean = False
    ''' <summary>
    ''' loaded_data stays False until the Shown handler's Finally runs, which lets other handlers in
    ''' the class tell whether the initial load has finished.
    ''' </summary>
    Private loaded_data As Boolean = False
    Private Add_Mode As Boolean = False
    Private DocType_ID As String = ""
    ''' <summary>
    ''' The selection, starting-number and printing forms are created once with this form and reused
    ''' on each opening, so any state they hold carries over between uses.
    ''' </summary>
    Private fSelectDocumentUnused As frmSelectDocumentUnused = New frmSelectDocumentUnused
    Private fSelectStartingNumber As frmSelectStartingNumber = New frmSelectStartingNumber
    Private fSelectClient As frmSelectClient = New frmSelectClient
    Private fSelectAccountRegister As frmSelectAccountRegister = New frmSelectAccountRegister
    Private fSelectLoanAll As frmSelectLoanAll = New frmSelectLoanAll
    Private fSelectLoanPostedRelease As frmSelectLoanPostedRelease_NetProceed = New frmSelectLoanPostedRelease_NetProceed
    Private fPrintingLoanApplication As frmPrintingLoanApplication = New frmPrintingLoanApplication
#End Region


End Class
