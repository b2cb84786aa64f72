' Sets up the loan restructure form: the constructor builds the amortization and co-maker grid
' columns, and the Shown handler creates each data adapter, loads the loan and its related tables,
' then binds the loan fields to the controls through one BindingSource. The loan record lives in
' myDataSetLoan and is chosen by the shared Loan_ID. FillDataLoan must run before the bindings are
' added because it gives myBindingSourceLoan its data source. Keyboard shortcuts route to add,
' post, cancel, save, release and search actions. The Close button doubles as Cancel while a new
' record is being added, releasing the document number and restoring the previous loan.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0


    'Tran Master
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' The adapters for transactions, details, CV details, checks, PDC, loan, amortization and
    ''' co-makers are replaced in BasicForm_Shown by what the CreateAdapterCommands_ functions
    ''' return, before their first fill, so settings put on these first instances would not last.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranDetCV As New MySqlDataAdapter
    Dim myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Dim myAdapterCheck As New MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Dim myAdapterPDC As New MySqlDataAdapter
    Dim myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource

    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Dim myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    Dim myAdapterLoan As New MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    ''' <summary>
    ''' Every loan control binds to this one BindingSource; FillDataLoan points its DataSource at
    ''' each freshly filled loan table, so the controls follow without being rebound.
    ''' </summary>
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' Has no adapter field because FillData_ModePayment uses a local adapter and keeps only the
    ''' rows here, as the mode-of-payment combo box source.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet

    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet

    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Becomes True at the end of BasicForm_Shown, even if a load step there raised an error.
    ''' </summary>
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False

    Dim DocType_ID As String = ""
    '======================= For Searching ==================
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    ''' <summary>
    ''' The search and selection dialogs are created once with the form and reused on each search,
    ''' so the same instance is shown every time.
    ''' </summary>
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectClient As New frmSelectClient
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    '============================ PRINTING =================
    Dim fPrintingLoanApplication As New frmPrintingLoanApplication
    Dim myCommandTranExist As New MySqlCommand
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDCheck As Integer = 0

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectGL As New frmSelectGL
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fReportClientStatement As New frmReportClientStatement2
    Dim CV_iddoc_num As String = ""

    Dim decimal_point As Boolean = False

    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False


