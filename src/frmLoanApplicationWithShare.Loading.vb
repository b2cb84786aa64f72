' Loads and edits a loan application that also carries share and savings amortization amounts. The
' constructor lays out the grids, Load reads user rights and restores the three variable-date
' settings, and Shown creates each data adapter, fills its DataSet and binds the loan record's
' columns to the form's controls. The paired adapter, DataSet and BindingSource fields hold the
' loan, amortization, co-maker, voucher, check and PDC data that the rest of the class shares.
' Closing writes the variable-date settings back so the next Load restores them, and key presses
' route to the class's add, post, cancel, release and search actions.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    ''' <summary>
    ''' Each data source uses an adapter, DataSet and BindingSource triple. Shown replaces every
    ''' adapter here with one from a CreateAdapterCommands_ call, so these New instances only matter
    ''' until Shown runs.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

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
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' These lookup DataSets feed combo boxes and are filled through throwaway adapters, so they
    ''' have no adapter or binding-source fields of their own.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Both rights are read once in Load for the current user, from the loan-application and
    ''' cash-disbursement permissions.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim AddRight_CV As Boolean = False
    ''' <summary>
    ''' Set in the Finally block of Shown, so it turns True even when loading threw.
    ''' </summary>
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False

    Dim DocType_ID As String = ""

    ''' <summary>
    ''' The selection and report forms are created once per instance of this form and reused on
    ''' every later call.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnusedLoan
    Dim fSelectStartingNumber As New frmSelectStartingNumberLoan

    Dim fSelectCVNumber As New frmSelectStartingNumber
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectAccountRegister As New frmSelectAccountRegister

    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease

    Dim fPrintingLoanApplication As New frmReportLoanApplicationWithShare

    Dim fPrintingPromissoryNote As New frmPrintingPromissoryNote

    Dim myCommandTranExist As New MySqlCommand

    Public Property IDTran As Integer = 0

    Public Property IDBank As Integer = 0
    Public Property IDBankPDC As Integer = 0
    Public Property IDBankGL As Integer = 0
    Public Property IDCheck As Integer = 0

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectCheckNumber As New frmSelectCheckNumber

    Dim fReportClientStatement As New frmReportClientStatement2

    Dim fImportAmortization As New frmImportAmortization

    Dim CV_iddoc_num As String = ""

    Dim decimal_point As Boolean = False

    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Builds the grids before any data arrives. The co-maker columns are added by hand so their
    ''' order, widths and formats do not depend on the query's column order.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Set_DataGridview_Properties5(dgvTranDet)
        Set_DataGridview_Properties5(DataGridViewAmortization)
        Set_DataGridview_Properties5(DataGridViewCoMaker)
        Set_DataGridview_Properties5(DataGridViewPDC)

        ' Filling its container lets the transaction-detail grid take the whole area it sits in.
        dgvTranDet.Dock = DockStyle.Fill

        ' Each DataPropertyName must match a column name in the table bound to this grid, or that
        ' column stays empty.
        With DataGridViewCoMaker
            Dim doc_num = New DataGridViewTextBoxColumn
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            Dim client_code = New DataGridViewTextBoxColumn
            With client_code
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            Dim account_name = New DataGridViewTextBoxColumn
            With account_name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Fill mode makes the name column take whatever width the fixed-width columns
                ' leave over.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With
            Dim gl4_name = New DataGridViewTextBoxColumn
            With gl4_name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            ' The id columns are hidden but still bound, so each grid row carries its keys along
            ' with the values shown.
            Dim idcomaker = New DataGridViewTextBoxColumn
            With idcomaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With
            Dim idloan = New DataGridViewTextBoxColumn
            With idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            Dim idaccount_register = New DataGridViewTextBoxColumn
            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            Dim idclient = New DataGridViewTextBoxColumn
            With idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            Dim idgl4 = New DataGridViewTextBoxColumn
            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            ' Amount is the only added column not marked ReadOnly, so it is the one a user can
            ' type into. N2 shows two decimals with group separators, for example 12500 displays
            ' as 12,500.00.
            Dim amount = New DataGridViewTextBoxColumn
            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Columns appear in the order they are added here, not the order they are declared
            ' above.
            .Columns.Add(doc_num)
            .Columns.Add(client_code)
            .Columns.Add(account_name)
            .Columns.Add(gl4_name)
            .Columns.Add(idcomaker)
            .Columns.Add(idloan)
            .Columns.Add(idaccount_register)
            .Columns.Add(idclient)
            .Columns.Add(idgl4)
            .Columns.Add(amount)
        End With

    End Sub

    ''' <summary>
    ''' Runs CheckforChanges first, then saves the three variable-date settings. Each failed save
    ''' shows its own message, and none of them cancels the close.
    ''' </summary>
    Private Sub BasicForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        ' Checked.ToString stores "True" or "False", and CBool in Load reads either form back.
        If Not SetVariableValues("loan_variable_date_checkbox", CheckBoxVariableDates.Checked.ToString) Then
            MsgBox("Saving variable save failed.")
        End If
        If Not SetVariableValues("loan_variable_date_1stHalf", TextBox1stHalf.Text.ToString) Then
            MsgBox("Saving variable save failed.")
        End If
        If Not SetVariableValues("loan_variable_date_2ndHalf", TextBox2ndHalf.Text.ToString) Then
            MsgBox("Saving variable save failed.")
        End If
    End Sub

    ''' <summary>
    ''' Shortcut keys are matched by key code. The Ctrl checks compare Modifiers to Keys.Control
    ''' exactly, so Ctrl+Shift+S, for example, does not save.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                F1Help()
            ' Keys.Add is the numeric-keypad plus. With no starting number chosen yet, it opens
            ' the starting-number picker before adding a record.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Tab
                ' Suppressing the key press keeps Tab from being handled as a normal key press in
                ' this form.
                e.SuppressKeyPress = True
        End Select
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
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
        ' Keys.Divide is the keypad slash key.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Reads the rights for this user, then restores the variable-date settings. A missing value is
    ''' written to storage with a default before the control is set.
    ''' </summary>
    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")
        AddRight_CV = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")
        ' Selecting the other-details page before switching back lets that page's controls be
        ' created before Shown binds them to the loan record.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        DataGridViewAmortization.Dock = DockStyle.Fill

        Dim variable_value As String = Nothing
        variable_value = GetVariableValues("loan_variable_date_checkbox")
        ' In Visual Basic, comparing a string to Nothing with = is also True for an empty string,
        ' so a stored empty value gets the default as well.
        If variable_value = Nothing Then
            ' The default "0" is read back by CBool as False. If the write fails, the checkbox
            ' keeps its designer value.
            If Not SetVariableValues("loan_variable_date_checkbox", "0") Then
                MsgBox("Saving variable save failed.")
            Else
                CheckBoxVariableDates.Checked = False
            End If
        Else
            ' CBool accepts both "0"/"1" style and "True"/"False" text, so values saved by either
            ' Load or FormClosing restore correctly.
            CheckBoxVariableDates.Checked = CBool(variable_value)
        End If

        variable_value = Nothing
        variable_value = GetVariableValues("loan_variable_date_1stHalf")
        If variable_value = Nothing Then
            ' Defaults are 15 for the first half and 30 for the second half. As with the checkbox,
            ' a failed write leaves the text box as designed.
            If Not SetVariableValues("loan_variable_date_1stHalf", "15") Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox1stHalf.Text = "15"
            End If
        Else
            TextBox1stHalf.Text = variable_value
        End If

        variable_value = Nothing
        variable_value = GetVariableValues("loan_variable_date_2ndHalf")
        If variable_value = Nothing Then
            If Not SetVariableValues("loan_variable_date_2ndHalf", "30") Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox2ndHalf.Text = "30"
            End If
        Else
            TextBox2ndHalf.Text = variable_value
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form is visible, so the slow data loads do not delay the first paint. The
    ''' adapters are built in sequence, each just before its fill.
    ''' </summary>
    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets pending paint messages run so the form is drawn before the queries
            ' start.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("LOAN APPLICATION")
            ' FillDataLoan sets a parameter on this adapter's SelectCommand, so the adapter must
            ' exist before that call.
            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()
            myAdapterAmortization = CreateAdapterCommands_Amortization_WithShare()
            FillData_Amortization()
            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()
            ' Loan types and payment modes are loaded before the bindings below, so the
            ' SelectedValue bindings find their combo boxes already bound to a value column.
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

            ' A table exists only if the loan fill got as far as Fill. If it threw, the tables
            ' were cleared and no controls get bound.
            If myDataSetLoan.Tables.Count > 0 Then
                ' Every control binds to the same BindingSource, so moving its position or
                ' changing its DataSource updates all of them together.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
                ' The loan number, client code and name are bound twice, once on each tab, and
                ' both copies follow the same current row.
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
                ' This binding is added while the charges combo has no data source yet.
                ' FillData_LoanCharges just below supplies it.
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
                TextBoxShare.DataBindings.Add("Text", myBindingSourceLoan, "share_amort")
                TextBoxSavings.DataBindings.Add("Text", myBindingSourceLoan, "savings_amort")

                ' Concatenating with "" turns a Nothing SelectedValue into an empty string, so the
                ' query parameter is never null.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")
                TableLayout_Disable()
                ButtonSearch.Enabled = True
                ' After the bindings are in place, the last loan type in the list is selected
                ' whenever any exist.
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

    ''' <summary>
    ''' Reloads the loan table, passing DBNull for the id when Loan_ID is zero or negative and the
    ''' id otherwise. Clearing the tables first makes each call replace the data instead of
    ''' appending to it.
    ''' </summary>
    Private Sub FillDataLoan()
        Try
            If Loan_ID <= 0 Then
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                ' The BindingSource is pointed at the freshly filled table. The control bindings
                ' made in Shown stay attached to the BindingSource, so they follow the new table.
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
    ''' Fills the payment-mode combo from the modepayment table. This DataSet is never cleared here,
    ''' so a second call would add duplicate rows. The shown code calls it once, from Shown.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myAdapter As MySqlDataAdapter
        Dim myCommand As MySqlCommand
        Dim myTable As New DataTable
        myAdapter = New MySqlDataAdapter
        myCommand = New MySqlCommand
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
                ' Index 3 is the fourth row, so the list needs at least four modes. With fewer
                ' rows the assignment throws, and the Catch block shows the message.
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
    ''' Loads the charge types belonging to one loan account (idgl4) into the charges combo and
    ''' replaces any list loaded before.
    ''' </summary>
    Private Sub FillData_LoanCharges(idgl4 As String)
        Dim myAdapter As MySqlDataAdapter
        Dim myCommand As MySqlCommand
        Dim myTable As New DataTable
        myAdapter = New MySqlDataAdapter
        myCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Clearing first keeps Tables(0) the table for this account only.
            myDataSetLoanCharges.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanCharges, "loan_charges")
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' With rows present, the combo's current selection is passed to
                ' Enter_InterestRate, which ties the interest-rate entry to the charge type
                ' picked.
                Enter_InterestRate(CStr(ComboBoxChargesType1.SelectedValue))
            Else
                ' With no rows, the text is blanked and the combo is still bound, to the empty
                ' table, so it no longer shows the previous account's charge types.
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

End Class
