' Builds the loan application/restructure screen: it lays out the amortization and co-maker grids,
' loads the loan record and its lookup lists, binds the edit controls to that record, and maps
' keyboard shortcuts to the form's actions. The constructor defines the grid columns. Load reads
' the user's add right and picks the opening tab. Shown then creates each data adapter, fills its
' dataset and, only if a loan table came back, binds the controls to myBindingSourceLoan. The
' adapters, datasets and binding sources declared at the bottom are shared by all of these steps.
' The loaded_data flag is False while the charges combo is being rebound and while the form is
' still loading, and True afterwards, even when loading fails.
Imports MySql.Data.MySqlClient


Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    Sub New()

        InitializeComponent()

        ' The shared grid setup runs on all four grids before any columns are added below; the
        ' amortization grid alone goes through the Set_DataGridview_Properties3 variant.
        ModuleDatagridview.Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        ModuleDatagridview.Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)

        dgvTranDet.Dock = DockStyle.Fill

        ' Each column's DataPropertyName must match a column name in the table that is later bound
        ' to this grid, or the column shows blank cells. The columns appear in the order they are
        ' added at the end of this block (Pay No., Date, Principal, Interest, Service Fee,
        ' Amortization, Balance), not in the order they are declared here.
        With Me.DataGridViewAmortization
            Dim pay_order As New DataGridViewTextBoxColumn
            Dim dgvDateColumnAmort As New DataGridViewTextBoxColumn
            Dim amount As New DataGridViewTextBoxColumn
            Dim service As New DataGridViewTextBoxColumn
            Dim interest As New DataGridViewTextBoxColumn
            Dim principal As New DataGridViewTextBoxColumn
            Dim balance As New DataGridViewTextBoxColumn
            Dim service_balance As New DataGridViewTextBoxColumn
            Dim total_amort As New DataGridViewTextBoxColumn
            Dim loan_balance As New DataGridViewTextBoxColumn

            'Pay Date
            With dgvDateColumnAmort
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The format only applies when the cell holds a DateTime value, giving
                ' month-day-year with dashes; a string value is shown as it is.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' pay_order
            ' 
            With pay_order
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "n0" shows whole numbers with group separators, so 1234 appears as 1,234 (the
                ' separator depends on the culture).
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' amount
            ' 
            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "N2" always shows two decimals, so 1234.5 appears as 1,234.50.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' service
            ' 
            With service
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' interest
            ' 
            With interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' principal
            ' 
            With principal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' balance
            ' 
            With balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' service_balance
            ' 
            With service_balance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Hidden columns are still bound, so the row's service_balance, total_amort and
                ' loan_balance values stay available to code without being shown.
                .Visible = False
            End With
            ' 
            ' total_amort
            ' 
            With total_amort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            ' 
            ' loan_balance
            ' 
            With loan_balance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            .Columns.Add(pay_order)
            .Columns.Add(dgvDateColumnAmort)
            .Columns.Add(principal)
            .Columns.Add(interest)
            .Columns.Add(service)
            .Columns.Add(amount)
            .Columns.Add(balance)
            .Columns.Add(service_balance)
            .Columns.Add(total_amort)
            .Columns.Add(loan_balance)

        End With

        ' The co-maker grid's visible text columns are read-only. The id columns are hidden and
        ' hold the row's keys. Amount is the only visible column not marked read-only here, though
        ' the grid-wide setup above could still override that.
        With Me.DataGridViewCoMaker
            Dim doc_num As New DataGridViewTextBoxColumn
            Dim client_code As New DataGridViewTextBoxColumn
            Dim account_name As New DataGridViewTextBoxColumn
            Dim gl4_name As New DataGridViewTextBoxColumn
            Dim idcomaker As New DataGridViewTextBoxColumn
            Dim idloan As New DataGridViewTextBoxColumn
            Dim idaccount_register As New DataGridViewTextBoxColumn
            Dim idclient As New DataGridViewTextBoxColumn
            Dim idgl4 As New DataGridViewTextBoxColumn
            Dim amount As New DataGridViewTextBoxColumn

            ' 
            ' doc_num
            ' 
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
            ' 
            ' client_code
            ' 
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
            ' 
            ' account_name
            ' 
            With account_name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Fill makes the Name column take up whatever width the other fixed-width columns
                ' leave over.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            ' 
            ' gl4_name
            ' 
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

            ' 
            ' idcomaker
            ' 
            With idcomaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With
            ' 
            ' idloan
            ' 
            With idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            ' 
            ' idaccount_register
            ' 
            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            ' 
            ' idclient
            ' 
            With idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            ' 
            ' idgl4
            ' 
            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            ' 
            ' amount
            ' 
            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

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
    ''' The event args are not passed on, so this handler never sets e.Cancel, and the close is not
    ''' stopped from here.
    ''' </summary>
    Private Sub BasicForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()
    End Sub
    ''' <summary>
    ''' The Select Case compares only the key code, so the keypad plus key fires with or without
    ''' Ctrl or Shift held. The If checks below need Ctrl alone, so Ctrl+Shift+S does not save.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Keypad plus first clicks the starting-number button when no starting number is set,
            ' then adds the record anyway, even if that box is still empty afterwards. Ctrl+N
            ' below adds a record without this step.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If

                Call AddNewRecord()
            Case Keys.F5
                Call PostTran()
            Case Keys.F6
                Call CancelTran()
            Case Keys.Tab
                e.SuppressKeyPress = True
            Case Else
        End Select

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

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
            Call ReleaseLoan()
        End If

        ' The keypad divide key opens the search, with any modifiers.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub


    ''' <summary>
    ''' Only the add right is read here. Grid docking and tab choice come next, and all data loading
    ''' waits until Shown.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim User_ID As String = gsUserID

        ' The result is kept in the AddRight field for the rest of the form's life.
        AddRight = GetAddRight(User_ID, "TRANSACTION-LOAN APPLICATION")


        If gbAdminStatus = False Then
            If AddRight = True Then
            Else
            End If
        End If

        ' Other Details is made the current tab once, before the form settles on Loan Application.
        ' Dropping the first line changes which tab pages have been activated before the bindings
        ' are added in Shown.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Runs once, after the form is first displayed. Every step sits in one Try, so the first
    ''' exception skips all the later fills and the binding block, shows its message, and still
    ''' reaches the Finally.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try

            ' Lets the newly shown form paint before the blocking database calls below.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            ' Each adapter is created just before its first fill because the fill methods set
            ' parameters on these adapters' SelectCommand. For example, FillDataLoan sets
            ' "@idloan" and throws if that parameter is missing.
            myAdapterLoan = CreateAdapterCommands_Loan()

            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            ' The loan type and payment mode lists must be bound before the SelectedValue bindings
            ' below, because those bindings match the record's idgl4 and idmodepayment against
            ' these lists' ValueMember.
            FillData_LoanType()
            FillData_ModePayment()
            ' SelectedValue is converted to a String parameter. A combo with no selection gives
            ' Nothing, which FillData_LoanCharges turns into "", so no charge types are loaded
            ' yet.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)


            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            FillData_TranDet(Loan_ID)

            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            ' The CV detail and check sets start from key 0 and are filled with a real key later
            ' by other code.
            FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            Set_Proc_Check_Tran_Exist()

            ' FillDataLoan catches its own errors. If the loan Fill fails, the dataset has no
            ' tables and this block is skipped, leaving every control unbound.
            If myDataSetLoan.Tables.Count > 0 Then

                ' All of these bindings share myBindingSourceLoan. Reassigning its DataSource in
                ' FillDataLoan, or moving its position, updates every bound control at once. A
                ' field name missing from the loan table makes Add throw, and the bindings after
                ' it are never added.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")


                ' The same fields are bound a second time to copies on another tab, so both sets
                ' show the same current row.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")


                ' The loan type combo shows the entry whose idgl4 equals the record's idgl4. The
                ' charge type list is then reloaded for that type further down.
                ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")


                TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
                TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
                ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
                TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")
                TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")

                ' Unlike the text fields above, these bind the Checked property, so the columns
                ' hold boolean-compatible values.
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
                ' Each radio button writes to its own column (diminishing, addon, deducted), so
                ' the stored values mirror whichever button is checked.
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

                ' Now that ComboBoxLoanType follows the record's idgl4, the charge types are
                ' reloaded for that loan type. Appending "" turns a Nothing SelectedValue into an
                ' empty string before the call.
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                TableLayout_Disable()
                ' This runs after TableLayout_Disable, so search ends up enabled whatever that
                ' call did.
                ButtonSearch.Enabled = True

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' Set in Finally, so the flag becomes True whether loading succeeded or failed.
            loaded_data = True
        End Try


    End Sub

    ''' <summary>
    ''' Both branches clear the dataset first, so Tables(0) is always the freshly filled "loan"
    ''' table. A Loan_ID of zero or less sends DBNull as the key instead of the number. If Fill
    ''' throws, the tables stay empty, Tables(0) is never reached, and the binding source keeps its
    ''' previous DataSource.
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
    ''' Fills the payment mode list from the shared connection. Unlike FillData_LoanCharges, the
    ''' dataset is not cleared before Fill, so the combo binds to whatever is in Tables(0).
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
                ' This picks the fourth row by index. With fewer than four rows it throws
                ' ArgumentOutOfRangeException, which the Catch shows as a message. The query has
                ' no ORDER BY, so the fourth row is whichever one the server returns fourth.
                ComboBoxModePayment.SelectedIndex = 3
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            ' Disposing the adapter and command does not empty the filled DataSet, so the combo
            ' keeps its list. The shared connection myConn is not touched.
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the charge types for one loan type. The key is sent as a parameter, and Nothing
    ''' becomes "". The dataset is cleared on every call, so each call replaces the combo's list
    ''' instead of adding to it.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim myAdapter As MySqlDataAdapter
        Dim myCommand As MySqlCommand
        Dim myTable As New DataTable
        myAdapter = New MySqlDataAdapter
        myCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            myCommand.Parameters.AddWithValue("@idgl4", If(idgl4, ""))
            myDataSetLoanCharges.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanCharges, "loan_charges")
            ' loaded_data is False while the combo's DataSource is being replaced, and the Finally
            ' sets it back to True even if the query fails. Any call made during Shown therefore
            ' leaves it True before Shown itself finishes.
            loaded_data = False
            ' Both branches bind the same table and members. Only the empty case blanks the
            ' displayed text first, so with zero rows the combo shows nothing.
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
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
            myAdapter.Dispose()
            myCommand.Dispose()
            loaded_data = True
        End Try
    End Sub

    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    ''' <summary>
    ''' Each record set uses an adapter, dataset and binding source trio. Shown replaces the New
    ''' adapters for tran, detail, CV detail, check, PDC, loan, amortization and co-maker with the
    ''' ones returned by the CreateAdapterCommands_ functions.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    'for CV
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
    ''' These three datasets back the payment mode, charge type and loan type combos. They are bound
    ''' directly as DataSource, with no BindingSource in between.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet
    ''' <summary>
    ''' Set in Load from GetAddRight for the current user.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' False until Shown's Finally runs, and switched off and on again by FillData_LoanCharges
    ''' around each rebind.
    ''' </summary>
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False
    ''' <summary>
    ''' Filled in Shown by GetDocTypeID before any adapter is created.
    ''' </summary>
    Dim DocType_ID As String = ""

    ''' <summary>
    ''' The selection dialogs are created once with the form and kept in fields, so the same
    ''' instance is reused on every open.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber

    Dim fSelectClient As New frmSelectClient

    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Private fPrintingLoanApplication As New frmPrintingLoanApplication

    Dim myCommandTranExist As New MySqlCommand

    Dim IDTran As Integer = 0

    Dim IDBank As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDBankPDC As Integer = 0

    Dim IDCheck As Integer = 0

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fSelectGL As New frmSelectGL

    Dim CV_iddoc_num As String = ""
    Dim decimal_point As Boolean = False
End Class
