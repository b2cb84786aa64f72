' Holds the form-level state for a loan application window and builds its grid layouts when the
' form is constructed. Most data areas (transactions, details, checks, PDCs, loan selection,
' loans, amortization, comakers) get their own trio of MySqlDataAdapter, DataSet and
' BindingSource, alongside helper selection and report forms, flags, IDs and audit strings shared
' across the partial class. The constructor posts a status message on the MDI parent, builds the
' designer controls, applies shared grid settings, and then adds columns bound by DataPropertyName
' to the amortization and comaker grids. The close button doubles as a cancel for an in-progress
' add, and closing the form runs a change check before writing three variable-date settings.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0
    ''' <summary>
    ''' Each adapter, DataSet and BindingSource is created once per form instance and lives as long
    ''' as the form, so every member of the partial class shares the same objects.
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
    ''' These three DataSets have no adapter or BindingSource among the fields, unlike the groups
    ''' above.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet
    ''' <summary>
    ''' Every Boolean flag starts False for each new form instance.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim AddRight_CV As Boolean = False
    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Field initializers run right after the implicit base constructor call, so each of these
    ''' helper forms is built before the "Initializing..." status text is set. The same instance is
    ''' then reused for the whole life of this form.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnusedLoan
    Dim fSelectStartingNumber As New frmSelectStartingNumberLoan
    Dim fSelectCVNumber As New frmSelectStartingNumber
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fPrintingLoanApplication As New frmReportLoanApplicationWithShare2
    Dim fPrintingPromissoryNote As New frmPrintingPromissoryNote
    ''' <summary>
    ''' A single command object that other members of the class can reuse.
    ''' </summary>
    Dim myCommandTranExist As New MySqlCommand
    ''' <summary>
    ''' All ID fields start at 0 for each new form instance.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDCheck As Integer = 0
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
    ''' <summary>
    ''' The audit strings start empty and are shared by any member of the class that fills them.
    ''' </summary>
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' The button's caption selects its behavior, and the comparison with "Cancel" is exact and
    ''' case-sensitive. Any other caption closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            ' Reads the first row of the first table, so myDataSetLoan must hold at least one row
            ' here. An empty table makes Rows(0) throw.
            Dim data_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
            DocumentUnUsed(data_num)
            ' Loan_ID is restored before RefreshLoan runs, so the refresh loads the loan that was
            ' current before the add began, not the abandoned one.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            ' Close raises FormClosing, so BasicForm_FormClosing runs from this path as well.
            Me.Close()
        End If
    End Sub

    Public Sub New()
        ' DoEvents processes pending window messages, so the new status text is painted before the
        ' slower InitializeComponent call blocks the UI thread.
        My.Forms.MDIParent1.StatusInitial.Text = "Initializing..."
        Application.DoEvents()
        InitializeComponent()
        ' These calls come after InitializeComponent because the grid controls do not exist before
        ' it runs.
        Set_DataGridview_Properties5(dgvTranDet)
        Set_DataGridview_Properties5(DataGridViewAmortization)
        Set_DataGridview_Properties5(DataGridViewCoMaker)
        Set_DataGridview_Properties5(DataGridViewPDC)
        dgvTranDet.Dock = DockStyle.Fill

        ' One Dim with a shared As clause types every listed variable as
        ' DataGridViewTextBoxColumn. The first group is used for the amortization grid and the
        ' second for the comaker grid.
        Dim colAmount, colBalance, colLoanBalance, colDatePayment, colIdAmort, colInterest, colPayOrder, colPrincipal, colService, colServiceBalance, colTotalAmort, colAccountName, colComakerAmount, colClientCode, colDocNum, colGl4Name, colIdAccountRegister, colIdClient, colIdComaker, colIdGl4, colIdLoan As DataGridViewTextBoxColumn
        With DataGridViewAmortization
            colIdAmort = New DataGridViewTextBoxColumn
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

            ' The key column stays bound so that code can read each row's idamort, but it is
            ' hidden from the user.
            With colIdAmort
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
                ' The format applies only when the bound value is a DateTime. A value that arrives
                ' as a string is shown unchanged.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "n0" shows whole numbers with group separators, for example 1234 as 1,234 under
                ' an en-US culture.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "N2" shows two decimals with grouping, for example 1234.5 as 1,234.50 under an
                ' en-US culture.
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
                ' This column is hidden but still bound, so its cell values stay available to code
                ' even though the user never sees them. The same holds for total_amort and
                ' loan_balance.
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

            ' The order of Columns.Add, not the order the columns were configured in, sets the
            ' left-to-right layout. The visible columns appear as Pay No., Date, Principal,
            ' Interest, Service Fee, Amortization, Balance, and the hidden columns go last.
            .Columns.Add(colIdAmort)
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

        ' The descriptive columns are ReadOnly, and the ID columns are hidden but bound so each
        ' row carries its keys.
        With DataGridViewCoMaker
            colDocNum = New DataGridViewTextBoxColumn
            colClientCode = New DataGridViewTextBoxColumn
            colAccountName = New DataGridViewTextBoxColumn
            colGl4Name = New DataGridViewTextBoxColumn
            colIdComaker = New DataGridViewTextBoxColumn
            colIdLoan = New DataGridViewTextBoxColumn
            colIdAccountRegister = New DataGridViewTextBoxColumn
            colIdClient = New DataGridViewTextBoxColumn
            colIdGl4 = New DataGridViewTextBoxColumn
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
                ' Fill makes this column take the width left over by the fixed-width columns, so
                ' the grid stretches with the form without horizontal scrolling.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With
            With colGl4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            With colIdComaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With
            With colIdLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            With colIdAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            With colIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            With colIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            ' The column name "amount" matches a column in the amortization grid. Name lookups are
            ' per grid, so the two do not collide. ReadOnly is not set here, unlike the text
            ' columns above.
            With colComakerAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The add order places the visible columns as Reference, Code, Name, Account, then
            ' Amount, with the hidden key columns in between.
            .Columns.Add(colDocNum)
            .Columns.Add(colClientCode)
            .Columns.Add(colAccountName)
            .Columns.Add(colGl4Name)
            .Columns.Add(colIdComaker)
            .Columns.Add(colIdLoan)
            .Columns.Add(colIdAccountRegister)
            .Columns.Add(colIdClient)
            .Columns.Add(colIdGl4)
            .Columns.Add(colComakerAmount)
        End With
    End Sub

    ''' <summary>
    ''' CheckforChanges runs before the settings are saved. A failed save only shows a message, and
    ''' e.Cancel is never set, so the form closes regardless.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        ' Checked.ToString() stores the string "True" or "False". SetVariableValues reports
        ' success as a Boolean, and a False result shows the message.
        If Not SetVariableValues("loan_variable_date_checkbox", CheckBoxVariableDates.Checked.ToString()) Then
            MsgBox("Saving variable save failed.", MsgBoxStyle.OkOnly)
        End If
        If Not SetVariableValues("loan_variable_date_1stHalf", TextBox1stHalf.Text.ToString()) Then
            MsgBox("Saving variable save failed.", MsgBoxStyle.OkOnly)
        End If
        If Not SetVariableValues("loan_variable_date_2ndHalf", TextBox2ndHalf.Text.ToString()) Then
            MsgBox("Saving variable save failed.", MsgBoxStyle.OkOnly)
        End If
    End Sub

End Class