#End Region

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The button reads Cancel only while adding; clicking it then restores Close, releases the
        ' new document number and reloads the loan shown before the add.
        If btnClose.Text = "Cancel" Then
            Me.btnClose.Text = "Close"

            Dim DocNum As String
            ' The pending record's document number is read from the first loan row, which must
            ' happen before RefreshLoan reloads that table and the row is gone.
            DocNum = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

            ModuleCommands.DocumentUnUsed(DocNum)

            ' Putting Loan_ID_BeforeAdd back into Loan_ID makes RefreshLoan load the earlier
            ' record instead of the discarded new one.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()

            TableLayout_Enable()
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Grid columns are added by hand with DataPropertyName set to field names, so once a source
    ''' with those fields is attached, each column picks up its field by name in the order given
    ''' here.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        ModuleDatagridview.Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)
        dgvTranDet.Dock = DockStyle.Fill
        '-----------------------------------------------------------------------------------------
        With DataGridViewAmortization
            Dim ColumnPayNo As New DataGridViewTextBoxColumn
            Dim ColumnDate As New DataGridViewTextBoxColumn
            Dim ColumnAmortization As New DataGridViewTextBoxColumn
            Dim ColumnService As New DataGridViewTextBoxColumn
            Dim ColumnInterest As New DataGridViewTextBoxColumn
            Dim ColumnPrincipal As New DataGridViewTextBoxColumn
            Dim ColumnBalance As New DataGridViewTextBoxColumn
            Dim ColumnService_Balance As New DataGridViewTextBoxColumn
            Dim ColumnTotalAmortization As New DataGridViewTextBoxColumn
            Dim ColumnLoanBalance As New DataGridViewTextBoxColumn

            With ColumnDate
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The dash in this custom format is a literal, so dates show as month-day-year
                ' with dashes whatever the regional date separator is.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnPayNo
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The n0 format shows the pay number as a whole number with group separators.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnAmortization
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnService
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With ColumnService_Balance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The service balance, total amortization and loan balance columns are bound but
                ' hidden, so their values sit on each row without being shown.
                .Visible = False
            End With
            With ColumnTotalAmortization
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With ColumnLoanBalance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            ' Display order differs from declaration order: pay number, date, principal, interest,
            ' service fee, amortization, balance, then the three hidden columns.
            .Columns.Add(ColumnPayNo)
            .Columns.Add(ColumnDate)
            .Columns.Add(ColumnPrincipal)
            .Columns.Add(ColumnInterest)
            .Columns.Add(ColumnService)
            .Columns.Add(ColumnAmortization)
            .Columns.Add(ColumnBalance)
            .Columns.Add(ColumnService_Balance)
            .Columns.Add(ColumnTotalAmortization)
            .Columns.Add(ColumnLoanBalance)

        End With
        '-----------------------------------------------------------------------------------------
        With DataGridViewCoMaker
            Dim ColumnReference As New DataGridViewTextBoxColumn
            Dim ColumnCode As New DataGridViewTextBoxColumn
            Dim ColumnName As New DataGridViewTextBoxColumn
            Dim ColumnAccount As New DataGridViewTextBoxColumn
            Dim ColumnidComaker As New DataGridViewTextBoxColumn
            Dim ColumnIDLoan As New DataGridViewTextBoxColumn
            Dim ColumnidAccountRegister As New DataGridViewTextBoxColumn
            Dim ColumnIDClient As New DataGridViewTextBoxColumn
            Dim ColumnIDGL4 As New DataGridViewTextBoxColumn
            Dim ColumnAmount As New DataGridViewTextBoxColumn

            With ColumnReference 'reference
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                ' Each visible text column of the co-maker grid is marked read-only here; Amount
                ' is the one column not marked.
                .ReadOnly = True
            End With
            With ColumnCode 'clientcode
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            With ColumnName 'name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Name is the only Fill column, so it takes whatever width the fixed-width columns
                ' leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With
            With ColumnAccount 'account
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            ' The id columns are bound but hidden, keeping the keys of each co-maker row with the
            ' row.
            With ColumnidComaker 'idcomaker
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
            With ColumnidAccountRegister 'idacctreg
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
            With ColumnAmount 'amount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns.Add(ColumnReference)
            .Columns.Add(ColumnCode)
            .Columns.Add(ColumnName)
            .Columns.Add(ColumnAccount)
            .Columns.Add(ColumnidComaker)
            .Columns.Add(ColumnIDLoan)
            .Columns.Add(ColumnidAccountRegister)
            .Columns.Add(ColumnIDClient)
            .Columns.Add(ColumnIDGL4)
            .Columns.Add(ColumnAmount)
        End With
    End Sub
    ''' <summary>
    ''' CheckforChanges runs however the form closes, by btnClose or by the window's close box,
    ''' since both raise FormClosing.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Add
                ' Keys.Add is the keypad plus key; with no starting number chosen yet, the
                ' starting-number button is clicked first, then AddNewRecord runs whatever was
                ' picked.
                If TextBoxStartingNumber.Text = "" Then ButtonStartingNumber.PerformClick()
                AddNewRecord()

            Case Keys.F5
                PostTran()

            Case Keys.F6
                CancelTran()

            Case Keys.Tab
                ' SuppressKeyPress also stops the Tab key press from reaching the focused control.
                e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Control exactly, so combinations such as Ctrl+Shift+S do nothing in
        ' these checks.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord() 'Ctrl+N
        End If
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization 'Ctrl+M
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker 'Ctrl+K
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication 'Ctrl+L
        End If
        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ReleaseLoan()  'Ctrl+R
        End If
        ' Keys.Divide is the keypad slash key.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The add permission for this screen is looked up for the current user and kept in
        ' AddRight.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        If gbAdminStatus = False Then
            If AddRight = False Then
            End If
        End If

        ' Switching briefly to the other-details page, then back, has that page shown once so its
        ' controls are created before the bindings are added in BasicForm_Shown.
        Me.TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        Me.TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        DataGridViewAmortization.Dock = DockStyle.Fill


    End Sub
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form finish painting before the blocking database loads below.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            ' Each adapter is created just before its first fill, because the fill routines use
            ' the adapter fields.
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()


            myAdapterAmortization = CreateAdapterCommands_Amortization()

            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()

            FillData_Comaker()

            FillData_LoanType()
            FillData_ModePayment()

            ' Loan charges depend on the loan type, so this runs only after FillData_LoanType has
            ' filled the loan type combo box.
            Call FillData_LoanCharges(ComboBoxLoanType.SelectedValue)

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' Net-proceed details load for the current Loan_ID, while the CV details and checks
            ' are first loaded with an id of 0.
            FillData_TranDet(Loan_ID)

            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()

            FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            ''----------------------------
            Call Set_Proc_Check_Tran_Exist()

            ' Bindings are added only when FillDataLoan produced a table; if it failed, the
            ' controls stay unbound.
            If myDataSetLoan.Tables.Count > 0 Then

                ' All these controls share myBindingSourceLoan, so they show the same current loan
                ' row at all times.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")


                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")


                ' Combo boxes bind SelectedValue to id columns, which match the ValueMember set
                ' when their lists were filled above; that is why the lists are loaded before this
                ' point.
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

                '-----------------------
                TextBoxAmortization.DataBindings.Add("Text", myBindingSourceLoan, "amortization")
                TextBoxPrincipal.DataBindings.Add("Text", myBindingSourceLoan, "principal")
                TextBoxInterest.DataBindings.Add("Text", myBindingSourceLoan, "interest")
                TextBoxServiceFee.DataBindings.Add("Text", myBindingSourceLoan, "service_fee")
                TextBoxServiceFeeFixAmt.DataBindings.Add("Text", myBindingSourceLoan, "service_amount")

                ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")
                ' The interest method radio buttons and the declining check box each bind to their
                ' own boolean column of the loan row.
                RadioButtonDiminishing.DataBindings.Add("checked", myBindingSourceLoan, "diminishing")
                CheckBoxDeclining.DataBindings.Add("checked", myBindingSourceLoan, "declining")
                RadioButtonAddOn1.DataBindings.Add("checked", myBindingSourceLoan, "addon")
                RadioButtonDeductedInAdvance1.DataBindings.Add("checked", myBindingSourceLoan, "deducted")

                '-----------------------
                CheckBoxLitigation.DataBindings.Add("checked", myBindingSourceLoan, "litigation")
                CheckBoxRestructured.DataBindings.Add("checked", myBindingSourceLoan, "restructured")

                TextBoxNotes.DataBindings.Add("Text", myBindingSourceLoan, "notes")
                DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceLoan, "date_created")
                DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceLoan, "last_update")
                '-
                TextBoxCreatedBy.DataBindings.Add("Text", myBindingSourceLoan, "user_name")
                RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")
                '-
                TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")
                '
                Call FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")
                '
                Call TableLayout_Disable()
                ButtonSearch.Enabled = True

                ' When the list is not empty, the last loan type listed becomes the selected item
                ' after the loan's own value was bound.
                If ComboBoxLoanType.Items.Count > 0 Then ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Set in Finally, so it is True even when a step above raised an error.
            loaded_data = True
        End Try
    End Sub

    Private Sub FillDataLoan()
        Try
            If Loan_ID <= 0 Then
                ' Tables are cleared before each fill so Tables(0) is the freshly loaded loan
                ' table that the BindingSource is pointed at.
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
                Exit Sub
            End If
            myDataSetLoan.Tables.Clear()
            myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterLoan.Fill(myDataSetLoan, "loan")
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so callers carry on after a
            ' failed load.
            MsgBox(ex.Message)

        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Loads the modes of payment into a form-level data set and binds them to the mode combo box;
    ''' the command and adapter are local and disposed in Finally, while the rows stay in
    ''' myDataSetModePayment.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try

            ' Uses the shared myConn connection, which must exist before this runs; the adapter's
            ' Fill opens it if it is closed and leaves it in its earlier state.
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            myTable.Clear()
            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataSetModePayment, "mode")
            End With

            ' The combo box gets a list only when at least one mode of payment came back.
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then

                Me.ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                Me.ComboBoxModePayment.DisplayMember = "modepayment"
                Me.ComboBoxModePayment.ValueMember = ("idmodepayment")

                ' Index 3 picks the fourth row in query order; with fewer than four rows, setting
                ' it throws and the catch below shows the message after the list is already bound.
                ComboBoxModePayment.SelectedIndex = 3 'For each 

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()

        End Try

    End Sub


End Class
